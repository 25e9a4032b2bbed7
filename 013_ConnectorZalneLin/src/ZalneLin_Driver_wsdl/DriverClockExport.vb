' Defines the XML message shapes for exporting driver records and driver clocks: two depot-based
' requests, one request naming drivers, one response that carries clock entries, and one record of
' a driver's hours and settings. Every type follows the same pattern. A private backing field is
' exposed through a public property, and its setter stores the value first and then raises
' PropertyChanged with the property's name. XmlSerializer writes the elements in the order given
' by each XmlElement or XmlArray Order value, and all five types declare the same XML namespace.
' Optional value-type members are paired with an XmlIgnore'd Specified flag that the serializer
' reads to decide whether the element appears at all.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace ZalneLin_Driver_wsdl
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class ExportDriverClockByDepotIDRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Request keyed by a starting driver id and a depot, written as StartDriverId (Order 0)
        ''' then DepotId (Order 1). A null StartDriverId string leaves its element out of the XML.
        ''' DepotId is a value type with no Specified flag, so it is always written; an instance
        ''' that never had it assigned sends 0.
        ''' </summary>
        Private startDriverIdField As String
        
        ''' <summary>
        ''' Short limits the depot number to -32768 through 32767. An incoming DepotId outside that
        ''' range cannot be parsed into this field, and deserialization of the whole message fails.
        ''' </summary>
        Private depotIdField As Short
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property StartDriverId() As String
            Get
                Return Me.startDriverIdField
            End Get
            Set
                Me.startDriverIdField = value
                ' The field is assigned before the event is raised, so a handler that reads
                ' StartDriverId back sees the new value. The event fires on every assignment,
                ' including one that repeats the current value and the assignments XmlSerializer
                ' makes through this setter while reading a message.
                Me.RaisePropertyChanged("StartDriverId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property DepotId() As Short
            Get
                Return Me.depotIdField
            End Get
            Set
                Me.depotIdField = value
                ' As with StartDriverId, a DepotId change reaches listeners only through this
                ' setter. Writing depotIdField directly from inside the class would update the
                ' value without any notification.
                Me.RaisePropertyChanged("DepotId")
            End Set
        End Property
        
        ''' <summary>
        ''' Subscribers receive the property name as a string. A handler that switches on names must
        ''' be kept in step with the literals passed by the setters above, because renaming a
        ''' property does not update those strings.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' In VB, RaiseEvent with no attached handlers does nothing, so no null check is
            ' needed. The method is Protected so that a derived class can raise the same event for
            ' its own members.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class ExportDriverByDepotIDRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Same shape as the depot clock request, with a RuleSet element between the two:
        ''' StartDriverId (Order 0), RuleSet (Order 1), DepotId (Order 2). Reordering the Order
        ''' values changes the element sequence on the wire.
        ''' </summary>
        Private startDriverIdField As String
        
        ''' <summary>
        ''' RuleSet has no Specified companion, so it is always serialized. An instance that never
        ''' set it sends the type's default value rather than omitting the element.
        ''' </summary>
        Private ruleSetField As RuleSetEnum
        
        ''' <summary>
        ''' This DepotId sits at Order 2 here but at Order 1 in the clock request, so the two depot
        ''' requests cannot be read interchangeably even though both carry a depot and a starting
        ''' driver.
        ''' </summary>
        Private depotIdField As Short
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property StartDriverId() As String
            Get
                Return Me.startDriverIdField
            End Get
            Set
                Me.startDriverIdField = value
                Me.RaisePropertyChanged("StartDriverId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property RuleSet() As RuleSetEnum
            Get
                Return Me.ruleSetField
            End Get
            Set
                Me.ruleSetField = value
                ' Like every setter in this file, this one raises the event after storing the
                ' value, so the notification always describes state that is already in place.
                Me.RaisePropertyChanged("RuleSet")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property DepotId() As Short
            Get
                Return Me.depotIdField
            End Get
            Set
                Me.depotIdField = value
                ' The depot setter has no range or sign check. Any Short, including 0 or a
                ' negative number, is stored and serialized as given.
                Me.RaisePropertyChanged("DepotId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Each class declares its own PropertyChanged and RaisePropertyChanged instead of
            ' sharing a base class, so a change to how notifications are raised has to be repeated
            ' in every type here.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class ExportDriverClockResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Response holding the exported clock entries. XmlArray wraps the items in a
        ''' DriverExportClock container element. When the array is Nothing, the container is not
        ''' written. When the array is empty, an empty container is written. After deserialization,
        ''' a missing container leaves this field Nothing rather than an empty array, so a caller
        ''' must test for Nothing before looping.
        ''' </summary>
        Private driverExportClockField() As DriverExportClockData
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property DriverExportClock() As DriverExportClockData()
            Get
                Return Me.driverExportClockField
            End Get
            Set
                Me.driverExportClockField = value
                ' The event fires only when the whole array reference is replaced. Assigning into
                ' an element of the existing array, or changing a property on one of its items,
                ' raises nothing from this class.
                Me.RaisePropertyChanged("DriverExportClock")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class ExportDriverClockRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Request listing driver ids. Through XmlArray they are written as string item elements
        ''' inside a Drivers container. Duplicate or empty ids are passed through unchanged, since
        ''' nothing in this class filters them.
        ''' </summary>
        Private driversField() As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property Drivers() As String()
            Get
                Return Me.driversField
            End Get
            Set
                Me.driversField = value
                ' Replacing Drivers raises the event, but editing an element of the current array
                ' does not. A caller that needs listeners to see a new list must assign a new
                ' array.
                Me.RaisePropertyChanged("Drivers")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DriverExportData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' One driver's exported record: identity fields, then hours and counters, then rule and
        ''' reset settings, written as 41 elements numbered Order 0 through 40. The Specified flags
        ''' carry no Order because they are never written. A new element must take an Order number
        ''' that places it where the receiving schema expects it in the sequence.
        ''' </summary>
        Private driverIdField As String
        
        Private passwordField As String
        
        Private lastNameField As String
        
        Private firstNameField As String
        
        ''' <summary>
        ''' Same Short range as the depot fields in the requests. DepotId is always written, so an
        ''' unset record reports depot 0.
        ''' </summary>
        Private depotIdField As Short
        
        Private tractorIdField As String
        
        ''' <summary>
        ''' ActivityStarted has no Specified flag, so it is always written. A record whose field was
        ''' never assigned sends Date.MinValue (0001-01-01T00:00:00) rather than leaving the element
        ''' out.
        ''' </summary>
        Private activityStartedField As Date
        
        Private dayRestBreakField As Integer
        
        ''' <summary>
        ''' When this flag is False, XmlSerializer skips the DayRestBreak element no matter what
        ''' dayRestBreakField holds. When reading, the flag becomes True only if the element was
        ''' present. This lets 0 minutes be told apart from "not sent".
        ''' </summary>
        Private dayRestBreakFieldSpecified As Boolean
        
        ''' <summary>
        ''' DayDrive, DayDuty, WeekDuty, DayOff and Shift carry no Specified flags, so each is
        ''' always written. After reading, a 0 in any of them cannot be distinguished from an
        ''' element the sender omitted.
        ''' </summary>
        Private dayDriveField As Integer
        
        Private dayDutyField As Integer
        
        Private weekDutyField As Integer
        
        Private dayOffField As Integer
        
        Private shiftField As Integer
        
        Private workLeftField As Integer
        
        ''' <summary>
        ''' Worked case: setting WorkLeft = 30 while WorkLeftSpecified stays False writes no
        ''' WorkLeft element at all. Setting both WorkLeft = 30 and WorkLeftSpecified = True writes
        ''' the element with 30. Neither setter changes the other member.
        ''' </summary>
        Private workLeftFieldSpecified As Boolean
        
        Private optimisticShiftField As Integer
        
        ''' <summary>
        ''' OptimisticShift, DailyOffDuty and DailyTwoHourOffDuty follow the same value-plus-flag
        ''' pairing as WorkLeft. Each value is written only while its own flag is True.
        ''' </summary>
        Private optimisticShiftFieldSpecified As Boolean
        
        Private dailyOffDutyField As Integer
        
        Private dailyOffDutyFieldSpecified As Boolean
        
        Private dailyTwoHourOffDutyField As Integer
        
        Private dailyTwoHourOffDutyFieldSpecified As Boolean
        
        Private offDutyDeferralField As ODD
        
        ''' <summary>
        ''' OffDutyDeferral is an ODD value governed by this flag. With the flag False, the element
        ''' is omitted and the field's default is what a reader of this object sees.
        ''' </summary>
        Private offDutyDeferralFieldSpecified As Boolean
        
        ''' <summary>
        ''' LastAvailHoursRecalc is always written. If it was never set, Date.MinValue goes out,
        ''' just as with ActivityStarted.
        ''' </summary>
        Private lastAvailHoursRecalcField As Date
        
        ''' <summary>
        ''' The four today and four yesterday counters are plain Integers without flags. All eight
        ''' are serialized every time, at Orders 19 through 26, with 0 for any that were not
        ''' assigned.
        ''' </summary>
        Private todayOnDutyField As Integer
        
        Private todayOffDutyField As Integer
        
        Private todaySleeperField As Integer
        
        Private todayDriveField As Integer
        
        Private yesterdayOnDutyField As Integer
        
        Private yesterdayOffDutyField As Integer
        
        Private yesterdaySleeperField As Integer
        
        Private yesterdayDriveField As Integer
        
        ''' <summary>
        ''' Activity is an Integer with no flag, written at Order 27. Nothing here maps the number
        ''' to a named state.
        ''' </summary>
        Private activityField As Integer
        
        ''' <summary>
        ''' TimeZone is a string. Null omits its element, and an empty string is written as an empty
        ''' element. No parsing or validation of the zone text happens here.
        ''' </summary>
        Private timeZoneField As String
        
        Private uSDutyCycleField As USDefaultDutyCycleEnum
        
        Private cANDutyCycleField As CANDefaultDutyCycleEnum
        
        ''' <summary>
        ''' The two duty cycle members and CurrentRuleSet have no Specified flags. All three are
        ''' always serialized at Orders 29 to 31, so default values are sent when they were never
        ''' assigned.
        ''' </summary>
        Private currentRuleSetField As RuleSetEnum
        
        Private twentyFourHourResetEnabledField As Boolean
        
        ''' <summary>
        ''' Each Boolean setting from here on has a flag. With the flag False, the element is
        ''' absent. With the flag True and the value False, an explicit false element is written.
        ''' This keeps "disabled" distinct from "not reported".
        ''' </summary>
        Private twentyFourHourResetEnabledFieldSpecified As Boolean
        
        Private waitInOilWellEnabledField As Boolean
        
        Private waitInOilWellEnabledFieldSpecified As Boolean
        
        Private hazmatLoadEnabledField As Boolean
        
        Private hazmatLoadEnabledFieldSpecified As Boolean
        
        Private cycleResetTimeField As Date
        
        ''' <summary>
        ''' With this flag False, CycleResetTime is not written, so Date.MinValue in the field does
        ''' not reach the XML. After reading, check the flag before treating the date as meaningful.
        ''' </summary>
        Private cycleResetTimeFieldSpecified As Boolean
        
        Private nextQualifyingUsCycleResetStartField As Date
        
        Private nextQualifyingUsCycleResetStartFieldSpecified As Boolean
        
        ''' <summary>
        ''' The contiguous activity and nonworking durations have no flags and are always written. A
        ''' 0 here is sent even for a record that never computed them.
        ''' </summary>
        Private contiguousActivityDurationField As Integer
        
        Private contiguousNonworkingDurationField As Integer
        
        Private restBreakExemptionEnabledField As Boolean
        
        Private restBreakExemptionEnabledFieldSpecified As Boolean
        
        Private currentlyUsingRestBreakExemptionField As Boolean
        
        ''' <summary>
        ''' The two rest-break exemption Booleans are independent pairs. Nothing in this class
        ''' requires CurrentlyUsingRestBreakExemption to be False when RestBreakExemptionEnabled is
        ''' False.
        ''' </summary>
        Private currentlyUsingRestBreakExemptionFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DriverId() As String
            Get
                ' Order 0 makes DriverId the first element of every serialized record. A null
                ' DriverId omits the element rather than writing it empty.
                Return Me.driverIdField
            End Get
            Set
                Me.driverIdField = value
                Me.RaisePropertyChanged("DriverId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
                Me.RaisePropertyChanged("Password")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
                Me.RaisePropertyChanged("LastName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
                Me.RaisePropertyChanged("FirstName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property DepotId() As Short
            Get
                Return Me.depotIdField
            End Get
            Set
                Me.depotIdField = value
                Me.RaisePropertyChanged("DepotId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property TractorId() As String
            Get
                Return Me.tractorIdField
            End Get
            Set
                Me.tractorIdField = value
                Me.RaisePropertyChanged("TractorId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ActivityStarted() As Date
            Get
                Return Me.activityStartedField
            End Get
            Set
                Me.activityStartedField = value
                ' Setting a Date here raises the event even when the value is the default
                ' Date.MinValue. That assignment is indistinguishable from a real timestamp,
                ' because this member has no flag.
                Me.RaisePropertyChanged("ActivityStarted")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property DayRestBreak() As Integer
            Get
                Return Me.dayRestBreakField
            End Get
            Set
                Me.dayRestBreakField = value
                ' Assigning DayRestBreak does not set DayRestBreakSpecified. A caller that sets
                ' only the value produces XML without it.
                Me.RaisePropertyChanged("DayRestBreak")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DayRestBreakSpecified() As Boolean
            Get
                Return Me.dayRestBreakFieldSpecified
            End Get
            Set
                Me.dayRestBreakFieldSpecified = value
                ' Flag setters raise the event under the flag's own name. A listener that tracks
                ' both DayRestBreak and DayRestBreakSpecified therefore gets two separate
                ' notifications when a caller sets both.
                Me.RaisePropertyChanged("DayRestBreakSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property DayDrive() As Integer
            Get
                Return Me.dayDriveField
            End Get
            Set
                Me.dayDriveField = value
                Me.RaisePropertyChanged("DayDrive")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property DayDuty() As Integer
            Get
                Return Me.dayDutyField
            End Get
            Set
                Me.dayDutyField = value
                Me.RaisePropertyChanged("DayDuty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property WeekDuty() As Integer
            Get
                Return Me.weekDutyField
            End Get
            Set
                Me.weekDutyField = value
                Me.RaisePropertyChanged("WeekDuty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property DayOff() As Integer
            Get
                Return Me.dayOffField
            End Get
            Set
                Me.dayOffField = value
                Me.RaisePropertyChanged("DayOff")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property Shift() As Integer
            Get
                Return Me.shiftField
            End Get
            Set
                Me.shiftField = value
                Me.RaisePropertyChanged("Shift")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property WorkLeft() As Integer
            Get
                Return Me.workLeftField
            End Get
            Set
                Me.workLeftField = value
                ' The event carries only the name WorkLeft. A listener that needs to know whether
                ' the value will be serialized must read WorkLeftSpecified itself.
                Me.RaisePropertyChanged("WorkLeft")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property WorkLeftSpecified() As Boolean
            Get
                Return Me.workLeftFieldSpecified
            End Get
            Set
                Me.workLeftFieldSpecified = value
                ' During deserialization, XmlSerializer assigns True here through this setter when
                ' the element is present. Listeners attached before reading see that change as an
                ' ordinary event.
                Me.RaisePropertyChanged("WorkLeftSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property OptimisticShift() As Integer
            Get
                Return Me.optimisticShiftField
            End Get
            Set
                Me.optimisticShiftField = value
                Me.RaisePropertyChanged("OptimisticShift")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OptimisticShiftSpecified() As Boolean
            Get
                Return Me.optimisticShiftFieldSpecified
            End Get
            Set
                Me.optimisticShiftFieldSpecified = value
                Me.RaisePropertyChanged("OptimisticShiftSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property DailyOffDuty() As Integer
            Get
                Return Me.dailyOffDutyField
            End Get
            Set
                Me.dailyOffDutyField = value
                Me.RaisePropertyChanged("DailyOffDuty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DailyOffDutySpecified() As Boolean
            Get
                Return Me.dailyOffDutyFieldSpecified
            End Get
            Set
                Me.dailyOffDutyFieldSpecified = value
                Me.RaisePropertyChanged("DailyOffDutySpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property DailyTwoHourOffDuty() As Integer
            Get
                Return Me.dailyTwoHourOffDutyField
            End Get
            Set
                Me.dailyTwoHourOffDutyField = value
                Me.RaisePropertyChanged("DailyTwoHourOffDuty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DailyTwoHourOffDutySpecified() As Boolean
            Get
                Return Me.dailyTwoHourOffDutyFieldSpecified
            End Get
            Set
                Me.dailyTwoHourOffDutyFieldSpecified = value
                Me.RaisePropertyChanged("DailyTwoHourOffDutySpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property OffDutyDeferral() As ODD
            Get
                Return Me.offDutyDeferralField
            End Get
            Set
                Me.offDutyDeferralField = value
                ' Any ODD value is accepted here without checks. Whether it appears in the output
                ' depends only on OffDutyDeferralSpecified.
                Me.RaisePropertyChanged("OffDutyDeferral")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OffDutyDeferralSpecified() As Boolean
            Get
                Return Me.offDutyDeferralFieldSpecified
            End Get
            Set
                Me.offDutyDeferralFieldSpecified = value
                Me.RaisePropertyChanged("OffDutyDeferralSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property LastAvailHoursRecalc() As Date
            Get
                Return Me.lastAvailHoursRecalcField
            End Get
            Set
                Me.lastAvailHoursRecalcField = value
                ' The recalculation time is stored exactly as given, with no conversion to
                ' TimeZone or to UTC in this class.
                Me.RaisePropertyChanged("LastAvailHoursRecalc")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property TodayOnDuty() As Integer
            Get
                Return Me.todayOnDutyField
            End Get
            Set
                Me.todayOnDutyField = value
                Me.RaisePropertyChanged("TodayOnDuty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property TodayOffDuty() As Integer
            Get
                Return Me.todayOffDutyField
            End Get
            Set
                Me.todayOffDutyField = value
                Me.RaisePropertyChanged("TodayOffDuty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property TodaySleeper() As Integer
            Get
                Return Me.todaySleeperField
            End Get
            Set
                Me.todaySleeperField = value
                Me.RaisePropertyChanged("TodaySleeper")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property TodayDrive() As Integer
            Get
                Return Me.todayDriveField
            End Get
            Set
                Me.todayDriveField = value
                Me.RaisePropertyChanged("TodayDrive")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property YesterdayOnDuty() As Integer
            Get
                Return Me.yesterdayOnDutyField
            End Get
            Set
                Me.yesterdayOnDutyField = value
                Me.RaisePropertyChanged("YesterdayOnDuty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>  _
        Public Property YesterdayOffDuty() As Integer
            Get
                Return Me.yesterdayOffDutyField
            End Get
            Set
                Me.yesterdayOffDutyField = value
                Me.RaisePropertyChanged("YesterdayOffDuty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
        Public Property YesterdaySleeper() As Integer
            Get
                Return Me.yesterdaySleeperField
            End Get
            Set
                Me.yesterdaySleeperField = value
                Me.RaisePropertyChanged("YesterdaySleeper")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)>  _
        Public Property YesterdayDrive() As Integer
            Get
                Return Me.yesterdayDriveField
            End Get
            Set
                Me.yesterdayDriveField = value
                Me.RaisePropertyChanged("YesterdayDrive")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
        Public Property Activity() As Integer
            Get
                Return Me.activityField
            End Get
            Set
                Me.activityField = value
                ' Activity changes raise the event like any other property, with no comparison
                ' against the previous state.
                Me.RaisePropertyChanged("Activity")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=28)>  _
        Public Property TimeZone() As String
            Get
                Return Me.timeZoneField
            End Get
            Set
                Me.timeZoneField = value
                Me.RaisePropertyChanged("TimeZone")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=29)>  _
        Public Property USDutyCycle() As USDefaultDutyCycleEnum
            Get
                Return Me.uSDutyCycleField
            End Get
            Set
                Me.uSDutyCycleField = value
                Me.RaisePropertyChanged("USDutyCycle")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=30)>  _
        Public Property CANDutyCycle() As CANDefaultDutyCycleEnum
            Get
                Return Me.cANDutyCycleField
            End Get
            Set
                Me.cANDutyCycleField = value
                Me.RaisePropertyChanged("CANDutyCycle")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=31)>  _
        Public Property CurrentRuleSet() As RuleSetEnum
            Get
                Return Me.currentRuleSetField
            End Get
            Set
                Me.currentRuleSetField = value
                ' The rule set here is a separate value from the RuleSet sent in
                ' ExportDriverByDepotIDRequest. Nothing in this file keeps the two in agreement.
                Me.RaisePropertyChanged("CurrentRuleSet")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=32)>  _
        Public Property TwentyFourHourResetEnabled() As Boolean
            Get
                Return Me.twentyFourHourResetEnabledField
            End Get
            Set
                Me.twentyFourHourResetEnabledField = value
                ' Setting True here does nothing to the output until
                ' TwentyFourHourResetEnabledSpecified is also True.
                Me.RaisePropertyChanged("TwentyFourHourResetEnabled")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=33)>  _
        Public Property WaitInOilWellEnabled() As Boolean
            Get
                Return Me.waitInOilWellEnabledField
            End Get
            Set
                Me.waitInOilWellEnabledField = value
                Me.RaisePropertyChanged("WaitInOilWellEnabled")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=34)>  _
        Public Property HazmatLoadEnabled() As Boolean
            Get
                Return Me.hazmatLoadEnabledField
            End Get
            Set
                Me.hazmatLoadEnabledField = value
                Me.RaisePropertyChanged("HazmatLoadEnabled")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=35)>  _
        Public Property CycleResetTime() As Date
            Get
                Return Me.cycleResetTimeField
            End Get
            Set
                Me.cycleResetTimeField = value
                Me.RaisePropertyChanged("CycleResetTime")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CycleResetTimeSpecified() As Boolean
            Get
                Return Me.cycleResetTimeFieldSpecified
            End Get
            Set
                Me.cycleResetTimeFieldSpecified = value
                ' Clearing this flag suppresses CycleResetTime on the next serialization without
                ' clearing the stored date. Setting the flag again would send the old value.
                Me.RaisePropertyChanged("CycleResetTimeSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=36)>  _
        Public Property NextQualifyingUsCycleResetStart() As Date
            Get
                Return Me.nextQualifyingUsCycleResetStartField
            End Get
            Set
                Me.nextQualifyingUsCycleResetStartField = value
                Me.RaisePropertyChanged("NextQualifyingUsCycleResetStart")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NextQualifyingUsCycleResetStartSpecified() As Boolean
            Get
                Return Me.nextQualifyingUsCycleResetStartFieldSpecified
            End Get
            Set
                Me.nextQualifyingUsCycleResetStartFieldSpecified = value
                ' Same pairing as CycleResetTime. The date survives in its field while the flag is
                ' False and is sent again once the flag returns to True.
                Me.RaisePropertyChanged("NextQualifyingUsCycleResetStartSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=37)>  _
        Public Property ContiguousActivityDuration() As Integer
            Get
                Return Me.contiguousActivityDurationField
            End Get
            Set
                Me.contiguousActivityDurationField = value
                Me.RaisePropertyChanged("ContiguousActivityDuration")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=38)>  _
        Public Property ContiguousNonworkingDuration() As Integer
            Get
                Return Me.contiguousNonworkingDurationField
            End Get
            Set
                Me.contiguousNonworkingDurationField = value
                Me.RaisePropertyChanged("ContiguousNonworkingDuration")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=39)>  _
        Public Property RestBreakExemptionEnabled() As Boolean
            Get
                Return Me.restBreakExemptionEnabledField
            End Get
            Set
                Me.restBreakExemptionEnabledField = value
                ' As with the other flagged Booleans, the value alone does not reach the XML.
                ' RestBreakExemptionEnabledSpecified must also be True.
                Me.RaisePropertyChanged("RestBreakExemptionEnabled")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=40)>  _
        Public Property CurrentlyUsingRestBreakExemption() As Boolean
            Get
                Return Me.currentlyUsingRestBreakExemptionField
            End Get
            Set
                Me.currentlyUsingRestBreakExemptionField = value
                ' Order 40 places this element last in the record. Any element added after it
                ' needs a higher Order number.
                Me.RaisePropertyChanged("CurrentlyUsingRestBreakExemption")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CurrentlyUsingRestBreakExemptionSpecified() As Boolean
            Get
                Return Me.currentlyUsingRestBreakExemptionFieldSpecified
            End Get
            Set
                Me.currentlyUsingRestBreakExemptionFieldSpecified = value
                ' This is the final flag of the record. With it False, the serialized record ends
                ' at whichever earlier element was last written.
                Me.RaisePropertyChanged("CurrentlyUsingRestBreakExemptionSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' The record's single event covers all 41 serialized members and every Specified flag,
        ''' told apart only by the name string in the event arguments.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Each notification allocates a new PropertyChangedEventArgs. Code that sets many
            ' fields in a loop therefore raises, and allocates, one event per assignment.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
