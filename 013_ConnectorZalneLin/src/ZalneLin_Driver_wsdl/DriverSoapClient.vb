' Client-side proxy for the Driver SOAP service: each public method hands its argument to the WCF
' channel that ClientBase builds for the DriverSoap contract and returns the service's reply
' unchanged. The constructors only choose where the endpoint address and binding come from. No
' request goes out until a method is called; the channel is then created on first use and reused
' by later calls on the same instance. Two operations use wrapped message types, so a hidden
' member satisfies DriverSoap while a plainer overload packs the bare request and unpacks the
' result. Closing or aborting the instance is left to the caller.
Option Strict Off
Option Explicit On


Namespace ZalneLin_Driver_wsdl
    
    ''' <summary>
    ''' Marked so the debugger steps over these one-line forwarding bodies instead of stopping in
    ''' them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class DriverSoapClient
        Inherits System.ServiceModel.ClientBase(Of DriverSoap)
        Implements DriverSoap
        
        ''' <summary>
        ''' Takes the address and binding from the single endpoint configured for the DriverSoap
        ''' contract in application configuration. Creating the channel fails if no such endpoint
        ''' exists or if more than one does.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a named endpoint element from configuration, so several configured endpoints can
        ''' coexist.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the named endpoint's binding but replaces its configured address with this URI
        ''' string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but the address object can also carry identity and headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file; the caller supplies the binding and address directly.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Each forwarding method returns what the service sends back. Transport or server errors
        ''' surface as exceptions from the channel, such as FaultException, CommunicationException
        ''' or TimeoutException. Once the channel is faulted, further calls on this instance fail,
        ''' so the instance must be aborted and replaced.
        ''' </summary>
        Public Function Add(ByVal addParams As AddRequest) As AddResponse Implements DriverSoap.Add
            Return MyBase.Channel.Add(addParams)
        End Function
        
        ''' <summary>
        ''' Shares AddResponse with Add and AddWithCarrierName, so the reply type alone does not
        ''' show which add operation ran.
        ''' </summary>
        Public Function AddEx(ByVal addParams As AddExRequest) As AddResponse Implements DriverSoap.AddEx
            Return MyBase.Channel.AddEx(addParams)
        End Function
        
        Public Function AddWithCarrierName(ByVal addWithCarrierRequest As AddWithCarrierRequest) As AddResponse Implements DriverSoap.AddWithCarrierName
            Return MyBase.Channel.AddWithCarrierName(addWithCarrierRequest)
        End Function
        
        ''' <summary>
        ''' The five update operations below all return UpdateResponse; only the request type and
        ''' method name select which server operation is invoked.
        ''' </summary>
        Public Function Update(ByVal updateParams As UpdateRequest) As UpdateResponse Implements DriverSoap.Update
            Return MyBase.Channel.Update(updateParams)
        End Function
        
        Public Function UpdateDriver(ByVal updateParams As UpdateStoredDataRequest) As UpdateResponse Implements DriverSoap.UpdateDriver
            Return MyBase.Channel.UpdateDriver(updateParams)
        End Function
        
        Public Function UpdateEx(ByVal updateParams As UpdateExRequest) As UpdateResponse Implements DriverSoap.UpdateEx
            Return MyBase.Channel.UpdateEx(updateParams)
        End Function
        
        Public Function UpdateDriverEx(ByVal updateParams As DriverExUpdateRequest) As UpdateResponse Implements DriverSoap.UpdateDriverEx
            Return MyBase.Channel.UpdateDriverEx(updateParams)
        End Function
        
        Public Function UpdateCarrier(ByVal updateCarrierRequest As UpdateCarrierRequest) As UpdateResponse Implements DriverSoap.UpdateCarrier
            Return MyBase.Channel.UpdateCarrier(updateCarrierRequest)
        End Function
        
        ''' <summary>
        ''' The depot-based and log exports follow the same pattern: each request type maps to
        ''' exactly one service operation.
        ''' </summary>
        Public Function ExportDriver(ByVal request As ExportDriverRequest) As ExportDriverResponse Implements DriverSoap.ExportDriver
            Return MyBase.Channel.ExportDriver(request)
        End Function
        
        Public Function ExportDriverClock(ByVal request As ExportDriverClockRequest) As ExportDriverClockResponse Implements DriverSoap.ExportDriverClock
            Return MyBase.Channel.ExportDriverClock(request)
        End Function
        
        Public Function ExportDriverByDepotId(ByVal request As ExportDriverByDepotIDRequest) As ExportDriverResponse Implements DriverSoap.ExportDriverByDepotId
            Return MyBase.Channel.ExportDriverByDepotId(request)
        End Function
        
        Public Function ExportDriverClockByDepotId(ByVal request As ExportDriverClockByDepotIDRequest) As ExportDriverClockByDepotIdResponse Implements DriverSoap.ExportDriverClockByDepotId
            Return MyBase.Channel.ExportDriverClockByDepotId(request)
        End Function
        
        Public Function ExportDriverLog(ByVal request As ExportDriverLogRequest) As ExportDriverLogResponse Implements DriverSoap.ExportDriverLog
            Return MyBase.Channel.ExportDriverLog(request)
        End Function
        
        Public Function GetDriversInGroup(ByVal request As DriversInGroupRequest) As DriversResponse Implements DriverSoap.GetDriversInGroup
            Return MyBase.Channel.GetDriversInGroup(request)
        End Function
        
        Public Function GetDriversInDepot(ByVal request As DriversInDepotRequest) As DriversResponse Implements DriverSoap.GetDriversInDepot
            Return MyBase.Channel.GetDriversInDepot(request)
        End Function
        
        ''' <summary>
        ''' Brackets are needed because Get is a Visual Basic keyword; callers still write
        ''' client.Get(request).
        ''' </summary>
        Public Function [Get](ByVal request As DriverRequest) As DriverResponse Implements DriverSoap.[Get]
            Return MyBase.Channel.[Get](request)
        End Function
        
        ''' <summary>
        ''' Takes no request, so no filter is sent with this call.
        ''' </summary>
        Public Function GetDrivers() As DriversResponse Implements DriverSoap.GetDrivers
            Return MyBase.Channel.GetDrivers()
        End Function
        
        Public Function GetDataRanges(ByVal request As DriverDataRangeRequest) As DriverDataRangeResponse Implements DriverSoap.GetDataRanges
            Return MyBase.Channel.GetDataRanges(request)
        End Function
        
        Public Function DriverOdometers(ByVal request As DriverOdometersRequest) As DriverOdometersResponse Implements DriverSoap.DriverOdometers
            Return MyBase.Channel.DriverOdometers(request)
        End Function
        
        ''' <summary>
        ''' Implements the interface operation that takes the wrapped Request1 message. The prefixed
        ''' name and the Advanced browsable state keep it out of normal IntelliSense so callers use
        ''' the simpler overload below.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ZalneLin_Driver_wsdl_DriverSoap_GetRestBreakExemptionUsage(ByVal request As GetRestBreakExemptionUsageRequest1) As GetRestBreakExemptionUsageResponse1 Implements DriverSoap.GetRestBreakExemptionUsage
            Return MyBase.Channel.GetRestBreakExemptionUsage(request)
        End Function
        
        ''' <summary>
        ''' Packs the bare request into a Request1 wrapper and unpacks the Result property from the
        ''' Response1 wrapper. For example, passing request R builds a wrapper whose
        ''' GetRestBreakExemptionUsageRequest is R, sends it, and returns only the inner
        ''' GetRestBreakExemptionUsageResult.
        ''' </summary>
        Public Function GetRestBreakExemptionUsage(ByVal GetRestBreakExemptionUsageRequest As GetRestBreakExemptionUsageRequest) As GetRestBreakExemptionUsageResponse
            Dim inValue As GetRestBreakExemptionUsageRequest1 = New GetRestBreakExemptionUsageRequest1()
            inValue.GetRestBreakExemptionUsageRequest = GetRestBreakExemptionUsageRequest
            ' The cast is required because the class exposes no member of this name that accepts
            ' the wrapper; calling through DriverSoap dispatches to the prefixed implementation
            ' above, which forwards to the channel.
            Dim retVal As GetRestBreakExemptionUsageResponse1 = CType(Me,DriverSoap).GetRestBreakExemptionUsage(inValue)
            Return retVal.GetRestBreakExemptionUsageResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ZalneLin_Driver_wsdl_DriverSoap_GetRestBreakExemptionUsageByDepot(ByVal request As GetRestBreakExemptionUsageByDepotRequest1) As GetRestBreakExemptionUsageByDepotResponse1 Implements DriverSoap.GetRestBreakExemptionUsageByDepot
            Return MyBase.Channel.GetRestBreakExemptionUsageByDepot(request)
        End Function
        
        ''' <summary>
        ''' Same wrap, call through the interface and unwrap sequence as GetRestBreakExemptionUsage,
        ''' with the depot-based message types.
        ''' </summary>
        Public Function GetRestBreakExemptionUsageByDepot(ByVal GetRestBreakExemptionUsageByDepotRequest As GetRestBreakExemptionUsageByDepotRequest) As GetRestBreakExemptionUsageByDepotResponse
            Dim inValue As GetRestBreakExemptionUsageByDepotRequest1 = New GetRestBreakExemptionUsageByDepotRequest1()
            inValue.GetRestBreakExemptionUsageByDepotRequest = GetRestBreakExemptionUsageByDepotRequest
            ' Routed through DriverSoap for the same reason: only the prefixed member accepts the
            ' Request1 wrapper.
            Dim retVal As GetRestBreakExemptionUsageByDepotResponse1 = CType(Me,DriverSoap).GetRestBreakExemptionUsageByDepot(inValue)
            Return retVal.GetRestBreakExemptionUsageByDepotResult
        End Function
        
        Public Function DriverViolations(ByVal request As DriverViolationsRequest) As DriverViolationsResponse Implements DriverSoap.DriverViolations
            Return MyBase.Channel.DriverViolations(request)
        End Function
        
        Public Function DriverViolationsByGroup(ByVal request As DriverViolationsByGroupRequest) As DriverViolationsByGroupResponse Implements DriverSoap.DriverViolationsByGroup
            Return MyBase.Channel.DriverViolationsByGroup(request)
        End Function
        
        Public Function LogEvents(ByVal logEventsParams As DriverLogEventsRequest) As DriverLogEventsResponse Implements DriverSoap.LogEvents
            Return MyBase.Channel.LogEvents(logEventsParams)
        End Function
        
        Public Function DriverLogQueue(ByVal request As DriverLogQueueRequest) As DriverLogQueueResponse Implements DriverSoap.DriverLogQueue
            Return MyBase.Channel.DriverLogQueue(request)
        End Function
        
        Public Function DriverLogQueueByGroup(ByVal request As DriverLogQueueByGroupRequest) As DriverLogQueueByGroupResponse Implements DriverSoap.DriverLogQueueByGroup
            Return MyBase.Channel.DriverLogQueueByGroup(request)
        End Function
        
        ''' <summary>
        ''' The Ex variants take their own request and response types, so they cannot be swapped
        ''' with the plain queue calls without changing the argument objects.
        ''' </summary>
        Public Function DriverLogQueueEx(ByVal request As DriverLogQueueRequestEx) As DriverLogQueueResponseEx Implements DriverSoap.DriverLogQueueEx
            Return MyBase.Channel.DriverLogQueueEx(request)
        End Function
        
        Public Function DriverLogQueueByGroupEx(ByVal request As DriverLogQueueByGroupRequestEx) As DriverLogQueueByGroupResponseEx Implements DriverSoap.DriverLogQueueByGroupEx
            Return MyBase.Channel.DriverLogQueueByGroupEx(request)
        End Function
        
        ''' <summary>
        ''' USDriverLogReport and USDriverLogReport2 accept the same request and response types but
        ''' invoke distinct service operations; choosing between them changes only the operation
        ''' name sent.
        ''' </summary>
        Public Function USDriverLogReport(ByVal USDriverLogReportRequest As USDriverLogReportRequest) As USDriverLogReportResponse Implements DriverSoap.USDriverLogReport
            Return MyBase.Channel.USDriverLogReport(USDriverLogReportRequest)
        End Function
        
        ''' <summary>
        ''' Same pairing as the US reports: CanadaDriverLogReport2 reuses these message types for a
        ''' separate operation.
        ''' </summary>
        Public Function CanadaDriverLogReport(ByVal CanadaDriverLogReportRequest As CanadaDriverLogReportRequest) As CanadaDriverLogReportResponse Implements DriverSoap.CanadaDriverLogReport
            Return MyBase.Channel.CanadaDriverLogReport(CanadaDriverLogReportRequest)
        End Function
        
        Public Function USDriverLogReport2(ByVal USDriverLogReportRequest As USDriverLogReportRequest) As USDriverLogReportResponse Implements DriverSoap.USDriverLogReport2
            Return MyBase.Channel.USDriverLogReport2(USDriverLogReportRequest)
        End Function
        
        Public Function CanadaDriverLogReport2(ByVal CanadaDriverLogReportRequest As CanadaDriverLogReportRequest) As CanadaDriverLogReportResponse Implements DriverSoap.CanadaDriverLogReport2
            Return MyBase.Channel.CanadaDriverLogReport2(CanadaDriverLogReportRequest)
        End Function
        
        ''' <summary>
        ''' Sends no arguments and returns the service's Boolean reply directly rather than a
        ''' response object.
        ''' </summary>
        Public Function VerifyAccess() As Boolean Implements DriverSoap.VerifyAccess
            Return MyBase.Channel.VerifyAccess
        End Function
        
        Public Function CreateDriverGroup(ByVal CreateDriverGroupRequest As GroupRequest) As BooleanResponse Implements DriverSoap.CreateDriverGroup
            Return MyBase.Channel.CreateDriverGroup(CreateDriverGroupRequest)
        End Function
        
        ''' <summary>
        ''' Both arguments share the GroupRequest type, so the compiler cannot catch them being
        ''' passed in swapped order; existingValues goes first and newValues second.
        ''' </summary>
        Public Function UpdateDriverGroup(ByVal existingValues As GroupRequest, ByVal newValues As GroupRequest) As BooleanResponse Implements DriverSoap.UpdateDriverGroup
            Return MyBase.Channel.UpdateDriverGroup(existingValues, newValues)
        End Function
        
        ''' <summary>
        ''' Returns nothing, but a failed call still raises through the channel like the other
        ''' operations.
        ''' </summary>
        Public Sub RemoveFromVehicle(ByVal driverId As String) Implements DriverSoap.RemoveFromVehicle
            MyBase.Channel.RemoveFromVehicle(driverId)
        End Sub
        
        Public Function GetRollOffTime(ByVal RequestParams As RollOffTimeRequest) As RollOffTimeResponse Implements DriverSoap.GetRollOffTime
            Return MyBase.Channel.GetRollOffTime(RequestParams)
        End Function
        
        ''' <summary>
        ''' Shares RollOffTimeResponse with GetRollOffTime; only the request type differs.
        ''' </summary>
        Public Function GetRollOffTimeByDepotId(ByVal RequestParams As RollOffTimeByDepotIdRequest) As RollOffTimeResponse Implements DriverSoap.GetRollOffTimeByDepotId
            Return MyBase.Channel.GetRollOffTimeByDepotId(RequestParams)
        End Function
        
        Public Function GetViolationEvents(ByVal ViolationEventsParams As ViolationEventsRequest) As ViolationEventsResponse Implements DriverSoap.GetViolationEvents
            Return MyBase.Channel.GetViolationEvents(ViolationEventsParams)
        End Function
        
        Public Function ClockInOut(ByVal clockInOutRequest As ClockInOutRequest) As ClockInOutResponse Implements DriverSoap.ClockInOut
            Return MyBase.Channel.ClockInOut(clockInOutRequest)
        End Function
        
        ''' <summary>
        ''' The depot variant below returns its own response type, unlike the roll-off pair.
        ''' </summary>
        Public Function GetLogExceptions(ByVal request As GetLogExceptionsRequest) As GetLogExceptionsResponse Implements DriverSoap.GetLogExceptions
            Return MyBase.Channel.GetLogExceptions(request)
        End Function
        
        Public Function GetLogExceptionsByDepot(ByVal request As GetLogExceptionsByDepotRequest) As GetLogExceptionsByDepotResponse Implements DriverSoap.GetLogExceptionsByDepot
            Return MyBase.Channel.GetLogExceptionsByDepot(request)
        End Function
    End Class
End Namespace
