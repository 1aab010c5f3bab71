' Records its creation time and announces construction, making the moment of instantiation
' visible.
Namespace NET4_CS
Class GroesseKlasse

    Public InitDateTime As Date
    Public Liste As New List(Of List(Of Integer))

    Public Sub New()
        InitDateTime = Date.Now()
        Console.WriteLine("GroesseKlasse: ctor")
    End Sub

End Class
End Namespace
