' Defines plain data classes that XmlSerializer turns into XML and back, shaped as requests and
' responses for exporting driver logs and driver clock figures: a group request, a
' driver-and-time-range log request, a response carrying an array of log rows, and a depot
' response carrying an array of clock rows. Each class stores one private field per property, and
' each setter writes the field and then raises that class's own PropertyChanged event, so bound
' views see every assignment. Element order on the wire comes from the Order values on the
' properties. Optional value-type elements are governed by companion Specified flags that the
' caller must set before serializing and can read after deserializing.
Namespace ZalneLin_Driver_wsdl

    ''' <summary>
    ''' Request holding one group name. The XmlType namespace qualifies this type in the XML, so a
    ''' peer must use the same namespace or XmlSerializer will not match the elements.
    ''' DebuggerStepThrough makes the debugger step over these accessors, and
    ''' DesignerCategory("code") keeps the designer from opening the class as a visual component.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class DriversInGroupRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Backing store for Group; Nothing until set, and XmlSerializer leaves out a Nothing
        ''' string element by default.
        ''' </summary>
        Private groupField As String

        ''' <summary>
        ''' Order fixes this element's position in the XML. XmlSerializer requires Order on every
        ''' serialized member once any member uses it, so a new property added to one of these
        ''' classes needs an Order too.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Group() As String
            Get
                Return Me.groupField
            End Get
            Set
                Me.groupField = value
                ' Raised on every assignment, even when the new value equals the old one, so
                ' listeners may see events that change nothing.
                Me.RaisePropertyChanged("Group")
            End Set
        End Property

        ''' <summary>
        ''' VB keeps the handler list for this event in a hidden field named PropertyChangedEvent,
        ''' which RaisePropertyChanged reads directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copying the delegate to a local first means a handler removed on another thread
            ' between the check and the call cannot leave a Nothing to invoke.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the delegate is Nothing and the raise is skipped silently.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

    ''' <summary>
    ''' One exported log row. The fields fall into three groups: strings, which are omitted from the
    ''' XML when Nothing; value types without a Specified flag, which are always written even when
    ''' never set; and two Booleans whose presence depends on a Specified flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class DriverLogExportData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Fields hold the raw values only; nothing here checks identifiers, ranges or the link
        ''' between DriverId and CoDriverId.
        ''' </summary>
        Private driverIdField As String

        Private coDriverIdField As String

        ''' <summary>
        ''' A Date left unset stays at Date.MinValue and is still written, because StartTime has no
        ''' Specified companion.
        ''' </summary>
        Private startTimeField As Date

        ''' <summary>
        ''' Integer with no Specified flag, so an unset Activity serializes as 0 and a receiver
        ''' cannot tell it from a real 0.
        ''' </summary>
        Private activityField As Integer

        Private waitingInOilWellField As Boolean

        ''' <summary>
        ''' Companion flag for waitingInOilWellField; False by default, which keeps WaitingInOilWell
        ''' out of the XML.
        ''' </summary>
        Private waitingInOilWellFieldSpecified As Boolean

        Private hazmatOnDutyRestField As Boolean

        Private hazmatOnDutyRestFieldSpecified As Boolean

        Private durationField As Integer

        Private locationField As String

        Private documentField As String

        Private tractorIdField As String

        Private trailerIdField As String

        Private confirmedField As Boolean

        ''' <summary>
        ''' Char default is Chr(0); XmlSerializer writes a Char as its numeric code rather than as
        ''' the character.
        ''' </summary>
        Private editField As Char

        Private sensorFailureField As Boolean

        Private timeZoneField As String

        Private remark1Field As String

        Private remark2Field As String

        Private editReasonField As String

        ''' <summary>
        ''' Orders 0 through 17 give the element sequence in this class. Reordering or renumbering
        ''' them changes the XML and breaks a peer that expects the old sequence.
        ''' </summary>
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
        Public Property CoDriverId() As String
            Get
                Return Me.coDriverIdField
            End Get
            Set
                Me.coDriverIdField = value
                Me.RaisePropertyChanged("CoDriverId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property StartTime() As Date
            Get
                Return Me.startTimeField
            End Get
            Set
                Me.startTimeField = value
                Me.RaisePropertyChanged("StartTime")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Activity() As Integer
            Get
                Return Me.activityField
            End Get
            Set
                Me.activityField = value
                Me.RaisePropertyChanged("Activity")
            End Set
        End Property

        ''' <summary>
        ''' Written only when WaitingInOilWellSpecified is True; the value alone does not decide
        ''' whether the element appears.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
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
        ''' XmlSerializer pairs this flag with WaitingInOilWell by name. Example: WaitingInOilWell =
        ''' True with this flag False emits no element at all, and reading a document that holds
        ''' &lt;WaitingInOilWell&gt;true&lt;/WaitingInOilWell&gt; sets both properties to True.
        ''' XmlIgnore keeps the flag itself out of the XML, and it needs no Order.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property WaitingInOilWellSpecified() As Boolean
            Get
                Return Me.waitingInOilWellFieldSpecified
            End Get
            Set
                Me.waitingInOilWellFieldSpecified = value
                Me.RaisePropertyChanged("WaitingInOilWellSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Same Specified rule as WaitingInOilWell: set HazmatOnDutyRestSpecified to True, or the
        ''' value is dropped on serialization.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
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
        ''' Setting HazmatOnDutyRest does not set this flag, so a caller has to assign both
        ''' properties.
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

        ''' <summary>
        ''' Always written, like Activity; the class stores the number as given and applies no unit.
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

        ''' <summary>
        ''' Free text with no length or format check here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Location() As String
            Get
                Return Me.locationField
            End Get
            Set
                Me.locationField = value
                Me.RaisePropertyChanged("Location")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property Document() As String
            Get
                Return Me.documentField
            End Get
            Set
                Me.documentField = value
                Me.RaisePropertyChanged("Document")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property TractorId() As String
            Get
                Return Me.tractorIdField
            End Get
            Set
                Me.tractorIdField = value
                Me.RaisePropertyChanged("TractorId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property TrailerId() As String
            Get
                Return Me.trailerIdField
            End Get
            Set
                Me.trailerIdField = value
                Me.RaisePropertyChanged("TrailerId")
            End Set
        End Property

        ''' <summary>
        ''' A plain Boolean with no Specified companion, so False is written whenever it is not set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property Confirmed() As Boolean
            Get
                Return Me.confirmedField
            End Get
            Set
                Me.confirmedField = value
                Me.RaisePropertyChanged("Confirmed")
            End Set
        End Property

        ''' <summary>
        ''' Example: Edit = "E"c serializes as &lt;Edit&gt;69&lt;/Edit&gt;, and an unset Edit
        ''' serializes as 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property Edit() As Char
            Get
                Return Me.editField
            End Get
            Set
                Me.editField = value
                Me.RaisePropertyChanged("Edit")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property SensorFailure() As Boolean
            Get
                Return Me.sensorFailureField
            End Get
            Set
                Me.sensorFailureField = value
                Me.RaisePropertyChanged("SensorFailure")
            End Set
        End Property

        ''' <summary>
        ''' Held as a plain string; nothing in this class applies it to StartTime, which is
        ''' serialized according to its own Date Kind.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property TimeZone() As String
            Get
                Return Me.timeZoneField
            End Get
            Set
                Me.timeZoneField = value
                Me.RaisePropertyChanged("TimeZone")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property Remark1() As String
            Get
                Return Me.remark1Field
            End Get
            Set
                Me.remark1Field = value
                Me.RaisePropertyChanged("Remark1")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property Remark2() As String
            Get
                Return Me.remark2Field
            End Get
            Set
                Me.remark2Field = value
                Me.RaisePropertyChanged("Remark2")
            End Set
        End Property

        ''' <summary>
        ''' Last element in the sequence at Order 17.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property EditReason() As String
            Get
                Return Me.editReasonField
            End Get
            Set
                Me.editReasonField = value
                Me.RaisePropertyChanged("EditReason")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Same raise pattern as in the other classes; the name passed must match the property name
        ''' exactly, or bound listeners will not refresh that property.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Response wrapping the log rows returned for an export; its only content is the DriverExport
    ''' array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class ExportDriverLogResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Array of rows. Nothing until it is assigned or deserialized.
        ''' </summary>
        Private driverExportField() As DriverLogExportData

        ''' <summary>
        ''' XmlArray writes a wrapper element with one child element per row, named after
        ''' DriverLogExportData by default. An absent wrapper leaves the property Nothing, while an
        ''' empty wrapper yields an empty array, so callers should handle both.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property DriverExport() As DriverLogExportData()
            Get
                Return Me.driverExportField
            End Get
            Set
                ' The event fires only when the array reference is replaced; changing an element
                ' or a row inside the array raises nothing here.
                Me.driverExportField = value
                Me.RaisePropertyChanged("DriverExport")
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

    ''' <summary>
    ''' Request naming one driver and a time window for a log export.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class ExportDriverLogRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private driverIdField As String

        ''' <summary>
        ''' StartTime and EndTime are always written, even at Date.MinValue, because neither has a
        ''' Specified flag.
        ''' </summary>
        Private startTimeField As Date

        ''' <summary>
        ''' No check that EndTime falls on or after StartTime; the values are serialized exactly as
        ''' given.
        ''' </summary>
        Private endTimeField As Date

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
        ''' Order 2 places EndTime after StartTime in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property EndTime() As Date
            Get
                Return Me.endTimeField
            End Get
            Set
                Me.endTimeField = value
                Me.RaisePropertyChanged("EndTime")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Each class declares its own event and raise method instead of sharing a base class, so a
        ''' change to this pattern must be made in every class.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Response pairing a set of clock rows with the depot they were requested for.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class ExportDriverClockByDepotIdResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private driverExportClockField() As DriverExportClockData

        ''' <summary>
        ''' Short limits DepotId to -32768 through 32767; assigning a wider Integer without a
        ''' conversion fails at compile time under Option Strict, or at run time with an overflow.
        ''' </summary>
        Private depotIdField As Short

        ''' <summary>
        ''' Same array rules as DriverExport: the wrapper is omitted when the array is Nothing, and
        ''' an empty wrapper yields a zero-length array.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property DriverExportClock() As DriverExportClockData()
            Get
                Return Me.driverExportClockField
            End Get
            Set
                Me.driverExportClockField = value
                Me.RaisePropertyChanged("DriverExportClock")
            End Set
        End Property

        ''' <summary>
        ''' Order 1 puts DepotId after the array; with no Specified flag it is always written, as 0
        ''' when unset.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property DepotId() As Short
            Get
                Return Me.depotIdField
            End Get
            Set
                Me.depotIdField = value
                Me.RaisePropertyChanged("DepotId")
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

    ''' <summary>
    ''' One driver's clock snapshot. Integers with no flag (DayDrive, DayDuty, WeekDuty, DayOff,
    ''' Shift, ContiguousActivityDuration, ContiguousNonworkingDuration), LastAvailHoursRecalc and
    ''' the three enum-typed properties are always written. DayRestBreak, WorkLeft, CycleResetTime,
    ''' NextQualifyingUsCycleResetStart and five Booleans are written only when their Specified flag
    ''' is True.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class DriverExportClockData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private driverIdField As String

        ''' <summary>
        ''' Optional value; it is paired with dayRestBreakFieldSpecified below.
        ''' </summary>
        Private dayRestBreakField As Integer

        Private dayRestBreakFieldSpecified As Boolean

        Private dayDriveField As Integer

        Private dayDutyField As Integer

        Private weekDutyField As Integer

        Private dayOffField As Integer

        Private shiftField As Integer

        Private workLeftField As Integer

        Private workLeftFieldSpecified As Boolean

        Private twentyFourHourResetEnabledField As Boolean

        Private twentyFourHourResetEnabledFieldSpecified As Boolean

        Private waitInOilWellEnabledField As Boolean

        Private waitInOilWellEnabledFieldSpecified As Boolean

        Private hazmatLoadEnabledField As Boolean

        Private hazmatLoadEnabledFieldSpecified As Boolean

        ''' <summary>
        ''' Date without a Specified flag, so an unset value is still sent as Date.MinValue.
        ''' </summary>
        Private lastAvailHoursRecalcField As Date

        ''' <summary>
        ''' The enum fields also have no Specified flag; an unset one holds the enum's zero value,
        ''' and XmlSerializer writes that member's name. If no enum member has the value 0,
        ''' serialization fails.
        ''' </summary>
        Private uSDutyCycleField As USDefaultDutyCycleEnum

        Private cANDutyCycleField As CANDefaultDutyCycleEnum

        Private currentRuleSetField As RuleSetEnum

        Private cycleResetTimeField As Date

        Private cycleResetTimeFieldSpecified As Boolean

        Private nextQualifyingUsCycleResetStartField As Date

        Private nextQualifyingUsCycleResetStartFieldSpecified As Boolean

        Private contiguousActivityDurationField As Integer

        Private contiguousNonworkingDurationField As Integer

        Private restBreakExemptionEnabledField As Boolean

        Private restBreakExemptionEnabledFieldSpecified As Boolean

        Private currentlyUsingRestBreakExemptionField As Boolean

        Private currentlyUsingRestBreakExemptionFieldSpecified As Boolean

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

        ''' <summary>
        ''' Written only when DayRestBreakSpecified is True; otherwise a receiver sees no element
        ''' rather than 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property DayRestBreak() As Integer
            Get
                Return Me.dayRestBreakField
            End Get
            Set
                Me.dayRestBreakField = value
                Me.RaisePropertyChanged("DayRestBreak")
            End Set
        End Property

        ''' <summary>
        ''' Reading XML that holds DayRestBreak sets this to True, so a caller can tell a real 0
        ''' from a missing value by checking this flag before trusting DayRestBreak.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DayRestBreakSpecified() As Boolean
            Get
                Return Me.dayRestBreakFieldSpecified
            End Get
            Set
                Me.dayRestBreakFieldSpecified = value
                Me.RaisePropertyChanged("DayRestBreakSpecified")
            End Set
        End Property

        ''' <summary>
        ''' DayDrive, DayDuty, WeekDuty, DayOff and Shift have no Specified flags; a receiver cannot
        ''' tell a 0 from a value the sender never set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property DayDrive() As Integer
            Get
                Return Me.dayDriveField
            End Get
            Set
                Me.dayDriveField = value
                Me.RaisePropertyChanged("DayDrive")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property DayDuty() As Integer
            Get
                Return Me.dayDutyField
            End Get
            Set
                Me.dayDutyField = value
                Me.RaisePropertyChanged("DayDuty")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property WeekDuty() As Integer
            Get
                Return Me.weekDutyField
            End Get
            Set
                Me.weekDutyField = value
                Me.RaisePropertyChanged("WeekDuty")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property DayOff() As Integer
            Get
                Return Me.dayOffField
            End Get
            Set
                Me.dayOffField = value
                Me.RaisePropertyChanged("DayOff")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Shift() As Integer
            Get
                Return Me.shiftField
            End Get
            Set
                Me.shiftField = value
                Me.RaisePropertyChanged("Shift")
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as DayRestBreak: the element appears only when WorkLeftSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property WorkLeft() As Integer
            Get
                Return Me.workLeftField
            End Get
            Set
                Me.workLeftField = value
                Me.RaisePropertyChanged("WorkLeft")
            End Set
        End Property

        ''' <summary>
        ''' Set this together with WorkLeft when sending, because assigning WorkLeft alone leaves
        ''' the flag False and the value is dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property WorkLeftSpecified() As Boolean
            Get
                Return Me.workLeftFieldSpecified
            End Get
            Set
                Me.workLeftFieldSpecified = value
                Me.RaisePropertyChanged("WorkLeftSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Order 8. The flag-controlled Booleans that follow default to False in both the value and
        ''' the flag, so all of them are omitted until a caller sets the flags.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property TwentyFourHourResetEnabled() As Boolean
            Get
                Return Me.twentyFourHourResetEnabledField
            End Get
            Set
                Me.twentyFourHourResetEnabledField = value
                Me.RaisePropertyChanged("TwentyFourHourResetEnabled")
            End Set
        End Property

        ''' <summary>
        ''' Example: with TwentyFourHourResetEnabled = False and this flag True, the element is
        ''' written as false; with this flag False, no element is written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TwentyFourHourResetEnabledSpecified() As Boolean
            Get
                Return Me.twentyFourHourResetEnabledFieldSpecified
            End Get
            Set
                Me.twentyFourHourResetEnabledFieldSpecified = value
                Me.RaisePropertyChanged("TwentyFourHourResetEnabledSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Paired with WaitInOilWellEnabledSpecified under the same omit-unless-specified rule.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property WaitInOilWellEnabled() As Boolean
            Get
                Return Me.waitInOilWellEnabledField
            End Get
            Set
                Me.waitInOilWellEnabledField = value
                Me.RaisePropertyChanged("WaitInOilWellEnabled")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property WaitInOilWellEnabledSpecified() As Boolean
            Get
                Return Me.waitInOilWellEnabledFieldSpecified
            End Get
            Set
                Me.waitInOilWellEnabledFieldSpecified = value
                Me.RaisePropertyChanged("WaitInOilWellEnabledSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Paired with HazmatLoadEnabledSpecified in the same way.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property HazmatLoadEnabled() As Boolean
            Get
                Return Me.hazmatLoadEnabledField
            End Get
            Set
                Me.hazmatLoadEnabledField = value
                Me.RaisePropertyChanged("HazmatLoadEnabled")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property HazmatLoadEnabledSpecified() As Boolean
            Get
                Return Me.hazmatLoadEnabledFieldSpecified
            End Get
            Set
                Me.hazmatLoadEnabledFieldSpecified = value
                Me.RaisePropertyChanged("HazmatLoadEnabledSpecified")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property LastAvailHoursRecalc() As Date
            Get
                Return Me.lastAvailHoursRecalcField
            End Get
            Set
                Me.lastAvailHoursRecalcField = value
                Me.RaisePropertyChanged("LastAvailHoursRecalc")
            End Set
        End Property

        ''' <summary>
        ''' The element text is the enum member name, so the receiver's enum must have a member with
        ''' the same name or deserialization fails.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property USDutyCycle() As USDefaultDutyCycleEnum
            Get
                Return Me.uSDutyCycleField
            End Get
            Set
                Me.uSDutyCycleField = value
                Me.RaisePropertyChanged("USDutyCycle")
            End Set
        End Property

        ''' <summary>
        ''' Same rules as USDutyCycle, applied to its own enum type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property CANDutyCycle() As CANDefaultDutyCycleEnum
            Get
                Return Me.cANDutyCycleField
            End Get
            Set
                Me.cANDutyCycleField = value
                Me.RaisePropertyChanged("CANDutyCycle")
            End Set
        End Property

        ''' <summary>
        ''' Order 14, the last of the three enum elements; always written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property CurrentRuleSet() As RuleSetEnum
            Get
                Return Me.currentRuleSetField
            End Get
            Set
                Me.currentRuleSetField = value
                Me.RaisePropertyChanged("CurrentRuleSet")
            End Set
        End Property

        ''' <summary>
        ''' An optional Date: it stays out of the XML unless CycleResetTimeSpecified is True, which
        ''' lets "no reset time" differ from Date.MinValue.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property CycleResetTime() As Date
            Get
                Return Me.cycleResetTimeField
            End Get
            Set
                Me.cycleResetTimeField = value
                Me.RaisePropertyChanged("CycleResetTime")
            End Set
        End Property

        ''' <summary>
        ''' Check this before reading CycleResetTime after deserialization; when False,
        ''' CycleResetTime holds Date.MinValue and not a received value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CycleResetTimeSpecified() As Boolean
            Get
                Return Me.cycleResetTimeFieldSpecified
            End Get
            Set
                Me.cycleResetTimeFieldSpecified = value
                Me.RaisePropertyChanged("CycleResetTimeSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Same optional-Date pattern as CycleResetTime, controlled by
        ''' NextQualifyingUsCycleResetStartSpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property NextQualifyingUsCycleResetStart() As Date
            Get
                Return Me.nextQualifyingUsCycleResetStartField
            End Get
            Set
                Me.nextQualifyingUsCycleResetStartField = value
                Me.RaisePropertyChanged("NextQualifyingUsCycleResetStart")
            End Set
        End Property

        ''' <summary>
        ''' False by default, so the element is left out until a caller sets the flag.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NextQualifyingUsCycleResetStartSpecified() As Boolean
            Get
                Return Me.nextQualifyingUsCycleResetStartFieldSpecified
            End Get
            Set
                Me.nextQualifyingUsCycleResetStartFieldSpecified = value
                Me.RaisePropertyChanged("NextQualifyingUsCycleResetStartSpecified")
            End Set
        End Property

        ''' <summary>
        ''' ContiguousActivityDuration and ContiguousNonworkingDuration are always written and
        ''' default to 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property ContiguousActivityDuration() As Integer
            Get
                Return Me.contiguousActivityDurationField
            End Get
            Set
                Me.contiguousActivityDurationField = value
                Me.RaisePropertyChanged("ContiguousActivityDuration")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property ContiguousNonworkingDuration() As Integer
            Get
                Return Me.contiguousNonworkingDurationField
            End Get
            Set
                Me.contiguousNonworkingDurationField = value
                Me.RaisePropertyChanged("ContiguousNonworkingDuration")
            End Set
        End Property

        ''' <summary>
        ''' Order 19; present in the XML only when RestBreakExemptionEnabledSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property RestBreakExemptionEnabled() As Boolean
            Get
                Return Me.restBreakExemptionEnabledField
            End Get
            Set
                Me.restBreakExemptionEnabledField = value
                Me.RaisePropertyChanged("RestBreakExemptionEnabled")
            End Set
        End Property

        ''' <summary>
        ''' Flag for RestBreakExemptionEnabled; excluded from the XML itself by XmlIgnore.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RestBreakExemptionEnabledSpecified() As Boolean
            Get
                Return Me.restBreakExemptionEnabledFieldSpecified
            End Get
            Set
                Me.restBreakExemptionEnabledFieldSpecified = value
                Me.RaisePropertyChanged("RestBreakExemptionEnabledSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Order 20 is the last element of the clock row; it is controlled by
        ''' CurrentlyUsingRestBreakExemptionSpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property CurrentlyUsingRestBreakExemption() As Boolean
            Get
                Return Me.currentlyUsingRestBreakExemptionField
            End Get
            Set
                Me.currentlyUsingRestBreakExemptionField = value
                Me.RaisePropertyChanged("CurrentlyUsingRestBreakExemption")
            End Set
        End Property

        ''' <summary>
        ''' As with the other flags, a deserialized document sets this to True only when the
        ''' matching element was present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CurrentlyUsingRestBreakExemptionSpecified() As Boolean
            Get
                Return Me.currentlyUsingRestBreakExemptionFieldSpecified
            End Get
            Set
                Me.currentlyUsingRestBreakExemptionFieldSpecified = value
                Me.RaisePropertyChanged("CurrentlyUsingRestBreakExemptionSpecified")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Handlers run on the thread that calls the setter, including the thread XmlSerializer
        ''' runs on while it fills the object during deserialization.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

End Namespace
