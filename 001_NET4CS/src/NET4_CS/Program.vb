' Console entry point: runs DebuggerDemo between start and end markers, then waits for Enter.
Namespace NET4_CS
Class Program
    Shared Sub Main(ByVal args As String())
        Console.WriteLine("------------ Start")
        DebuggerDemo.Run()
        Console.WriteLine("------------ Ende")
        Console.ReadLine()
    End Sub
End Class
End Namespace
