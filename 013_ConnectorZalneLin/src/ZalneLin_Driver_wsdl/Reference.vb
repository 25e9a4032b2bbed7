' Declares XML-serializable request and response message types in one XML namespace, each holding
' private backing fields behind public properties. The Order values on the XmlElement and XmlArray
' attributes fix the element sequence that XmlSerializer writes and expects when reading. Two
' responses nest other types: GetLogExceptionsResponse carries an array of LogExceptions and
' ViolationEventsResponse an array of ViolationEvent. Every property setter stores its value and
' then calls that class's RaisePropertyChanged, which notifies INotifyPropertyChanged subscribers.
' Setters also run while XmlSerializer fills a freshly created object, but no handler can be
' attached to that object yet, so those assignments notify nobody.
Option Strict On
Option Explicit On


Namespace ZalneLin_Driver_wsdl
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class GetLogExceptionsByDepotRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Stays Nothing until assigned; XmlSerializer writes no element for a Nothing string, so
        ''' an unset LastDriverID is simply absent from the message.
        ''' </summary>
        Private lastDriverIDField As String
        
        ''' <summary>
        ''' Date is a value type, so an unset Start holds Date.MinValue rather than Nothing and is
        ''' still written to the XML.
        ''' </summary>
        Private startField As Date
        
        Private endField As Date
        
        ''' <summary>
        ''' An unset depot id is 0, and it is always serialized because Integer has no empty state.
        ''' </summary>
        Private depotIdField As Integer
        
        ''' <summary>
        ''' Once any member carries Order, XmlSerializer requires every serialized member of the
        ''' class to carry one. A new property here must get its own value (for example Order:=4),
        ''' or building the serializer throws InvalidOperationException.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=0)>  _
        Public Property LastDriverID() As String
            Get
                Return Me.lastDriverIDField
            End Get
            Set
                ' The field is written before the event is raised, so a handler that reads
                ' LastDriverID inside its callback already sees the new value.
                Me.lastDriverIDField = value
                ' No equality check comes first, so assigning the same string twice raises
                ' PropertyChanged twice.
                Me.RaisePropertyChanged("LastDriverID")
            End Set
        End Property
        
        ''' <summary>
        ''' With no element name given, the element takes the property name, Start, and is placed
        ''' after LastDriverID.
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
        
        ''' <summary>
        ''' The brackets only escape the Visual Basic keyword End; the XML element and the bound
        ''' property are still named End.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property [End]() As Date
            Get
                Return Me.endField
            End Get
            Set
                Me.endField = value
                ' The name is passed without brackets because subscribers and data binding see the
                ' property as End.
                Me.RaisePropertyChanged("End")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property DepotId() As Integer
            Get
                Return Me.depotIdField
            End Get
            Set
                Me.depotIdField = value
                ' Each property name string must match its property exactly; renaming a property
                ' without changing this string leaves listeners watching a name that is never
                ' raised.
                Me.RaisePropertyChanged("DepotId")
            End Set
        End Property
        
        ''' <summary>
        ''' Visual Basic keeps this event's delegate in a hidden field named PropertyChangedEvent,
        ''' which RaisePropertyChanged reads directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so another part of this partial class or a derived class can raise
        ''' notifications for values it computes itself.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The delegate is copied into a local first, so a handler removed on another thread
            ' between the test and the call cannot leave a Nothing delegate being invoked.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' Not binds more loosely than Is, so this reads as Not (propertyChanged Is Nothing):
            ' the call happens only when at least one handler is attached.
            If (Not (propertyChanged) Is Nothing) Then
                ' A new PropertyChangedEventArgs is built for every raise, and Me is passed as the
                ' sender so a handler shared by several messages can tell them apart.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class GetLogExceptionsResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the array reference as given. XmlArray wraps the items in a LogExceptionsList
        ''' element, and each item element defaults to the type name LogExceptions.
        ''' </summary>
        Private logExceptionsListField() As LogExceptions
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property LogExceptionsList() As LogExceptions()
            Get
                ' Returns the stored array itself, so a caller that changes its elements changes
                ' this object without any PropertyChanged being raised.
                Return Me.logExceptionsListField
            End Get
            Set
                Me.logExceptionsListField = value
                ' Only replacing the whole array raises LogExceptionsList; changes made inside the
                ' existing array raise nothing.
                Me.RaisePropertyChanged("LogExceptionsList")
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
    Partial Public Class GetLogExceptionsRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' With no XmlArrayItem name given, each driver string is written as a child element named
        ''' string inside a Drivers wrapper.
        ''' </summary>
        Private driversField() As String
        
        Private startField As Date
        
        Private endField As Date
        
        ''' <summary>
        ''' A Nothing array produces no Drivers wrapper at all, while an empty array produces an
        ''' empty wrapper element; both come before Start and End because of Order 0.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property Drivers() As String()
            Get
                Return Me.driversField
            End Get
            Set
                Me.driversField = value
                Me.RaisePropertyChanged("Drivers")
            End Set
        End Property
        
        ''' <summary>
        ''' Without a value, Start is sent as Date.MinValue; the Kind of the assigned Date decides
        ''' whether XmlSerializer writes a time zone offset.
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
        
        ''' <summary>
        ''' Order 2 keeps End after Start; the class does not compare the two values, so an End
        ''' earlier than Start is sent as given.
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
    Partial Public Class ClockInOutResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' ClockInOutResponse declares City before State, while ClockInOutRequest declares State
        ''' before City; each class's Order values decide its own element sequence.
        ''' </summary>
        Private driverIDField As String
        
        Private cityField As String
        
        Private stateField As String
        
        ''' <summary>
        ''' Enum fields default to the member with value 0. XmlSerializer writes an enum as its
        ''' member name, so a value that is not a named member fails to serialize.
        ''' </summary>
        Private clockInActionField As ClockInOutAction
        
        Private eventTimeField As Date
        
        ''' <summary>
        ''' Holds the service's result for a clock action as a ClockInOutResponseCode enum, which
        ''' travels as the member name like the action field.
        ''' </summary>
        Private responseCodeField As ClockInOutResponseCode
        
        ''' <summary>
        ''' Backing field for Value, a free-form string returned beside the response code.
        ''' </summary>
        Private valueField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DriverID() As String
            Get
                Return Me.driverIDField
            End Get
            Set
                Me.driverIDField = value
                Me.RaisePropertyChanged("DriverID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
                Me.RaisePropertyChanged("City")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2 places State after City in this response, which is the reverse of the request.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
                Me.RaisePropertyChanged("State")
            End Set
        End Property
        
        ''' <summary>
        ''' The property and its element are named ClockInAction here, while the request names the
        ''' same enum Action, so code mapping one to the other must use both names.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ClockInAction() As ClockInOutAction
            Get
                Return Me.clockInActionField
            End Get
            Set
                Me.clockInActionField = value
                Me.RaisePropertyChanged("ClockInAction")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property EventTime() As Date
            Get
                Return Me.eventTimeField
            End Get
            Set
                Me.eventTimeField = value
                Me.RaisePropertyChanged("EventTime")
            End Set
        End Property
        
        ''' <summary>
        ''' ResponseCode comes fifth in the element sequence, after EventTime and before Value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ResponseCode() As ClockInOutResponseCode
            Get
                Return Me.responseCodeField
            End Get
            Set
                Me.responseCodeField = value
                Me.RaisePropertyChanged("ResponseCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                ' Inside Set, the bare name value is the setter's implicit parameter, not the
                ' Value property, because Visual Basic names are case-insensitive and the
                ' parameter hides the property.
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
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
    Partial Public Class ClockInOutRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private driverIDField As String
        
        ''' <summary>
        ''' In the request, State is declared and ordered before City (Order 1, then 2).
        ''' </summary>
        Private stateField As String
        
        Private cityField As String
        
        ''' <summary>
        ''' Carries the requested ClockInOutAction; it is 0 unless assigned, and that 0 is still
        ''' sent.
        ''' </summary>
        Private actionField As ClockInOutAction
        
        ''' <summary>
        ''' EffectiveTime is always sent; when never assigned it goes out as Date.MinValue.
        ''' </summary>
        Private effectiveTimeField As Date
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DriverID() As String
            Get
                Return Me.driverIDField
            End Get
            Set
                Me.driverIDField = value
                Me.RaisePropertyChanged("DriverID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
                Me.RaisePropertyChanged("State")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
                Me.RaisePropertyChanged("City")
            End Set
        End Property
        
        ''' <summary>
        ''' Element named Action; the matching response field is ClockInAction, so the two messages
        ''' cannot share a single property name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Action() As ClockInOutAction
            Get
                Return Me.actionField
            End Get
            Set
                Me.actionField = value
                Me.RaisePropertyChanged("Action")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 4 makes EffectiveTime the last element of the request.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property EffectiveTime() As Date
            Get
                Return Me.effectiveTimeField
            End Get
            Set
                Me.effectiveTimeField = value
                Me.RaisePropertyChanged("EffectiveTime")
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
    Partial Public Class ViolationEvent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' ViolationEvent is the item type of ViolationEventsResponse.ViolationEventList; each
        ''' array element deserializes into one instance.
        ''' </summary>
        Private driverIdField As String
        
        Private depotIdField As Integer
        
        ''' <summary>
        ''' The event type and clock are enums, serialized by member name, and read as 0 when the
        ''' element is missing.
        ''' </summary>
        Private eventTypeField As WarnViolationType
        
        Private clockField As Clocks
        
        ''' <summary>
        ''' EventTime and CalculationTime are separate Date values; nothing here ties one to the
        ''' other or checks their order.
        ''' </summary>
        Private eventTimeField As Date
        
        Private calculationTimeField As Date
        
        ''' <summary>
        ''' A plain Integer count of minutes, written as given; the class places no range on it, and
        ''' 0 is also the unset value.
        ''' </summary>
        Private minutesLeftToDriveField As Integer
        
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
        Public Property DepotId() As Integer
            Get
                Return Me.depotIdField
            End Get
            Set
                Me.depotIdField = value
                Me.RaisePropertyChanged("DepotId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property EventType() As WarnViolationType
            Get
                Return Me.eventTypeField
            End Get
            Set
                Me.eventTypeField = value
                Me.RaisePropertyChanged("EventType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Clock() As Clocks
            Get
                Return Me.clockField
            End Get
            Set
                Me.clockField = value
                Me.RaisePropertyChanged("Clock")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property EventTime() As Date
            Get
                Return Me.eventTimeField
            End Get
            Set
                Me.eventTimeField = value
                Me.RaisePropertyChanged("EventTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property CalculationTime() As Date
            Get
                Return Me.calculationTimeField
            End Get
            Set
                Me.calculationTimeField = value
                Me.RaisePropertyChanged("CalculationTime")
            End Set
        End Property
        
        ''' <summary>
        ''' MinutesLeftToDrive is the last element of a ViolationEvent (Order 6).
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property MinutesLeftToDrive() As Integer
            Get
                Return Me.minutesLeftToDriveField
            End Get
            Set
                Me.minutesLeftToDriveField = value
                Me.RaisePropertyChanged("MinutesLeftToDrive")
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
    Partial Public Class ViolationEventsResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Array of ViolationEvent items wrapped in a ViolationEventList element. Each item element
        ''' defaults to the type name ViolationEvent.
        ''' </summary>
        Private violationEventListField() As ViolationEvent
        
        ''' <summary>
        ''' Long gives NextEventId a 64-bit range; it is 0 until set and is always present in the
        ''' serialized response.
        ''' </summary>
        Private nextEventIdField As Long
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property ViolationEventList() As ViolationEvent()
            Get
                ' Returns the same array instance that was stored, so elements edited in place
                ' stay shared with the caller.
                Return Me.violationEventListField
            End Get
            Set
                Me.violationEventListField = value
                Me.RaisePropertyChanged("ViolationEventList")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 places NextEventId after the array wrapper, so a reader expecting it first would
        ''' not match this sequence.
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
    Partial Public Class ViolationEventsRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A 64-bit Long, matching the type of ViolationEventsResponse.NextEventId, so the value
        ''' returned there can be assigned here without conversion.
        ''' </summary>
        Private eventIdField As Long
        
        ''' <summary>
        ''' StartTime is always sent alongside EventId, so an unset StartTime still goes out as
        ''' Date.MinValue.
        ''' </summary>
        Private startTimeField As Date
        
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
        ''' Order 1 keeps StartTime after EventId in the request.
        ''' </summary>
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
    Partial Public Class RollOffTimeByDepotIdRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The only field of this request. An unset value goes out as 0, because the Integer is
        ''' always serialized.
        ''' </summary>
        Private depotIdField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DepotId() As Integer
            Get
                Return Me.depotIdField
            End Get
            Set
                Me.depotIdField = value
                ' Raised on every assignment, including the first one, since nothing compares
                ' against the field's default of 0.
                Me.RaisePropertyChanged("DepotId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same pattern as the other classes: copy the delegate, test it for Nothing, then invoke
        ''' it with Me as the sender.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
