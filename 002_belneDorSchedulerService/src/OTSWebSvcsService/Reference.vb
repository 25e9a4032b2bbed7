Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.ServiceModel
Imports System.Xml.Serialization


Namespace OTSWebSvcsService
    
    ''' <summary>
    ''' Block of transactions returned by dequeue2: the count, and the transactions' XML as base64
    ''' text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1064.2"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://datatype.otswebws")>  _
    Public Class TransactionBlock2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing store for count. Only the count property writes it, so each change made through
        ''' the property also raises PropertyChanged.
        ''' </summary>
        Private countField As Integer
        
        ''' <summary>
        ''' Holds the bytes that XmlSerializer decoded from the base64Binary transactions element.
        ''' The setter stores the array reference it is given.
        ''' </summary>
        Private transactionsField() As Byte
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property count() As Integer
            Get
                Return Me.countField
            End Get
            Set
                ' The event is raised on every set, with no comparison to the old value.
                Me.countField = value
                Me.RaisePropertyChanged("count")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="base64Binary", Order:=1)>  _
        Public Property transactions() As Byte()
            Get
                Return Me.transactionsField
            End Get
            Set
                ' As with count, the event is raised for each assignment, and a Nothing array is
                ' stored as it is.
                Me.transactionsField = value
                Me.RaisePropertyChanged("transactions")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copying the delegate to a local first means a handler removed by another thread
            ' between the test and the call cannot leave the invoked delegate Nothing.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the delegate is Nothing, and no event is raised.
            If (Not (propertyChanged) Is Nothing) Then
                ' The argument carries the property name exactly as the setters pass it, so a
                ' handler that compares names must use the lower-case spellings count and
                ' transactions.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Wraps the single refId body member in a dequeue element. The wrapper name and namespace must
    ''' match what the service expects, or the service cannot recognise the operation.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="dequeue", WrapperNamespace:="http://websvcs.otswebws", IsWrapped:=true)>  _
    Public Class dequeueRequest
        
        ''' <summary>
        ''' IsNullable true means a refId of Nothing is still sent, as an element marked xsi:nil,
        ''' instead of being left out. Unqualified keeps the child element out of the wrapper's
        ''' namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.otswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public refId As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal refId As String)
            MyBase.New
            Me.refId = refId
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="dequeueResponse", WrapperNamespace:="http://websvcs.otswebws", IsWrapped:=true)>  _
    Public Class dequeueResponse
        
        ''' <summary>
        ''' A nil element in the reply arrives here as Nothing, so callers must test it before use.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.otswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public dequeueReturn As TransactionBlock
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal dequeueReturn As TransactionBlock)
            MyBase.New
            Me.dequeueReturn = dequeueReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' This message has no body members, so the request is an empty getSubscriberInfo wrapper
    ''' element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getSubscriberInfo", WrapperNamespace:="http://websvcs.otswebws", IsWrapped:=true)>  _
    Public Class getSubscriberInfoRequest
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getSubscriberInfoResponse", WrapperNamespace:="http://websvcs.otswebws", IsWrapped:=true)>  _
    Public Class getSubscriberInfoResponse
        
        ''' <summary>
        ''' The answer to getSubscriberInfo comes back as one string, and a nil element gives
        ''' Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.otswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public getSubscriberInfoReturn As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal getSubscriberInfoReturn As String)
            MyBase.New
            Me.getSubscriberInfoReturn = getSubscriberInfoReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' Request message for dequeue2: the subscriber's reference id and the id of the last
    ''' transaction already taken; the service answers the transactions after it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="dequeue2", WrapperNamespace:="http://websvcs.otswebws", IsWrapped:=true)>  _
    Public Class dequeue2Request
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.otswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public refId As String
        
        ''' <summary>
        ''' Order 1 places lastTranId after refId in the wrapper. Swapping the Order values changes
        ''' the element sequence the service receives.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.otswebws", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public lastTranId As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal refId As String, ByVal lastTranId As String)
            MyBase.New
            Me.refId = refId
            Me.lastTranId = lastTranId
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="dequeue2Response", WrapperNamespace:="http://websvcs.otswebws", IsWrapped:=true)>  _
    Public Class dequeue2Response
        
        ''' <summary>
        ''' This is Nothing when the service returns a nil dequeue2Return element. The client's
        ''' dequeue2 passes the value straight back.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.otswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public dequeue2Return As TransactionBlock2
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal dequeue2Return As TransactionBlock2)
            MyBase.New
            Me.dequeue2Return = dequeue2Return
        End Sub
    End Class
    
    ''' <summary>
    ''' Combines the service contract with IClientChannel, so one object can be called for
    ''' operations and can also be opened, closed and given timeouts.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Interface OTSWebSvcsChannel
        Inherits belneDor_Scheduler_Service.OTSWebSvcsService.OTSWebSvcs, System.ServiceModel.IClientChannel
    End Interface
    
    ''' <summary>
    ''' Client proxy for the OTS web service; its endpoint comes from the program's configuration
    ''' (contract OTSWebSvcsService.OTSWebSvcs).
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class OTSWebSvcsClient
        Inherits System.ServiceModel.ClientBase(Of belneDor_Scheduler_Service.OTSWebSvcsService.OTSWebSvcs)
        Implements belneDor_Scheduler_Service.OTSWebSvcsService.OTSWebSvcs
        
        ''' <summary>
        ''' Takes the endpoint for this contract from the application configuration file.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a named endpoint element from the configuration, for when several exist for the
        ''' contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Builds the client from a binding and an address given in code, with no configuration
        ''' entry needed.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Implements the contract's dequeue. It is reached through the interface and takes and
        ''' returns whole message objects.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function OTSWebSvcsService_OTSWebSvcs_dequeue(ByVal request As belneDor_Scheduler_Service.OTSWebSvcsService.dequeueRequest) As belneDor_Scheduler_Service.OTSWebSvcsService.dequeueResponse Implements belneDor_Scheduler_Service.OTSWebSvcsService.OTSWebSvcs.dequeue
            ' The call blocks until the reply arrives. A fault or communication error is thrown to
            ' the caller.
            Return MyBase.Channel.dequeue(request)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function OTSWebSvcsService_OTSWebSvcs_getSubscriberInfo(ByVal request As belneDor_Scheduler_Service.OTSWebSvcsService.getSubscriberInfoRequest) As belneDor_Scheduler_Service.OTSWebSvcsService.getSubscriberInfoResponse Implements belneDor_Scheduler_Service.OTSWebSvcsService.OTSWebSvcs.getSubscriberInfo
            Return MyBase.Channel.getSubscriberInfo(request)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function OTSWebSvcsService_OTSWebSvcs_dequeue2(ByVal request As belneDor_Scheduler_Service.OTSWebSvcsService.dequeue2Request) As belneDor_Scheduler_Service.OTSWebSvcsService.dequeue2Response Implements belneDor_Scheduler_Service.OTSWebSvcsService.OTSWebSvcs.dequeue2
            ' Like dequeue above, this forwards the message unchanged. The public dequeue2 below
            ' reaches it through the interface.
            Return MyBase.Channel.dequeue2(request)
        End Function
        
        ''' <summary>
        ''' Takes the two values, hides the message objects and returns only the transaction block.
        ''' </summary>
        Public Function dequeue2(ByVal refId As String, ByVal lastTranId As String) As belneDor_Scheduler_Service.OTSWebSvcsService.TransactionBlock2
            Dim inValue As dequeue2Request = New dequeue2Request()
            inValue.refId = refId
            inValue.lastTranId = lastTranId
            ' The cast is needed because this class's own dequeue2 takes two strings. Calling
            ' through the interface reaches the message-based dequeue2 implemented above.
            Dim retVal As dequeue2Response = CType(Me,OTSWebSvcs).dequeue2(inValue)
            ' No check is made here, so a nil reply element returns Nothing to the caller.
            Return retVal.dequeue2Return
        End Function
    End Class
End Namespace

Namespace MyNamespace
    
    ''' <summary>
    ''' The OTS service's own security header: the user name, company and password travel as
    ''' plain elements of one SOAP header.
    ''' </summary>
    Public Class Alderex_SOAP_SecurityHeader
        Inherits System.ServiceModel.Channels.MessageHeader
        
        ''' <summary>
        ''' Read each time the header is written, so values set before a message is sent are the
        ''' ones that go out.
        ''' </summary>
        Public Username As String
        Public Company As String
        Public Password As String
        
        ''' <summary>
        ''' Name and Namespace form the header's outer element, so the service must look for this
        ''' exact pair.
        ''' </summary>
        Public Overrides ReadOnly Property Name() As String
            Get
                Return "SecurityHeader"
            End Get
        End Property
        
        Public Overrides ReadOnly Property [Namespace]() As String
            Get
                Return "http://websvcs.otswebws"
            End Get
        End Property
        
        ''' <summary>
        ''' Writes only the child elements. MessageHeader writes the outer SecurityHeader element
        ''' itself from Name and Namespace.
        ''' </summary>
        Protected Overrides Sub OnWriteHeaderContents(ByVal writer As System.Xml.XmlDictionaryWriter, ByVal messageVersion As System.ServiceModel.Channels.MessageVersion)
            ' The element names are fixed strings, so renaming a field does not change what is
            ' sent.
            writer.WriteElementString("Username", Username)
            writer.WriteElementString("Company", Company)
            writer.WriteElementString("Password", Password)
        End Sub
    End Class
End Namespace
