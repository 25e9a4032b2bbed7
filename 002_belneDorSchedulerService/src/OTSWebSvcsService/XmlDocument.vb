' Two serializable data types carried by the web service: a fault detail with one message string,
' and a transaction block pairing a count with a byte array sent as base64 text. Each property
' setter stores the value in its backing field and then raises PropertyChanged with the property's
' own name, so bound listeners see every assignment, even one that repeats the current value. The
' Order settings fix element order, and the unqualified form writes each element without a
' namespace prefix.
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace OTSWebSvcsService
    ''' <summary>
    ''' XML serialization type for the service's fault detail. Its message element is unqualified
    ''' within the given namespace. Mono's WCF reads fault details with the data contract
    ''' serializer only, so the data contract names the same element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1064.2"),
    System.Runtime.Serialization.DataContractAttribute(Name:="WSException", [Namespace]:="http://exception.sharedws"),
    System.SerializableAttribute(),
    System.Diagnostics.DebuggerStepThroughAttribute(),
    System.ComponentModel.DesignerCategoryAttribute("code"),
    System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://exception.sharedws")> _
Public Class WSException
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Stays Nothing until set; IsNullable on the property makes a Nothing message serialize as
        ''' a nil element rather than being left out.
        ''' </summary>
        Private messageField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)> _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set(ByVal value As String)
                Me.messageField = value
                ' Raised after the field is assigned, so a handler that reads the property sees
                ' the new value.
                Me.RaisePropertyChanged("message")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copying the delegate to a local before the test keeps a handler removed on another
            ' thread between the test and the call from causing a null reference.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class


    ''' <summary>
    ''' Nothing in this class ties count to the length of transactions; both are set independently
    ''' by the caller or the serializer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1064.2"),
    System.SerializableAttribute(),
    System.Diagnostics.DebuggerStepThroughAttribute(),
    System.ComponentModel.DesignerCategoryAttribute("code"),
    System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://datatype.otswebws")> _
Public Class TransactionBlock
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' An Integer, so it defaults to 0 and its element is always written.
        ''' </summary>
        Private countField As Integer

        ''' <summary>
        ''' Serialized as base64 text, for example 3 bytes become 4 characters; a Nothing array is
        ''' left out of the XML.
        ''' </summary>
        Private transactionsField() As Byte

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)> _
        Public Property count() As Integer
            Get
                Return Me.countField
            End Get
            Set(ByVal value As Integer)
                Me.countField = value
                Me.RaisePropertyChanged("count")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="base64Binary", Order:=1)> _
        Public Property transactions() As Byte()
            Get
                Return Me.transactionsField
            End Get
            Set(ByVal value() As Byte)
                ' Stores the caller's array reference, so later edits to that array's contents
                ' show through without raising PropertyChanged.
                Me.transactionsField = value
                Me.RaisePropertyChanged("transactions")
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

End Namespace
