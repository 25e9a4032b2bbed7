' Defines the XML request and response shapes for driver queries: odometer lookups by depot and
' date, per-driver status-change date ranges, one driver's full profile, and the list of driver
' IDs in a depot. Each class only holds data, and its properties map one-to-one onto XML elements
' in a fixed namespace. The Order values on XmlElement and XmlArray fix the sequence in which
' XmlSerializer writes those elements. The response types nest the others: DriverDataRangeResponse
' wraps an array of DriverDataRange, and DriverResponse wraps one DriverInfo. Every setter stores
' its value and then raises PropertyChanged through that class's own RaisePropertyChanged.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace ZalneLin_Driver_wsdl
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DriverOdometersRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Depot number, written as element order 0. An Integer that was never set is 0, and
        ''' XmlSerializer still writes it, because a value type has no Nothing state that would let
        ''' the element be omitted.
        ''' </summary>
        Private depotField As Integer
        
        ''' <summary>
        ''' Holds Date.MinValue until it is set. The serializer always emits a Date as an
        ''' xs:dateTime, so a request built without setting Date sends that minimum value instead of
        ''' leaving the element out.
        ''' </summary>
        Private dateField As Date
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Depot() As Integer
            Get
                Return Me.depotField
            End Get
            Set
                ' The field is assigned before the notification, so a handler that reads Depot
                ' inside the event already sees the new value.
                Me.depotField = value
                ' Fires on every set, even when the new value equals the old one, because no
                ' comparison is made. The string must match the property name exactly, or bindings
                ' listening for Depot will not refresh.
                Me.RaisePropertyChanged("Depot")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property [Date]() As Date
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
                ' The property is written [Date] because Date is a VB keyword. The notification
                ' string and the XML element both use the bare name Date.
                Me.RaisePropertyChanged("Date")
            End Set
        End Property
        
        ''' <summary>
        ''' VB backs this event with a hidden field named PropertyChangedEvent, which
        ''' RaisePropertyChanged reads directly instead of using RaiseEvent.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so only this class and its derived classes can raise the event. Each property
        ''' setter passes its own name here.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate into a local before testing it. If another thread removes the
            ' last handler between the check and the call, the local copy still holds the old,
            ' non-Nothing delegate.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the backing field is Nothing and the call is skipped, so setting
            ' a property on an unobserved instance costs only the assignment.
            If (Not (propertyChanged) Is Nothing) Then
                ' Passes Me as the sender and a new args object on each call. Handlers run in
                ' subscription order on the caller's thread, and an exception thrown by one of
                ' them stops the rest and propagates back out of the setter.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DriverDataRange
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Driver identifier, element order 0. A Nothing value is omitted from the XML, and a
        ''' missing element reads back as Nothing.
        ''' </summary>
        Private driverIdField As String
        
        ''' <summary>
        ''' First status change, order 1. Like every Date in these classes, it is Date.MinValue when
        ''' unset, and the element is always written.
        ''' </summary>
        Private firstStatusChangeField As Date
        
        ''' <summary>
        ''' Order 2 places this element after FirstStatusChange. The class does not relate the two
        ''' dates, so any pair is stored as given, including a last change earlier than the first.
        ''' </summary>
        Private lastStatusChangeField As Date
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DriverId() As String
            Get
                ' Orders 0, 1 and 2 make the serializer write DriverId, FirstStatusChange and
                ' LastStatusChange in that sequence. Swapping two Order numbers swaps those
                ' elements in the XML.
                Return Me.driverIdField
            End Get
            Set
                Me.driverIdField = value
                Me.RaisePropertyChanged("DriverId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property FirstStatusChange() As Date
            Get
                Return Me.firstStatusChangeField
            End Get
            Set
                Me.firstStatusChangeField = value
                Me.RaisePropertyChanged("FirstStatusChange")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property LastStatusChange() As Date
            Get
                Return Me.lastStatusChangeField
            End Get
            Set
                Me.lastStatusChangeField = value
                Me.RaisePropertyChanged("LastStatusChange")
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DriverDataRangeResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Serialized inside a DriverDataRanges wrapper element. No XmlArrayItem name is given, so
        ''' each entry is written as an element named after its type, DriverDataRange.
        ''' </summary>
        Private driverDataRangesField() As DriverDataRange
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property DriverDataRanges() As DriverDataRange()
            Get
                ' Returns Nothing if the array was never set. A Nothing array makes the serializer
                ' omit the wrapper element, while an empty array produces an empty wrapper, so
                ' callers must check for Nothing before looping.
                Return Me.driverDataRangesField
            End Get
            Set
                ' Stores the caller's array reference as-is. Later changes to its elements appear
                ' through this property without any notification; only assigning a whole new array
                ' raises PropertyChanged.
                Me.driverDataRangesField = value
                Me.RaisePropertyChanged("DriverDataRanges")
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DriverDataRangeRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The request's only field, written as LastDriverId at order 0. Left as Nothing, the
        ''' element is omitted and the request body has no children.
        ''' </summary>
        Private lastDriverIdField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property LastDriverId() As String
            Get
                Return Me.lastDriverIdField
            End Get
            Set
                Me.lastDriverIdField = value
                ' The literal "LastDriverId" must be kept in step with the property name if the
                ' property is ever renamed, because nothing checks the string.
                Me.RaisePropertyChanged("LastDriverId")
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DriverInfo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The profile has eighteen elements ordered 0 through 17, and XmlSerializer writes them in
        ''' exactly that order. Adding a field in the middle means renumbering every Order value
        ''' after it.
        ''' </summary>
        Private driverIdField As String
        
        Private driverPortalPinField As String
        
        Private passwordField As String
        
        Private lastNameField As String
        
        Private firstNameField As String
        
        ''' <summary>
        ''' A Short holds -32768 to 32767. A depot number such as 40000 fits in
        ''' DriverOdometersRequest.Depot, an Integer, but cannot be stored here.
        ''' </summary>
        Private depotIdField As Short
        
        ''' <summary>
        ''' Written as a DriverGroups wrapper with one GroupName child per entry. For example, two
        ''' groups become two GroupName elements. Duplicates and empty strings pass through
        ''' unchanged.
        ''' </summary>
        Private driverGroupsField() As String
        
        ''' <summary>
        ''' Enum fields are written as member names rather than numbers. A field that was never set
        ''' holds the numeric value 0.
        ''' </summary>
        Private inOffDutyDrvPolicyField As OffDutyDrivingPolicyEnum
        
        ''' <summary>
        ''' WaitingInOilWell, TwentyFourHourReset, HazmatLoadHauler and EnableUSRestBreakExemption
        ''' share the FeatureAllowedEnum type, so any value valid for one is valid for all four.
        ''' </summary>
        Private waitingInOilWellField As FeatureAllowedEnum
        
        Private twentyFourHourResetField As FeatureAllowedEnum
        
        Private hazmatLoadHaulerField As FeatureAllowedEnum
        
        Private currentRuleSetField As RuleSetEnum
        
        ''' <summary>
        ''' The field name lowercases only its first letter. The XML element name comes from the
        ''' property, USADutyCycle, not from this field.
        ''' </summary>
        Private uSADutyCycleField As USDutyCycleEnum
        
        Private canadaDutyCycleField As CANDutyCycleEnum
        
        Private carrierNameField As String
        
        Private enableUSRestBreakExemptionField As FeatureAllowedEnum
        
        ''' <summary>
        ''' Written as true or false and False by default. ELDExemptReason is a separate string, and
        ''' nothing ties its presence to this flag.
        ''' </summary>
        Private eLDExemptField As Boolean
        
        Private eLDExemptReasonField As String
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property DriverPortalPin() As String
            Get
                Return Me.driverPortalPinField
            End Get
            Set
                Me.driverPortalPinField = value
                Me.RaisePropertyChanged("DriverPortalPin")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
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
        <System.Xml.Serialization.XmlArrayAttribute(Order:=6),  _
         System.Xml.Serialization.XmlArrayItemAttribute("GroupName")>  _
        Public Property DriverGroups() As String()
            Get
                ' Returns the stored array itself, so a caller that edits an element changes this
                ' profile without raising DriverGroups.
                Return Me.driverGroupsField
            End Get
            Set
                Me.driverGroupsField = value
                Me.RaisePropertyChanged("DriverGroups")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property InOffDutyDrvPolicy() As OffDutyDrivingPolicyEnum
            Get
                Return Me.inOffDutyDrvPolicyField
            End Get
            Set
                Me.inOffDutyDrvPolicyField = value
                Me.RaisePropertyChanged("InOffDutyDrvPolicy")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property WaitingInOilWell() As FeatureAllowedEnum
            Get
                Return Me.waitingInOilWellField
            End Get
            Set
                Me.waitingInOilWellField = value
                Me.RaisePropertyChanged("WaitingInOilWell")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property TwentyFourHourReset() As FeatureAllowedEnum
            Get
                Return Me.twentyFourHourResetField
            End Get
            Set
                Me.twentyFourHourResetField = value
                Me.RaisePropertyChanged("TwentyFourHourReset")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property HazmatLoadHauler() As FeatureAllowedEnum
            Get
                Return Me.hazmatLoadHaulerField
            End Get
            Set
                Me.hazmatLoadHaulerField = value
                Me.RaisePropertyChanged("HazmatLoadHauler")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property CurrentRuleSet() As RuleSetEnum
            Get
                Return Me.currentRuleSetField
            End Get
            Set
                Me.currentRuleSetField = value
                Me.RaisePropertyChanged("CurrentRuleSet")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property USADutyCycle() As USDutyCycleEnum
            Get
                Return Me.uSADutyCycleField
            End Get
            Set
                Me.uSADutyCycleField = value
                Me.RaisePropertyChanged("USADutyCycle")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property CanadaDutyCycle() As CANDutyCycleEnum
            Get
                Return Me.canadaDutyCycleField
            End Get
            Set
                Me.canadaDutyCycleField = value
                Me.RaisePropertyChanged("CanadaDutyCycle")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property CarrierName() As String
            Get
                Return Me.carrierNameField
            End Get
            Set
                Me.carrierNameField = value
                Me.RaisePropertyChanged("CarrierName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property EnableUSRestBreakExemption() As FeatureAllowedEnum
            Get
                Return Me.enableUSRestBreakExemptionField
            End Get
            Set
                Me.enableUSRestBreakExemptionField = value
                Me.RaisePropertyChanged("EnableUSRestBreakExemption")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property ELDExempt() As Boolean
            Get
                Return Me.eLDExemptField
            End Get
            Set
                Me.eLDExemptField = value
                Me.RaisePropertyChanged("ELDExempt")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property ELDExemptReason() As String
            Get
                Return Me.eLDExemptReasonField
            End Get
            Set
                Me.eLDExemptReasonField = value
                Me.RaisePropertyChanged("ELDExemptReason")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' A listener that refreshes the whole profile on any change runs once per set.
                ' Filling all eighteen properties one by one therefore triggers eighteen
                ' notifications.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DriverResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A single nested DriverInfo, written as a Driver element at order 0. Its child elements
        ''' follow DriverInfo's own ordering.
        ''' </summary>
        Private driverField As DriverInfo
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Driver() As DriverInfo
            Get
                Return Me.driverField
            End Get
            Set
                Me.driverField = value
                ' Replacing Driver raises only this object's Driver notification. Later changes
                ' inside the held DriverInfo raise that object's PropertyChanged, not this one's.
                Me.RaisePropertyChanged("Driver")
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DriverRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Uses the same element name and order as DriverInfo.DriverId. A Nothing value leaves the
        ''' element out of the request.
        ''' </summary>
        Private driverIdField As String
        
        '''<remarks/>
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DriversInDepotRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Uses Short, matching the range of DriverInfo.DepotId. Both the property and its element
        ''' are spelled DepotID with a capital D at the end, unlike DepotId in DriverInfo, and XML
        ''' element names are case-sensitive.
        ''' </summary>
        Private depotIDField As Short
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DepotID() As Short
            Get
                Return Me.depotIDField
            End Get
            Set
                Me.depotIDField = value
                ' The notification string keeps the same DepotID capitalization, so it matches the
                ' property for binding.
                Me.RaisePropertyChanged("DepotID")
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class DriversResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Written as DriverId items inside a DriverList wrapper. For example, three IDs become
        ''' three DriverId child elements, kept in array order.
        ''' </summary>
        Private driverListField() As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0),  _
         System.Xml.Serialization.XmlArrayItemAttribute("DriverId")>  _
        Public Property DriverList() As String()
            Get
                Return Me.driverListField
            End Get
            Set
                ' Keeps the caller's array reference, so only replacing the array notifies.
                ' Editing one entry in place raises nothing.
                Me.driverListField = value
                Me.RaisePropertyChanged("DriverList")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Like every class here, it raises the event synchronously inside the setter, so a
                ' handler that throws makes the assignment above look as if it failed, even though
                ' the field was already updated.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
