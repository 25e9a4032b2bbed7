' Declares the WCF service contract for a second SOAP service. Its operations create, read and
' delete macros and dictionary entries, send text or binary messages, and cover ccReturnMessage
' and markMessageSeen. Every operation takes a single request message object and returns a single
' response message object, uses XmlSerializer formatting, and can fail with a WSException fault.
' The interface holds no state, so any order the calls need is up to the calling code or the
' service.
Option Strict On
Option Explicit On


Namespace TMMWebSvcsService
    
    ''' <summary>
    ''' The contract uses its own XML namespace, while the WSException fault sits under the same
    ''' exception namespace as in the other contract. An endpoint must use this ConfigurationName as
    ''' its contract setting.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://websvcs.qtracswebws", ConfigurationName:="TMMWebSvcsService.TMMWebSvcs")>  _
    Public Interface TMMWebSvcs
        
        ''' <summary>
        ''' createMacro puts no MessageParameterAttribute on its return, so its response element
        ''' keeps WCF's default naming. deleteMacro, createDictionaryEntry, deleteDictionaryEntry
        ''' and ccReturnMessage do the same. The remaining operations rename their return element to
        ''' the operation name followed by Return.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function createMacro(ByVal request As createMacroRequest) As createMacroResponse
        
        ''' <summary>
        ''' Every operation sets Action to empty, so requests carry no SOAP action and the service
        ''' must pick the operation from the body element. ReplyAction "*" accepts a reply with any
        ''' action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function deleteMacro(ByVal request As deleteMacroRequest) As deleteMacroResponse
        
        ''' <summary>
        ''' The return element is named getMacroListReturn. A client reading raw XML must expect
        ''' that name rather than the default one.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getMacroList(ByVal request As getMacroListRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getMacroListReturn")> getMacroListResponse
        
        ''' <summary>
        ''' Declares no return element name, like createMacro.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function createDictionaryEntry(ByVal request As createDictionaryEntryRequest) As createDictionaryEntryResponse
        
        ''' <summary>
        ''' SupportFaults:=true has XmlSerializer read the WSException fault detail, so that type
        ''' must be XML-serializable.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function sendBinaryMessage(ByVal request As sendBinaryMessageRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="sendBinaryMessageReturn")> sendBinaryMessageResponse
        
        ''' <summary>
        ''' Declares no return element name, like createMacro.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function deleteDictionaryEntry(ByVal request As deleteDictionaryEntryRequest) As deleteDictionaryEntryResponse
        
        ''' <summary>
        ''' The return element is named getMacroReturn on the wire.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getMacro(ByVal request As getMacroRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getMacroReturn")> getMacroResponse
        
        ''' <summary>
        ''' ccReturnMessage declares no return element name, so its response uses WCF's default
        ''' naming.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ccReturnMessage(ByVal request As ccReturnMessageRequest) As ccReturnMessageResponse
        
        ''' <summary>
        ''' The return element is named getDictionaryEntryReturn on the wire.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getDictionaryEntry(ByVal request As getDictionaryEntryRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getDictionaryEntryReturn")> getDictionaryEntryResponse
        
        ''' <summary>
        ''' The return element is named markMessageSeenReturn, and failures arrive as the
        ''' WSException fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function markMessageSeen(ByVal request As markMessageSeenRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="markMessageSeenReturn")> markMessageSeenResponse
        
        ''' <summary>
        ''' getMacroEx is a separate operation from getMacro, with its own request and response
        ''' types and a return element named getMacroExReturn.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getMacroEx(ByVal request As getMacroExRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getMacroExReturn")> getMacroExResponse
        
        ''' <summary>
        ''' sendTextMessage follows the same rules as sendBinaryMessage: empty action, XmlSerializer
        ''' formatting, a WSException fault, and a return element named sendTextMessageReturn.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException", Namespace:="http://exception.sharedws"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function sendTextMessage(ByVal request As sendTextMessageRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="sendTextMessageReturn")> sendTextMessageResponse
    End Interface
    
End Namespace
