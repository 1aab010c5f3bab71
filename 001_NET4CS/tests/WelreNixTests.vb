Imports System.Data
Imports WelreNix
Imports Xunit

Public Class WelreNixTests
    <Fact>
    Public Sub PassagierAddedToFlugPointsBack()
        Dim flug = WelreNix.Flug.CreateFlug(1, "Zürich", "Berlin", Date.Today, True, 100)
        Dim passagier = Flug_Passagier.CreateFlug_Passagier(1, 7)
        ' Adding the passenger to the flight's collection must also set the passenger's Flug
        ' reference, the other end of the relationship.
        flug.Flug_Passagier.Add(passagier)
        Assert.Same(flug, passagier.Flug)
    End Sub

    <Fact>
    Public Sub NonNullableStringRejectsNothing()
        Dim flug = WelreNix.Flug.CreateFlug(1, "Zürich", "Berlin", Date.Today, True, 100)
        ' The test expects assigning Nothing to Abflugort to throw a ConstraintException.
        Assert.Throws(Of ConstraintException)(Sub() flug.Abflugort = Nothing)
    End Sub
End Class
