' Defines the client side of a WCF service: a data contract type sent to and from the service, the
' contract interface, and a client class that forwards each operation to a ClientBase channel. A
' caller creates Service1Client and calls an operation. The channel serializes the arguments,
' sends a SOAP message with the Action named on the interface method, and deserializes the reply
' into the return type. Each of the five operations has a synchronous form and an Async form with
' the same Action, so each pair is one operation on the service. CompositeType raises
' PropertyChanged from its setters, so listeners hear about value changes.
Option Strict On
Option Explicit On


Namespace ServiceReference1
    
    ''' <summary>
    ''' Data contract type exchanged with the service. Members the client does not know are kept in
    ''' ExtensionData, so they survive a round trip.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CompositeType", [Namespace]:="http://schemas.datacontract.org/2004/07/PPWCFServices"),  _
     System.SerializableAttribute()>  _
    Public Class CompositeType
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Extension data is left out of binary serialization and only takes part in data contract
        ''' serialization.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Marked optional so binary data written without this field still deserializes.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BoolValueField As Boolean
        
        ''' <summary>
        ''' Also optional, so binary data written without it leaves this field Nothing instead of
        ''' failing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StringValueField As String
        
        ''' <summary>
        ''' Browsable(false) hides this from property grids. The data contract serializer fills and
        ''' reads it to carry members it does not recognise.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With no Name given, the member is named BoolValue in the message. Because the attribute
        ''' is on the property, deserialization writes through this setter and not straight to the
        ''' field.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property BoolValue() As Boolean
            Get
                Return Me.BoolValueField
            End Get
            Set
                ' PropertyChanged fires only when the value actually changes.
                If (Me.BoolValueField.Equals(value) <> true) Then
                    ' The field is set before the event is raised, so a handler that reads
                    ' BoolValue sees the new value.
                    Me.BoolValueField = value
                    Me.RaisePropertyChanged("BoolValue")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Also serialized through the property, so deserialization runs the setter below.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StringValue() As String
            Get
                Return Me.StringValueField
            End Get
            Set
                ' This compares by reference, so assigning an equal but distinct string still
                ' raises PropertyChanged.
                If (Object.ReferenceEquals(Me.StringValueField, value) <> true) Then
                    ' Assigning Nothing when the field is already Nothing counts as
                    ' reference-equal and raises nothing.
                    Me.StringValueField = value
                    Me.RaisePropertyChanged("StringValue")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' RaiseEvent with no handlers attached does nothing, so the setters need no null check
        ''' before raising.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name passed must match the property exactly, because listeners often pick the
        ''' changed member by this string.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' ConfigurationName is the contract value that endpoint elements in the configuration must use
    ''' for the configuration-based constructors to find them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReference1.IService1")>  _
    Public Interface IService1
        ''' <summary>
        ''' WCF routes the request by Action and the reply by ReplyAction. Both must equal the
        ''' service's values, or the call fails with an action mismatch.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetData", ReplyAction:="http://tempuri.org/IService1/GetDataResponse")>  _
        Function GetData(ByVal value As Integer) As String
        ''' <summary>
        ''' This reuses the GetData Action, so WCF treats it as the task-based form of the same
        ''' operation and not as a separate one.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetData", ReplyAction:="http://tempuri.org/IService1/GetDataResponse")>  _
        Function GetDataAsync(ByVal value As Integer) As System.Threading.Tasks.Task(Of String)
        ''' <summary>
        ''' The CompositeType is serialized by its DataMember properties in the data contract
        ''' namespace set on the class.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetDataUsingDataContract", ReplyAction:="http://tempuri.org/IService1/GetDataUsingDataContractResponse")>  _
        Function GetDataUsingDataContract(ByVal composite As TelneDex.ServiceReference1.CompositeType) As TelneDex.ServiceReference1.CompositeType
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetDataUsingDataContract", ReplyAction:="http://tempuri.org/IService1/GetDataUsingDataContractResponse")>  _
        Function GetDataUsingDataContractAsync(ByVal composite As TelneDex.ServiceReference1.CompositeType) As System.Threading.Tasks.Task(Of TelneDex.ServiceReference1.CompositeType)
        ''' <summary>
        ''' The string arrays travel as serialized lists, so the array that comes back is always a
        ''' new instance, even if the service returns the input unchanged.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetInfo", ReplyAction:="http://tempuri.org/IService1/GetInfoResponse")>  _
        Function GetInfo(ByVal Ref4() As String) As String()
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetInfo", ReplyAction:="http://tempuri.org/IService1/GetInfoResponse")>  _
        Function GetInfoAsync(ByVal Ref4() As String) As System.Threading.Tasks.Task(Of String())
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/ValidateAcct", ReplyAction:="http://tempuri.org/IService1/ValidateAcctResponse")>  _
        Function ValidateAcct(ByVal Ref4() As String) As String()
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/ValidateAcct", ReplyAction:="http://tempuri.org/IService1/ValidateAcctResponse")>  _
        Function ValidateAcctAsync(ByVal Ref4() As String) As System.Threading.Tasks.Task(Of String())
        ''' <summary>
        ''' The whole DataTable, schema and rows, is written into the message, so a large table
        ''' makes a large message and can exceed the binding's size limits.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/SaveFabData", ReplyAction:="http://tempuri.org/IService1/SaveFabDataResponse")>  _
        Function SaveFabData(ByVal UMID As String, ByVal dt As System.Data.DataTable) As Object()
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/SaveFabData", ReplyAction:="http://tempuri.org/IService1/SaveFabDataResponse")>  _
        Function SaveFabDataAsync(ByVal UMID As String, ByVal dt As System.Data.DataTable) As System.Threading.Tasks.Task(Of Object())
    End Interface
    
    ''' <summary>
    ''' Each instance owns one channel, and every method forwards to it. Close the client after use.
    ''' If the channel has faulted, Abort it instead, because Close throws on a faulted channel.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class Service1Client
        Inherits System.ServiceModel.ClientBase(Of TelneDex.ServiceReference1.IService1)
        Implements TelneDex.ServiceReference1.IService1
        
        ''' <summary>
        ''' Uses the endpoint for IService1 in the application configuration. Construction fails if
        ''' there is none, or more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a named endpoint element. This is needed when the configuration has more than
        ''' one endpoint for this contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes the binding from the named endpoint but sends to this address instead of the
        ''' configured one.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string form, but an EndpointAddress can also carry an identity and headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely in code, so no endpoint configuration is needed.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        Public Function GetData(ByVal value As Integer) As String Implements TelneDex.ServiceReference1.IService1.GetData
            ' The channel opens on first use if it is not open yet. A communication failure or
            ' service fault throws from this call.
            Return MyBase.Channel.GetData(value)
        End Function
        
        ''' <summary>
        ''' Exceptions from the call surface when the returned task is awaited, not here.
        ''' </summary>
        Public Function GetDataAsync(ByVal value As Integer) As System.Threading.Tasks.Task(Of String) Implements TelneDex.ServiceReference1.IService1.GetDataAsync
            Return MyBase.Channel.GetDataAsync(value)
        End Function
        
        Public Function GetDataUsingDataContract(ByVal composite As TelneDex.ServiceReference1.CompositeType) As TelneDex.ServiceReference1.CompositeType Implements TelneDex.ServiceReference1.IService1.GetDataUsingDataContract
            ' The reply is deserialized into a new CompositeType, so the argument is not updated
            ' in place. Read the return value to get the result.
            Return MyBase.Channel.GetDataUsingDataContract(composite)
        End Function
        
        Public Function GetDataUsingDataContractAsync(ByVal composite As TelneDex.ServiceReference1.CompositeType) As System.Threading.Tasks.Task(Of TelneDex.ServiceReference1.CompositeType) Implements TelneDex.ServiceReference1.IService1.GetDataUsingDataContractAsync
            ' The task gives the new CompositeType from the reply. The argument object is left as
            ' it was.
            Return MyBase.Channel.GetDataUsingDataContractAsync(composite)
        End Function
        
        Public Function GetInfo(ByVal Ref4() As String) As String() Implements TelneDex.ServiceReference1.IService1.GetInfo
            ' Forwards the array as given; the returned array is built from the reply.
            Return MyBase.Channel.GetInfo(Ref4)
        End Function
        
        Public Function GetInfoAsync(ByVal Ref4() As String) As System.Threading.Tasks.Task(Of String()) Implements TelneDex.ServiceReference1.IService1.GetInfoAsync
            ' Awaiting the task gives the array deserialized from the reply.
            Return MyBase.Channel.GetInfoAsync(Ref4)
        End Function
        
        Public Function ValidateAcct(ByVal Ref4() As String) As String() Implements TelneDex.ServiceReference1.IService1.ValidateAcct
            ' Same shape as GetInfo: a string array in and a new string array out, under a
            ' different Action.
            Return MyBase.Channel.ValidateAcct(Ref4)
        End Function
        
        Public Function ValidateAcctAsync(ByVal Ref4() As String) As System.Threading.Tasks.Task(Of String()) Implements TelneDex.ServiceReference1.IService1.ValidateAcctAsync
            ' Task-based form of ValidateAcct with the same Action, so the service sees one
            ' operation.
            Return MyBase.Channel.ValidateAcctAsync(Ref4)
        End Function
        
        ''' <summary>
        ''' The DataTable must have a TableName set, or serializing it for the call throws.
        ''' </summary>
        Public Function SaveFabData(ByVal UMID As String, ByVal dt As System.Data.DataTable) As Object() Implements TelneDex.ServiceReference1.IService1.SaveFabData
            Return MyBase.Channel.SaveFabData(UMID, dt)
        End Function
        
        Public Function SaveFabDataAsync(ByVal UMID As String, ByVal dt As System.Data.DataTable) As System.Threading.Tasks.Task(Of Object()) Implements TelneDex.ServiceReference1.IService1.SaveFabDataAsync
            ' Serializes the DataTable the same way as SaveFabData. The task completes with the
            ' Object array from the reply.
            Return MyBase.Channel.SaveFabDataAsync(UMID, dt)
        End Function
    End Class
End Namespace
