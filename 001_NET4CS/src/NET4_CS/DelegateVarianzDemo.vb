Namespace NET4_CS
Class Tier
    Public Name As String = ""
End Class
Class Katze : Inherits Tier : End Class

''' <summary>
''' Out makes Create covariant, so a Create(Of Katze) may stand where a Create(Of Tier) is expected.
''' </summary>
Delegate Function Create(Of Out T)() As T

Friend Class DelegateVarianzDemo

    Public Shared Function CreateKatze() As Katze
        Return New Katze()
    End Function

    Public Shared Sub Print(ByVal t As Tier)
        Console.WriteLine(t.Name)
    End Sub

    Public Shared Sub run()
        'Do not choose in or out ("invariant") if this is more restrictive than necessary.
        'Prefer out when possible.  It's very unlikely that you'll have to give a Create(Of Tier) 
        'a Katze instead of a Tier, but it's very likely that you'll want to hand a Create(Of Katze) 
        'to something that expects a Create(Of Tier).
        Dim create1 As New Create(Of Katze)(AddressOf DelegateVarianzDemo.CreateKatze)
        Dim create2 As Create(Of Tier) = create1

        Dim present1 As Action(Of Katze)
        Dim present2 As New Action(Of Tier)(AddressOf Print)
        ' Action(Of T) is contravariant, so a handler that accepts any Tier can also accept a
        ' Katze.
        present1 = present2
    End Sub
End Class
End Namespace
