' Defines the XML message shapes for a driver violations service. Two request types name either
' one driver or a group, plus a rule set and a Start to End window. The result types are a
' single-driver response and a group response. The group response holds one
' DriverViolationsByGroupData per driver. That type and the single-driver response both carry
' per-category violation counts and an array of DriverViolationsData, so data nests from response
' to per-driver summary to individual violation. Every class keeps values in private fields, maps
' them to XML through XmlSerializer attributes, and raises PropertyChanged from each setter so
' bound views can refresh.
Namespace ZalneLin_Driver_wsdl

    ''' <summary>
    ''' One driver's summary inside a group result: an id, a time zone, fourteen Integer counters
    ''' and the detailed violation list. XmlType places the element in the service's XML namespace,
    ''' so a document using another namespace will not bind to this class. DebuggerStepThrough makes
    ''' the debugger step over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")> _
    Public Class DriverViolationsByGroupData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Tells this entry apart from the other drivers' entries in the same group response. A
        ''' Nothing value is left out of the XML rather than written as an empty element.
        ''' </summary>
        Private driverIdField As String

        ''' <summary>
        ''' Kept as free text and never parsed here; no code in this file adjusts the Time values in
        ''' Violations by this zone, so that is left to the caller.
        ''' </summary>
        Private timeZoneField As String

        ''' <summary>
        ''' First of fourteen Integer counters, one per violation category, ending with
        ''' restBreakAfterExemptionViolationsField. None has a Specified companion, so each is
        ''' always written and defaults to 0; a missing element and an explicit zero both read back
        ''' as 0.
        ''' </summary>
        Private restBreakViolationsField As Integer

        Private drivingViolationsField As Integer

        Private onDutyViolationsField As Integer

        Private cumulativeOnDutyViolationsField As Integer

        Private shiftViolationsField As Integer

        Private dayOffViolationsField As Integer

        Private passengerRuleViolationsField As Integer

        Private dailyOffViolationsField As Integer

        Private dailyOffTwoHourViolationsField As Integer

        Private deferralDrivingViolationsField As Integer

        Private totalOffDutyForDeferralViolationsField As Integer

        Private deferralDay1OffDutyViolationsField As Integer

        Private deferralDay2OffDutyViolationsField As Integer

        Private restBreakAfterExemptionViolationsField As Integer

        ''' <summary>
        ''' Detailed records behind the counters; nothing here checks that its length matches any
        ''' counter or their sum. It stays Nothing when the XML has no Violations element, so
        ''' callers should test for Nothing before looping.
        ''' </summary>
        Private violationsField() As DriverViolationsData

        ''' <summary>
        ''' Order values 0 through 16 fix the element sequence. XmlSerializer rejects a type where
        ''' some serialized members set Order and others do not, so a new property needs its own
        ''' unused Order (for example 17), or building the serializer fails.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
        Public Property DriverId() As String
            Get
                Return Me.driverIdField
            End Get
            Set(value As String)
                ' The field is written before the event fires, so a handler that reads DriverId
                ' already sees the new value; the event fires even when the value is unchanged.
                Me.driverIdField = value
                Me.RaisePropertyChanged("DriverId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
        Public Property TimeZone() As String
            Get
                Return Me.timeZoneField
            End Get
            Set(value As String)
                Me.timeZoneField = value
                Me.RaisePropertyChanged("TimeZone")
            End Set
        End Property

        ''' <summary>
        ''' No range check: any Integer, including a negative one, is stored and serialized as
        ''' given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
        Public Property RestBreakViolations() As Integer
            Get
                Return Me.restBreakViolationsField
            End Get
            Set(value As Integer)
                Me.restBreakViolationsField = value
                Me.RaisePropertyChanged("RestBreakViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)> _
        Public Property DrivingViolations() As Integer
            Get
                Return Me.drivingViolationsField
            End Get
            Set(value As Integer)
                Me.drivingViolationsField = value
                Me.RaisePropertyChanged("DrivingViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)> _
        Public Property OnDutyViolations() As Integer
            Get
                Return Me.onDutyViolationsField
            End Get
            Set(value As Integer)
                Me.onDutyViolationsField = value
                Me.RaisePropertyChanged("OnDutyViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)> _
        Public Property CumulativeOnDutyViolations() As Integer
            Get
                Return Me.cumulativeOnDutyViolationsField
            End Get
            Set(value As Integer)
                Me.cumulativeOnDutyViolationsField = value
                Me.RaisePropertyChanged("CumulativeOnDutyViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)> _
        Public Property ShiftViolations() As Integer
            Get
                Return Me.shiftViolationsField
            End Get
            Set(value As Integer)
                Me.shiftViolationsField = value
                Me.RaisePropertyChanged("ShiftViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=7)> _
        Public Property DayOffViolations() As Integer
            Get
                Return Me.dayOffViolationsField
            End Get
            Set(value As Integer)
                Me.dayOffViolationsField = value
                Me.RaisePropertyChanged("DayOffViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=8)> _
        Public Property PassengerRuleViolations() As Integer
            Get
                Return Me.passengerRuleViolationsField
            End Get
            Set(value As Integer)
                Me.passengerRuleViolationsField = value
                Me.RaisePropertyChanged("PassengerRuleViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=9)> _
        Public Property DailyOffViolations() As Integer
            Get
                Return Me.dailyOffViolationsField
            End Get
            Set(value As Integer)
                Me.dailyOffViolationsField = value
                Me.RaisePropertyChanged("DailyOffViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=10)> _
        Public Property DailyOffTwoHourViolations() As Integer
            Get
                Return Me.dailyOffTwoHourViolationsField
            End Get
            Set(value As Integer)
                Me.dailyOffTwoHourViolationsField = value
                Me.RaisePropertyChanged("DailyOffTwoHourViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=11)> _
        Public Property DeferralDrivingViolations() As Integer
            Get
                Return Me.deferralDrivingViolationsField
            End Get
            Set(value As Integer)
                Me.deferralDrivingViolationsField = value
                Me.RaisePropertyChanged("DeferralDrivingViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=12)> _
        Public Property TotalOffDutyForDeferralViolations() As Integer
            Get
                Return Me.totalOffDutyForDeferralViolationsField
            End Get
            Set(value As Integer)
                Me.totalOffDutyForDeferralViolationsField = value
                Me.RaisePropertyChanged("TotalOffDutyForDeferralViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=13)> _
        Public Property DeferralDay1OffDutyViolations() As Integer
            Get
                Return Me.deferralDay1OffDutyViolationsField
            End Get
            Set(value As Integer)
                Me.deferralDay1OffDutyViolationsField = value
                Me.RaisePropertyChanged("DeferralDay1OffDutyViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=14)> _
        Public Property DeferralDay2OffDutyViolations() As Integer
            Get
                Return Me.deferralDay2OffDutyViolationsField
            End Get
            Set(value As Integer)
                Me.deferralDay2OffDutyViolationsField = value
                Me.RaisePropertyChanged("DeferralDay2OffDutyViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=15)> _
        Public Property RestBreakAfterExemptionViolations() As Integer
            Get
                Return Me.restBreakAfterExemptionViolationsField
            End Get
            Set(value As Integer)
                Me.restBreakAfterExemptionViolationsField = value
                Me.RaisePropertyChanged("RestBreakAfterExemptionViolations")
            End Set
        End Property

        ''' <summary>
        ''' XmlArray writes a Violations wrapper element with one child element per entry, placed
        ''' after every counter because of Order 16. A Nothing array is omitted entirely, while an
        ''' empty array still produces the wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=16)> _
        Public Property Violations() As DriverViolationsData()
            Get
                Return Me.violationsField
            End Get
            Set(value As DriverViolationsData())
                Me.violationsField = value
                Me.RaisePropertyChanged("Violations")
            End Set
        End Property

        ''' <summary>
        ''' Shared by every setter in this class. In Visual Basic, RaiseEvent does nothing when no
        ''' handler is attached, so the setters need no null check.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Protected so a derived class can raise notifications for members it adds. The name
        ''' passed must match the property name exactly, or a listener filtering on that name will
        ''' miss the change.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' A single violation: its category, when it occurred and an Integer Duration, serialized in
    ''' that order. It is used both by the per-driver group entries and by the single-driver
    ''' response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")> _
    Public Class DriverViolationsData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Written as the enum member's XML text. A value that is not a defined member of
        ''' ViolationTypeEnum makes serialization throw, so arbitrary integers must not be cast into
        ''' this field.
        ''' </summary>
        Private typeField As ViolationTypeEnum

        ''' <summary>
        ''' Date is a value type and has no Specified flag here, so an unset Time is Date.MinValue
        ''' and is still written out.
        ''' </summary>
        Private timeField As Date

        ''' <summary>
        ''' The unit is not stated in this file; the value is stored and written as given and
        ''' defaults to 0.
        ''' </summary>
        Private durationField As Integer

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
        Public Property Type() As ViolationTypeEnum
            Get
                Return Me.typeField
            End Get
            Set(value As ViolationTypeEnum)
                Me.typeField = value
                ' Same write-then-notify order as every other setter, so listeners always observe
                ' the updated field.
                Me.RaisePropertyChanged("Type")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
        Public Property Time() As Date
            Get
                Return Me.timeField
            End Get
            Set(value As Date)
                Me.timeField = value
                Me.RaisePropertyChanged("Time")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
        Public Property Duration() As Integer
            Get
                Return Me.durationField
            End Get
            Set(value As Integer)
                Me.durationField = value
                Me.RaisePropertyChanged("Duration")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Group-level result. It names the group and rule set, gives a driver count and holds one
    ''' DriverViolationsByGroupData per driver; each of those holds its own DriverViolationsData
    ''' array, giving three levels of nesting.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")> _
    Public Class DriverViolationsByGroupResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private groupField As String

        ''' <summary>
        ''' Non-nullable with no Specified flag, so it is always written. An instance that never had
        ''' RuleSet assigned holds the enum's numeric 0, which must be a defined member for
        ''' serialization to succeed.
        ''' </summary>
        Private ruleSetField As RuleSetEnum

        ''' <summary>
        ''' Set independently of Violations. Nothing here keeps it equal to Violations.Length, so
        ''' for example DriverCount 5 with three entries can be represented and sent.
        ''' </summary>
        Private driverCountField As Integer

        ''' <summary>
        ''' Serialized at Order 3 as a wrapper element after Group, RuleSet and DriverCount; Nothing
        ''' leaves it out of the document.
        ''' </summary>
        Private violationsField() As DriverViolationsByGroupData

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
        Public Property Group() As String
            Get
                Return Me.groupField
            End Get
            Set(value As String)
                Me.groupField = value
                Me.RaisePropertyChanged("Group")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
        Public Property RuleSet() As RuleSetEnum
            Get
                Return Me.ruleSetField
            End Get
            Set(value As RuleSetEnum)
                Me.ruleSetField = value
                Me.RaisePropertyChanged("RuleSet")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
        Public Property DriverCount() As Integer
            Get
                Return Me.driverCountField
            End Get
            Set(value As Integer)
                Me.driverCountField = value
                Me.RaisePropertyChanged("DriverCount")
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayAttribute(Order:=3)> _
        Public Property Violations() As DriverViolationsByGroupData()
            Get
                Return Me.violationsField
            End Get
            Set(value As DriverViolationsByGroupData())
                Me.violationsField = value
                ' Replacing the array raises a notification, but changing an element inside the
                ' existing array does not, because no setter runs.
                Me.RaisePropertyChanged("Violations")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Query keyed by a group name instead of a driver: a rule set, a Start to End window and an
    ''' optional CalculatePriorToEdits flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")> _
    Public Class DriverViolationsByGroupRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private groupField As String

        Private ruleSetField As RuleSetEnum

        ''' <summary>
        ''' No check here that Start precedes End. Both bounds are always written, so a bound never
        ''' assigned goes out as Date.MinValue rather than being omitted.
        ''' </summary>
        Private startField As Date

        Private endField As Date

        ''' <summary>
        ''' The value half of an optional element; it takes effect in the XML only together with
        ''' calculatePriorToEditsFieldSpecified.
        ''' </summary>
        Private calculatePriorToEditsField As Boolean

        ''' <summary>
        ''' XmlSerializer's Specified companion: CalculatePriorToEdits is written only while this is
        ''' True, and after reading it is True only if the element was present. Setting
        ''' CalculatePriorToEdits = True alone therefore sends no element;
        ''' CalculatePriorToEditsSpecified = True must be set as well.
        ''' </summary>
        Private calculatePriorToEditsFieldSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
        Public Property Group() As String
            Get
                Return Me.groupField
            End Get
            Set(value As String)
                Me.groupField = value
                Me.RaisePropertyChanged("Group")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
        Public Property RuleSet() As RuleSetEnum
            Get
                Return Me.ruleSetField
            End Get
            Set(value As RuleSetEnum)
                Me.ruleSetField = value
                Me.RaisePropertyChanged("RuleSet")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
        Public Property Start() As Date
            Get
                Return Me.startField
            End Get
            Set(value As Date)
                Me.startField = value
                Me.RaisePropertyChanged("Start")
            End Set
        End Property

        ''' <summary>
        ''' Brackets are needed because End is a Visual Basic keyword; the property name, the XML
        ''' element name and the string passed to RaisePropertyChanged are all plain End.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)> _
        Public Property [End]() As Date
            Get
                Return Me.endField
            End Get
            Set(value As Date)
                Me.endField = value
                Me.RaisePropertyChanged("End")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)> _
        Public Property CalculatePriorToEdits() As Boolean
            Get
                Return Me.calculatePriorToEditsField
            End Get
            Set(value As Boolean)
                Me.calculatePriorToEditsField = value
                Me.RaisePropertyChanged("CalculatePriorToEdits")
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer still links it to
        ''' CalculatePriorToEdits by its name, so renaming either property silently breaks the
        ''' pairing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CalculatePriorToEditsSpecified() As Boolean
            Get
                Return Me.calculatePriorToEditsFieldSpecified
            End Get
            Set(value As Boolean)
                Me.calculatePriorToEditsFieldSpecified = value
                ' The flag raises its own notification, so a bound view can show whether the
                ' option will be sent.
                Me.RaisePropertyChanged("CalculatePriorToEditsSpecified")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Single-driver result with the same fourteen counters, at Orders 2 through 15, and the same
    ''' Violations array as DriverViolationsByGroupData. RuleSet takes Order 1, so TimeZone sits at
    ''' Order 0 and there is no DriverId; code that maps between the two types must handle that
    ''' difference.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")> _
    Public Class DriverViolationsResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Free text, as in the group entry; no conversion of Violations times by this zone happens
        ''' in this class.
        ''' </summary>
        Private timeZoneField As String

        Private ruleSetField As RuleSetEnum

        ''' <summary>
        ''' Counters follow the same defaults as the group entry: always serialized, 0 when never
        ''' set, and not validated against Violations.
        ''' </summary>
        Private restBreakViolationsField As Integer

        Private drivingViolationsField As Integer

        Private onDutyViolationsField As Integer

        Private cumulativeOnDutyViolationsField As Integer

        Private shiftViolationsField As Integer

        Private dayOffViolationsField As Integer

        Private passengerRuleViolationsField As Integer

        Private dailyOffViolationsField As Integer

        Private dailyOffTwoHourViolationsField As Integer

        Private deferralDrivingViolationsField As Integer

        Private totalOffDutyForDeferralViolationsField As Integer

        Private deferralDay1OffDutyViolationsField As Integer

        Private deferralDay2OffDutyViolationsField As Integer

        Private restBreakAfterExemptionViolationsField As Integer

        ''' <summary>
        ''' Holds this driver's individual records directly, without the per-driver wrapper used in
        ''' the group response.
        ''' </summary>
        Private violationsField() As DriverViolationsData

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
        Public Property TimeZone() As String
            Get
                Return Me.timeZoneField
            End Get
            Set(value As String)
                Me.timeZoneField = value
                Me.RaisePropertyChanged("TimeZone")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
        Public Property RuleSet() As RuleSetEnum
            Get
                Return Me.ruleSetField
            End Get
            Set(value As RuleSetEnum)
                Me.ruleSetField = value
                Me.RaisePropertyChanged("RuleSet")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
        Public Property RestBreakViolations() As Integer
            Get
                Return Me.restBreakViolationsField
            End Get
            Set(value As Integer)
                Me.restBreakViolationsField = value
                Me.RaisePropertyChanged("RestBreakViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)> _
        Public Property DrivingViolations() As Integer
            Get
                Return Me.drivingViolationsField
            End Get
            Set(value As Integer)
                Me.drivingViolationsField = value
                Me.RaisePropertyChanged("DrivingViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)> _
        Public Property OnDutyViolations() As Integer
            Get
                Return Me.onDutyViolationsField
            End Get
            Set(value As Integer)
                Me.onDutyViolationsField = value
                Me.RaisePropertyChanged("OnDutyViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)> _
        Public Property CumulativeOnDutyViolations() As Integer
            Get
                Return Me.cumulativeOnDutyViolationsField
            End Get
            Set(value As Integer)
                Me.cumulativeOnDutyViolationsField = value
                Me.RaisePropertyChanged("CumulativeOnDutyViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)> _
        Public Property ShiftViolations() As Integer
            Get
                Return Me.shiftViolationsField
            End Get
            Set(value As Integer)
                Me.shiftViolationsField = value
                Me.RaisePropertyChanged("ShiftViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=7)> _
        Public Property DayOffViolations() As Integer
            Get
                Return Me.dayOffViolationsField
            End Get
            Set(value As Integer)
                Me.dayOffViolationsField = value
                Me.RaisePropertyChanged("DayOffViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=8)> _
        Public Property PassengerRuleViolations() As Integer
            Get
                Return Me.passengerRuleViolationsField
            End Get
            Set(value As Integer)
                Me.passengerRuleViolationsField = value
                Me.RaisePropertyChanged("PassengerRuleViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=9)> _
        Public Property DailyOffViolations() As Integer
            Get
                Return Me.dailyOffViolationsField
            End Get
            Set(value As Integer)
                Me.dailyOffViolationsField = value
                Me.RaisePropertyChanged("DailyOffViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=10)> _
        Public Property DailyOffTwoHourViolations() As Integer
            Get
                Return Me.dailyOffTwoHourViolationsField
            End Get
            Set(value As Integer)
                Me.dailyOffTwoHourViolationsField = value
                Me.RaisePropertyChanged("DailyOffTwoHourViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=11)> _
        Public Property DeferralDrivingViolations() As Integer
            Get
                Return Me.deferralDrivingViolationsField
            End Get
            Set(value As Integer)
                Me.deferralDrivingViolationsField = value
                Me.RaisePropertyChanged("DeferralDrivingViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=12)> _
        Public Property TotalOffDutyForDeferralViolations() As Integer
            Get
                Return Me.totalOffDutyForDeferralViolationsField
            End Get
            Set(value As Integer)
                Me.totalOffDutyForDeferralViolationsField = value
                Me.RaisePropertyChanged("TotalOffDutyForDeferralViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=13)> _
        Public Property DeferralDay1OffDutyViolations() As Integer
            Get
                Return Me.deferralDay1OffDutyViolationsField
            End Get
            Set(value As Integer)
                Me.deferralDay1OffDutyViolationsField = value
                Me.RaisePropertyChanged("DeferralDay1OffDutyViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=14)> _
        Public Property DeferralDay2OffDutyViolations() As Integer
            Get
                Return Me.deferralDay2OffDutyViolationsField
            End Get
            Set(value As Integer)
                Me.deferralDay2OffDutyViolationsField = value
                Me.RaisePropertyChanged("DeferralDay2OffDutyViolations")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=15)> _
        Public Property RestBreakAfterExemptionViolations() As Integer
            Get
                Return Me.restBreakAfterExemptionViolationsField
            End Get
            Set(value As Integer)
                Me.restBreakAfterExemptionViolationsField = value
                Me.RaisePropertyChanged("RestBreakAfterExemptionViolations")
            End Set
        End Property

        ''' <summary>
        ''' The wrapper element comes last at Order 16; inserting a new member before it would
        ''' require renumbering so that Orders stay unique.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=16)> _
        Public Property Violations() As DriverViolationsData()
            Get
                Return Me.violationsField
            End Get
            Set(value As DriverViolationsData())
                Me.violationsField = value
                Me.RaisePropertyChanged("Violations")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Single-driver counterpart of DriverViolationsByGroupRequest, with identical members and
    ''' order except that DriverId takes Group's place at Order 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")> _
    Public Class DriverViolationsRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Sent as a plain element; a Nothing id is omitted from the request rather than written as
        ''' empty.
        ''' </summary>
        Private driverIdField As String

        Private ruleSetField As RuleSetEnum

        ''' <summary>
        ''' As in the group request, Start and End carry no ordering check and are always written,
        ''' Date.MinValue when never assigned.
        ''' </summary>
        Private startField As Date

        Private endField As Date

        ''' <summary>
        ''' Only reaches the XML when calculatePriorToEditsFieldSpecified is True. A request built
        ''' with neither flag set leaves the element out, whatever this field holds.
        ''' </summary>
        Private calculatePriorToEditsField As Boolean

        Private calculatePriorToEditsFieldSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
        Public Property DriverId() As String
            Get
                Return Me.driverIdField
            End Get
            Set(value As String)
                Me.driverIdField = value
                Me.RaisePropertyChanged("DriverId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
        Public Property RuleSet() As RuleSetEnum
            Get
                Return Me.ruleSetField
            End Get
            Set(value As RuleSetEnum)
                Me.ruleSetField = value
                Me.RaisePropertyChanged("RuleSet")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
        Public Property Start() As Date
            Get
                Return Me.startField
            End Get
            Set(value As Date)
                Me.startField = value
                Me.RaisePropertyChanged("Start")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)> _
        Public Property [End]() As Date
            Get
                Return Me.endField
            End Get
            Set(value As Date)
                Me.endField = value
                Me.RaisePropertyChanged("End")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)> _
        Public Property CalculatePriorToEdits() As Boolean
            Get
                Return Me.calculatePriorToEditsField
            End Get
            Set(value As Boolean)
                Me.calculatePriorToEditsField = value
                Me.RaisePropertyChanged("CalculatePriorToEdits")
            End Set
        End Property

        ''' <summary>
        ''' Same Specified pairing as in the group request: after reading, True here means the
        ''' element was present; False means CalculatePriorToEdits holds the default False, not a
        ''' sent value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CalculatePriorToEditsSpecified() As Boolean
            Get
                Return Me.calculatePriorToEditsFieldSpecified
            End Get
            Set(value As Boolean)
                Me.calculatePriorToEditsFieldSpecified = value
                Me.RaisePropertyChanged("CalculatePriorToEditsSpecified")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Each call builds a new PropertyChangedEventArgs and passes this instance as sender,
            ' so one handler attached to several requests can tell which object changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
