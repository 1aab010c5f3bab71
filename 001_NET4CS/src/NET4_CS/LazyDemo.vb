' Creates a Lazy wrapper and waits for Enter, then reads Value, which only then constructs
' GroesseKlasse, so its timestamp follows the wait.
Namespace NET4_CS
Friend Class LazyDemo


    Public Shared Sub Run()
        Console.WriteLine(Date.Now() & ": Neue Instanz....")
        Dim x As New Lazy(Of GroesseKlasse)
        Console.WriteLine(Date.Now() & ": Warte....")
        Console.ReadLine()
        Console.WriteLine(Date.Now() & ": Ende des Wartens")
        Console.WriteLine(Date.Now() & ": Objekt wurde erzeugt: " & x.Value.InitDateTime)

    End Sub

End Class
End Namespace
