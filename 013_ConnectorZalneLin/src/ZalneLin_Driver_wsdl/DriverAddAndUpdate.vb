' These classes hold the data for adding and updating driver records and read and write it as XML.
' One class holds the driver fields. Wrapper classes carry one driver or an array of drivers,
' another carries a carrier name on top of the driver base type, and two response shapes are
' defined. Each property setter stores its value in a private backing field, then raises
' PropertyChanged with the property's name. XmlElement and XmlArray Order values fix the element
' sequence that XmlSerializer writes and expects when it reads. Option Strict forbids implicit
' narrowing conversions and late binding, and Option Explicit requires every variable to be
' declared.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization


Namespace ZalneLin_Driver_wsdl
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class AddWithCarrierRequest
        Inherits DriverDataEx
        
        ''' <summary>
        ''' This is the only member AddWithCarrierRequest adds. It inherits everything else from
        ''' DriverDataEx, so its XML holds all the base elements plus a CarrierName element.
        ''' </summary>
        Private carrierNameField As String
        
        ''' <summary>
        ''' Order counts only within this class. XmlSerializer writes base-class elements first, so
        ''' CarrierName comes after every DriverDataEx element even though its Order is 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CarrierName() As String
            Get
                Return Me.carrierNameField
            End Get
            Set
                ' The field is assigned before the event is raised, so a handler that reads
                ' CarrierName sees the new value.
                Me.carrierNameField = value
                ' This class declares no RaisePropertyChanged, so this call uses the one inherited
                ' from DriverDataEx. The event fires on every assignment, even when the value is
                ' unchanged.
                Me.RaisePropertyChanged("CarrierName")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class UpdateDriverData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' DriverId and UpdateDriverId are separate fields and are written as two distinct
        ''' elements, in Order 0 then 1.
        ''' </summary>
        Private driverIdField As String
        
        Private updateDriverIdField As String
        
        Private passwordField As String
        
        Private lastNameField As String
        
        Private firstNameField As String
        
        Private depotIdField As String
        
        ''' <summary>
        ''' Nothing here means XmlSerializer leaves out the DriverGroup element entirely. An empty
        ''' array writes an empty DriverGroup wrapper, and an array such as {"A","B"} writes two
        ''' string child elements inside it.
        ''' </summary>
        Private driverGroupField() As String
        
        Private defaultRuleSetField As String
        
        Private uSDefaultDutyCycleField As String
        
        Private cANDefaultDutyCycleField As String
        
        ''' <summary>
        ''' XmlSerializer requires an Order on every serialized member once any member has one.
        ''' These ten members use 0 through 9, so DriverId is written first and CANDefaultDutyCycle
        ''' last, and renumbering them changes the XML layout.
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
        Public Property UpdateDriverId() As String
            Get
                Return Me.updateDriverIdField
            End Get
            Set
                Me.updateDriverIdField = value
                Me.RaisePropertyChanged("UpdateDriverId")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property DepotId() As String
            Get
                Return Me.depotIdField
            End Get
            Set
                Me.depotIdField = value
                Me.RaisePropertyChanged("DepotId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=6)>  _
        Public Property DriverGroup() As String()
            Get
                Return Me.driverGroupField
            End Get
            Set
                ' The setter keeps the caller's array reference and does not copy it. Later
                ' changes to elements of that array change this object silently, with no
                ' PropertyChanged raised.
                Me.driverGroupField = value
                Me.RaisePropertyChanged("DriverGroup")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property DefaultRuleSet() As String
            Get
                Return Me.defaultRuleSetField
            End Get
            Set
                Me.defaultRuleSetField = value
                Me.RaisePropertyChanged("DefaultRuleSet")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property USDefaultDutyCycle() As String
            Get
                Return Me.uSDefaultDutyCycleField
            End Get
            Set
                Me.uSDefaultDutyCycleField = value
                Me.RaisePropertyChanged("USDefaultDutyCycle")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property CANDefaultDutyCycle() As String
            Get
                Return Me.cANDefaultDutyCycleField
            End Get
            Set
                Me.cANDefaultDutyCycleField = value
                Me.RaisePropertyChanged("CANDefaultDutyCycle")
            End Set
        End Property
        
        ''' <summary>
        ''' Declaring the event makes Visual Basic create a hidden backing delegate named
        ''' PropertyChangedEvent, which RaisePropertyChanged reads directly.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The method is Protected, so only this class and types derived from it can raise the
        ''' event. Every setter in the class passes its own property name as the string.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copying the delegate into a local keeps the null check and the invoke working on the
            ' same list of handlers, even if a handler is removed in between.
            Dim propertyChanged As PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers, the delegate is Nothing and nothing happens.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class UpdateStoredDataRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' This wrapper takes an UpdateDriverData, not the DriverData that UpdateRequest uses.
        ''' Leaving it Nothing means no Driver element is written.
        ''' </summary>
        Private driverField As UpdateDriverData
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Driver() As UpdateDriverData
            Get
                Return Me.driverField
            End Get
            Set
                Me.driverField = value
                ' As in the other classes, replacing the whole Driver object raises
                ' PropertyChanged here. Edits to that object's own properties raise events only on
                ' the object itself.
                Me.RaisePropertyChanged("Driver")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The local copy guards against the handler list changing between the test and the
            ' call, as in UpdateDriverData.
            Dim propertyChanged As PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class UpdateResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A Boolean field starts as False. If the XML being read has no IsUpdated element, the
        ''' value therefore reads back as False, the same as an explicit false.
        ''' </summary>
        Private isUpdatedField As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property IsUpdated() As Boolean
            Get
                Return Me.isUpdatedField
            End Get
            Set
                Me.isUpdatedField = value
                ' The event fires whenever deserialization or code assigns the flag, including
                ' assignments that leave it unchanged.
                Me.RaisePropertyChanged("IsUpdated")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' This class keeps its own copy of the event-raising logic, so changes to one class's
            ' version do not reach the others.
            Dim propertyChanged As PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class UpdateRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' UpdateRequest wraps a single DriverData under a Driver element, unlike
        ''' UpdateStoredDataRequest, which wraps UpdateDriverData.
        ''' </summary>
        Private driverField As DriverData
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Driver() As DriverData
            Get
                Return Me.driverField
            End Get
            Set
                Me.driverField = value
                Me.RaisePropertyChanged("Driver")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Reading the hidden PropertyChangedEvent field into a local snapshot avoids invoking
            ' a delegate that became Nothing after the check.
            Dim propertyChanged As PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class AddExRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Drivers is written as one Drivers wrapper element with a child for each DriverDataEx. An
        ''' empty array writes only the wrapper, and Nothing omits the element.
        ''' </summary>
        Private driversField() As DriverDataEx
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property Drivers() As DriverDataEx()
            Get
                Return Me.driversField
            End Get
            Set
                ' The array reference is stored as given, so replacing elements inside it later
                ' raises no PropertyChanged.
                Me.driversField = value
                Me.RaisePropertyChanged("Drivers")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Same snapshot-then-invoke pattern as the other message classes, and it is a no-op
            ' when no handler is attached.
            Dim propertyChanged As PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Partial Public Class AddResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' AddResponse has no data members, so it reads and writes as an element with no children.
        ''' The event and raise method still let partial or derived code report changes.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Nothing in this class calls RaisePropertyChanged. It is available to derived types
            ' through Protected access.
            Dim propertyChanged As PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
