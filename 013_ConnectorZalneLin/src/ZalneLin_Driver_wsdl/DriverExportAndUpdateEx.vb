' Defines the XML shapes that XmlSerializer reads and writes for driver export and driver update
' calls. The request types carry driver ids with a rule set, a driver id with a carrier name, or a
' full driver record, and ExportDriverResponse carries back an array of DriverExportData. Each
' class only stores values: every setter writes its field and then raises PropertyChanged with the
' property's name, so bound listeners see each change. DriverExUpdateRequest wraps a
' DriverDataUpdateEx and UpdateExRequest wraps a DriverDataEx. Those two records share most
' element names but differ in some types and in element order. Order attributes fix the XML
' sequence inside every type, and all types share one XML namespace.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace ZalneLin_Driver_wsdl

    ''' <summary>
    ''' Holds the export result as one array. XmlType puts its elements in the same namespace as
    ''' every other class here, so changing that namespace on one class alone makes its elements
    ''' stop matching the rest. DebuggerStepThrough makes the debugger step over these trivial
    ''' accessors, and DesignerCategory("code") keeps the editor from opening the class in a
    ''' designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class ExportDriverResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Nothing until it is set or deserialized. A Nothing array is left out of the XML
        ''' entirely, while an empty array still writes an empty DriverExport wrapper element.
        ''' </summary>
        Private driverExportField() As DriverExportData

        ''' <summary>
        ''' XmlArray writes one wrapper element with one child per item, in array order. Order is
        ''' required here because once any member of a type uses Order, XmlSerializer demands it on
        ''' every serialized member of that type.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property DriverExport() As DriverExportData()
            Get
                ' Returns the stored array itself, not a new one. Changing its elements alters
                ' this object without raising PropertyChanged; only assigning a whole array
                ' through the setter notifies.
                Return Me.driverExportField
            End Get
            Set
                Me.driverExportField = value
                ' The field is written before the event, so a handler that reads DriverExport back
                ' sees the new value. There is no equality check, so assigning the same array
                ' again still raises the event.
                Me.RaisePropertyChanged("DriverExport")
            End Set
        End Property

        ''' <summary>
        ''' Required by INotifyPropertyChanged. A listener attached here gets one notification per
        ''' setter call, with this instance as the sender.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so the setters also work on a
            ' fresh object while XmlSerializer fills it. Handlers run synchronously on the
            ' caller's thread. An exception thrown in a handler escapes through the setter after
            ' the field has already changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Asks for drivers by id under one rule set. Drivers is serialized before RuleSet because of
    ''' their Order values, 0 and 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class ExportDriverRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' With Drivers = {"D1", "D2"} the output is a Drivers element holding two child elements,
        ''' D1 then D2. A Nothing array drops the Drivers element.
        ''' </summary>
        Private driversField() As String

        ''' <summary>
        ''' An enum is a value type with no Nothing state, so RuleSet is always written. An unset
        ''' request sends whichever member has numeric value 0, and if no member has that value,
        ''' serialization fails.
        ''' </summary>
        Private ruleSetField As RuleSetEnum

        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property Drivers() As String()
            Get
                Return Me.driversField
            End Get
            Set
                Me.driversField = value
                ' The literal must match the property name exactly. Renaming the property without
                ' changing this string leaves bound listeners waiting for a name that is never
                ' raised.
                Me.RaisePropertyChanged("Drivers")
            End Set
        End Property

        ''' <summary>
        ''' The enum is written as its member name in text. When text that matches no member of
        ''' RuleSetEnum is read back, deserialization fails.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property RuleSet() As RuleSetEnum
            Get
                Return Me.ruleSetField
            End Get
            Set
                Me.ruleSetField = value
                Me.RaisePropertyChanged("RuleSet")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Pairs one driver id with a carrier name, written in that element order. Both are strings, so
    ''' a property left as Nothing is dropped from the XML rather than sent as an empty element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class UpdateCarrierRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private driverIdField As String

        Private carrierNameField As String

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
        Public Property CarrierName() As String
            Get
                Return Me.carrierNameField
            End Get
            Set
                Me.carrierNameField = value
                Me.RaisePropertyChanged("CarrierName")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The same store-then-notify helper appears in every class here. It is Protected, so a
            ' derived class can raise notifications for its own properties through the same event.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' A full driver record carried by DriverExUpdateRequest. Compared with DriverDataEx, DepotId
    ''' is a String, InOffDutyDrvPolicy is a FeatureAllowedEnum and DefaultRuleSet is a
    ''' HOSRuleSetEnum. The block from InOffDutyDrvPolicy to EnableRestBreakExemption is also
    ''' ordered differently, so the two records do not produce the same XML even for equal values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class DriverDataUpdateEx
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private driverIdField As String

        Private driverPortalPinField As String

        ''' <summary>
        ''' DriverId and UpdateDriverId are separate strings. Nothing in this class ties one to the
        ''' other, and each is omitted independently when Nothing.
        ''' </summary>
        Private updateDriverIdField As String

        Private passwordField As String

        Private lastNameField As String

        Private firstNameField As String

        Private depotIdField As String

        ''' <summary>
        ''' The same array rules apply as for the export lists. Nothing drops DriverGroup, an empty
        ''' array writes an empty wrapper, and the getter hands out the stored instance.
        ''' </summary>
        Private driverGroupField() As String

        ''' <summary>
        ''' FeatureAllowedEnum here, while DriverDataEx uses OffDutyDrivingPolicyEnum for the
        ''' element with the same name. Values are not directly interchangeable between the two
        ''' records.
        ''' </summary>
        Private inOffDutyDrvPolicyField As FeatureAllowedEnum

        Private enableCanadianRulesField As FeatureAllowedEnum

        Private defaultRuleSetField As HOSRuleSetEnum

        Private uSDefaultDutyCycleField As USDefaultDutyCycleEnum

        Private cANDefaultDutyCycleField As CANDefaultDutyCycleEnum

        Private waitingInOilWellField As FeatureAllowedEnum

        Private twentyFourHrResetField As FeatureAllowedEnum

        Private hazmatLoadHaulerField As FeatureAllowedEnum

        Private enableRestBreakExemptionField As FeatureAllowedEnum

        ''' <summary>
        ''' A Boolean with no companion flag to suppress it, so ELDExempt is always serialized, as
        ''' false when never set. ELDExemptReason beside it is a String and disappears when Nothing.
        ''' </summary>
        Private eLDExemptField As Boolean

        Private eLDExemptReasonField As String

        Private cDLField As String

        Private cDLStateField As StateType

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
        Public Property DriverPortalPin() As String
            Get
                Return Me.driverPortalPinField
            End Get
            Set
                Me.driverPortalPinField = value
                Me.RaisePropertyChanged("DriverPortalPin")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property UpdateDriverId() As String
            Get
                Return Me.updateDriverIdField
            End Get
            Set
                Me.updateDriverIdField = value
                Me.RaisePropertyChanged("UpdateDriverId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
                Me.RaisePropertyChanged("Password")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
                Me.RaisePropertyChanged("LastName")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
                Me.RaisePropertyChanged("FirstName")
            End Set
        End Property

        ''' <summary>
        ''' A String here, so any text, including a value that is not a number, passes through
        ''' unchanged. Compare the Short DepotId in DriverDataEx.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property DepotId() As String
            Get
                Return Me.depotIdField
            End Get
            Set
                Me.depotIdField = value
                Me.RaisePropertyChanged("DepotId")
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayAttribute(Order:=7)>  _
        Public Property DriverGroup() As String()
            Get
                Return Me.driverGroupField
            End Get
            Set
                Me.driverGroupField = value
                Me.RaisePropertyChanged("DriverGroup")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property InOffDutyDrvPolicy() As FeatureAllowedEnum
            Get
                Return Me.inOffDutyDrvPolicyField
            End Get
            Set
                Me.inOffDutyDrvPolicyField = value
                Me.RaisePropertyChanged("InOffDutyDrvPolicy")
            End Set
        End Property

        ''' <summary>
        ''' Element 9 here comes directly after InOffDutyDrvPolicy. DriverDataEx gives
        ''' EnableCanadianRules Order 12, after HazmatLoadHauler. Changing an Order value moves the
        ''' element in the emitted XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property EnableCanadianRules() As FeatureAllowedEnum
            Get
                Return Me.enableCanadianRulesField
            End Get
            Set
                Me.enableCanadianRulesField = value
                Me.RaisePropertyChanged("EnableCanadianRules")
            End Set
        End Property

        ''' <summary>
        ''' HOSRuleSetEnum here, versus RuleSetEnum in DriverDataEx and ExportDriverRequest. The
        ''' element name DefaultRuleSet is the same, but the allowed text values come from whichever
        ''' enum the property is typed with.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property DefaultRuleSet() As HOSRuleSetEnum
            Get
                Return Me.defaultRuleSetField
            End Get
            Set
                Me.defaultRuleSetField = value
                Me.RaisePropertyChanged("DefaultRuleSet")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property USDefaultDutyCycle() As USDefaultDutyCycleEnum
            Get
                Return Me.uSDefaultDutyCycleField
            End Get
            Set
                Me.uSDefaultDutyCycleField = value
                Me.RaisePropertyChanged("USDefaultDutyCycle")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property CANDefaultDutyCycle() As CANDefaultDutyCycleEnum
            Get
                Return Me.cANDefaultDutyCycleField
            End Get
            Set
                Me.cANDefaultDutyCycleField = value
                Me.RaisePropertyChanged("CANDefaultDutyCycle")
            End Set
        End Property

        ''' <summary>
        ''' Order 13 here against Order 9 in DriverDataEx. The same holds for TwentyFourHrReset (14
        ''' against 10) and HazmatLoadHauler (15 against 11).
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property WaitingInOilWell() As FeatureAllowedEnum
            Get
                Return Me.waitingInOilWellField
            End Get
            Set
                Me.waitingInOilWellField = value
                Me.RaisePropertyChanged("WaitingInOilWell")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property TwentyFourHrReset() As FeatureAllowedEnum
            Get
                Return Me.twentyFourHrResetField
            End Get
            Set
                Me.twentyFourHrResetField = value
                Me.RaisePropertyChanged("TwentyFourHrReset")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property HazmatLoadHauler() As FeatureAllowedEnum
            Get
                Return Me.hazmatLoadHaulerField
            End Get
            Set
                Me.hazmatLoadHaulerField = value
                Me.RaisePropertyChanged("HazmatLoadHauler")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property EnableRestBreakExemption() As FeatureAllowedEnum
            Get
                Return Me.enableRestBreakExemptionField
            End Get
            Set
                Me.enableRestBreakExemptionField = value
                Me.RaisePropertyChanged("EnableRestBreakExemption")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property ELDExempt() As Boolean
            Get
                Return Me.eLDExemptField
            End Get
            Set
                Me.eLDExemptField = value
                Me.RaisePropertyChanged("ELDExempt")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property ELDExemptReason() As String
            Get
                Return Me.eLDExemptReasonField
            End Get
            Set
                Me.eLDExemptReasonField = value
                Me.RaisePropertyChanged("ELDExemptReason")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property CDL() As String
            Get
                Return Me.cDLField
            End Get
            Set
                Me.cDLField = value
                Me.RaisePropertyChanged("CDL")
            End Set
        End Property

        ''' <summary>
        ''' Orders 17 to 20, from ELDExempt through CDLState, match in both driver records, so the
        ''' tail of each record serializes in the same sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property CDLState() As StateType
            Get
                Return Me.cDLStateField
            End Get
            Set
                Me.cDLStateField = value
                Me.RaisePropertyChanged("CDLState")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Wraps exactly one DriverDataUpdateEx as its single Driver element. If Driver is Nothing, the
    ''' request serializes with no child element at all.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class DriverExUpdateRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Assigning a new record raises PropertyChanged for Driver here. Edits to properties of
        ''' the held record raise events only on that record, not on this wrapper.
        ''' </summary>
        Private driverField As DriverDataUpdateEx

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Driver() As DriverDataUpdateEx
            Get
                Return Me.driverField
            End Get
            Set
                Me.driverField = value
                Me.RaisePropertyChanged("Driver")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' The same wrapper shape as DriverExUpdateRequest, but holding a DriverDataEx. Both emit a
    ''' child element named Driver, and the layout inside it depends only on which wrapper class is
    ''' serialized.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
    Public Class UpdateExRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Holds a reference to the record, not a copy. Changing the record after assignment
        ''' changes what this request serializes.
        ''' </summary>
        Private driverField As DriverDataEx

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Driver() As DriverDataEx
            Get
                Return Me.driverField
            End Get
            Set
                Me.driverField = value
                Me.RaisePropertyChanged("Driver")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' The second driver record layout, used by UpdateExRequest. XmlInclude registers
    ''' AddWithCarrierRequest with the serializer, so an instance of it held where a DriverDataEx is
    ''' declared can be written and read back with an xsi:type marker. Serializable also allows
    ''' formatter-based serializers to copy these objects by their private fields, apart from the
    ''' XML attributes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AddWithCarrierRequest))>  _
    Public Class DriverDataEx
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private driverIdField As String

        Private driverPortalPinField As String

        Private updateDriverIdField As String

        Private passwordField As String

        Private lastNameField As String

        Private firstNameField As String

        ''' <summary>
        ''' Short, unlike the String DepotId in DriverDataUpdateEx. Only values from -32768 to 32767
        ''' fit. XML text outside that range, or text that is not a number, fails deserialization,
        ''' and an unset record sends 0.
        ''' </summary>
        Private depotIdField As Short

        Private driverGroupField() As String

        ''' <summary>
        ''' OffDutyDrivingPolicyEnum rather than the FeatureAllowedEnum used in DriverDataUpdateEx.
        ''' Its text values follow this enum's member names.
        ''' </summary>
        Private inOffDutyDrvPolicyField As OffDutyDrivingPolicyEnum

        Private waitingInOilWellField As FeatureAllowedEnum

        Private twentyFourHrResetField As FeatureAllowedEnum

        Private hazmatLoadHaulerField As FeatureAllowedEnum

        Private enableCanadianRulesField As FeatureAllowedEnum

        ''' <summary>
        ''' The same enum type as ExportDriverRequest.RuleSet, so one value can be assigned to both
        ''' without conversion.
        ''' </summary>
        Private defaultRuleSetField As RuleSetEnum

        Private uSDefaultDutyCycleField As USDefaultDutyCycleEnum

        Private cANDefaultDutyCycleField As CANDefaultDutyCycleEnum

        Private enableRestBreakExemptionField As FeatureAllowedEnum

        Private eLDExemptField As Boolean

        Private eLDExemptReasonField As String

        Private cDLField As String

        Private cDLStateField As StateType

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
        Public Property DriverPortalPin() As String
            Get
                Return Me.driverPortalPinField
            End Get
            Set
                Me.driverPortalPinField = value
                Me.RaisePropertyChanged("DriverPortalPin")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property UpdateDriverId() As String
            Get
                Return Me.updateDriverIdField
            End Get
            Set
                Me.updateDriverIdField = value
                Me.RaisePropertyChanged("UpdateDriverId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
                Me.RaisePropertyChanged("Password")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
                Me.RaisePropertyChanged("LastName")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
                Me.RaisePropertyChanged("FirstName")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property DepotId() As Short
            Get
                Return Me.depotIdField
            End Get
            Set
                Me.depotIdField = value
                Me.RaisePropertyChanged("DepotId")
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayAttribute(Order:=7)>  _
        Public Property DriverGroup() As String()
            Get
                Return Me.driverGroupField
            End Get
            Set
                Me.driverGroupField = value
                Me.RaisePropertyChanged("DriverGroup")
            End Set
        End Property

        ''' <summary>
        ''' Order 8 is the same in both records, so only the elements after it differ in sequence
        ''' between the two layouts.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property InOffDutyDrvPolicy() As OffDutyDrivingPolicyEnum
            Get
                Return Me.inOffDutyDrvPolicyField
            End Get
            Set
                Me.inOffDutyDrvPolicyField = value
                Me.RaisePropertyChanged("InOffDutyDrvPolicy")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property WaitingInOilWell() As FeatureAllowedEnum
            Get
                Return Me.waitingInOilWellField
            End Get
            Set
                Me.waitingInOilWellField = value
                Me.RaisePropertyChanged("WaitingInOilWell")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property TwentyFourHrReset() As FeatureAllowedEnum
            Get
                Return Me.twentyFourHrResetField
            End Get
            Set
                Me.twentyFourHrResetField = value
                Me.RaisePropertyChanged("TwentyFourHrReset")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property HazmatLoadHauler() As FeatureAllowedEnum
            Get
                Return Me.hazmatLoadHaulerField
            End Get
            Set
                Me.hazmatLoadHaulerField = value
                Me.RaisePropertyChanged("HazmatLoadHauler")
            End Set
        End Property

        ''' <summary>
        ''' Order 12 here places EnableCanadianRules after the three feature flags. In
        ''' DriverDataUpdateEx it comes right after InOffDutyDrvPolicy.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property EnableCanadianRules() As FeatureAllowedEnum
            Get
                Return Me.enableCanadianRulesField
            End Get
            Set
                Me.enableCanadianRulesField = value
                Me.RaisePropertyChanged("EnableCanadianRules")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property DefaultRuleSet() As RuleSetEnum
            Get
                Return Me.defaultRuleSetField
            End Get
            Set
                Me.defaultRuleSetField = value
                Me.RaisePropertyChanged("DefaultRuleSet")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property USDefaultDutyCycle() As USDefaultDutyCycleEnum
            Get
                Return Me.uSDefaultDutyCycleField
            End Get
            Set
                Me.uSDefaultDutyCycleField = value
                Me.RaisePropertyChanged("USDefaultDutyCycle")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property CANDefaultDutyCycle() As CANDefaultDutyCycleEnum
            Get
                Return Me.cANDefaultDutyCycleField
            End Get
            Set
                Me.cANDefaultDutyCycleField = value
                Me.RaisePropertyChanged("CANDefaultDutyCycle")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property EnableRestBreakExemption() As FeatureAllowedEnum
            Get
                Return Me.enableRestBreakExemptionField
            End Get
            Set
                Me.enableRestBreakExemptionField = value
                Me.RaisePropertyChanged("EnableRestBreakExemption")
            End Set
        End Property

        ''' <summary>
        ''' Always written, as in DriverDataUpdateEx, because a Boolean cannot be Nothing. A reader
        ''' cannot tell false from never set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property ELDExempt() As Boolean
            Get
                Return Me.eLDExemptField
            End Get
            Set
                Me.eLDExemptField = value
                Me.RaisePropertyChanged("ELDExempt")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property ELDExemptReason() As String
            Get
                Return Me.eLDExemptReasonField
            End Get
            Set
                Me.eLDExemptReasonField = value
                Me.RaisePropertyChanged("ELDExemptReason")
            End Set
        End Property

        ''' <summary>
        ''' CDL and ELDExemptReason are plain strings with no length or format check in this class.
        ''' Whatever is assigned is serialized as is.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property CDL() As String
            Get
                Return Me.cDLField
            End Get
            Set
                Me.cDLField = value
                Me.RaisePropertyChanged("CDL")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property CDLState() As StateType
            Get
                Return Me.cDLStateField
            End Get
            Set
                Me.cDLStateField = value
                Me.RaisePropertyChanged("CDLState")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' As in every class here, RaisePropertyChanged is Protected rather than Private. A
        ''' subclass registered through XmlInclude can raise notifications for its own properties
        ''' through this same event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
