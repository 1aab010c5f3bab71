''' <summary>
''' Contrasts a property backed by an explicit private field with an auto-implemented property whose
''' hidden backing field the compiler supplies.
''' </summary>
Public Class AutomaticProperties
    Private NormalesPropertyValue As String

    Public Property NormalesProperty As String
        Get
            Return NormalesPropertyValue
        End Get
        Set(ByVal value As String)
            NormalesPropertyValue = value
        End Set
    End Property

    Public Property AutomatischesProperty As String
End Class
