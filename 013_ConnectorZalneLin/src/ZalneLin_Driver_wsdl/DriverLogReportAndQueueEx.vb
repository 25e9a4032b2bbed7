' Models the XML messages for driver log reports and driver log queue queries. Request objects
' carry the selection: a driver, group or depot, a time window and a starting log id. Response
' objects carry a count, an array of log entries and a next log id. Each class keeps its values in
' private backing fields behind public properties, and every setter stores the value and then
' raises PropertyChanged with the property's name, including while XmlSerializer fills an object
' through those setters. XmlElement Order values fix the element sequence, XmlArray wraps log
' arrays in a container element, and XmlInclude on the report request lets the serializer read and
' write the Canada and US subclasses wherever the base type is declared.
Option Strict On
Option Explicit On


Namespace ZalneLin_Driver_wsdl
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CanadaDriverLogReportRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(USDriverLogReportRequest)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DriverLogReportRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Base report request: because of the two XmlInclude attributes, passing a Canada or US
        ''' instance where this type is expected serializes with an xsi:type marker, and reading
        ''' such a marker yields the subclass. String fields start as Nothing, and XmlSerializer
        ''' omits a string element whose value is Nothing.
        ''' </summary>
        Private driverIDField As String
        
        ''' <summary>
        ''' Date is a value type with no matching Specified flag, so StartDate and EndDate are
        ''' always written; if never set they go out as Date.MinValue rather than being left out.
        ''' </summary>
        Private startDateField As Date
        
        Private endDateField As Date
        
        Private customerNameField As String
        
        ''' <summary>
        ''' Once any member of a class uses Order, XmlSerializer requires every serialized member of
        ''' that class to use it, so a new property added here needs its own Order value or
        ''' serialization fails.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DriverID() As String
            Get
                Return Me.driverIDField
            End Get
            Set
                ' The value is stored before the event is raised, so handlers that read DriverID
                ' back see the new value; no equality check is made, so assigning the same value
                ' still raises the event.
                Me.driverIDField = value
                ' The string passed must match the property name exactly, because listeners such
                ' as data bindings compare it against their bound property name; a typo here
                ' silently stops updates for that property.
                Me.RaisePropertyChanged("DriverID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property StartDate() As Date
            Get
                Return Me.startDateField
            End Get
            Set
                Me.startDateField = value
                Me.RaisePropertyChanged("StartDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property EndDate() As Date
            Get
                Return Me.endDateField
            End Get
            Set
                Me.endDateField = value
                Me.RaisePropertyChanged("EndDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property CustomerName() As String
            Get
                Return Me.customerNameField
            End Get
            Set
                Me.customerNameField = value
                Me.RaisePropertyChanged("CustomerName")
            End Set
        End Property
        
        ''' <summary>
        ''' VB backs this event with a hidden field named PropertyChangedEvent, which
        ''' RaisePropertyChanged reads directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so the Canada and US subclasses raise the same single event from their own
        ''' setters instead of declaring another one.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate into a local first, so the null check and the call use the same
            ' instance even if a handler is removed on another thread in between.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' Reads as Not (propertyChanged Is Nothing), so with no subscribers nothing is raised
            ' and the setter only stores the value.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class CanadaDriverLogReportRequest
        Inherits DriverLogReportRequest
        
        ''' <summary>
        ''' DriverRegion is an enum; if unset it holds the enum's zero value and is still written,
        ''' because it has no Specified flag.
        ''' </summary>
        Private driverRegionField As CanadaRegions
        
        ''' <summary>
        ''' Order restarts at 0 in a subclass because XmlSerializer writes all base-class members
        ''' first, so the region element follows CustomerName in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DriverRegion() As CanadaRegions
            Get
                Return Me.driverRegionField
            End Get
            Set
                Me.driverRegionField = value
                ' Calls the inherited protected method, so subscribers to the base PropertyChanged
                ' event also hear about region changes.
                Me.RaisePropertyChanged("DriverRegion")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class USDriverLogReportRequest
        Inherits DriverLogReportRequest
        
        ''' <summary>
        ''' Same property name as the Canada subclass but a different enum type, so code holding a
        ''' DriverLogReportRequest must cast to the concrete subclass before it can read or set the
        ''' region.
        ''' </summary>
        Private driverRegionField As USRegions
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DriverRegion() As USRegions
            Get
                Return Me.driverRegionField
            End Get
            Set
                Me.driverRegionField = value
                Me.RaisePropertyChanged("DriverRegion")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DriverLogQueueByGroupResponseEx
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Response to a group-based queue query: it returns the group name, a count, the Ex log
        ''' entries and a next log id in that element order.
        ''' </summary>
        Private driverGroupField As String
        
        ''' <summary>
        ''' Nothing here ties RecordsReturned to the length of Logs; after a null check, Logs.Length
        ''' gives the number of entries actually received.
        ''' </summary>
        Private recordsReturnedField As Integer
        
        ''' <summary>
        ''' When Logs is Nothing, XmlSerializer omits the element on write, and it stays Nothing on
        ''' read if the element is absent, so callers must check before iterating.
        ''' </summary>
        Private logsField() As DriverLogQueueDataEx
        
        Private nextLogIdField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DriverGroup() As String
            Get
                Return Me.driverGroupField
            End Get
            Set
                Me.driverGroupField = value
                Me.RaisePropertyChanged("DriverGroup")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property RecordsReturned() As Integer
            Get
                Return Me.recordsReturnedField
            End Get
            Set
                Me.recordsReturnedField = value
                Me.RaisePropertyChanged("RecordsReturned")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray writes a Logs wrapper element with one child per entry; the setter keeps the
        ''' caller's array reference, so replacing an element inside the array raises no
        ''' PropertyChanged, and only assigning a new array does.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property Logs() As DriverLogQueueDataEx()
            Get
                Return Me.logsField
            End Get
            Set
                Me.logsField = value
                Me.RaisePropertyChanged("Logs")
            End Set
        End Property
        
        ''' <summary>
        ''' An Integer with no Specified flag, so it is always written and reads back as 0 when the
        ''' element is missing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property NextLogId() As Integer
            Get
                Return Me.nextLogIdField
            End Get
            Set
                Me.nextLogIdField = value
                Me.RaisePropertyChanged("NextLogId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same pattern as in the report request: a local copy of the delegate, then a call only
        ''' when at least one handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DriverLogQueueDataEx
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' One log entry as carried in the Ex queue responses: 23 serialized elements in Order 0 to
        ''' 22, with two Boolean elements made optional through XmlIgnore'd Specified companions.
        ''' </summary>
        Private driverIdField As String
        
        Private tractorIdField As String
        
        ''' <summary>
        ''' Enum values are written as the member name text; on read, text that matches no member of
        ''' DutyStatusEnum makes XmlSerializer throw an InvalidOperationException for the whole
        ''' document.
        ''' </summary>
        Private activityField As DutyStatusEnum
        
        ''' <summary>
        ''' Optional on the wire: its value is written only while waitingInOilWellFieldSpecified is
        ''' True.
        ''' </summary>
        Private waitingInOilWellField As Boolean
        
        ''' <summary>
        ''' Set by XmlSerializer to True when WaitingInOilWell appears in the input; a False here
        ''' after reading means the element was absent, not that the value was False.
        ''' </summary>
        Private waitingInOilWellFieldSpecified As Boolean
        
        Private hazmatOnDutyRestField As Boolean
        
        Private hazmatOnDutyRestFieldSpecified As Boolean
        
        ''' <summary>
        ''' StartTime has no Specified flag, so it is always written, as Date.MinValue if unset.
        ''' </summary>
        Private startTimeField As Date
        
        Private durationField As Integer
        
        ''' <summary>
        ''' Like Activity, an unknown text for EditType in the input fails deserialization rather
        ''' than defaulting.
        ''' </summary>
        Private editField As EditType
        
        Private stateField As String
        
        Private odometerField As Integer
        
        Private distanceDrivenField As Integer
        
        Private coDriverIdField As String
        
        Private locationField As String
        
        Private documentField As String
        
        Private trailerIdField As String
        
        Private confirmedField As Boolean
        
        Private sensorFailureField As Boolean
        
        Private timeZoneField As String
        
        Private remark2Field As String
        
        Private remark1Field As String
        
        Private editReasonField As String
        
        ''' <summary>
        ''' OriginalLogId and LogId are plain Integers that are always written, so an unset id goes
        ''' out as 0.
        ''' </summary>
        Private originalLogIdField As Integer
        
        Private logIdField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DriverId() As String
            Get
                Return Me.driverIdField
            End Get
            Set
                Me.driverIdField = value
                Me.RaisePropertyChanged("DriverId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property TractorId() As String
            Get
                Return Me.tractorIdField
            End Get
            Set
                Me.tractorIdField = value
                Me.RaisePropertyChanged("TractorId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Activity() As DutyStatusEnum
            Get
                Return Me.activityField
            End Get
            Set
                Me.activityField = value
                Me.RaisePropertyChanged("Activity")
            End Set
        End Property
        
        ''' <summary>
        ''' Example: setting WaitingInOilWell = True while WaitingInOilWellSpecified stays False
        ''' writes no element at all; set both to send True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property WaitingInOilWell() As Boolean
            Get
                Return Me.waitingInOilWellField
            End Get
            Set
                Me.waitingInOilWellField = value
                Me.RaisePropertyChanged("WaitingInOilWell")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML and exempts it from the Order numbering;
        ''' XmlSerializer finds it by the name suffix Specified.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property WaitingInOilWellSpecified() As Boolean
            Get
                Return Me.waitingInOilWellFieldSpecified
            End Get
            Set
                Me.waitingInOilWellFieldSpecified = value
                ' The flag raises its own notification, separate from the value, so setting both
                ' the value and the flag fires two events.
                Me.RaisePropertyChanged("WaitingInOilWellSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property HazmatOnDutyRest() As Boolean
            Get
                Return Me.hazmatOnDutyRestField
            End Get
            Set
                Me.hazmatOnDutyRestField = value
                Me.RaisePropertyChanged("HazmatOnDutyRest")
            End Set
        End Property
        
        ''' <summary>
        ''' Works like WaitingInOilWellSpecified: HazmatOnDutyRest is written only while this is
        ''' True, and reading sets it True when the element is present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property HazmatOnDutyRestSpecified() As Boolean
            Get
                Return Me.hazmatOnDutyRestFieldSpecified
            End Get
            Set
                Me.hazmatOnDutyRestFieldSpecified = value
                Me.RaisePropertyChanged("HazmatOnDutyRestSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property StartTime() As Date
            Get
                Return Me.startTimeField
            End Get
            Set
                Me.startTimeField = value
                Me.RaisePropertyChanged("StartTime")
            End Set
        End Property
        
        ''' <summary>
        ''' No unit is stated or converted here; the Integer is passed through as received.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Duration() As Integer
            Get
                Return Me.durationField
            End Get
            Set
                Me.durationField = value
                Me.RaisePropertyChanged("Duration")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Edit() As EditType
            Get
                Return Me.editField
            End Get
            Set
                Me.editField = value
                Me.RaisePropertyChanged("Edit")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
                Me.RaisePropertyChanged("State")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Odometer() As Integer
            Get
                Return Me.odometerField
            End Get
            Set
                Me.odometerField = value
                Me.RaisePropertyChanged("Odometer")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property DistanceDriven() As Integer
            Get
                Return Me.distanceDrivenField
            End Get
            Set
                Me.distanceDrivenField = value
                Me.RaisePropertyChanged("DistanceDriven")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property CoDriverId() As String
            Get
                Return Me.coDriverIdField
            End Get
            Set
                Me.coDriverIdField = value
                Me.RaisePropertyChanged("CoDriverId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property Location() As String
            Get
                Return Me.locationField
            End Get
            Set
                Me.locationField = value
                Me.RaisePropertyChanged("Location")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property Document() As String
            Get
                Return Me.documentField
            End Get
            Set
                Me.documentField = value
                Me.RaisePropertyChanged("Document")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property TrailerId() As String
            Get
                Return Me.trailerIdField
            End Get
            Set
                Me.trailerIdField = value
                Me.RaisePropertyChanged("TrailerId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property Confirmed() As Boolean
            Get
                Return Me.confirmedField
            End Get
            Set
                Me.confirmedField = value
                Me.RaisePropertyChanged("Confirmed")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property SensorFailure() As Boolean
            Get
                Return Me.sensorFailureField
            End Get
            Set
                Me.sensorFailureField = value
                Me.RaisePropertyChanged("SensorFailure")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property TimeZone() As String
            Get
                Return Me.timeZoneField
            End Get
            Set
                Me.timeZoneField = value
                Me.RaisePropertyChanged("TimeZone")
            End Set
        End Property
        
        ''' <summary>
        ''' Remark2 has Order 18 and Remark1 has Order 19, so Remark2 is written first; element
        ''' order follows Order, not the numbers in the names.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property Remark2() As String
            Get
                Return Me.remark2Field
            End Get
            Set
                Me.remark2Field = value
                Me.RaisePropertyChanged("Remark2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property Remark1() As String
            Get
                Return Me.remark1Field
            End Get
            Set
                Me.remark1Field = value
                Me.RaisePropertyChanged("Remark1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property EditReason() As String
            Get
                Return Me.editReasonField
            End Get
            Set
                Me.editReasonField = value
                Me.RaisePropertyChanged("EditReason")
            End Set
        End Property
        
        ''' <summary>
        ''' Both ids pass through unchanged; nothing here relates OriginalLogId to LogId.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property OriginalLogId() As Integer
            Get
                Return Me.originalLogIdField
            End Get
            Set
                Me.originalLogIdField = value
                Me.RaisePropertyChanged("OriginalLogId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property LogId() As Integer
            Get
                Return Me.logIdField
            End Get
            Set
                Me.logIdField = value
                Me.RaisePropertyChanged("LogId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DriverLogQueueByGroupRequestEx
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Group-based queue request: it selects by group name, a Start to End window, a LocalTime
        ''' flag and a LogId, and differs from DriverLogQueueRequestEx only in using a string group
        ''' instead of an Integer depot.
        ''' </summary>
        Private driverGroupField As String
        
        Private startField As Date
        
        Private endField As Date
        
        ''' <summary>
        ''' LocalTime has no Specified flag, so False is sent explicitly when it is left unset.
        ''' </summary>
        Private localTimeField As Boolean
        
        ''' <summary>
        ''' Always written; left unset, the request carries LogId 0.
        ''' </summary>
        Private logIdField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DriverGroup() As String
            Get
                Return Me.driverGroupField
            End Get
            Set
                Me.driverGroupField = value
                Me.RaisePropertyChanged("DriverGroup")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Start() As Date
            Get
                Return Me.startField
            End Get
            Set
                Me.startField = value
                Me.RaisePropertyChanged("Start")
            End Set
        End Property
        
        ''' <summary>
        ''' Brackets are needed because End is a VB keyword; the XML element and the PropertyChanged
        ''' name are both plain End.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property [End]() As Date
            Get
                Return Me.endField
            End Get
            Set
                Me.endField = value
                Me.RaisePropertyChanged("End")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property LocalTime() As Boolean
            Get
                Return Me.localTimeField
            End Get
            Set
                Me.localTimeField = value
                Me.RaisePropertyChanged("LocalTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property LogId() As Integer
            Get
                Return Me.logIdField
            End Get
            Set
                Me.logIdField = value
                Me.RaisePropertyChanged("LogId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raises the event only when a handler is attached, using a local copy of the delegate.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DriverLogQueueResponseEx
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Depot-based queue response: the same shape as the group-based Ex response but with an
        ''' Integer Depot first, and the same DriverLogQueueDataEx entries.
        ''' </summary>
        Private depotField As Integer
        
        Private recordsReturnedField As Integer
        
        Private logsField() As DriverLogQueueDataEx
        
        Private nextLogIdField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Depot() As Integer
            Get
                Return Me.depotField
            End Get
            Set
                Me.depotField = value
                Me.RaisePropertyChanged("Depot")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property RecordsReturned() As Integer
            Get
                Return Me.recordsReturnedField
            End Get
            Set
                Me.recordsReturnedField = value
                Me.RaisePropertyChanged("RecordsReturned")
            End Set
        End Property
        
        ''' <summary>
        ''' The same null and reference rules as the group response's Logs: Nothing is omitted on
        ''' write, and the stored array is the caller's own instance.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property Logs() As DriverLogQueueDataEx()
            Get
                Return Me.logsField
            End Get
            Set
                Me.logsField = value
                Me.RaisePropertyChanged("Logs")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property NextLogId() As Integer
            Get
                Return Me.nextLogIdField
            End Get
            Set
                Me.nextLogIdField = value
                Me.RaisePropertyChanged("NextLogId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Identical notification helper; each class declares its own because these types inherit
        ''' only from Object.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DriverLogQueueRequestEx
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Depot-based queue request; Depot, Start, End, LocalTime and LogId are all value types
        ''' without Specified flags, so every one of the five elements is always written.
        ''' </summary>
        Private depotField As Integer
        
        Private startField As Date
        
        Private endField As Date
        
        Private localTimeField As Boolean
        
        Private logIdField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Depot() As Integer
            Get
                Return Me.depotField
            End Get
            Set
                Me.depotField = value
                Me.RaisePropertyChanged("Depot")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Start() As Date
            Get
                Return Me.startField
            End Get
            Set
                Me.startField = value
                Me.RaisePropertyChanged("Start")
            End Set
        End Property
        
        ''' <summary>
        ''' Start and End are sent exactly as set; nothing here checks that Start precedes End.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property [End]() As Date
            Get
                Return Me.endField
            End Get
            Set
                Me.endField = value
                Me.RaisePropertyChanged("End")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property LocalTime() As Boolean
            Get
                Return Me.localTimeField
            End Get
            Set
                Me.localTimeField = value
                Me.RaisePropertyChanged("LocalTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property LogId() As Integer
            Get
                Return Me.logIdField
            End Get
            Set
                Me.logIdField = value
                Me.RaisePropertyChanged("LogId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' A local delegate copy guards the null check; with no listeners the setter only stores
        ''' the value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DriverLogQueueByGroupResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Non-Ex group response: same element layout as the Ex version, but its Logs holds
        ''' DriverLogQueueData entries, and because DriverLogQueueDataEx inherits only from Object,
        ''' an Ex array cannot be assigned to it.
        ''' </summary>
        Private driverGroupField As String
        
        Private recordsReturnedField As Integer
        
        Private logsField() As DriverLogQueueData
        
        Private nextLogIdField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DriverGroup() As String
            Get
                Return Me.driverGroupField
            End Get
            Set
                Me.driverGroupField = value
                Me.RaisePropertyChanged("DriverGroup")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property RecordsReturned() As Integer
            Get
                Return Me.recordsReturnedField
            End Get
            Set
                Me.recordsReturnedField = value
                Me.RaisePropertyChanged("RecordsReturned")
            End Set
        End Property
        
        ''' <summary>
        ''' Wrapped by XmlArray like the Ex responses, so each entry appears as a child of one Logs
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property Logs() As DriverLogQueueData()
            Get
                Return Me.logsField
            End Get
            Set
                Me.logsField = value
                Me.RaisePropertyChanged("Logs")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property NextLogId() As Integer
            Get
                Return Me.nextLogIdField
            End Get
            Set
                Me.nextLogIdField = value
                Me.RaisePropertyChanged("NextLogId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same event-raising helper as the other classes, scoped to this response type's own
        ''' PropertyChanged event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
