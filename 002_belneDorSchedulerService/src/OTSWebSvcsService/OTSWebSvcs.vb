' Declares the WCF service contract that a channel or client proxy uses to call a SOAP service
' offering dequeue, getSubscriberInfo and dequeue2. Each call sends one request message object and
' gets back one response message object, and an error on the service side arrives as a WSException
' fault.
Option Strict On
Option Explicit On


Namespace OTSWebSvcsService
    
    ''' <summary>
    ''' An endpoint in the application configuration must name this ConfigurationName as its
    ''' contract for WCF to bind that endpoint to this interface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://websvcs.otswebws", ConfigurationName:="OTSWebSvcsService.OTSWebSvcs")>  _
    Public Interface OTSWebSvcs
        
        ''' <summary>
        ''' An empty Action means the request carries no SOAP action, so the service must tell
        ''' operations apart by the body element. ReplyAction "*" accepts a reply with any action.
        ''' The return element is named dequeueReturn on the wire.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function dequeue(ByVal request As dequeueRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="dequeueReturn")> dequeueResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getSubscriberInfo(ByVal request As getSubscriberInfoRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getSubscriberInfoReturn")> getSubscriberInfoResponse
        
        ''' <summary>
        ''' SupportFaults:=true has XmlSerializer, not the data contract serializer, read the
        ''' WSException fault detail.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function dequeue2(ByVal request As dequeue2Request) As <System.ServiceModel.MessageParameterAttribute(Name:="dequeue2Return")> dequeue2Response
    End Interface
End Namespace
