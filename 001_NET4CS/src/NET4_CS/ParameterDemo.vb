Namespace NET4_CS
Class ParameterDemo
    ''' <summary>
    ''' Inside this class, MsgBox calls resolve to this helper, not the Visual Basic MsgBox.
    ''' </summary>
    Public Shared Sub MsgBox(ByVal text As String, Optional ByVal caption As String = "Hinweis")
        System.Windows.Forms.MessageBox.Show(text, caption)
    End Sub

    Public Shared Sub Run()
        Dim person2 As NET4_GL.Person = NET4_GL.Person.Create("Meier", "Keine Angabe", 1)
        Dim person As NET4_GL.Person = NET4_GL.Person.Create("", "Keine Angabe", 1)
    End Sub
End Class
End Namespace
