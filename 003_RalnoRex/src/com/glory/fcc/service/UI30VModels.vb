' Defines the XML message shapes for a set of request and response exchanges, with each class
' mapped by XmlSerializer onto one schema type in a single shared namespace. Every request class
' carries Id, SeqNo and SessionID. Every response class carries Id, SeqNo, User, CustomId and a
' result attribute. Some classes add payload types such as CashType, CurrencyType, a date and time
' pair, or an option holder with a single type attribute. No class holds logic: each property only
' reads or writes its backing field, so any value checks belong to the code that builds or reads
' these messages.
Namespace com.glory.fcc.service
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class EndReplenishmentFromCassetteResponseType
    
    ''' <summary>
    ''' Response with the four common header strings, a repeated ResultDetail list, one Cash element
    ''' and the result attribute. The header properties carry no XML attribute, so XmlSerializer
    ''' writes each one as an element named exactly after the property, in the type's namespace.
    ''' Renaming one of those properties therefore changes the element name on the wire. The class
    ''' relies on its implicit parameterless constructor, which XmlSerializer needs to create
    ''' instances while reading.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    Private customIdField As String
    
    ''' <summary>
    ''' Holds either Nothing or an array of any length. When it is Nothing, no ResultDetail element
    ''' is written at all, so a reader cannot tell "not sent" from "sent empty" through this field
    ''' alone.
    ''' </summary>
    Private resultDetailField() As ResultDetailType
    
    Private cashField As CashType
    
    Private resultField As String
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            ' Stores whatever string is passed, including Nothing. An Id left as Nothing is simply
            ' left out of the serialized message rather than written as an empty element.
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    Public Property CustomId() As String
        Get
            Return Me.customIdField
        End Get
        Set
            Me.customIdField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The explicit name "ResultDetail" with no wrapping array attribute flattens the array. Each
    ''' item becomes its own ResultDetail sibling element directly under the response, with no
    ''' container element. For example, an array of three items yields three consecutive
    ''' ResultDetail elements. Because the name is given here, renaming the property would not
    ''' change the XML. Form Unqualified means these elements carry no namespace, unlike the header
    ''' elements above.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ResultDetail", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property ResultDetail() As ResultDetailType()
        Get
            Return Me.resultDetailField
        End Get
        Set
            ' Keeps the caller's array reference, not a copy, so later changes to that array are
            ' visible through this property.
            Me.resultDetailField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Maps to a single unqualified Cash element named after the property, because no explicit name
    ''' is given. A Nothing value omits the element. Contrast this with the cancel response further
    ''' down, where Cash is an array.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Cash() As CashType
        Get
            Return Me.cashField
        End Get
        Set
            Me.cashField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Maps to an XML attribute, not an element. Form Qualified makes XmlSerializer write it with a
    ''' namespace prefix, and DataType "integer" marks it as xs:integer in the schema mapping. The
    ''' backing field is still a String, so the text is kept exactly as set and nothing in this
    ''' class parses or range-checks it.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set
            ' No validation happens here: any string, including non-numeric text, is accepted and
            ' stored as is.
            Me.resultField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class EndReplenishmentFromCassetteRequestType
    
    ''' <summary>
    ''' Request with only the common header. Id, SeqNo and SessionID are all plain qualified
    ''' elements named after their properties. The shape is identical to the other header-only
    ''' requests, but as a separate class it maps to its own schema type name.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    ''' <summary>
    ''' Has no XML attribute, so the element name is "SessionID" with that exact casing, since
    ''' XmlSerializer takes the member name as written.
    ''' </summary>
    Private sessionIDField As String
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class StartReplenishmentFromCassetteResponseType
    
    ''' <summary>
    ''' Same header and result attribute as the end-cassette response, but with no ResultDetail or
    ''' Cash payload. Code that handles both must not expect those members here.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    Private customIdField As String
    
    ''' <summary>
    ''' Like every result field in this file, it holds the attribute's text unparsed, so comparisons
    ''' against it are string comparisons unless the caller converts it first.
    ''' </summary>
    Private resultField As String
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    Public Property CustomId() As String
        Get
            Return Me.customIdField
        End Get
        Set
            Me.customIdField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class RefillOptionType
    
    ''' <summary>
    ''' Holds only a type attribute and has no child elements. It is the payload of the Option
    ''' element in the start-cassette request below. A populated instance serializes to an empty
    ''' Option element whose single prefixed attribute is type.
    ''' </summary>
    Private typeField As String
    
    ''' <summary>
    ''' The lowercase property name becomes the lowercase attribute name "type", because the
    ''' attribute is given no explicit name.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property type() As String
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class StartReplenishmentFromCassetteRequestType
    
    ''' <summary>
    ''' Request that adds an optional Option element after the common header. With the default
    ''' element ordering, the Option element follows the header elements in the order the properties
    ''' are declared.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    ''' <summary>
    ''' When left as Nothing, no Option element is emitted, so the request then looks the same as a
    ''' header-only request apart from its schema type.
    ''' </summary>
    Private optionField As RefillOptionType
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The brackets around Option are needed because Option is a reserved word in Visual Basic. The
    ''' XML element name is still plain "Option", taken from the property name.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property [Option]() As RefillOptionType
        Get
            Return Me.optionField
        End Get
        Set
            Me.optionField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class ReplenishmentFromEntranceCancelResponseType
    
    ''' <summary>
    ''' The widest response in this file. Beyond the common header it carries a ManualDeposit
    ''' string, a wrapped DepositCurrency list and a flattened, repeatable Cash list. The
    ''' end-entrance response below has the same members, except that its Cash is a single element
    ''' rather than an array.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    Private customIdField As String
    
    ''' <summary>
    ''' Has no XML attribute, so it is written as a qualified ManualDeposit text element. Its
    ''' content is an arbitrary string with no declared data type.
    ''' </summary>
    Private manualDepositField As String
    
    Private depositCurrencyField() As CurrencyType
    
    ''' <summary>
    ''' An array here, unlike the single CashType field in the other responses. Code that moves data
    ''' between this response and the end-entrance response must handle one Cash versus many.
    ''' </summary>
    Private cashField() As CashType
    
    Private resultField As String
    
    Public Property Id() As String
        Get
            ' Read directly from the backing field. Nothing is computed or defaulted, so an unset
            ' Id reads back as Nothing.
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    Public Property CustomId() As String
        Get
            Return Me.customIdField
        End Get
        Set
            Me.customIdField = value
        End Set
    End Property
    
    Public Property ManualDeposit() As String
        Get
            Return Me.manualDepositField
        End Get
        Set
            Me.manualDepositField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlArray plus XmlArrayItem produces a wrapper element named DepositCurrency that holds one
    ''' Currency child per array entry. For example, two entries give a DepositCurrency element
    ''' containing two Currency elements. IsNullable false means a Nothing entry is not written as
    ''' an xsi:nil element. Both the wrapper and the items are unqualified.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
     System.Xml.Serialization.XmlArrayItemAttribute("Currency", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
    Public Property DepositCurrency() As CurrencyType()
        Get
            ' Returns the same array instance that was last set, so editing its entries changes
            ' what a later serialization writes.
            Return Me.depositCurrencyField
        End Get
        Set
            Me.depositCurrencyField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Unlike DepositCurrency, this list has no wrapper. Each CashType becomes a separate Cash
    ''' element directly under the response, so two entries give two sibling Cash elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Cash", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Cash() As CashType()
        Get
            Return Me.cashField
        End Get
        Set
            Me.cashField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class CurrencyType
    
    ''' <summary>
    ''' Item type for the DepositCurrency lists. It has no child elements, only four qualified
    ''' attributes. An entry with fv "100" and piece "3" serializes to a Currency element carrying
    ''' prefixed fv="100" and piece="3" attributes, plus type and cc when those are set. An
    ''' attribute whose property is Nothing is left out.
    ''' </summary>
    Private typeField As String
    
    Private ccField As String
    
    Private fvField As String
    
    Private pieceField As String
    
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property type() As String
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Unlike the other three attributes here, this one has no DataType, so it maps to an ordinary
    ''' string attribute with no integer typing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property cc() As String
        Get
            Return Me.ccField
        End Get
        Set
            Me.ccField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Marked xs:integer, but stored as a String. A value such as "0100" is kept verbatim and not
    ''' normalized.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property fv() As String
        Get
            Return Me.fvField
        End Get
        Set
            Me.fvField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The same integer-typed string mapping as fv, and nothing in this class ties piece to any
    ''' other member.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property piece() As String
        Get
            Return Me.pieceField
        End Get
        Set
            ' Accepts any string, so a negative or non-numeric count is not rejected at this
            ' point.
            Me.pieceField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class ReplenishmentFromEntranceCancelRequestType
    
    ''' <summary>
    ''' Same three header members as the other requests. The separate class matters only because
    ''' XmlSerializer maps it to a distinct schema type in the shared namespace.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            ' Plain assignment with no side effects, so properties can be set in any order before
            ' serialization.
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class EndReplenishmentFromEntranceResponseType
    
    ''' <summary>
    ''' Response with the same members as the cancel response above, except that Cash is a single
    ''' element. Both use the same wrapped DepositCurrency mapping, so Currency items are read and
    ''' written identically in the two messages.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    Private customIdField As String
    
    ''' <summary>
    ''' Written as a qualified element named ManualDeposit. When the field is Nothing, the element
    ''' is absent.
    ''' </summary>
    Private manualDepositField As String
    
    Private depositCurrencyField() As CurrencyType
    
    Private cashField As CashType
    
    Private resultField As String
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    Public Property CustomId() As String
        Get
            Return Me.customIdField
        End Get
        Set
            Me.customIdField = value
        End Set
    End Property
    
    Public Property ManualDeposit() As String
        Get
            Return Me.manualDepositField
        End Get
        Set
            Me.manualDepositField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Identical mapping to the cancel response's DepositCurrency: a DepositCurrency wrapper with
    ''' unqualified Currency children, where Nothing entries are not written as nil elements.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
     System.Xml.Serialization.XmlArrayItemAttribute("Currency", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
    Public Property DepositCurrency() As CurrencyType()
        Get
            Return Me.depositCurrencyField
        End Get
        Set
            Me.depositCurrencyField = value
        End Set
    End Property
    
    ''' <summary>
    ''' A single unqualified Cash element named after the property. A value taken from the cancel
    ''' response's Cash array cannot be assigned here directly; one entry has to be chosen.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Cash() As CashType
        Get
            Return Me.cashField
        End Get
        Set
            Me.cashField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Qualified integer-typed attribute stored as text, matching the result mapping used by every
    ''' response in this file.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class EndReplenishmentFromEntranceRequestType
    
    ''' <summary>
    ''' Header-only request with the same shape as the start-entrance and cancel requests. They
    ''' differ only in their schema type names.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class StartReplenishmentFromEntranceResponseType
    
    ''' <summary>
    ''' Response with no payload beyond the common header and result. This matches the other
    ''' header-only responses member for member.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    Private customIdField As String
    
    Private resultField As String
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    Public Property CustomId() As String
        Get
            Return Me.customIdField
        End Get
        Set
            Me.customIdField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class StartReplenishmentFromEntranceRequestType
    
    ''' <summary>
    ''' Unlike the start-cassette request, this one has no Option member, so an option cannot be
    ''' sent with it through this class.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class AdjustTimeResponseType
    
    ''' <summary>
    ''' Header-only response to the time adjustment request below. It carries nothing about the time
    ''' that was set, only the result attribute.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    Private customIdField As String
    
    Private resultField As String
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    Public Property CustomId() As String
        Get
            Return Me.customIdField
        End Get
        Set
            Me.customIdField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class AdjustTimeTimeType
    
    ''' <summary>
    ''' Holds hour, minute and second as three qualified attributes and has no child elements. Each
    ''' is a String marked xs:integer. With hour "9", minute "5" and second "0", the Time element
    ''' carries exactly those strings; nothing pads them to two digits or checks them against 0 to
    ''' 23 or 0 to 59.
    ''' </summary>
    Private hourField As String
    
    Private minuteField As String
    
    Private secondField As String
    
    ''' <summary>
    ''' The lowercase property name sets the attribute name "hour". Renaming the property would
    ''' rename the attribute on the wire.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property hour() As String
        Get
            Return Me.hourField
        End Get
        Set
            Me.hourField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property minute() As String
        Get
            Return Me.minuteField
        End Get
        Set
            Me.minuteField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Stored unparsed, so a value such as "60" passes through unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property second() As String
        Get
            Return Me.secondField
        End Get
        Set
            Me.secondField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class AdjustTimeDateType
    
    ''' <summary>
    ''' Holds month, day and year as qualified integer-typed attributes in that declaration order.
    ''' XML attribute order carries no meaning, so readers must look them up by name. No check ties
    ''' day to month or year, so impossible combinations pass through unchanged.
    ''' </summary>
    Private monthField As String
    
    Private dayField As String
    
    Private yearField As String
    
    ''' <summary>
    ''' As with the time parts, the attribute name comes from the lowercase property name, and the
    ''' value stays text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property month() As String
        Get
            Return Me.monthField
        End Get
        Set
            Me.monthField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property day() As String
        Get
            Return Me.dayField
        End Get
        Set
            Me.dayField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property year() As String
        Get
            Return Me.yearField
        End Get
        Set
            Me.yearField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class AdjustTimeRequestType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    ''' <summary>
    ''' The date and time parts are independent. Either can be Nothing, and its element is then
    ''' omitted while the other is still written.
    ''' </summary>
    Private dateField As AdjustTimeDateType
    
    Private timeField As AdjustTimeTimeType
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The brackets are required because Date is a Visual Basic keyword. The element is still named
    ''' "Date" and, being unqualified, it carries no namespace, unlike the header elements before
    ''' it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property [Date]() As AdjustTimeDateType
        Get
            Return Me.dateField
        End Get
        Set
            Me.dateField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Time needs no brackets. As an unqualified element it follows Date in declaration order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Time() As AdjustTimeTimeType
        Get
            Return Me.timeField
        End Get
        Set
            Me.timeField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class PowerControlOptionType2
    
    ''' <summary>
    ''' Has the same single type attribute as PowerControlOptionType, but it is a separate class
    ''' used only by the power-control response. Changing one of the two does not change the other's
    ''' XML.
    ''' </summary>
    Private typeField As String
    
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property type() As String
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class PowerControlResponseType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    Private customIdField As String
    
    ''' <summary>
    ''' Lets the response carry an Option element of its own. When it is Nothing, the response has
    ''' only the header and result.
    ''' </summary>
    Private optionField As PowerControlOptionType2
    
    Private resultField As String
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    Public Property CustomId() As String
        Get
            Return Me.customIdField
        End Get
        Set
            Me.customIdField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The brackets escape the Option keyword. The element is named Option and typed with the
    ''' response-side option class.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property [Option]() As PowerControlOptionType2
        Get
            Return Me.optionField
        End Get
        Set
            Me.optionField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class PowerControlOptionType
    
    ''' <summary>
    ''' The request-side option holder for power control, with the same shape and mapping as the
    ''' other option classes in this file: one qualified, integer-typed type attribute.
    ''' </summary>
    Private typeField As String
    
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property type() As String
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class PowerControlRequestType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    ''' <summary>
    ''' When left as Nothing, the request is written with no Option element.
    ''' </summary>
    Private optionField As PowerControlOptionType
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The element name is Option, taken from the bracketed property name. It is unqualified, like
    ''' every other payload element here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property [Option]() As PowerControlOptionType
        Get
            Return Me.optionField
        End Get
        Set
            Me.optionField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class DisableDenomResponseType
    
    ''' <summary>
    ''' Header-only response paired by name with the disable request below. It is identical in shape
    ''' to the enable response.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    Private customIdField As String
    
    Private resultField As String
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    Public Property CustomId() As String
        Get
            Return Me.customIdField
        End Get
        Set
            Me.customIdField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class DisableDenomRequestType
    
    ''' <summary>
    ''' Request that carries one Cash element after the header. It has exactly the same members and
    ''' mapping as the enable request; only the schema type name differs.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    ''' <summary>
    ''' A single CashType, not an array, so one request carries at most one Cash element.
    ''' </summary>
    Private cashField As CashType
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Unqualified element named after the property. When it is Nothing, no Cash element is
    ''' written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Cash() As CashType
        Get
            Return Me.cashField
        End Get
        Set
            Me.cashField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class EnableDenomResponseType
    
    ''' <summary>
    ''' Header-only response for the enable request. Its result attribute follows the same
    ''' text-stored integer mapping as the others.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    Private customIdField As String
    
    Private resultField As String
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    Public Property CustomId() As String
        Get
            Return Me.customIdField
        End Get
        Set
            Me.customIdField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class EnableDenomRequestType
    
    ''' <summary>
    ''' The same shape as the disable request: the header plus one optional Cash element. A Cash
    ''' value built for one of the two can be assigned to the other unchanged.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    ''' <summary>
    ''' Assigned by reference, so sharing one CashType between several requests means later edits to
    ''' it affect all of them.
    ''' </summary>
    Private cashField As CashType
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Cash() As CashType
        Get
            Return Me.cashField
        End Get
        Set
            Me.cashField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class ReturnCashResponseType
    
    ''' <summary>
    ''' Header-only response for the return-cash request, with no cash payload of its own.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    Private customIdField As String
    
    Private resultField As String
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    Public Property CustomId() As String
        Get
            Return Me.customIdField
        End Get
        Set
            Me.customIdField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class ReturnCashOptionType
    
    ''' <summary>
    ''' Option holder for the return-cash request, serialized as a single qualified, integer-typed
    ''' type attribute on the Option element.
    ''' </summary>
    Private typeField As String
    
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property type() As String
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property
End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
Partial Public Class ReturnCashRequestType
    
    ''' <summary>
    ''' Request that adds an optional Option element after the common header, using the return-cash
    ''' option type.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    ''' <summary>
    ''' When it is Nothing, the Option element is left out and the request carries only Id, SeqNo
    ''' and SessionID.
    ''' </summary>
    Private optionField As ReturnCashOptionType
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The brackets escape the Option keyword. The element name stays Option and it is written
    ''' without a namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property [Option]() As ReturnCashOptionType
        Get
            Return Me.optionField
        End Get
        Set
            Me.optionField = value
        End Set
    End Property
End Class
End Namespace
