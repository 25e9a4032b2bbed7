' Declares the WCF contract a client channel uses to call a SOAP service: each of the three
' operations sends one request message object and gets one response object back. XmlSerializer
' handles the payloads, and a WSException fault contract lets server errors arrive as typed
' faults. The contract sets no call order.
Option Strict On
Option Explicit On

Imports System

''' <summary>
''' ConfigurationName must match the contract named in the client endpoint configuration, or the
''' channel cannot be built from config.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.ServiceModel.ServiceContractAttribute(Namespace:="http://websvcs.otswebws", ConfigurationName:="ServiceReference1.OTSWebSvcs")>  _
Public Interface OTSWebSvcs
    
    ''' <summary>
    ''' An empty Action sends an empty SOAP action, and ReplyAction "*" accepts a reply with any
    ''' action.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
     System.ServiceModel.FaultContractAttribute(GetType(Connector_GalvaLor.ServiceReference1.WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function dequeue(ByVal request As Connector_GalvaLor.ServiceReference1.dequeueRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="dequeueReturn")> Connector_GalvaLor.ServiceReference1.dequeueResponse
    
    <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
     System.ServiceModel.FaultContractAttribute(GetType(Connector_GalvaLor.ServiceReference1.WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function getSubscriberInfo(ByVal request As Connector_GalvaLor.ServiceReference1.getSubscriberInfoRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getSubscriberInfoReturn")> Connector_GalvaLor.ServiceReference1.getSubscriberInfoResponse
    
    ''' <summary>
    ''' The return element is named dequeue2Return, so the reply must use that element name to
    ''' deserialize.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
     System.ServiceModel.FaultContractAttribute(GetType(Connector_GalvaLor.ServiceReference1.WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function dequeue2(ByVal request As Connector_GalvaLor.ServiceReference1.dequeue2Request) As <System.ServiceModel.MessageParameterAttribute(Name:="dequeue2Return")> Connector_GalvaLor.ServiceReference1.dequeue2Response
End Interface
