' WCF client proxy. CompositeType is the data contract exchanged with the service, and it raises
' PropertyChanged when its values change. ServiceClient inherits ClientBase and passes each
' IService call to the channel that ClientBase provides. Its constructors either read the endpoint
' from configuration or take a binding and address directly. Callers build a ServiceClient, call
' GetData or GetDataUsingDataContract, and get back plain strings or CompositeType instances.
Option Strict On
Option Explicit On


Namespace NET4_CS.ServiceReference1
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CompositeType", [Namespace]:="http://schemas.datacontract.org/2004/07/"),  _
     System.SerializableAttribute()>  _
    Public Class CompositeType
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds message members that this contract does not know, so they survive a
        ''' read-modify-send round trip; binary serialization skips this field.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization accept streams that lack this field, leaving
        ''' the default value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BoolValueField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StringValueField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property BoolValue() As Boolean
            Get
                Return Me.BoolValueField
            End Get
            Set
                ' Raises PropertyChanged only on a real change; assigning the current value is
                ' silent.
                If (Me.BoolValueField.Equals(value) <> true) Then
                    Me.BoolValueField = value
                    Me.RaisePropertyChanged("BoolValue")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StringValue() As String
            Get
                Return Me.StringValueField
            End Get
            Set
                ' Compares by reference, not content: an equal but distinct string instance still
                ' counts as a change and raises the event, while the same instance, or Nothing
                ' over Nothing, does not.
                If (Object.ReferenceEquals(Me.StringValueField, value) <> true) Then
                    Me.StringValueField = value
                    Me.RaisePropertyChanged("StringValue")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Subscribers run synchronously on the setter's thread; with no subscribers RaiseEvent
            ' does nothing.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ServiceClient
        Inherits System.ServiceModel.ClientBase(Of NET4_CS.ServiceReference1.IService)
        Implements NET4_CS.ServiceReference1.IService
        
        ''' <summary>
        ''' The parameterless form takes the IService endpoint from the application configuration;
        ''' the named overloads select one endpoint entry, optionally overriding its address.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        Public Function GetData(ByVal value As Integer) As String Implements NET4_CS.ServiceReference1.IService.GetData
            ' The call blocks until the reply arrives; communication errors and service faults
            ' surface here as exceptions.
            Return MyBase.Channel.GetData(value)
        End Function
        
        Public Function GetDataUsingDataContract(ByVal composite As NET4_CS.ServiceReference1.CompositeType) As NET4_CS.ServiceReference1.CompositeType Implements NET4_CS.ServiceReference1.IService.GetDataUsingDataContract
            ' The argument is serialized through CompositeType's data contract, and the reply
            ' comes back as a new instance, not the one passed in.
            Return MyBase.Channel.GetDataUsingDataContract(composite)
        End Function
    End Class
End Namespace
