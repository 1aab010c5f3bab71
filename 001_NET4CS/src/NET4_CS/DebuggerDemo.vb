' Times five appends, each through a fresh FileAccessDemo, on File0.txt to File4.txt, printing
' each result and the elapsed milliseconds.
Imports NET4_GL
Namespace NET4_CS
Friend Class DebuggerDemo
    Public Shared Sub Run()
        Dim watch As New Stopwatch()
        watch.Start()

        Dim fd As FileAccessDemo
        For n As Integer = 0 To 4

            fd = New FileAccessDemo()
            Dim res As String = fd.AppendTo("File" & n & ".txt")

            ' Breaks into the debugger on the fourth pass only.
            If n = 3 Then Debugger.Break()

            Console.WriteLine(res)
        Next

        watch.Stop()
        Console.WriteLine("Dauer: " & watch.ElapsedMilliseconds)
        Console.ReadLine()
    End Sub
End Class
End Namespace
