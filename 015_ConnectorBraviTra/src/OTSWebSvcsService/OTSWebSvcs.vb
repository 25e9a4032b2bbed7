' Defines the client-side contract for a SOAP web service with three operations: two dequeue
' variants and a subscriber-info lookup. Each operation sends one request message object, receives
' one response object through XmlSerializer, and may return a WSException fault.
Option Strict On
Option Explicit On

Imports System

Namespace OTSWebSvcsService
    
    ''' <summary>
    ''' ConfigurationName must match the contract name used by endpoint configuration, and Namespace
    ''' sets the XML namespace of the messages.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://websvcs.otswebws", ConfigurationName:="OTSWebSvcsService.OTSWebSvcs")>  _
    Public Interface OTSWebSvcs

        ''' <summary>
        ''' Action="" sends an empty SOAPAction, and ReplyAction="*" accepts any reply action;
        ''' WSException faults surface as FaultException(Of WSException).
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", [Namespace]:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True)>  _
        Function dequeue(ByVal request As dequeueRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="dequeueReturn")> dequeueResponse

        ''' <summary>
        ''' The return element on the wire is named getSubscriberInfoReturn.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", [Namespace]:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True)>  _
        Function getSubscriberInfo(ByVal request As getSubscriberInfoRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getSubscriberInfoReturn")> getSubscriberInfoResponse

        ''' <summary>
        ''' Same shape and fault handling as dequeue, but with its own request and response types.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", [Namespace]:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True)>  _
        Function dequeue2(ByVal request As dequeue2Request) As <System.ServiceModel.MessageParameterAttribute(Name:="dequeue2Return")> dequeue2Response
    End Interface
    
End Namespace
