' Defines the XML data contracts for a driver web service: a request that adds drivers and a
' response listing log exceptions per driver for a depot. Each property stores its value in a
' private field and then raises PropertyChanged with the property's name, so listeners see every
' assignment. XmlSerializer reads the Order values and the XmlElement and XmlArray attributes to
' fix element order and nesting, and XmlType places each type in the service's XML namespace. Data
' nests from AddRequest to DriverData, and from GetLogExceptionsByDepotResponse to LogExceptions
' to ExceptionData.
Namespace ZalneLin_Driver_wsdl
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members, and XmlType puts the type in
    ''' the service namespace instead of the empty one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.omnitracs.com")>  _
    Public Class AddRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' While Nothing, XmlSerializer omits the Drivers element; otherwise it writes a Drivers
        ''' wrapper with one child per DriverData.
        ''' </summary>
        Private driversField() As DriverData
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property Drivers() As DriverData()
            Get
                Return Me.driversField
            End Get
            Set
                ' Stores the array reference itself, so changing its elements later raises no
                ' event; only assigning a whole array does.
                Me.driversField = value
                ' Raised on every assignment, even when the value is unchanged, since the setter
                ' makes no comparison.
                Me.RaisePropertyChanged("Drivers")
            End Set
        End Property
        
        ''' <summary>
        ''' Declaring the event gives the class a hidden PropertyChangedEvent field holding the
        ''' subscribed delegates, which RaisePropertyChanged reads.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate to a local before testing it, so a listener removed on another
            ' thread between the test and the call cannot leave the call on Nothing.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.omnitracs.com")>  _
    Public Class DriverData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' XmlSerializer writes the ten properties in Order 0 to 9, so a new property needs the
        ''' next Order value, and once any member has Order every serialized member must have one.
        ''' </summary>
        Private driverIdField As String
        
        Private updateDriverIdField As String
        
        Private passwordField As String
        
        Private lastNameField As String
        
        Private firstNameField As String
        
        ''' <summary>
        ''' Short limits DepotId here to -32768 through 32767, while GetLogExceptionsByDepotResponse
        ''' carries DepotId as Integer, so a response's depot number must fit this range before it
        ''' is copied in.
        ''' </summary>
        Private depotIdField As Short
        
        ''' <summary>
        ''' XmlArray writes one DriverGroup wrapper with a string element per entry, not repeated
        ''' DriverGroup elements.
        ''' </summary>
        Private driverGroupField() As String
        
        ''' <summary>
        ''' The enum and Short fields are value types with no Nothing state, so they are written
        ''' even when never assigned, carrying their type's default.
        ''' </summary>
        Private defaultRuleSetField As RuleSetEnum
        
        Private uSDefaultDutyCycleField As USDefaultDutyCycleEnum
        
        Private cANDefaultDutyCycleField As CANDefaultDutyCycleEnum
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DriverId() As String
            Get
                Return Me.driverIdField
            End Get
            Set
                Me.driverIdField = value
                ' The name is a string literal, so renaming the property without changing this
                ' text makes listeners receive the old name.
                Me.RaisePropertyChanged("DriverId")
            End Set
        End Property
        
        '''<remarks/>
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
        <System.Xml.Serialization.XmlArrayAttribute(Order:=6)>  _
        Public Property DriverGroup() As String()
            Get
                Return Me.driverGroupField
            End Get
            Set
                Me.driverGroupField = value
                Me.RaisePropertyChanged("DriverGroup")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property DefaultRuleSet() As RuleSetEnum
            Get
                Return Me.defaultRuleSetField
            End Get
            Set
                Me.defaultRuleSetField = value
                Me.RaisePropertyChanged("DefaultRuleSet")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property USDefaultDutyCycle() As USDefaultDutyCycleEnum
            Get
                Return Me.uSDefaultDutyCycleField
            End Get
            Set
                Me.uSDefaultDutyCycleField = value
                Me.RaisePropertyChanged("USDefaultDutyCycle")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property CANDefaultDutyCycle() As CANDefaultDutyCycleEnum
            Get
                Return Me.cANDefaultDutyCycleField
            End Get
            Set
                Me.cANDefaultDutyCycleField = value
                Me.RaisePropertyChanged("CANDefaultDutyCycle")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a derived class can raise the event for its own members; each class here
        ''' has its own copy because none shares a base besides Object.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.omnitracs.com")>  _
    Public Class GetLogExceptionsByDepotResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Integer here, unlike the Short DepotId in DriverData.
        ''' </summary>
        Private depotIdField As Integer
        
        ''' <summary>
        ''' Each LogExceptions pairs a DriverId with its ExceptionData list, giving the response two
        ''' levels of nested arrays.
        ''' </summary>
        Private logExceptionsListField() As LogExceptions
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DepotId() As Integer
            Get
                Return Me.depotIdField
            End Get
            Set
                Me.depotIdField = value
                ' Raised after the field is written, so a listener that reads DepotId sees the new
                ' value.
                Me.RaisePropertyChanged("DepotId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property LogExceptionsList() As LogExceptions()
            Get
                Return Me.logExceptionsListField
            End Get
            Set
                Me.logExceptionsListField = value
                Me.RaisePropertyChanged("LogExceptionsList")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.omnitracs.com")>  _
    Public Class LogExceptions
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' DriverId is written before the exception list because of Order 0 and 1.
        ''' </summary>
        Private driverIdField As String
        
        ''' <summary>
        ''' Like every array here, an unset list is left out of the XML rather than written as an
        ''' empty wrapper.
        ''' </summary>
        Private exceptionDataListField() As ExceptionData
        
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
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property ExceptionDataList() As ExceptionData()
            Get
                Return Me.exceptionDataListField
            End Get
            Set
                Me.exceptionDataListField = value
                Me.RaisePropertyChanged("ExceptionDataList")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.omnitracs.com")>  _
    Public Class ExceptionData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each entry pairs a LogExceptionType value with a Date.
        ''' </summary>
        Private exceptionTypeField As LogExceptionType
        
        ''' <summary>
        ''' XmlSerializer writes this Date as xs:dateTime, and its Kind decides whether a time-zone
        ''' offset appears in the text.
        ''' </summary>
        Private exceptionTimeField As Date
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ExceptionType() As LogExceptionType
            Get
                Return Me.exceptionTypeField
            End Get
            Set
                Me.exceptionTypeField = value
                Me.RaisePropertyChanged("ExceptionType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ExceptionTime() As Date
            Get
                Return Me.exceptionTimeField
            End Get
            Set
                ' A Date is copied on assignment, so unlike the array properties it cannot change
                ' without passing through this setter and raising the event.
                Me.exceptionTimeField = value
                Me.RaisePropertyChanged("ExceptionTime")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' With no subscribers the handler is Nothing and the call is skipped.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
