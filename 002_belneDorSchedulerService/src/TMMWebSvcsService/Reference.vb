Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.ServiceModel
Imports System.Xml.Serialization


Namespace TMMWebSvcsService
    
    ''' <summary>
    ''' Extended message template as exchanged with the service. The type namespace, the element
    ''' names and the Order values must match the service schema. XmlSerializer writes and expects
    ''' child elements in exactly this sequence, so renaming or reordering a property breaks the
    ''' exchange. Unqualified form means child elements carry no namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1064.2"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://datatype.qtracswebws")>  _
    Public Class MacroDefinitionEx
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The list reaches this field only through the macroItemList setter, as one array
        ''' reference kept as given. Until something sets it, it is Nothing, so a new
        ''' MacroDefinitionEx serializes its list as a nil element rather than an empty wrapper.
        ''' </summary>
        Private macroItemListField() As MacroItemEx
        
        ''' <summary>
        ''' Like every Integer and Boolean backing field in this class, this starts at its type
        ''' default, 0 or False. That default is what gets serialized if nothing ever assigns the
        ''' property.
        ''' </summary>
        Private assocRtnMacField As Integer
        
        ''' <summary>
        ''' String backing fields start as Nothing. Because their properties set IsNullable, an
        ''' unassigned one is still written, as a nil element, so its place in the element sequence
        ''' is kept.
        ''' </summary>
        Private definitionStatusField As String
        
        Private descriptionField As String
        
        Private directionField As String
        
        Private msgSuprField As Boolean
        
        ''' <summary>
        ''' name and number are separate members; nothing in this class ties them together or checks
        ''' either of them.
        ''' </summary>
        Private nameField As String
        
        Private numberField As Integer
        
        Private routeCoverageField As Boolean
        
        ''' <summary>
        ''' rtnMacCoverage is a String while routeCoverage is a Boolean, so they follow different
        ''' rules on the wire: the String can be nil, the Boolean always carries true or false.
        ''' </summary>
        Private rtnMacCoverageField As String
        
        Private usageField As Integer
        
        ''' <summary>
        ''' version, like usage, is a plain Integer; the class stores whatever number it is given
        ''' and never validates it.
        ''' </summary>
        Private versionField As Integer
        
        ''' <summary>
        ''' Once any member of a type has an Order, XmlSerializer requires every serialized member
        ''' to have one, so a new property also needs an Order. Because of IsNullable, a Nothing
        ''' list is written as an element marked xsi:nil instead of being left out. An empty array
        ''' writes an empty wrapper element, so "no list" and "zero items" look different on the
        ''' wire.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property macroItemList() As MacroItemEx()
            Get
                ' The getter hands back the stored array itself. Replacing an element inside that
                ' array changes this object's state without passing through the setter, so no
                ' PropertyChanged is raised for it.
                Return Me.macroItemListField
            End Get
            Set
                ' Setters store and notify every time. Assigning the same value again still raises
                ' PropertyChanged, and XmlSerializer goes through these setters while reading a
                ' response, so listeners fire once for each element read.
                Me.macroItemListField = value
                ' The string must equal the property name exactly. Listeners match on it, and a
                ' misspelling silently stops change notices for that property.
                Me.RaisePropertyChanged("macroItemList")
            End Set
        End Property
        
        ''' <summary>
        ''' Integer and Boolean members have no IsNullable and are always written. An unset value
        ''' goes out as 0 or false and is never omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property assocRtnMac() As Integer
            Get
                Return Me.assocRtnMacField
            End Get
            Set
                Me.assocRtnMacField = value
                ' The notice is raised after the field is written, so a handler that reads
                ' assocRtnMac during the event already sees the new value. Swapping these two
                ' lines would show listeners the old value.
                Me.RaisePropertyChanged("assocRtnMac")
            End Set
        End Property
        
        ''' <summary>
        ''' IsNullable lets a Nothing definitionStatus go out as a nil element and lets a nil
        ''' element read back as Nothing. Without it, a Nothing value would be left out of the
        ''' message instead.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=2)>  _
        Public Property definitionStatus() As String
            Get
                Return Me.definitionStatusField
            End Get
            Set
                Me.definitionStatusField = value
                Me.RaisePropertyChanged("definitionStatus")
            End Set
        End Property
        
        ''' <summary>
        ''' description is Order 3 here but Order 0 in MacroItemEx and MacroDefinition, because
        ''' Order values are counted within each type on its own.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=3)>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("description")
            End Set
        End Property
        
        ''' <summary>
        ''' direction is free text on the wire; this class does not restrict which strings it holds
        ''' or sends.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=4)>  _
        Public Property direction() As String
            Get
                Return Me.directionField
            End Get
            Set
                Me.directionField = value
                Me.RaisePropertyChanged("direction")
            End Set
        End Property
        
        ''' <summary>
        ''' msgSupr sits at Order 5 between the String members direction and name. Because Boolean
        ''' cannot be nil, this element always carries true or false, never an empty or nil value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property msgSupr() As Boolean
            Get
                Return Me.msgSuprField
            End Get
            Set
                Me.msgSuprField = value
                Me.RaisePropertyChanged("msgSupr")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=6)>  _
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                Me.RaisePropertyChanged("name")
            End Set
        End Property
        
        ''' <summary>
        ''' The class has no Equals override, so two instances with the same number and direction
        ''' are still different objects to any comparison; equality here is reference equality.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property number() As Integer
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
                Me.RaisePropertyChanged("number")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property routeCoverage() As Boolean
            Get
                Return Me.routeCoverageField
            End Get
            Set
                Me.routeCoverageField = value
                Me.RaisePropertyChanged("routeCoverage")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=9)>  _
        Public Property rtnMacCoverage() As String
            Get
                Return Me.rtnMacCoverageField
            End Get
            Set
                Me.rtnMacCoverageField = value
                Me.RaisePropertyChanged("rtnMacCoverage")
            End Set
        End Property
        
        ''' <summary>
        ''' usage is sent as a bare Integer at Order 10; a caller that never sets it sends 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=10)>  _
        Public Property usage() As Integer
            Get
                Return Me.usageField
            End Get
            Set
                Me.usageField = value
                Me.RaisePropertyChanged("usage")
            End Set
        End Property
        
        ''' <summary>
        ''' version is the last element, at Order 11. A member added to this class would take Order
        ''' 12 so that the existing elements keep their positions.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=11)>  _
        Public Property version() As Integer
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
                Me.RaisePropertyChanged("version")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer writes only public properties and fields, so subscribers to this event are
        ''' not part of the XML.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Being Protected, this can also be called from a derived class to raise the event for its
        ''' own members. The name passed in reaches listeners unchecked, whatever string it is.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' PropertyChangedEvent is the hidden field VB creates for the PropertyChanged event.
            ' Copying it to a local first means a handler removed on another thread between the
            ' check and the call cannot make the call fail with a null reference.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' Is binds more tightly than Not, so this reads as Not (handler Is Nothing): the call
            ' below runs only when at least one handler is attached.
            If (Not (handler) Is Nothing) Then
                ' A new PropertyChangedEventArgs is built for every notice, and only when a
                ' handler exists. Handlers run synchronously on the thread that ran the setter, so
                ' an exception from a handler leaves the setter after the field has already
                ' changed.
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' One field of a message template, sent as an item of macroItemList. Order 0 to 18 fixes the
    ''' element sequence inside each item. As in MacroDefinitionEx, value-type members are always
    ''' written, and Nothing strings are written as nil.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1064.2"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://datatype.qtracswebws")>  _
    Public Class MacroItemEx
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' This description is a different member from MacroDefinitionEx.description. The two
        ''' classes share no code, so a change made to one does not reach the other.
        ''' </summary>
        Private descriptionField As String
        
        Private dictionaryTypeField As String
        
        Private directionAllowedField As String
        
        Private entryTypeField As String
        
        Private enumerationsField As String
        
        Private inUseField As Boolean
        
        ''' <summary>
        ''' mobileDataType and mobileLength are stored as independent Integers. The class enforces
        ''' no relation between them, or between them and length or type.
        ''' </summary>
        Private mobileDataTypeField As Integer
        
        Private mobileLengthField As Integer
        
        ''' <summary>
        ''' column, and row further down, are plain Integers with no range check, so any value,
        ''' negative included, is stored and sent unchanged.
        ''' </summary>
        Private columnField As Integer
        
        Private dictNameField As String
        
        Private dictTagField As String
        
        Private groupNameField As String
        
        ''' <summary>
        ''' groupNum sits beside groupName and groupTag, but nothing here keeps the three consistent
        ''' with one another.
        ''' </summary>
        Private groupNumField As Integer
        
        Private groupTagField As String
        
        Private lengthField As Integer
        
        ''' <summary>
        ''' requiredField starts as False, so an item built in code goes out with required set to
        ''' false unless the property is assigned.
        ''' </summary>
        Private requiredField As Boolean
        
        Private rowField As Integer
        
        ''' <summary>
        ''' type and value are both Strings, and neither is interpreted anywhere in this class; they
        ''' are stored and sent as they are.
        ''' </summary>
        Private typeField As String
        
        Private valueField As String
        
        ''' <summary>
        ''' The Order count starts again at 0 in each type, so 0 to 18 here is independent of the 0
        ''' to 11 used in MacroDefinitionEx.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("description")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property dictionaryType() As String
            Get
                Return Me.dictionaryTypeField
            End Get
            Set
                Me.dictionaryTypeField = value
                Me.RaisePropertyChanged("dictionaryType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=2)>  _
        Public Property directionAllowed() As String
            Get
                Return Me.directionAllowedField
            End Get
            Set
                Me.directionAllowedField = value
                Me.RaisePropertyChanged("directionAllowed")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=3)>  _
        Public Property entryType() As String
            Get
                Return Me.entryTypeField
            End Get
            Set
                Me.entryTypeField = value
                Me.RaisePropertyChanged("entryType")
            End Set
        End Property
        
        ''' <summary>
        ''' enumerations is a single String, not an array. Any list it holds travels as the text of
        ''' one element and is not split here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=4)>  _
        Public Property enumerations() As String
            Get
                Return Me.enumerationsField
            End Get
            Set
                Me.enumerationsField = value
                Me.RaisePropertyChanged("enumerations")
            End Set
        End Property
        
        ''' <summary>
        ''' inUse at Order 5 begins a run of four value-type members, through column at Order 8,
        ''' whose elements are always present in every item.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property inUse() As Boolean
            Get
                Return Me.inUseField
            End Get
            Set
                Me.inUseField = value
                Me.RaisePropertyChanged("inUse")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property mobileDataType() As Integer
            Get
                Return Me.mobileDataTypeField
            End Get
            Set
                Me.mobileDataTypeField = value
                Me.RaisePropertyChanged("mobileDataType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property mobileLength() As Integer
            Get
                Return Me.mobileLengthField
            End Get
            Set
                Me.mobileLengthField = value
                Me.RaisePropertyChanged("mobileLength")
            End Set
        End Property
        
        ''' <summary>
        ''' column is Order 8 and row is Order 16, so on the wire the dictionary and group elements
        ''' lie between them, not the two side by side.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property column() As Integer
            Get
                Return Me.columnField
            End Get
            Set
                Me.columnField = value
                Me.RaisePropertyChanged("column")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=9)>  _
        Public Property dictName() As String
            Get
                Return Me.dictNameField
            End Get
            Set
                Me.dictNameField = value
                Me.RaisePropertyChanged("dictName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=10)>  _
        Public Property dictTag() As String
            Get
                Return Me.dictTagField
            End Get
            Set
                Me.dictTagField = value
                Me.RaisePropertyChanged("dictTag")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=11)>  _
        Public Property groupName() As String
            Get
                Return Me.groupNameField
            End Get
            Set
                Me.groupNameField = value
                Me.RaisePropertyChanged("groupName")
            End Set
        End Property
        
        ''' <summary>
        ''' groupNum is Order 12, between groupName at 11 and groupTag at 13. It is the only
        ''' value-type member in that group, so it is always written even when both strings are nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=12)>  _
        Public Property groupNum() As Integer
            Get
                Return Me.groupNumField
            End Get
            Set
                Me.groupNumField = value
                Me.RaisePropertyChanged("groupNum")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=13)>  _
        Public Property groupTag() As String
            Get
                Return Me.groupTagField
            End Get
            Set
                Me.groupTagField = value
                Me.RaisePropertyChanged("groupTag")
            End Set
        End Property
        
        ''' <summary>
        ''' length, required and row hold Orders 14 to 16, a contiguous run of value-type elements
        ''' that are always written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=14)>  _
        Public Property length() As Integer
            Get
                Return Me.lengthField
            End Get
            Set
                Me.lengthField = value
                Me.RaisePropertyChanged("length")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=15)>  _
        Public Property required() As Boolean
            Get
                Return Me.requiredField
            End Get
            Set
                Me.requiredField = value
                Me.RaisePropertyChanged("required")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=16)>  _
        Public Property row() As Integer
            Get
                Return Me.rowField
            End Get
            Set
                Me.rowField = value
                Me.RaisePropertyChanged("row")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=17)>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
                Me.RaisePropertyChanged("type")
            End Set
        End Property
        
        ''' <summary>
        ''' value is the final element at Order 18; a new member added to this type would take Order
        ''' 19.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=18)>  _
        Public Property value() As String
            Get
                Return Me.valueField
            End Get
            Set
                ' Inside this setter, value means the setter's implicit parameter, not the
                ' property of the same name. This line therefore stores the incoming value and
                ' does not read the property back.
                Me.valueField = value
                Me.RaisePropertyChanged("value")
            End Set
        End Property
        
        ''' <summary>
        ''' Each MacroItemEx has its own PropertyChanged event. A listener on the parent
        ''' MacroDefinitionEx is not told when an item's property changes, nor when an item inside
        ''' macroItemList is replaced.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Reading the delegate into a local once means the null check and the call below see
            ' the same set of handlers, even if handlers are added or removed at the same time.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                ' With several handlers attached, they are called one after another in the order
                ' they subscribed. If one throws, the ones after it are not called for this
                ' notice.
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Request message for sendTextMessage. IsWrapped places all seven members inside a single
    ''' sendTextMessage element in the websvcs namespace, in Order 0 to 6. The wrapper name,
    ''' namespace and member order must all match what the service expects.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="sendTextMessage", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class sendTextMessageRequest
        
        ''' <summary>
        ''' These are public fields rather than properties, so nothing runs when they are set. A
        ''' Nothing string is sent as an xsi:nil element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public sender As String
        
        ''' <summary>
        ''' addressees is one String. If it holds several recipients, their format is whatever the
        ''' service expects, since nothing here splits or checks it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public addressees As String
        
        ''' <summary>
        ''' replyTo holds Order 2. A Nothing replyTo is still sent, as a nil element, not omitted.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public replyTo As String
        
        ''' <summary>
        ''' returnReceipt, priority and macro are value types and are always sent. A 0 or false here
        ''' is a real value on the wire, not an absent one.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public returnReceipt As Boolean
        
        ''' <summary>
        ''' priority is sent as given. No range is enforced here, so any Integer, negative ones
        ''' included, goes out.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public priority As Integer
        
        ''' <summary>
        ''' macro is an Integer here, not a MacroDefinition object; only the bare number is sent.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=5),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public macro As Integer
        
        ''' <summary>
        ''' body is the last element, at Order 6. The String is written as XML text, so characters
        ''' such as &lt; and &amp; are escaped by the serializer and callers must not escape them
        ''' first.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=6),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public body As String
        
        ''' <summary>
        ''' XmlSerializer needs this parameterless constructor to create the message.
        ''' </summary>
        Public Sub New()
            ' MyBase.New runs only Object's constructor, so every field keeps its default: Nothing
            ' for the strings and 0 or False for the others until assigned.
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The parameters have the same names as the fields, so Me. is needed in each assignment
        ''' below. Without it each line would assign a parameter to itself and leave the field at
        ''' its default.
        ''' </summary>
        Public Sub New(ByVal sender As String, ByVal addressees As String, ByVal replyTo As String, ByVal returnReceipt As Boolean, ByVal priority As Integer, ByVal macro As Integer, ByVal body As String)
            MyBase.New
            Me.sender = sender
            Me.addressees = addressees
            Me.replyTo = replyTo
            Me.returnReceipt = returnReceipt
            Me.priority = priority
            Me.macro = macro
            Me.body = body
        End Sub
    End Class
    
    ''' <summary>
    ''' Message template as createMacro sends it and getMacro and getMacroList return it; direction and
    ''' number identify it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1064.2"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://datatype.qtracswebws")>  _
    Public Class MacroDefinition
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' MacroDefinition carries only four of the members of MacroDefinitionEx and has no item
        ''' list. The two are unrelated classes, so an instance of one cannot be cast to the other.
        ''' </summary>
        Private descriptionField As String
        
        Private directionField As String
        
        Private nameField As String
        
        ''' <summary>
        ''' number is this class's only value-type member, so it is always written, as 0 when never
        ''' set.
        ''' </summary>
        Private numberField As Integer
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("description")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property direction() As String
            Get
                Return Me.directionField
            End Get
            Set
                Me.directionField = value
                Me.RaisePropertyChanged("direction")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=2)>  _
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                Me.RaisePropertyChanged("name")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property number() As Integer
            Get
                Return Me.numberField
            End Get
            Set
                ' As in the other classes, the field is written before the notice, so handlers
                ' read the new number.
                Me.numberField = value
                Me.RaisePropertyChanged("number")
            End Set
        End Property
        
        ''' <summary>
        ''' The event's delegate is held by this instance only; copying a MacroDefinition's property
        ''' values into another instance does not copy its listeners.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' VB names are case-insensitive, so inside this method the local propertyChanged hides
            ' the event name PropertyChanged. The delegate is therefore reached only through
            ' Me.PropertyChangedEvent, which is the event's own backing field.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' This invokes the local copy, not the event, so the handler set checked on the
                ' line above is exactly the set that is called.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Dictionary entry, identified by its xmlTag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1064.2"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://datatype.qtracswebws")>  _
    Public Class DictionaryEntry
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' description and xmlTag both start as Nothing, so an entry created with New and never
        ''' filled is serialized as two nil elements.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' xmlTag is the same string that getDictionaryEntryRequest and
        ''' deleteDictionaryEntryRequest carry on their own, so it is the value to pass when
        ''' fetching or removing an entry.
        ''' </summary>
        Private xmlTagField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("description")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property xmlTag() As String
            Get
                Return Me.xmlTagField
            End Get
            Set
                ' The setter accepts any string, including Nothing; no check is made that a tag is
                ' present before it is sent.
                Me.xmlTagField = value
                Me.RaisePropertyChanged("xmlTag")
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners registered here are not carried inside createDictionaryEntryRequest or any
        ''' response; only the property values travel.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The local's name matches the event's apart from case, which VB ignores. Renaming the
            ' local would not change behaviour, since the delegate still comes from
            ' Me.PropertyChangedEvent.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' The sender passed to handlers is this entry, so one handler can serve several
                ' entries and tell them apart by sender.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Fault detail of the service; a declared WSException fault reaches the caller as
    ''' FaultException(Of WSException). Mono's WCF reads fault details with the data contract
    ''' serializer only, so the data contract names the same element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1064.2"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="WSException", [Namespace]:="http://exception.sharedws"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://exception.sharedws")>  _
    Public Class WSException
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' messageField holds the only detail this fault type carries. A caller catching
        ''' FaultException(Of WSException) reads it through Detail.message, and it may be Nothing.
        ''' </summary>
        Private messageField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
                ' Deserializing a fault detail runs this setter like any other, so a listener
                ' attached later sees no earlier notice for the received message.
                Me.RaisePropertyChanged("message")
            End Set
        End Property
        
        ''' <summary>
        ''' A WSException arrives as a new instance created by the serializer, so no handlers are
        ''' attached to it when it reaches the caller.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The delegate is copied once so the check and the call below work on the same
            ' handlers.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' The notice names message, the only property of this type.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Wraps one MacroDefinition in a createMacro element. The macro field is Nothing until set,
    ''' and a Nothing macro is sent as a nil element rather than left out.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="createMacro", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class createMacroRequest
        
        ''' <summary>
        ''' Assigning an object here does not copy it. It is serialized when the call is made, so
        ''' its property values at that moment are what the service receives.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public macro As MacroDefinition
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The constructor only stores the reference it is given; it does not check for Nothing.
        ''' </summary>
        Public Sub New(ByVal macro As MacroDefinition)
            MyBase.New
            Me.macro = macro
        End Sub
    End Class
    
    ''' <summary>
    ''' The response has no members. A successful createMacro yields only the empty wrapper element,
    ''' and the plain-argument client overload discards it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="createMacroResponse", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class createMacroResponse
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' A template is identified here by direction and number, the same pair used by getMacroRequest
    ''' and getMacroExRequest.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="deleteMacro", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class deleteMacroRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public direction As String
        
        ''' <summary>
        ''' number is always sent. Leaving it unset sends 0, which the service receives as template
        ''' number 0.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public number As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal direction As String, ByVal number As Integer)
            MyBase.New
            Me.direction = direction
            Me.number = number
        End Sub
    End Class
    
    ''' <summary>
    ''' No body members: success is signalled only by the call returning without an exception.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="deleteMacroResponse", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class deleteMacroResponse
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' The list is filtered only by direction. A Nothing direction goes out as a nil element, and
    ''' how the service treats that is up to the service.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getMacroList", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class getMacroListRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public direction As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal direction As String)
            MyBase.New
            Me.direction = direction
        End Sub
    End Class
    
    ''' <summary>
    ''' The response carries the whole list in one message; there is no paging member, so every
    ''' template the service returns arrives at once.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getMacroListResponse", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class getMacroListResponse
        
        ''' <summary>
        ''' Each MacroDefinition is an element named item inside a getMacroListReturn wrapper. A nil
        ''' wrapper reads back as Nothing and an empty wrapper as a zero-length array.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute("item", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public getMacroListReturn() As MacroDefinition
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The array reference is stored as given, without a copy.
        ''' </summary>
        Public Sub New(ByVal getMacroListReturn As MacroDefinition())
            MyBase.New
            Me.getMacroListReturn = getMacroListReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' Wraps one DictionaryEntry in a createDictionaryEntry element; a Nothing entry is sent as
    ''' nil.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="createDictionaryEntry", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class createDictionaryEntryRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public entry As DictionaryEntry
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal entry As DictionaryEntry)
            MyBase.New
            Me.entry = entry
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty response: the overload in the client returns nothing for this operation.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="createDictionaryEntryResponse", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class createDictionaryEntryResponse
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Unlike sendTextMessageRequest, this request has no sender or replyTo, takes a virtualChannel
    ''' Integer, and carries its body as bytes rather than text.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="sendBinaryMessage", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class sendBinaryMessageRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public addressees As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public returnReceipt As Boolean
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public priority As Integer
        
        ''' <summary>
        ''' virtualChannel is a value type and always sent, as 0 when unset.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public virtualChannel As Integer
        
        ''' <summary>
        ''' The bytes are written as base64 text, which grows by a third and is padded to a multiple
        ''' of four characters. For example, 300 bytes become 400 characters and 301 bytes become
        ''' 404. A Nothing array is sent as nil.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="base64Binary", IsNullable:=true)>  _
        Public body() As Byte
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The constructor takes the fields in their wire order, 0 to 4, and stores the byte array
        ''' without copying it.
        ''' </summary>
        Public Sub New(ByVal addressees As String, ByVal returnReceipt As Boolean, ByVal priority As Integer, ByVal virtualChannel As Integer, ByVal body As Byte())
            MyBase.New
            Me.addressees = addressees
            Me.returnReceipt = returnReceipt
            Me.priority = priority
            Me.virtualChannel = virtualChannel
            Me.body = body
        End Sub
    End Class
    
    ''' <summary>
    ''' The response holds a single Integer; the client's plain-argument overload returns it
    ''' directly.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="sendBinaryMessageResponse", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class sendBinaryMessageResponse
        
        ''' <summary>
        ''' Being Integer, the return value is never nil; a value of 0 is an ordinary result, not a
        ''' missing one.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public sendBinaryMessageReturn As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal sendBinaryMessageReturn As Integer)
            MyBase.New
            Me.sendBinaryMessageReturn = sendBinaryMessageReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' An entry is removed by its xmlTag alone; no other DictionaryEntry member is sent.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="deleteDictionaryEntry", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class deleteDictionaryEntryRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public xmlTag As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal xmlTag As String)
            MyBase.New
            Me.xmlTag = xmlTag
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty response: a call that returns without an exception is the only success signal.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="deleteDictionaryEntryResponse", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class deleteDictionaryEntryResponse
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Same key as deleteMacroRequest, direction plus number, but the response carries a
    ''' MacroDefinition.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getMacro", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class getMacroRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public direction As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public number As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal direction As String, ByVal number As Integer)
            MyBase.New
            Me.direction = direction
            Me.number = number
        End Sub
    End Class
    
    ''' <summary>
    ''' The returned template arrives as a single element, which may be nil.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getMacroResponse", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class getMacroResponse
        
        ''' <summary>
        ''' A nil getMacroReturn element reads back as Nothing, so callers of getMacro must allow
        ''' for a Nothing result.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public getMacroReturn As MacroDefinition
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal getMacroReturn As MacroDefinition)
            MyBase.New
            Me.getMacroReturn = getMacroReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' Both inGMH and ccName are sent as given. inGMH is an Integer and always present, while
    ''' ccName may be nil.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ccReturnMessage", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class ccReturnMessageRequest
        
        ''' <summary>
        ''' inGMH is also the first member of markMessageSeenRequest, with the same Integer type and
        ''' Order 0.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public inGMH As Integer
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public ccName As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal inGMH As Integer, ByVal ccName As String)
            MyBase.New
            Me.inGMH = inGMH
            Me.ccName = ccName
        End Sub
    End Class
    
    ''' <summary>
    ''' No body members; the operation reports failure only through exceptions.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ccReturnMessageResponse", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class ccReturnMessageResponse
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' An entry is looked up by xmlTag, the same key used to delete it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getDictionaryEntry", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class getDictionaryEntryRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public xmlTag As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal xmlTag As String)
            MyBase.New
            Me.xmlTag = xmlTag
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getDictionaryEntryResponse", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class getDictionaryEntryResponse
        
        ''' <summary>
        ''' A nil element reads back as Nothing, and the getDictionaryEntry overload passes that
        ''' Nothing on to its caller.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public getDictionaryEntryReturn As DictionaryEntry
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal getDictionaryEntryReturn As DictionaryEntry)
            MyBase.New
            Me.getDictionaryEntryReturn = getDictionaryEntryReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' Three members in Order 0 to 2: an Integer that is always sent, and two Strings that may be
    ''' nil.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="markMessageSeen", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class markMessageSeenRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public inGMH As Integer
        
        ''' <summary>
        ''' markAllSeen is a String, not a Boolean. Whatever text is given goes out unchanged, and
        ''' Nothing goes out as nil.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public markAllSeen As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public userOrCvg As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal inGMH As Integer, ByVal markAllSeen As String, ByVal userOrCvg As String)
            MyBase.New
            Me.inGMH = inGMH
            Me.markAllSeen = markAllSeen
            Me.userOrCvg = userOrCvg
        End Sub
    End Class
    
    ''' <summary>
    ''' Unlike most response types here, this one carries a String result instead of being empty.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="markMessageSeenResponse", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class markMessageSeenResponse
        
        ''' <summary>
        ''' The result may come back as nil, in which case the client overload returns Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public markMessageSeenReturn As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal markMessageSeenReturn As String)
            MyBase.New
            Me.markMessageSeenReturn = markMessageSeenReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' Same direction-and-number key as getMacroRequest, but the response carries the extended
    ''' MacroDefinitionEx with its item list.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getMacroEx", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class getMacroExRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public direction As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public number As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal direction As String, ByVal number As Integer)
            MyBase.New
            Me.direction = direction
            Me.number = number
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getMacroExResponse", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class getMacroExResponse
        
        ''' <summary>
        ''' The MacroDefinitionEx arrives with its macroItemList filled from the nested items; any
        ''' of those objects may be Nothing where the service sent nil.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public getMacroExReturn As MacroDefinitionEx
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal getMacroExReturn As MacroDefinitionEx)
            MyBase.New
            Me.getMacroExReturn = getMacroExReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' The position of this class in the file does not matter; it is matched to the operation
    ''' through its wrapper name and namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="sendTextMessageResponse", WrapperNamespace:="http://websvcs.qtracswebws", IsWrapped:=true)>  _
    Public Class sendTextMessageResponse
        
        ''' <summary>
        ''' The Integer result is always present in the message and never nil.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://websvcs.qtracswebws", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public sendTextMessageReturn As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal sendTextMessageReturn As Integer)
            MyBase.New
            Me.sendTextMessageReturn = sendTextMessageReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' Client proxy for the web service. Each operation appears twice. One member takes and returns
    ''' the request and response message objects and implements the service contract. The other is a
    ''' convenience overload that builds the request from plain arguments and returns only the
    ''' result field. ClientBase opens the channel on the first call, and one instance can serve
    ''' several calls until it is closed or faults.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class TMMWebSvcsClient
        Inherits System.ServiceModel.ClientBase(Of belneDor_Scheduler_Service.TMMWebSvcsService.TMMWebSvcs)
        Implements belneDor_Scheduler_Service.TMMWebSvcsService.TMMWebSvcs
        
        ''' <summary>
        ''' With no endpoint name, ClientBase looks up the client endpoint configured for this
        ''' contract in the application configuration. It throws InvalidOperationException if there
        ''' is none, or if there are several and none is chosen.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The name must match a client endpoint entry for this contract in configuration;
        ''' ClientBase throws InvalidOperationException if there is no such entry.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' remoteAddress replaces only the address of the named endpoint; the binding and
        ''' behaviours still come from configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Unlike the String form, an EndpointAddress can carry an identity and address headers
        ''' along with the URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely from code, without reading endpoint configuration.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' No configuration entry is used, so settings such as timeouts and message size limits
            ' come only from the Binding object passed in.
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' EditorBrowsable Advanced lets editor completion lists hide this member, which leaves the
        ''' plain-argument overload as the visible entry point.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function TMMWebSvcsService_TMMWebSvcs_createMacro(ByVal request As belneDor_Scheduler_Service.TMMWebSvcsService.createMacroRequest) As belneDor_Scheduler_Service.TMMWebSvcsService.createMacroResponse Implements belneDor_Scheduler_Service.TMMWebSvcsService.TMMWebSvcs.createMacro
            ' Service and transport failures surface here as exceptions: FaultException for a SOAP
            ' fault, and CommunicationException or TimeoutException for transport problems. Once
            ' the channel has faulted, this client cannot make further calls and has to be aborted
            ' and replaced.
            Return MyBase.Channel.createMacro(request)
        End Function
        
        ''' <summary>
        ''' Returns only after the service has answered. Nothing here catches exceptions, so a fault
        ''' or transport error from the contract call propagates out of this Sub unchanged.
        ''' </summary>
        Public Sub createMacro(ByVal macro As belneDor_Scheduler_Service.TMMWebSvcsService.MacroDefinition)
            Dim inValue As createMacroRequest = New createMacroRequest()
            inValue.macro = macro
            ' The cast makes the call go through the service contract, so it reaches the contract
            ' member whatever name this class gives it; here that is
            ' TMMWebSvcsService_TMMWebSvcs_createMacro. The request therefore goes over the
            ' channel.
            Dim retVal As createMacroResponse = CType(Me,TMMWebSvcs).createMacro(inValue)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function deleteMacro(ByVal request As belneDor_Scheduler_Service.TMMWebSvcsService.deleteMacroRequest) As belneDor_Scheduler_Service.TMMWebSvcsService.deleteMacroResponse Implements belneDor_Scheduler_Service.TMMWebSvcsService.TMMWebSvcs.deleteMacro
            ' Every operation goes through the same MyBase.Channel, so a channel fault raised by
            ' any one operation also affects later calls of all the others.
            Return MyBase.Channel.deleteMacro(request)
        End Function
        
        ''' <summary>
        ''' The template is identified by direction together with number.
        ''' </summary>
        Public Sub deleteMacro(ByVal direction As String, ByVal number As Integer)
            ' The request is created fresh for each call and never reused, so one call's values
            ' cannot leak into the next.
            Dim inValue As deleteMacroRequest = New deleteMacroRequest()
            inValue.direction = direction
            inValue.number = number
            Dim retVal As deleteMacroResponse = CType(Me,TMMWebSvcs).deleteMacro(inValue)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function TMMWebSvcsService_TMMWebSvcs_getMacroList(ByVal request As belneDor_Scheduler_Service.TMMWebSvcsService.getMacroListRequest) As belneDor_Scheduler_Service.TMMWebSvcsService.getMacroListResponse Implements belneDor_Scheduler_Service.TMMWebSvcsService.TMMWebSvcs.getMacroList
            Return MyBase.Channel.getMacroList(request)
        End Function
        
        ''' <summary>
        ''' The result is Nothing when the service sends a nil list and a zero-length array when it
        ''' sends an empty one, so callers must handle both before iterating.
        ''' </summary>
        Public Function getMacroList(ByVal direction As String) As belneDor_Scheduler_Service.TMMWebSvcsService.MacroDefinition()
            Dim inValue As getMacroListRequest = New getMacroListRequest()
            inValue.direction = direction
            ' If the contract call throws, retVal is never assigned and the exception leaves this
            ' function before the return.
            Dim retVal As getMacroListResponse = CType(Me,TMMWebSvcs).getMacroList(inValue)
            ' The array is returned exactly as it was deserialized; it is neither copied nor
            ' checked here.
            Return retVal.getMacroListReturn
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function TMMWebSvcsService_TMMWebSvcs_createDictionaryEntry(ByVal request As belneDor_Scheduler_Service.TMMWebSvcsService.createDictionaryEntryRequest) As belneDor_Scheduler_Service.TMMWebSvcsService.createDictionaryEntryResponse Implements belneDor_Scheduler_Service.TMMWebSvcsService.TMMWebSvcs.createDictionaryEntry
            Return MyBase.Channel.createDictionaryEntry(request)
        End Function
        
        ''' <summary>
        ''' The entry object is sent as is; nothing checks that its xmlTag is set.
        ''' </summary>
        Public Sub createDictionaryEntry(ByVal entry As belneDor_Scheduler_Service.TMMWebSvcsService.DictionaryEntry)
            Dim inValue As createDictionaryEntryRequest = New createDictionaryEntryRequest()
            inValue.entry = entry
            Dim retVal As createDictionaryEntryResponse = CType(Me,TMMWebSvcs).createDictionaryEntry(inValue)
        End Sub
        
        ''' <summary>
        ''' This overload and the one below share the name sendBinaryMessage. VB tells them apart by
        ''' their parameter lists: one request object, or five separate values.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function sendBinaryMessage(ByVal request As belneDor_Scheduler_Service.TMMWebSvcsService.sendBinaryMessageRequest) As belneDor_Scheduler_Service.TMMWebSvcsService.sendBinaryMessageResponse Implements belneDor_Scheduler_Service.TMMWebSvcsService.TMMWebSvcs.sendBinaryMessage
            Return MyBase.Channel.sendBinaryMessage(request)
        End Function
        
        ''' <summary>
        ''' The byte array is placed in the request by reference. Changing its contents before the
        ''' call has serialized it would change what is sent.
        ''' </summary>
        Public Function sendBinaryMessage(ByVal addressees As String, ByVal returnReceipt As Boolean, ByVal priority As Integer, ByVal virtualChannel As Integer, ByVal body() As Byte) As Integer
            Dim inValue As sendBinaryMessageRequest = New sendBinaryMessageRequest()
            inValue.addressees = addressees
            inValue.returnReceipt = returnReceipt
            inValue.priority = priority
            inValue.virtualChannel = virtualChannel
            inValue.body = body
            ' The Integer result is the sendBinaryMessageReturn field of the response, returned
            ' unchanged.
            Dim retVal As sendBinaryMessageResponse = CType(Me,TMMWebSvcs).sendBinaryMessage(inValue)
            Return retVal.sendBinaryMessageReturn
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function TMMWebSvcsService_TMMWebSvcs_deleteDictionaryEntry(ByVal request As belneDor_Scheduler_Service.TMMWebSvcsService.deleteDictionaryEntryRequest) As belneDor_Scheduler_Service.TMMWebSvcsService.deleteDictionaryEntryResponse Implements belneDor_Scheduler_Service.TMMWebSvcsService.TMMWebSvcs.deleteDictionaryEntry
            Return MyBase.Channel.deleteDictionaryEntry(request)
        End Function
        
        ''' <summary>
        ''' Only the tag is sent; the removed entry is not returned.
        ''' </summary>
        Public Sub deleteDictionaryEntry(ByVal xmlTag As String)
            Dim inValue As deleteDictionaryEntryRequest = New deleteDictionaryEntryRequest()
            inValue.xmlTag = xmlTag
            Dim retVal As deleteDictionaryEntryResponse = CType(Me,TMMWebSvcs).deleteDictionaryEntry(inValue)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getMacro(ByVal request As belneDor_Scheduler_Service.TMMWebSvcsService.getMacroRequest) As belneDor_Scheduler_Service.TMMWebSvcsService.getMacroResponse Implements belneDor_Scheduler_Service.TMMWebSvcsService.TMMWebSvcs.getMacro
            ' The response object is returned as is, so its getMacroReturn may be Nothing.
            Return MyBase.Channel.getMacro(request)
        End Function
        
        ''' <summary>
        ''' Returns Nothing when the service sends a nil template element. Any service error comes
        ''' back as an exception instead.
        ''' </summary>
        Public Function getMacro(ByVal direction As String, ByVal number As Integer) As belneDor_Scheduler_Service.TMMWebSvcsService.MacroDefinition
            Dim inValue As getMacroRequest = New getMacroRequest()
            inValue.direction = direction
            inValue.number = number
            Dim retVal As getMacroResponse = CType(Me,TMMWebSvcs).getMacro(inValue)
            ' The template object returned is the one the serializer built from the response.
            Return retVal.getMacroReturn
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ccReturnMessage(ByVal request As belneDor_Scheduler_Service.TMMWebSvcsService.ccReturnMessageRequest) As belneDor_Scheduler_Service.TMMWebSvcsService.ccReturnMessageResponse Implements belneDor_Scheduler_Service.TMMWebSvcsService.TMMWebSvcs.ccReturnMessage
            ' The contract member passes the request straight to the channel without changes.
            Return MyBase.Channel.ccReturnMessage(request)
        End Function
        
        ''' <summary>
        ''' The response is empty, so this Sub has nothing to return; success means only that no
        ''' exception was thrown.
        ''' </summary>
        Public Sub ccReturnMessage(ByVal inGMH As Integer, ByVal ccName As String)
            Dim inValue As ccReturnMessageRequest = New ccReturnMessageRequest()
            inValue.inGMH = inGMH
            inValue.ccName = ccName
            Dim retVal As ccReturnMessageResponse = CType(Me,TMMWebSvcs).ccReturnMessage(inValue)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function TMMWebSvcsService_TMMWebSvcs_getDictionaryEntry(ByVal request As belneDor_Scheduler_Service.TMMWebSvcsService.getDictionaryEntryRequest) As belneDor_Scheduler_Service.TMMWebSvcsService.getDictionaryEntryResponse Implements belneDor_Scheduler_Service.TMMWebSvcsService.TMMWebSvcs.getDictionaryEntry
            Return MyBase.Channel.getDictionaryEntry(request)
        End Function
        
        ''' <summary>
        ''' Returns Nothing when the service sends a nil entry element, so callers should check the
        ''' result before using it.
        ''' </summary>
        Public Function getDictionaryEntry(ByVal xmlTag As String) As belneDor_Scheduler_Service.TMMWebSvcsService.DictionaryEntry
            Dim inValue As getDictionaryEntryRequest = New getDictionaryEntryRequest()
            inValue.xmlTag = xmlTag
            Dim retVal As getDictionaryEntryResponse = CType(Me,TMMWebSvcs).getDictionaryEntry(inValue)
            Return retVal.getDictionaryEntryReturn
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function markMessageSeen(ByVal request As belneDor_Scheduler_Service.TMMWebSvcsService.markMessageSeenRequest) As belneDor_Scheduler_Service.TMMWebSvcsService.markMessageSeenResponse Implements belneDor_Scheduler_Service.TMMWebSvcsService.TMMWebSvcs.markMessageSeen
            ' The request goes to the channel exactly as built by the caller.
            Return MyBase.Channel.markMessageSeen(request)
        End Function
        
        ''' <summary>
        ''' markAllSeen and userOrCvg are passed to the service as given, with no checks here. The
        ''' result string is returned as it comes back in the response.
        ''' </summary>
        Public Function markMessageSeen(ByVal inGMH As Integer, ByVal markAllSeen As String, ByVal userOrCvg As String) As String
            ' The Integer inGMH is always sent, while the two Strings may be nil.
            Dim inValue As markMessageSeenRequest = New markMessageSeenRequest()
            inValue.inGMH = inGMH
            inValue.markAllSeen = markAllSeen
            inValue.userOrCvg = userOrCvg
            Dim retVal As markMessageSeenResponse = CType(Me,TMMWebSvcs).markMessageSeen(inValue)
            ' The result string is passed through exactly as deserialized, with no conversion.
            Return retVal.markMessageSeenReturn
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getMacroEx(ByVal request As belneDor_Scheduler_Service.TMMWebSvcsService.getMacroExRequest) As belneDor_Scheduler_Service.TMMWebSvcsService.getMacroExResponse Implements belneDor_Scheduler_Service.TMMWebSvcsService.TMMWebSvcs.getMacroEx
            ' The extended response is returned whole; its getMacroExReturn may be Nothing.
            Return MyBase.Channel.getMacroEx(request)
        End Function
        
        ''' <summary>
        ''' Unlike getMacro, this returns MacroDefinitionEx, whose macroItemList holds each field's
        ''' position, length and dictionary details.
        ''' </summary>
        Public Function getMacroEx(ByVal direction As String, ByVal number As Integer) As belneDor_Scheduler_Service.TMMWebSvcsService.MacroDefinitionEx
            ' Uses the same direction-and-number key as getMacro, but asks for the extended
            ' template.
            Dim inValue As getMacroExRequest = New getMacroExRequest()
            inValue.direction = direction
            inValue.number = number
            Dim retVal As getMacroExResponse = CType(Me,TMMWebSvcs).getMacroEx(inValue)
            ' Returns the MacroDefinitionEx built from the response, or Nothing if the service
            ' sent a nil element.
            Return retVal.getMacroExReturn
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function sendTextMessage(ByVal request As belneDor_Scheduler_Service.TMMWebSvcsService.sendTextMessageRequest) As belneDor_Scheduler_Service.TMMWebSvcsService.sendTextMessageResponse Implements belneDor_Scheduler_Service.TMMWebSvcsService.TMMWebSvcs.sendTextMessage
            ' The full request and response objects pass through unchanged, for callers that build
            ' the message themselves.
            Return MyBase.Channel.sendTextMessage(request)
        End Function
        
        ''' <summary>
        ''' Arguments are copied into the request in wire Order 0 to 6. Sender, addressees, replyTo
        ''' and body are all String, so a call that swaps two of them still compiles but sends a
        ''' different message.
        ''' </summary>
        Public Function sendTextMessage(ByVal sender As String, ByVal addressees As String, ByVal replyTo As String, ByVal returnReceipt As Boolean, ByVal priority As Integer, ByVal macro As Integer, ByVal body As String) As Integer
            Dim inValue As sendTextMessageRequest = New sendTextMessageRequest()
            inValue.sender = sender
            inValue.addressees = addressees
            inValue.replyTo = replyTo
            inValue.returnReceipt = returnReceipt
            inValue.priority = priority
            inValue.macro = macro
            inValue.body = body
            ' The Integer result is the sendTextMessageReturn field of the response, returned
            ' unchanged.
            Dim retVal As sendTextMessageResponse = CType(Me,TMMWebSvcs).sendTextMessage(inValue)
            Return retVal.sendTextMessageReturn
        End Function
    End Class
End Namespace
