' Defines the XML payloads for a driver-log web service. Two request shapes ask for queued log
' entries. One is keyed by an integer Depot and the other by a DriverGroup string, and both take a
' Start/End window and a LogId. The response returns an array of DriverLogQueueData records plus a
' NextLogId. A separate request/response pair fetches DriverLogEvent records from an EventId and
' Start time and returns a NextEventId. Every class is a flat property bag whose setters store the
' value and then raise PropertyChanged. Option Strict On rules out implicit narrowing conversions
' and late binding.
Option Strict On
Option Explicit On


Namespace ZalneLin_Driver_wsdl
    
    ''' <summary>
    ''' One queued duty-status record. Every element carries an explicit Order, so XmlSerializer
    ''' writes and expects them in the sequence 0 to 8. When any member of a type uses Order, all
    ''' serialized members must, so a new property needs its own Order value or serializing the type
    ''' throws.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class DriverLogQueueData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private driverIdField As String
        
        Private tractorIdField As String
        
        ''' <summary>
        ''' XmlSerializer writes Activity as the enum member name. On deserialization, text that
        ''' matches no DutyStatusEnum member makes the serializer throw rather than fall back to a
        ''' default.
        ''' </summary>
        Private activityField As DutyStatusEnum
        
        ''' <summary>
        ''' A Date that is never assigned stays at Date.MinValue and is still written, because no
        ''' value-type element here has a companion Specified flag to suppress it. It goes out as
        ''' xs:dateTime, and the Kind of the value decides whether an offset or a Z suffix appears.
        ''' </summary>
        Private startTimeField As Date
        
        ''' <summary>
        ''' Duration, Odometer and DistanceDriven are plain Integers with no unit or range check in
        ''' this class. An unset one is sent as 0, which a reader cannot tell apart from a real
        ''' zero.
        ''' </summary>
        Private durationField As Integer
        
        Private editField As EditType
        
        Private stateField As String
        
        Private odometerField As Integer
        
        Private distanceDrivenField As Integer
        
        ''' <summary>
        ''' Each setter assigns first and then raises PropertyChanged, so a handler reading the
        ''' property sees the new value. The event fires even when the value is unchanged. A Nothing
        ''' string is left out of the XML rather than written as an empty element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DriverId() As String
            Get
                Return Me.driverIdField
            End Get
            Set
                Me.driverIdField = value
                ' The name passed here is a literal that is not derived from the property.
                ' Renaming a property without changing this string leaves listeners watching the
                ' old name.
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property StartTime() As Date
            Get
                Return Me.startTimeField
            End Get
            Set
                Me.startTimeField = value
                Me.RaisePropertyChanged("StartTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Duration() As Integer
            Get
                Return Me.durationField
            End Get
            Set
                Me.durationField = value
                Me.RaisePropertyChanged("Duration")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property Edit() As EditType
            Get
                Return Me.editField
            End Get
            Set
                Me.editField = value
                Me.RaisePropertyChanged("Edit")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
                Me.RaisePropertyChanged("State")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Odometer() As Integer
            Get
                Return Me.odometerField
            End Get
            Set
                Me.odometerField = value
                Me.RaisePropertyChanged("Odometer")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property DistanceDriven() As Integer
            Get
                Return Me.distanceDrivenField
            End Get
            Set
                Me.distanceDrivenField = value
                Me.RaisePropertyChanged("DistanceDriven")
            End Set
        End Property
        
        ''' <summary>
        ''' With no subscribers, RaiseEvent does nothing. XmlSerializer fills a new object through
        ''' these public setters, so deserialization raises events that no one receives.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a derived class can raise the notification for its own properties.
        ''' propertyName is passed through without any check that it names a real property.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Asks for queued log entries for a named driver group. It has the same Start, End and LogId
    ''' members in the same Order positions as DriverLogQueueRequest. It keys on a DriverGroup
    ''' string where that class uses an integer Depot.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class DriverLogQueueByGroupRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private driverGroupField As String
        
        Private startField As Date
        
        Private endField As Date
        
        Private logIdField As Integer
        
        ''' <summary>
        ''' A Nothing DriverGroup is left out of the XML entirely. Start, End and LogId are always
        ''' written, as Date.MinValue or 0 if never set.
        ''' </summary>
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
        ''' End is a Visual Basic keyword, so the property name is bracketed. The brackets are not
        ''' part of the name, and the XML element is still called End. Nothing here checks that End
        ''' falls after Start.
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
        
        ''' <summary>
        ''' LogId has the same Integer type as NextLogId in DriverLogQueueResponse, so a value
        ''' returned there can be copied straight into the next request.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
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
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Result returned for either queue request. Depot comes back as an Integer like the request's
    ''' Depot, but no code here compares the two.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class DriverLogQueueResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private depotField As Integer
        
        ''' <summary>
        ''' RecordsReturned is set independently. Nothing in this class ties it to Logs.Length, so
        ''' the two can disagree.
        ''' </summary>
        Private recordsReturnedField As Integer
        
        Private logsField() As DriverLogQueueData
        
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
        ''' XmlArray puts the records inside a Logs wrapper element, with one child per item named
        ''' after DriverLogQueueData. A Nothing array omits the wrapper and an empty array writes an
        ''' empty one. When the wrapper is absent from incoming XML, Logs stays Nothing after
        ''' deserialization.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property Logs() As DriverLogQueueData()
            Get
                Return Me.logsField
            End Get
            Set
                ' Only replacing the whole array raises PropertyChanged. Changing an element
                ' inside the returned array, or a property of one record, does not notify
                ' listeners of this response.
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
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Depot-keyed queue request. The integer Depot takes the place of the DriverGroup string in
    ''' DriverLogQueueByGroupRequest, and the other three members are identical.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class DriverLogQueueRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Depot is a value type, so it is always serialized, and an unset one is sent as 0.
        ''' </summary>
        Private depotField As Integer
        
        Private startField As Date
        
        Private endField As Date
        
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
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One driver log event. EventTimestamp and LogTimestamp are independent Dates; nothing here
    ''' orders them or derives one from the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class DriverLogEvent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private driverIdField As String
        
        ''' <summary>
        ''' As with Activity, EventType is written as its enum member name. An unknown name in
        ''' incoming XML makes deserialization throw.
        ''' </summary>
        Private eventTypeField As EventTypeEnum
        
        ''' <summary>
        ''' Like every Date in this file, it defaults to Date.MinValue and is still written when
        ''' never set.
        ''' </summary>
        Private eventTimestampField As Date
        
        Private logTimestampField As Date
        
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
        Public Property EventType() As EventTypeEnum
            Get
                Return Me.eventTypeField
            End Get
            Set
                Me.eventTypeField = value
                Me.RaisePropertyChanged("EventType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property EventTimestamp() As Date
            Get
                Return Me.eventTimestampField
            End Get
            Set
                Me.eventTimestampField = value
                Me.RaisePropertyChanged("EventTimestamp")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property LogTimestamp() As Date
            Get
                Return Me.logTimestampField
            End Get
            Set
                Me.logTimestampField = value
                Me.RaisePropertyChanged("LogTimestamp")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Event response holding the events and a cursor. Events is wrapped the same way as Logs, in
    ''' an Events element whose children are named DriverLogEvent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class DriverLogEventsResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private eventsField() As DriverLogEvent
        
        Private nextEventIdField As Long
        
        ''' <summary>
        ''' When the Events wrapper is missing from the XML, the property is left Nothing after
        ''' deserialization, so code reading it should allow for that case.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property Events() As DriverLogEvent()
            Get
                Return Me.eventsField
            End Get
            Set
                Me.eventsField = value
                Me.RaisePropertyChanged("Events")
            End Set
        End Property
        
        ''' <summary>
        ''' NextEventId is a Long, wider than the Integer NextLogId of the queue response. It
        ''' matches the Long EventId of DriverLogEventsRequest, so it can be copied across without
        ''' conversion under Option Strict.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property NextEventId() As Long
            Get
                Return Me.nextEventIdField
            End Get
            Set
                Me.nextEventIdField = value
                Me.RaisePropertyChanged("NextEventId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Event request. Unlike the queue requests it has no End date, so it sends only a lower time
    ''' bound and an EventId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class DriverLogEventsRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Always serialized, so an unset EventId goes out as 0.
        ''' </summary>
        Private eventIdField As Long
        
        Private startField As Date
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property EventId() As Long
            Get
                Return Me.eventIdField
            End Get
            Set
                Me.eventIdField = value
                Me.RaisePropertyChanged("EventId")
            End Set
        End Property
        
        ''' <summary>
        ''' If Start is never set, Date.MinValue is sent as is, and nothing here substitutes a more
        ''' recent bound.
        ''' </summary>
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' All seven classes in this file repeat this event and method instead of sharing a base
        ''' type. A change to notification behaviour has to be made in each copy.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
