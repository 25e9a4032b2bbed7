' Defines XML-serializable data contracts for two calls about rest break exemption usage and one
' reply shape for driver odometer readings, all mapped into the service namespace named on each
' type. The requests carry a time window and either a depot number or a list of driver
' identifiers. Their replies nest per-driver records, each holding a list of usage periods whose
' start and end times may be absent. The odometer reply nests drivers, then tractors, then pairs
' of start and end times with start and end odometers. Every class keeps its values in private
' fields behind properties whose setters raise PropertyChanged, and XmlSerializer reads and writes
' those properties in the sequence their Order values give.
Option Strict On
Option Explicit On


Namespace ZalneLin_Driver_wsdl
    
    ''' <summary>
    ''' Top of the by-depot reply: the depot number next to the per-driver list. The attributes mark
    ''' the class for XmlSerializer under the service namespace, let the debugger step over its
    ''' accessors, and open it in code view rather than a designer; the same set repeats on every
    ''' class below. Once any member sets Order, XmlSerializer expects every serialized member to
    ''' set it, so a property added here also needs an Order value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class GetRestBreakExemptionUsageByDepotResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Integer, so a depot number that was never set is written as 0 rather than left out.
        ''' </summary>
        Private depotIdField As Integer
        
        ''' <summary>
        ''' Each entry holds one driver's identifier and periods; nothing here ties the list to
        ''' DepotId beyond sitting in the same object.
        ''' </summary>
        Private driverRbeListField() As DriverRbeRecord
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DepotId() As Integer
            Get
                Return Me.depotIdField
            End Get
            Set
                Me.depotIdField = value
                ' Every assignment raises the event, even when the new value equals the old one,
                ' so handlers must tolerate repeats; deserialization also sets values through this
                ' setter.
                Me.RaisePropertyChanged("DepotId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property DriverRbeList() As DriverRbeRecord()
            Get
                Return Me.driverRbeListField
            End Get
            Set
                ' The array is stored by reference, so changing its elements later raises no
                ' PropertyChanged; only assigning a whole array does.
                Me.driverRbeListField = value
                Me.RaisePropertyChanged("DriverRbeList")
            End Set
        End Property
        
        ''' <summary>
        ''' With no subscribers attached, RaiseEvent in Visual Basic does nothing, so the setters
        ''' can run on a fresh instance without a null check.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Property names reach this method as string literals, so renaming a property means
        ''' updating the literal in its setter or bound listeners will miss the change.
        ''' </summary>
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
    Public Class DriverRbeRecord
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Driver identifiers are strings here, unlike the integer depot number; a null value makes
        ''' XmlSerializer leave the DriverId element out.
        ''' </summary>
        Private driverIdField As String
        
        ''' <summary>
        ''' Serialized as a RbeUsagePeriodList wrapper whose children are named after the item type,
        ''' RbeUsagePeriod, because no item name is given; a null array writes no wrapper at all.
        ''' </summary>
        Private rbeUsagePeriodListField() As RbeUsagePeriod
        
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
        Public Property RbeUsagePeriodList() As RbeUsagePeriod()
            Get
                Return Me.rbeUsagePeriodListField
            End Get
            Set
                Me.rbeUsagePeriodListField = value
                Me.RaisePropertyChanged("RbeUsagePeriodList")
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
    Public Class RbeUsagePeriod
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nullable so a period can lack a start or an end; with IsNullable on the property, a
        ''' missing value travels as an empty element marked xsi:nil instead of being dropped.
        ''' </summary>
        Private rbeUsageStartTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Held apart from the start time; nothing here checks that the end falls after the start
        ''' or that either one is present.
        ''' </summary>
        Private rbeUsageEndTimeField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=0)>  _
        Public Property RbeUsageStartTime() As System.Nullable(Of Date)
            Get
                Return Me.rbeUsageStartTimeField
            End Get
            Set
                Me.rbeUsageStartTimeField = value
                Me.RaisePropertyChanged("RbeUsageStartTime")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property RbeUsageEndTime() As System.Nullable(Of Date)
            Get
                Return Me.rbeUsageEndTimeField
            End Get
            Set
                Me.rbeUsageEndTimeField = value
                Me.RaisePropertyChanged("RbeUsageEndTime")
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
    Public Class GetRestBreakExemptionUsageByDepotRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Sent first because of Order 0; the class only carries the string and gives it no meaning
        ''' or format.
        ''' </summary>
        Private lastDriverIDField As String
        
        ''' <summary>
        ''' Start and End are plain Date values, so if left unset they go out as Date.MinValue
        ''' rather than being omitted; callers must set both to form a real window.
        ''' </summary>
        Private startField As Date
        
        Private endField As Date
        
        ''' <summary>
        ''' Placed last by Order 3 although the by-depot reply puts DepotId first, so element order
        ''' differs between request and reply.
        ''' </summary>
        Private depotIdField As Integer
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property LastDriverID() As String
            Get
                Return Me.lastDriverIDField
            End Get
            Set
                Me.lastDriverIDField = value
                Me.RaisePropertyChanged("LastDriverID")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property [End]() As Date
            Get
                ' The property is written [End] because End is a Visual Basic keyword; the
                ' brackets do not reach the XML, where the element is still named End.
                Return Me.endField
            End Get
            Set
                Me.endField = value
                ' The event reports End without brackets, the property name that bound listeners
                ' see.
                Me.RaisePropertyChanged("End")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property DepotId() As Integer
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
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class GetRestBreakExemptionUsageResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Uses the same record type as the by-depot reply, so per-driver handling can be shared;
        ''' this reply only lacks the DepotId element and starts its list at Order 0.
        ''' </summary>
        Private driverRbeListField() As DriverRbeRecord
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property DriverRbeList() As DriverRbeRecord()
            Get
                Return Me.driverRbeListField
            End Get
            Set
                Me.driverRbeListField = value
                Me.RaisePropertyChanged("DriverRbeList")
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
    Public Class GetRestBreakExemptionUsageRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each identifier becomes a DriverId child inside a Drivers wrapper because of the item
        ''' name set on the property; for example {"D1","D2"} serializes as Drivers holding two
        ''' DriverId elements with those texts, and a null array omits Drivers entirely.
        ''' </summary>
        Private driversField() As String
        
        Private startField As Date
        
        Private endField As Date
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0), _
         System.Xml.Serialization.XmlArrayItemAttribute("DriverId")>  _
        Public Property Drivers() As String()
            Get
                Return Me.driversField
            End Get
            Set
                ' Arrays have fixed length, so adding an identifier means building a new array and
                ' assigning it here, which raises Drivers once.
                Me.driversField = value
                Me.RaisePropertyChanged("Drivers")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property [End]() As Date
            Get
                Return Me.endField
            End Get
            Set
                ' Same keyword escaping as the by-depot request; the window is not checked here,
                ' so an End earlier than Start goes out unchanged.
                Me.endField = value
                Me.RaisePropertyChanged("End")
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
    Public Class DriverOdometersData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Start and end of one reading interval; as plain Date values, Date.MinValue marks one
        ''' that was never set.
        ''' </summary>
        Private startTimeField As Date
        
        Private endTimeField As Date
        
        ''' <summary>
        ''' Readings are whole numbers in Integer range and no distance is derived here; a caller
        ''' wanting distance driven must subtract, for example an end of 1250 minus a start of 1000
        ''' gives 250, in whatever unit the service reports.
        ''' </summary>
        Private startOdometerField As Integer
        
        Private endOdometerField As Integer
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property StartTime() As Date
            Get
                Return Me.startTimeField
            End Get
            Set
                Me.startTimeField = value
                Me.RaisePropertyChanged("StartTime")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property EndTime() As Date
            Get
                Return Me.endTimeField
            End Get
            Set
                Me.endTimeField = value
                Me.RaisePropertyChanged("EndTime")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property StartOdometer() As Integer
            Get
                Return Me.startOdometerField
            End Get
            Set
                Me.startOdometerField = value
                Me.RaisePropertyChanged("StartOdometer")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property EndOdometer() As Integer
            Get
                Return Me.endOdometerField
            End Get
            Set
                Me.endOdometerField = value
                Me.RaisePropertyChanged("EndOdometer")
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
    Public Class DriverOdometersTractorData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Names the tractor these readings belong to; one driver entry may list several tractors,
        ''' each with its own readings.
        ''' </summary>
        Private tractorIdField As String
        
        ''' <summary>
        ''' Wrapped as Odometers with children named DriverOdometersData, the item type name, since
        ''' no item name is set.
        ''' </summary>
        Private odometersField() As DriverOdometersData
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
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
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property Odometers() As DriverOdometersData()
            Get
                Return Me.odometersField
            End Get
            Set
                Me.odometersField = value
                Me.RaisePropertyChanged("Odometers")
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
    Public Class DriverOdometersDriverData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Middle level of the odometer reply: one driver, then that driver's tractors, then each
        ''' tractor's readings.
        ''' </summary>
        Private driverIdField As String
        
        Private tractorsField() As DriverOdometersTractorData
        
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
        Public Property Tractors() As DriverOdometersTractorData()
            Get
                Return Me.tractorsField
            End Get
            Set
                Me.tractorsField = value
                Me.RaisePropertyChanged("Tractors")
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
    Public Class DriverOdometersResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Carried as its own element; the class keeps no link to the length of Drivers, so a
        ''' reader should check rather than assume the two agree.
        ''' </summary>
        Private driverCountField As Integer
        
        ''' <summary>
        ''' Kept as free text; nothing here applies it to the Date values in nested readings, so any
        ''' time zone adjustment falls to the caller.
        ''' </summary>
        Private timeZoneField As String
        
        ''' <summary>
        ''' Last element by Order 2; with no item name set, each child element is named
        ''' DriverOdometersDriverData.
        ''' </summary>
        Private driversField() As DriverOdometersDriverData
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DriverCount() As Integer
            Get
                Return Me.driverCountField
            End Get
            Set
                Me.driverCountField = value
                Me.RaisePropertyChanged("DriverCount")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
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
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property Drivers() As DriverOdometersDriverData()
            Get
                Return Me.driversField
            End Get
            Set
                Me.driversField = value
                Me.RaisePropertyChanged("Drivers")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
