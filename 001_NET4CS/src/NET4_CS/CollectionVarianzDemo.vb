Namespace NET4_CS
Friend Class CollectionVarianzDemo
    'Erwartet keinen IEnumerable<Person>, sondern IEnumerable(Of Object)
    Public Shared Sub Print(ByVal c As IEnumerable(Of Object))
        Console.WriteLine("Anzahl: " & c.Count())
    End Sub

    Public Shared Sub Run()
        'String ist ein Subtyp von Object
        Dim cs As New List(Of String)()
        cs.Add("Müller")
        cs.Add("Meier")
        cs.Add("Schulze")
        ' This compiles only because IEnumerable(Of T) is covariant; a List(Of String) could not
        ' be assigned to a List(Of Object).
        Dim cs2 As IEnumerable(Of Object) = cs
        Print(cs2)
    End Sub
End Class
End Namespace
