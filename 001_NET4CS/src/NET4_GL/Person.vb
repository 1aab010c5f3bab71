Namespace NET4_GL
Public Class Person
    ''' <summary>
    ''' Create lets callers pass only a name: an omitted Ort becomes "Keine Angabe" and an omitted
    ''' Nummer becomes 1, and no argument is checked.
    ''' </summary>
    Public Name As String
    Public Ort As String
    Public Nummer As Integer

    Public Shared Function Create(ByVal name As String, Optional ByVal ort As String = "Keine Angabe", Optional ByVal nummer As Integer = 1) As Person
        Return New Person With {.Name = name, .Ort = ort, .Nummer = nummer}
    End Function
End Class
End Namespace
