' Plain field-only customer and supplier classes; they share Name and Ort but no common base type.
Namespace NET4_CS
Public Class Kunde
    Public Name As String
    Public Ort As String
    Public Umsatz As Double
End Class

Public Class Lieferant
    Public Name As String
    Public Ort As String
    Public Produkte As List(Of String)
End Class
End Namespace
