Option Strict Off
Option Explicit On


Namespace ZalneLin_Driver_wsdl
    
    ''' <summary>
    ''' The driver service's contract as DriverSoapClient calls it: every operation is a SOAP 1.2
    ''' document call in the service namespace whose body is read and written by XmlSerializer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://www.omnitracs.com", ConfigurationName:="ZalneLin_Driver_wsdl.DriverSoap")>  _
    Public Interface DriverSoap
        
        ''' <summary>
        ''' The Action header is the service namespace plus the operation name. ReplyAction "*"
        ''' accepts a reply with any action. Parameter names become body element names inside the
        ''' wrapper, so renaming addParams changes the XML the service receives.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/Add", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Add(ByVal addParams As AddRequest) As AddResponse
        
        ''' <summary>
        ''' AddEx sends an AddExRequest under its own action but returns the same AddResponse type
        ''' as Add, so one reply-handling path serves both.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/AddEx", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function AddEx(ByVal addParams As AddExRequest) As AddResponse
        
        ''' <summary>
        ''' This is the third operation in the add family and also returns AddResponse. Its body
        ''' element is named addWithCarrierRequest after the parameter.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/AddWithCarrierName", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function AddWithCarrierName(ByVal addWithCarrierRequest As AddWithCarrierRequest) As AddResponse
        
        ''' <summary>
        ''' Update, UpdateDriver, UpdateEx, UpdateDriverEx and UpdateCarrier all return
        ''' UpdateResponse. They differ only in request type and action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/Update", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Update(ByVal updateParams As UpdateRequest) As UpdateResponse
        
        ''' <summary>
        ''' UpdateDriver takes an UpdateStoredDataRequest but keeps the parameter name updateParams.
        ''' Its body element therefore has the same name as Update's, while the wrapper and action
        ''' differ.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/UpdateDriver", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function UpdateDriver(ByVal updateParams As UpdateStoredDataRequest) As UpdateResponse
        
        ''' <summary>
        ''' UpdateEx carries an UpdateExRequest under its own action. The reply is read into the
        ''' shared UpdateResponse type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/UpdateEx", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function UpdateEx(ByVal updateParams As UpdateExRequest) As UpdateResponse
        
        ''' <summary>
        ''' UpdateDriverEx uses DriverExUpdateRequest, with the same updateParams element name as
        ''' the other update operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/UpdateDriverEx", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function UpdateDriverEx(ByVal updateParams As DriverExUpdateRequest) As UpdateResponse
        
        ''' <summary>
        ''' UpdateCarrier's body element is named updateCarrierRequest, after its parameter.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/UpdateCarrier", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function UpdateCarrier(ByVal updateCarrierRequest As UpdateCarrierRequest) As UpdateResponse
        
        ''' <summary>
        ''' ExportDriver and ExportDriverByDepotId both read their replies into
        ''' ExportDriverResponse.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/ExportDriver", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ExportDriver(ByVal request As ExportDriverRequest) As ExportDriverResponse
        
        ''' <summary>
        ''' Unlike the driver exports, ExportDriverClock and its by-depot form return different
        ''' response types.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/ExportDriverClock", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ExportDriverClock(ByVal request As ExportDriverClockRequest) As ExportDriverClockResponse
        
        ''' <summary>
        ''' The service matches the action text, so "ByDepotId" here must keep its casing regardless
        ''' of the "ID" spelling in the request type's name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/ExportDriverByDepotId", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ExportDriverByDepotId(ByVal request As ExportDriverByDepotIDRequest) As ExportDriverResponse
        
        ''' <summary>
        ''' This operation returns ExportDriverClockByDepotIdResponse, not the
        ''' ExportDriverClockResponse that ExportDriverClock uses.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/ExportDriverClockByDepotId", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ExportDriverClockByDepotId(ByVal request As ExportDriverClockByDepotIDRequest) As ExportDriverClockByDepotIdResponse
        
        ''' <summary>
        ''' The body element is named request, as in most of the export and query operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/ExportDriverLog", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ExportDriverLog(ByVal request As ExportDriverLogRequest) As ExportDriverLogResponse
        
        ''' <summary>
        ''' GetDriversInGroup, GetDriversInDepot and GetDrivers all read their replies into
        ''' DriversResponse.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/GetDriversInGroup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetDriversInGroup(ByVal request As DriversInGroupRequest) As DriversResponse
        
        ''' <summary>
        ''' This is the depot form of the driver list, which differs from the group form only in
        ''' request type and action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/GetDriversInDepot", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetDriversInDepot(ByVal request As DriversInDepotRequest) As DriversResponse
        
        ''' <summary>
        ''' The brackets let the Visual Basic keyword Get serve as the method name. The operation
        ''' name and action remain Get.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/Get", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function [Get](ByVal request As DriverRequest) As DriverResponse
        
        ''' <summary>
        ''' With no parameters, the request wrapper element is sent empty.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/GetDrivers", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetDrivers() As DriversResponse
        
        ''' <summary>
        ''' This is a single request/response pair with its own action, like the other lookup
        ''' operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/GetDataRanges", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetDataRanges(ByVal request As DriverDataRangeRequest) As DriverDataRangeResponse
        
        ''' <summary>
        ''' DriverOdometers takes a DriverOdometersRequest and returns a DriverOdometersResponse.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/DriverOdometers", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function DriverOdometers(ByVal request As DriverOdometersRequest) As DriverOdometersResponse
        
        ''' <summary>
        ''' This operation takes the message contract classes declared below instead of plain types,
        ''' so those classes define the whole SOAP body. Callers wrap their
        ''' GetRestBreakExemptionUsageRequest and read GetRestBreakExemptionUsageResult from the
        ''' reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/GetRestBreakExemptionUsage", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetRestBreakExemptionUsage(ByVal request As GetRestBreakExemptionUsageRequest1) As GetRestBreakExemptionUsageResponse1
        
        ''' <summary>
        ''' This depot form uses the same wrapping pattern, with the ByDepotRequest1 and
        ''' ByDepotResponse1 classes.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/GetRestBreakExemptionUsageByDepot", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetRestBreakExemptionUsageByDepot(ByVal request As GetRestBreakExemptionUsageByDepotRequest1) As GetRestBreakExemptionUsageByDepotResponse1
        
        ''' <summary>
        ''' DriverViolations and DriverViolationsByGroup each have their own request and response
        ''' types.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/DriverViolations", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function DriverViolations(ByVal request As DriverViolationsRequest) As DriverViolationsResponse
        
        ''' <summary>
        ''' This is the group form of the violations query, under its own action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/DriverViolationsByGroup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function DriverViolationsByGroup(ByVal request As DriverViolationsByGroupRequest) As DriverViolationsByGroupResponse
        
        ''' <summary>
        ''' The body element is named logEventsParams, after the parameter.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/LogEvents", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function LogEvents(ByVal logEventsParams As DriverLogEventsRequest) As DriverLogEventsResponse
        
        ''' <summary>
        ''' The log queue comes in plain and ByGroup forms, and each has an Ex variant with its own
        ''' request and response types.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/DriverLogQueue", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function DriverLogQueue(ByVal request As DriverLogQueueRequest) As DriverLogQueueResponse
        
        ''' <summary>
        ''' This is the group form of DriverLogQueue.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/DriverLogQueueByGroup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function DriverLogQueueByGroup(ByVal request As DriverLogQueueByGroupRequest) As DriverLogQueueByGroupResponse
        
        ''' <summary>
        ''' The Ex variant takes DriverLogQueueRequestEx and returns DriverLogQueueResponseEx.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/DriverLogQueueEx", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function DriverLogQueueEx(ByVal request As DriverLogQueueRequestEx) As DriverLogQueueResponseEx
        
        ''' <summary>
        ''' This is the Ex variant of the group form, with its own request and response types.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/DriverLogQueueByGroupEx", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function DriverLogQueueByGroupEx(ByVal request As DriverLogQueueByGroupRequestEx) As DriverLogQueueByGroupResponseEx
        
        ''' <summary>
        ''' USDriverLogReport and USDriverLogReport2 share both types and differ only in action, so
        ''' the method called decides which service operation runs.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/USDriverLogReport", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function USDriverLogReport(ByVal USDriverLogReportRequest As USDriverLogReportRequest) As USDriverLogReportResponse
        
        ''' <summary>
        ''' The Canada report follows the same pairing as the US report, with a second action
        ''' declared below.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/CanadaDriverLogReport", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function CanadaDriverLogReport(ByVal CanadaDriverLogReportRequest As CanadaDriverLogReportRequest) As CanadaDriverLogReportResponse
        
        ''' <summary>
        ''' This takes the same request and response types as USDriverLogReport, sent under the
        ''' USDriverLogReport2 action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/USDriverLogReport2", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function USDriverLogReport2(ByVal USDriverLogReportRequest As USDriverLogReportRequest) As USDriverLogReportResponse
        
        ''' <summary>
        ''' This takes the same types as CanadaDriverLogReport, sent under the
        ''' CanadaDriverLogReport2 action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/CanadaDriverLogReport2", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function CanadaDriverLogReport2(ByVal CanadaDriverLogReportRequest As CanadaDriverLogReportRequest) As CanadaDriverLogReportResponse
        
        ''' <summary>
        ''' VerifyAccess sends an empty request, and its Boolean result is read from the reply
        ''' wrapper.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/VerifyAccess", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function VerifyAccess() As Boolean
        
        ''' <summary>
        ''' The result is a BooleanResponse object, not a plain Boolean as in VerifyAccess.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/CreateDriverGroup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function CreateDriverGroup(ByVal CreateDriverGroupRequest As GroupRequest) As BooleanResponse
        
        ''' <summary>
        ''' Both GroupRequest values go into the request wrapper in parameter order, as the
        ''' existingValues and then the newValues elements. Reordering or renaming the parameters
        ''' changes the message.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/UpdateDriverGroup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function UpdateDriverGroup(ByVal existingValues As GroupRequest, ByVal newValues As GroupRequest) As BooleanResponse
        
        ''' <summary>
        ''' This is declared as a Sub, but it is not marked one-way. The call still waits for the
        ''' service's reply, and a fault surfaces as an exception.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/RemoveFromVehicle", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Sub RemoveFromVehicle(ByVal driverId As String)
        
        ''' <summary>
        ''' GetRollOffTime and GetRollOffTimeByDepotId both return RollOffTimeResponse.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/GetRollOffTime", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetRollOffTime(ByVal RequestParams As RollOffTimeRequest) As RollOffTimeResponse
        
        ''' <summary>
        ''' This by-depot form differs only in request type and action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/GetRollOffTimeByDepotId", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetRollOffTimeByDepotId(ByVal RequestParams As RollOffTimeByDepotIdRequest) As RollOffTimeResponse
        
        ''' <summary>
        ''' The body element is named ViolationEventsParams, after the parameter.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/GetViolationEvents", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetViolationEvents(ByVal ViolationEventsParams As ViolationEventsRequest) As ViolationEventsResponse
        
        ''' <summary>
        ''' ClockInOut takes a ClockInOutRequest and returns a ClockInOutResponse.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/ClockInOut", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ClockInOut(ByVal clockInOutRequest As ClockInOutRequest) As ClockInOutResponse
        
        ''' <summary>
        ''' GetLogExceptions and its by-depot form each use their own request and response types.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/GetLogExceptions", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetLogExceptions(ByVal request As GetLogExceptionsRequest) As GetLogExceptionsResponse
        
        ''' <summary>
        ''' This is the depot form of GetLogExceptions.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.omnitracs.com/GetLogExceptionsByDepot", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetLogExceptionsByDepot(ByVal request As GetLogExceptionsByDepotRequest) As GetLogExceptionsByDepotResponse
        
    End Interface
    
    ''' <summary>
    ''' The whole request body is one wrapper element named GetRestBreakExemptionUsage in the
    ''' service namespace. The 1 suffix keeps this class apart from
    ''' GetRestBreakExemptionUsageRequest, the type it carries.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetRestBreakExemptionUsage", WrapperNamespace:="http://www.omnitracs.com", IsWrapped:=true)>  _
    Public Class GetRestBreakExemptionUsageRequest1
        
        ''' <summary>
        ''' This is the only body member (Order 0). It is written as a child element named after
        ''' this field.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.omnitracs.com", Order:=0)>  _
        Public GetRestBreakExemptionUsageRequest As GetRestBreakExemptionUsageRequest
        
        ''' <summary>
        ''' A parameterless constructor lets the message be created empty and filled in field by
        ''' field.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This constructor lets a caller build the request around an existing inner object in one
        ''' step.
        ''' </summary>
        Public Sub New(ByVal GetRestBreakExemptionUsageRequest As GetRestBreakExemptionUsageRequest)
            MyBase.New
            Me.GetRestBreakExemptionUsageRequest = GetRestBreakExemptionUsageRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply must arrive wrapped in a GetRestBreakExemptionUsageResponse element for this class
    ''' to read it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetRestBreakExemptionUsageResponse", WrapperNamespace:="http://www.omnitracs.com", IsWrapped:=true)>  _
    Public Class GetRestBreakExemptionUsageResponse1
        
        ''' <summary>
        ''' The reply's child element must be named GetRestBreakExemptionUsageResult to land in this
        ''' field.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.omnitracs.com", Order:=0)>  _
        Public GetRestBreakExemptionUsageResult As GetRestBreakExemptionUsageResponse
        
        ''' <summary>
        ''' This leaves the result field empty until the reply is read into it.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This constructor sets the result directly, as when a reply object is built by hand.
        ''' </summary>
        Public Sub New(ByVal GetRestBreakExemptionUsageResult As GetRestBreakExemptionUsageResponse)
            MyBase.New
            Me.GetRestBreakExemptionUsageResult = GetRestBreakExemptionUsageResult
        End Sub
    End Class
    
    ''' <summary>
    ''' This is the same wrapper pattern as the usage request, with the element named
    ''' GetRestBreakExemptionUsageByDepot.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetRestBreakExemptionUsageByDepot", WrapperNamespace:="http://www.omnitracs.com", IsWrapped:=true)>  _
    Public Class GetRestBreakExemptionUsageByDepotRequest1
        
        ''' <summary>
        ''' The inner by-depot request is the only body element, at Order 0.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.omnitracs.com", Order:=0)>  _
        Public GetRestBreakExemptionUsageByDepotRequest As GetRestBreakExemptionUsageByDepotRequest
        
        ''' <summary>
        ''' This creates the message with no inner request set.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This constructor wraps a ready-made by-depot request for sending.
        ''' </summary>
        Public Sub New(ByVal GetRestBreakExemptionUsageByDepotRequest As GetRestBreakExemptionUsageByDepotRequest)
            MyBase.New
            Me.GetRestBreakExemptionUsageByDepotRequest = GetRestBreakExemptionUsageByDepotRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply wrapper element is named GetRestBreakExemptionUsageByDepotResponse.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetRestBreakExemptionUsageByDepotResponse", WrapperNamespace:="http://www.omnitracs.com", IsWrapped:=true)>  _
    Public Class GetRestBreakExemptionUsageByDepotResponse1
        
        ''' <summary>
        ''' The reply element must be named GetRestBreakExemptionUsageByDepotResult to fill this
        ''' field.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.omnitracs.com", Order:=0)>  _
        Public GetRestBreakExemptionUsageByDepotResult As GetRestBreakExemptionUsageByDepotResponse
        
        ''' <summary>
        ''' This creates the reply holder with an empty result.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This constructor builds the reply holder around an existing result object.
        ''' </summary>
        Public Sub New(ByVal GetRestBreakExemptionUsageByDepotResult As GetRestBreakExemptionUsageByDepotResponse)
            MyBase.New
            Me.GetRestBreakExemptionUsageByDepotResult = GetRestBreakExemptionUsageByDepotResult
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class GroupRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class BooleanResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class RollOffTimeRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class RollOffTimeResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class Tractor
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DepotLocation
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DutyStatusInfo
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class Clocks
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Enum FeatureAllowedEnum
        
        '''<remarks/>
        None
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Enum RuleSetEnum
        
        '''<remarks/>
        None
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Enum CANDefaultDutyCycleEnum
        
        '''<remarks/>
        None
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Enum OffDutyDrivingPolicyEnum
        
        '''<remarks/>
        None
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Enum ODD
        
        '''<remarks/>
        None
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Enum EditType
        
        '''<remarks/>
        None
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Enum DutyStatusEnum
        
        '''<remarks/>
        None
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Enum ClockInOutAction
        
        '''<remarks/>
        None
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Enum CanadaRegions
        
        '''<remarks/>
        None
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Enum LogExceptionType
        
        '''<remarks/>
        None
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Enum HOSRuleSetEnum
        
        '''<remarks/>
        None
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Enum EventTypeEnum
        
        '''<remarks/>
        None
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Enum DistanceUnit
        
        '''<remarks/>
        None
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Enum ClockInOutResponseCode
        
        '''<remarks/>
        None
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Enum CANDutyCycleEnum
        
        '''<remarks/>
        None
    End Enum
    
End Namespace
