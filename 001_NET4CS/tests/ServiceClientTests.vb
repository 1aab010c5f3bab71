Imports NET4_CS.ServiceReference1
Imports Xunit

Public Class ServiceClientTests
    <Fact>
    Public Sub ClientCallsTheHostedService()
        ' The host is opened before the client calls it. It is closed in Finally so the endpoint
        ' is released even when an assertion fails.
        Dim host = ServiceStub.Service.Open()
        Try
            Dim client As New ServiceClient()
            Assert.Equal("Wert: 7", client.GetData(7))
            ' The service echoes the string with the incoming flag in parentheses and negates the
            ' flag. True therefore comes back as "Hallo (True)" with BoolValue False.
            Dim answer = client.GetDataUsingDataContract(New CompositeType With {.BoolValue = True, .StringValue = "Hallo"})
            Assert.Equal("Hallo (True)", answer.StringValue)
            Assert.False(answer.BoolValue)
            client.Close()
        Finally
            host.Close()
        End Try
    End Sub
End Class
