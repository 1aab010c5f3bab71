' Puts Kunde and Lieferant objects into an untyped ArrayList and prints them through late binding.
' Member access on Object resolves at run time, and type checks pick the type-specific fields.
Imports System.Dynamic
Namespace NET4_CS
Friend Class DynamicDemo

    Public Shared Sub run()

        Dim k1 As New Kunde With {.Name = "Meier", .Ort = "Zürich", .Umsatz = 10000}
        Dim k2 As New Kunde With {.Name = "Müller", .Ort = "Berlin", .Umsatz = 20000}
        Dim l1 As New Lieferant With {.Name = "Schulze", .Ort = "Hamburg"}
        l1.Produkte = New List(Of String) From {"Software", "Hardware"}

        'Eine genauso große Liste, die Objekte unterschiedlichster Typen aufnehmen kann
        Dim list As New ArrayList
        list.Add(k1)
        list.Add(k2)
        list.Add(l1)

        'Ohne Dynamik
        For Each x As Object In list
            Console.WriteLine(x.Name & " aus " & x.Ort)
            If TypeOf x Is Kunde Then
                Console.WriteLine("  Kunde mit Umsatz: " & x.Umsatz.ToString)
            End If
            If TypeOf x Is Lieferant Then
                ' Late-bound ToArray yields Object, so the cast to String() lets String.Join
                ' choose its string-array overload.
                Console.WriteLine("  Lieferant mit Produkten: " & String.Join(" ", CType(x.Produkte.ToArray(), String())))
            End If
        Next

    End Sub

End Class
End Namespace
