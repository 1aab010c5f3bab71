' Times the same filter-and-sort query run in parallel with PLINQ and run sequentially with LINQ,
' and prints each total in milliseconds. Each method makes 20 passes. Every pass rebuilds the list
' from a Random seeded with 100, so both methods work on identical data. AnzZahlen is shared, so
' changing it resizes the input for both methods.
Namespace NET4_CS
Class PLINQDemo
    Public Shared AnzZahlen As Integer = 100000
    Public Shared Sub PLINQRun()
        Dim stoppi As New Diagnostics.Stopwatch
        stoppi.Start()
        Dim ergebnis As Long
        For j As Integer = 1 To 20
            Dim limit As Integer = 1000000
            Dim zufall As New Random(100)
            Dim liste As New List(Of Long)
            ' With AnzZahlen at 100000 this adds 99,999 values, each a non-negative Int32 widened
            ' to Long.
            For i As Integer = 1 To AnzZahlen - 1
                liste.Add(zufall.Next())
            Next
            ' The query is deferred, so the timed work runs at Last(). limit \ 2 is 500000, and
            ' Last() yields the largest value below it; Last() throws if nothing passes the
            ' filter.
            Dim query = From x In liste.AsParallel()
                        Where x < limit \ 2
                        Order By x Ascending Select x
            ergebnis = query.Last()
        Next
        stoppi.Stop()
        Console.WriteLine("PLINQ  = " & stoppi.ElapsedMilliseconds)

    End Sub
    Public Shared Sub LINQRun()
        Dim stoppi As New Diagnostics.Stopwatch
        stoppi.Start()
        Dim ergebnis As Long
        For j As Integer = 1 To 20
            Dim limit As Integer = 1000000
            Dim zufall As New Random(100)
            Dim liste As New List(Of Long)
            For i As Integer = 1 To AnzZahlen - 1
                liste.Add(zufall.Next())
            Next
            Dim query = From x In liste
                        Where x < limit \ 2
                        Order By x Ascending Select x
            ergebnis = query.Last()
        Next
        stoppi.Stop()
        Console.WriteLine("LINQ  = " & stoppi.ElapsedMilliseconds)
    End Sub
End Class
End Namespace
