' Stand-in for the service behind NET4_CS.ServiceReference1.ServiceClient, which is outside this code:
' it hosts the proxy's own IService contract with basicHttpBinding at the address App.config gives the client.
Imports System.ServiceModel
Imports NET4_CS.ServiceReference1

Public Class Service
    Implements IService

    Public Const Address As String = "http://localhost:8733/Service"

    Public Function GetData(ByVal value As Integer) As String Implements IService.GetData
        Return "Wert: " & value
    End Function

    Public Function GetDataUsingDataContract(ByVal composite As CompositeType) As CompositeType Implements IService.GetDataUsingDataContract
        Return New CompositeType With {.BoolValue = Not composite.BoolValue, .StringValue = composite.StringValue & " (" & composite.BoolValue & ")"}
    End Function

    Public Shared Function Open() As ServiceHost
        Dim host As New ServiceHost(GetType(Service), New Uri(Address))
        host.AddServiceEndpoint(GetType(IService), New BasicHttpBinding(), "")
        host.Open()
        Return host
    End Function
End Class

Class Program
    Shared Sub Main()
        Dim host As ServiceHost = Service.Open()
        Console.WriteLine("IService an " & Service.Address & ", Ende mit Enter")
        Console.ReadLine()
        host.Close()
    End Sub
End Class
