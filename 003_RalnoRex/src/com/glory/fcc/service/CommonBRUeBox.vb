' Declares the message objects that XmlSerializer writes to and reads from XML for one device
' protocol, with every class bound by XmlType to the same schema namespace. Each operation has a
' request type carrying Id and SeqNo, and each response type carries those with User, CustomId and
' an integer result attribute. OpenRequestType alone carries a password and OpenResponseType alone
' returns a SessionID, which every other request type has a field for. Amount and currency detail
' types are shared between responses, and nested objects become child elements, with any member
' left as Nothing skipped.
Imports System.Xml.Serialization
Imports System.Xml.Schema

Namespace com.glory.fcc.service

    ''' <summary>
    ''' Id, SeqNo, SessionID and Amount have no XML attribute, so they are written as elements in
    ''' the type's namespace, while Option, Cash and ForeignCurrency are marked unqualified and go
    ''' out with no namespace. Amount is text, so the caller formats it, and each nested member is
    ''' left out of the XML when Nothing.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class ChangeRequestType
        Private idField As String
        Private seqNoField As String
        Private sessionIDField As String
        Private amountField As String
        Private optionField As CashinOptionType
        Private cashField As CashType
        Private foreignCurrencyField As ForeignCurrencyRequestType

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property

        Public Property Amount() As String
            Get
                Return Me.amountField
            End Get
            Set(ByVal value As String)
                Me.amountField = value
            End Set
        End Property

        ''' <summary>
        ''' The brackets are needed only because Option is a Visual Basic keyword; the element is
        ''' still written as Option.
        ''' </summary>
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property [Option]() As CashinOptionType
            Get
                Return Me.optionField
            End Get
            Set(ByVal value As CashinOptionType)
                Me.optionField = value
            End Set
        End Property

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property Cash() As CashType
            Get
                Return Me.cashField
            End Get
            Set(ByVal value As CashType)
                Me.cashField = value
            End Set
        End Property

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property ForeignCurrency() As ForeignCurrencyRequestType
            Get
                Return Me.foreignCurrencyField
            End Get
            Set(ByVal value As ForeignCurrencyRequestType)
                Me.foreignCurrencyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' When filled by deserialization, any element missing from the XML leaves its property
    ''' Nothing, so callers must check Cash, DepositCurrency, Status and the detail objects before
    ''' use. Amount, RoundedAmount and ManualDeposit stay as text and must be parsed before any
    ''' arithmetic.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class ChangeResponseType
        Private idField As String
        Private seqNoField As String
        Private userField As String
        Private customIdField As String
        Private amountField As String
        Private roundedAmountField As String
        Private manualDepositField As String
        Private manualDepositDetailsField As DepositDetailsType
        Private depositCurrencyField() As CurrencyType
        Private statusField As StatusType
        Private cashField() As CashType
        Private cashInAmountDetailsField As DepositDetailsType
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        Public Property CustomId() As String
            Get
                Return Me.customIdField
            End Get
            Set(ByVal value As String)
                Me.customIdField = value
            End Set
        End Property

        Public Property Amount() As String
            Get
                Return Me.amountField
            End Get
            Set(ByVal value As String)
                Me.amountField = value
            End Set
        End Property

        Public Property RoundedAmount() As String
            Get
                Return Me.roundedAmountField
            End Get
            Set(ByVal value As String)
                Me.roundedAmountField = value
            End Set
        End Property

        Public Property ManualDeposit() As String
            Get
                Return Me.manualDepositField
            End Get
            Set(ByVal value As String)
                Me.manualDepositField = value
            End Set
        End Property

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property ManualDepositDetails() As DepositDetailsType
            Get
                Return Me.manualDepositDetailsField
            End Get
            Set(ByVal value As DepositDetailsType)
                Me.manualDepositDetailsField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlArray with XmlArrayItem gives a wrapper DepositCurrency element holding one Currency
        ''' child per entry, and IsNullable False leaves Nothing entries out instead of writing nil
        ''' elements. For example, two entries serialize as one DepositCurrency element containing
        ''' two Currency elements.
        ''' </summary>
        <XmlArrayAttribute(Form:=XmlSchemaForm.Unqualified), _
        XmlArrayItemAttribute("Currency", Form:=XmlSchemaForm.Unqualified, IsNullable:=False)> _
        Public Property DepositCurrency() As CurrencyType()
            Get
                Return Me.depositCurrencyField
            End Get
            Set(ByVal value As CurrencyType())
                Me.depositCurrencyField = value
            End Set
        End Property

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property Status() As StatusType
            Get
                Return Me.statusField
            End Get
            Set(ByVal value As StatusType)
                Me.statusField = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike DepositCurrency, this array has no wrapper: XmlElement on an array makes each
        ''' entry a sibling Cash element directly under the response, so three entries give three
        ''' Cash elements in a row, and reading gathers them back into one array.
        ''' </summary>
        <XmlElementAttribute("Cash", Form:=XmlSchemaForm.Unqualified)> _
        Public Property Cash() As CashType()
            Get
                Return Me.cashField
            End Get
            Set(ByVal value As CashType())
                Me.cashField = value
            End Set
        End Property

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property CashInAmountDetails() As DepositDetailsType
            Get
                Return Me.cashInAmountDetailsField
            End Get
            Set(ByVal value As DepositDetailsType)
                Me.cashInAmountDetailsField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a namespace-qualified attribute on the response element itself rather than as
        ''' a child. DataType integer declares it xs:integer in the schema while the value is kept
        ''' as a String, so callers compare it as text or parse it first.
        ''' </summary>
        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Identified only by Id, SeqNo and SessionID, all written as namespace-qualified elements and
    ''' each omitted when Nothing.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class CloseRequestType
        Private idField As String
        Private seqNoField As String
        Private sessionIDField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries no amounts, so the result attribute, User and CustomId are all a caller can read
    ''' from it.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class CloseResponseType
        Private idField As String
        Private seqNoField As String
        Private userField As String
        Private customIdField As String
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        Public Property CustomId() As String
            Get
                Return Me.customIdField
            End Get
            Set(ByVal value As String)
                Me.customIdField = value
            End Set
        End Property

        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' UserPwd is serialized as ordinary element text, like the other string members, and the
    ''' member order sets the order of the elements in the written XML.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class OpenRequestType
        Private idField As String
        Private seqNoField As String
        Private userField As String
        Private userPwdField As String
        Private deviceNameField As String
        Private customIdField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        Public Property UserPwd() As String
            Get
                Return Me.userPwdField
            End Get
            Set(ByVal value As String)
                Me.userPwdField = value
            End Set
        End Property

        Public Property DeviceName() As String
            Get
                Return Me.deviceNameField
            End Get
            Set(ByVal value As String)
                Me.deviceNameField = value
            End Set
        End Property

        Public Property CustomId() As String
            Get
                Return Me.customIdField
            End Get
            Set(ByVal value As String)
                Me.customIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The only response type with a SessionID element, which matches the SessionID field that
    ''' every other request type carries.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class OpenResponseType
        Private idField As String
        Private seqNoField As String
        Private userField As String
        Private customIdField As String
        Private sessionIDField As String
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        Public Property CustomId() As String
            Get
                Return Me.customIdField
            End Get
            Set(ByVal value As String)
                Me.customIdField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property

        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Its data lives only in the devid and val attributes, both qualified and declared xs:integer
    ''' while held as strings. With no child elements it serializes as an empty element with those
    ''' attributes, and a Nothing value drops its attribute.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class RequireVerifyMixStackerType
        Private devidField As String
        Private valField As String

        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property devid() As String
            Get
                Return Me.devidField
            End Get
            Set(ByVal value As String)
                Me.devidField = value
            End Set
        End Property

        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property val() As String
            Get
                Return Me.valField
            End Get
            Set(ByVal value As String)
                Me.valField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Has the same devid and val attributes as RequireVerifyMixStackerType, plus an unqualified
    ''' Cash child, so an instance serializes as an element with two attributes around at most one
    ''' Cash element.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class RequireVerifyDenominationType
        Private cashField As CashType
        Private devidField As String
        Private valField As String

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property Cash() As CashType
            Get
                Return Me.cashField
            End Get
            Set(ByVal value As CashType)
                Me.cashField = value
            End Set
        End Property

        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property devid() As String
            Get
                Return Me.devidField
            End Get
            Set(ByVal value As String)
                Me.devidField = value
            End Set
        End Property

        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property val() As String
            Get
                Return Me.valField
            End Get
            Set(ByVal value As String)
                Me.valField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds a SerialNo child to the devid and val attributes. SerialNo has no XML attribute, so
    ''' unlike Cash in RequireVerifyDenominationType it is written in the schema namespace.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class RequireVerifyCollectionContainerType
        Private serialNoField As String
        Private devidField As String
        Private valField As String

        Public Property SerialNo() As String
            Get
                Return Me.serialNoField
            End Get
            Set(ByVal value As String)
                Me.serialNoField = value
            End Set
        End Property

        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property devid() As String
            Get
                Return Me.devidField
            End Get
            Set(ByVal value As String)
                Me.devidField = value
            End Set
        End Property

        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property val() As String
            Get
                Return Me.valField
            End Get
            Set(ByVal value As String)
                Me.valField = value
            End Set
        End Property
    End Class
#Region "Change Cancel Request/Response"
    ''' <summary>
    ''' Repeats the session fields and Option element of ChangeRequestType but has no Amount, Cash
    ''' or ForeignCurrency, so only the option goes with the cancel.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class ChangeCancelRequestType
        Private idField As String
        Private seqNoField As String
        Private sessionIDField As String
        Private optionField As CashinOptionType

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property [Option]() As CashinOptionType
            Get
                Return Me.optionField
            End Get
            Set(ByVal value As CashinOptionType)
                Me.optionField = value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Has the same shape as the close and start cash-in responses: identifiers, User, CustomId and
    ''' the result attribute only.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class ChangeCancelResponseType
        Private idField As String
        Private seqNoField As String
        Private userField As String
        Private customIdField As String
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        Public Property CustomId() As String
            Get
                Return Me.customIdField
            End Get
            Set(ByVal value As String)
                Me.customIdField = value
            End Set
        End Property

        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class
#End Region
#Region "Cashin Cancel start"
    ''' <summary>
    ''' Unlike ChangeCancelRequestType it has no Option element, only the three session fields.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class CashinCancelRequestType
        Private idField As String
        Private seqNoField As String
        Private sessionIDField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property
    End Class

#End Region
#Region "Cashin Cancel Response"
    ''' <summary>
    ''' Has the money members of ChangeResponseType minus Amount, RoundedAmount and Status, so the
    ''' same checks for absent arrays and detail objects apply when reading it.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class CashinCancelResponseType
        Private idField As String
        Private seqNoField As String
        Private userField As String
        Private customIdField As String
        Private manualDepositField As String
        Private manualDepositDetailsField As DepositDetailsType
        Private depositCurrencyField() As CurrencyType
        Private cashField() As CashType
        Private cashInAmountDetailsField As DepositDetailsType
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        Public Property CustomId() As String
            Get
                Return Me.customIdField
            End Get
            Set(ByVal value As String)
                Me.customIdField = value
            End Set
        End Property

        Public Property ManualDeposit() As String
            Get
                Return Me.manualDepositField
            End Get
            Set(ByVal value As String)
                Me.manualDepositField = value
            End Set
        End Property

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property ManualDepositDetails() As DepositDetailsType
            Get
                Return Me.manualDepositDetailsField
            End Get
            Set(ByVal value As DepositDetailsType)
                Me.manualDepositDetailsField = value
            End Set
        End Property

        <XmlArrayAttribute(Form:=XmlSchemaForm.Unqualified), _
        XmlArrayItemAttribute("Currency", Form:=XmlSchemaForm.Unqualified, IsNullable:=False)> _
        Public Property DepositCurrency() As CurrencyType()
            Get
                Return Me.depositCurrencyField
            End Get
            Set(ByVal value As CurrencyType())
                Me.depositCurrencyField = value
            End Set
        End Property

        ''' <summary>
        ''' An array here, as in ChangeResponseType, while EndCashinResponseType keeps a single
        ''' Cash. Changing either shape changes which XML the serializer produces and accepts for
        ''' that type.
        ''' </summary>
        <XmlElementAttribute("Cash", Form:=XmlSchemaForm.Unqualified)> _
        Public Property Cash() As CashType()
            Get
                Return Me.cashField
            End Get
            Set(ByVal value As CashType())
                Me.cashField = value
            End Set
        End Property

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property CashInAmountDetails() As DepositDetailsType
            Get
                Return Me.cashInAmountDetailsField
            End Get
            Set(ByVal value As DepositDetailsType)
                Me.cashInAmountDetailsField = value
            End Set
        End Property

        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class
#End Region
#Region "Cashin Request/Response"
    ''' <summary>
    ''' Option and ForeignCurrency are optional unqualified children; leaving ForeignCurrency
    ''' Nothing omits the element entirely, so no rate or currency code is sent.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class StartCashinRequestType
        Private idField As String
        Private seqNoField As String
        Private sessionIDField As String
        Private optionField As CashinOptionType
        Private foreignCurrencyField As ForeignCurrencyRequestType

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property [Option]() As CashinOptionType
            Get
                Return Me.optionField
            End Get
            Set(ByVal value As CashinOptionType)
                Me.optionField = value
            End Set
        End Property

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property ForeignCurrency() As ForeignCurrencyRequestType
            Get
                Return Me.foreignCurrencyField
            End Get
            Set(ByVal value As ForeignCurrencyRequestType)
                Me.foreignCurrencyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds the currency code in the cc attribute and the Rate as element text, both strings, so
    ''' the rate goes out exactly as the caller formatted it; for example, 1.25 formatted under a
    ''' comma-decimal culture is sent as 1,25.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class ForeignCurrencyRequestType
        Private rateField As String
        Private ccField As String

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property Rate() As String
            Get
                Return Me.rateField
            End Get
            Set(ByVal value As String)
                Me.rateField = value
            End Set
        End Property

        ''' <summary>
        ''' No DataType is given, so any text is accepted and written as a qualified cc attribute on
        ''' the ForeignCurrency element.
        ''' </summary>
        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified)> _
        Public Property cc() As String
            Get
                Return Me.ccField
            End Get
            Set(ByVal value As String)
                Me.ccField = value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Has no money members; the deposit and cash members appear instead in the end cash-in,
    ''' cash-in cancel and change responses.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class StartCashinResponseType
        Private idField As String
        Private seqNoField As String
        Private userField As String
        Private customIdField As String
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        Public Property CustomId() As String
            Get
                Return Me.customIdField
            End Get
            Set(ByVal value As String)
                Me.customIdField = value
            End Set
        End Property

        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class
#End Region
#Region "Cashin End Request/Response"
    ''' <summary>
    ''' Has the same session fields and Option element as StartCashinRequestType but no
    ''' ForeignCurrency element.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class EndCashinRequestType
        Private idField As String
        Private seqNoField As String
        Private sessionIDField As String
        Private optionField As CashinOptionType

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property [Option]() As CashinOptionType
            Get
                Return Me.optionField
            End Get
            Set(ByVal value As CashinOptionType)
                Me.optionField = value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Used as the Option element by four request types: change, change cancel, start cash-in and
    ''' end cash-in. Its only content is the type attribute, so it serializes as an empty Option
    ''' element with one qualified attribute.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class CashinOptionType
        Private typeField As String

        ''' <summary>
        ''' Bracketed so the keyword can serve as a member name; the attribute is written as type,
        ''' declared xs:integer in the schema while its value is held as text.
        ''' </summary>
        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property [type]() As String
            Get
                Return Me.typeField
            End Get
            Set(ByVal value As String)
                Me.typeField = value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' ManualDepositDetails and CashInAmountDetails each hold a main amount and an optional
    ''' foreign-currency breakdown, and DepositCurrency is a wrapped list. Each member stays Nothing
    ''' when its element is missing from the XML.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class EndCashinResponseType
        Private idField As String
        Private seqNoField As String
        Private userField As String
        Private customIdField As String
        Private manualDepositField As String
        Private manualDepositDetailsField As DepositDetailsType
        Private depositCurrencyField() As CurrencyType
        Private cashField As CashType
        Private cashInAmountDetailsField As DepositDetailsType
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        Public Property CustomId() As String
            Get
                Return Me.customIdField
            End Get
            Set(ByVal value As String)
                Me.customIdField = value
            End Set
        End Property

        Public Property ManualDeposit() As String
            Get
                Return Me.manualDepositField
            End Get
            Set(ByVal value As String)
                Me.manualDepositField = value
            End Set
        End Property

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property ManualDepositDetails() As DepositDetailsType
            Get
                Return Me.manualDepositDetailsField
            End Get
            Set(ByVal value As DepositDetailsType)
                Me.manualDepositDetailsField = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the same wrapped Currency list as the other responses: an empty array writes an
        ''' empty DepositCurrency element, while Nothing writes none.
        ''' </summary>
        <XmlArrayAttribute(Form:=XmlSchemaForm.Unqualified), XmlArrayItemAttribute("Currency", Form:=XmlSchemaForm.Unqualified, IsNullable:=False)> _
        Public Property DepositCurrency() As CurrencyType()
            Get
                Return Me.depositCurrencyField
            End Get
            Set(ByVal value As CurrencyType())
                Me.depositCurrencyField = value
            End Set
        End Property

        ''' <summary>
        ''' A single object here, whereas ChangeResponseType and CashinCancelResponseType hold
        ''' arrays of Cash, so code that reads cash from several response types has to handle both
        ''' shapes.
        ''' </summary>
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property Cash() As CashType
            Get
                Return Me.cashField
            End Get
            Set(ByVal value As CashType)
                Me.cashField = value
            End Set
        End Property

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property CashInAmountDetails() As DepositDetailsType
            Get
                Return Me.cashInAmountDetailsField
            End Get
            Set(ByVal value As DepositDetailsType)
                Me.cashInAmountDetailsField = value
            End Set
        End Property

        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class
#End Region

#Region "Cashout Request/Response"
    ''' <summary>
    ''' Carries one Cash element and a Delay element of DelayOptionType, both unqualified and each
    ''' omitted when Nothing, next to the usual session fields.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class CashoutRequestType
        Private idField As String
        Private seqNoField As String
        Private sessionIDField As String
        Private delayField As DelayOptionType
        Private cashField As CashType

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property Delay() As DelayOptionType
            Get
                Return Me.delayField
            End Get
            Set(ByVal value As DelayOptionType)
                Me.delayField = value
            End Set
        End Property

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property Cash() As CashType
            Get
                Return Me.cashField
            End Get
            Set(ByVal value As CashType)
                Me.cashField = value
            End Set
        End Property
    End Class
#End Region

    ''' <summary>
    ''' Reused by the change, cash-in cancel and end cash-in responses for both the manual deposit
    ''' and the counted amount details. It pairs the main-currency total with a foreign-currency
    ''' breakdown that stays Nothing when its element is absent.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class DepositDetailsType
        Private mainAmountField As MainAmountType
        Private foreignCurrencyField As ForeignCurrencyResponseType

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property MainAmount() As MainAmountType
            Get
                Return Me.mainAmountField
            End Get
            Set(ByVal value As MainAmountType)
                Me.mainAmountField = value
            End Set
        End Property

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property ForeignCurrency() As ForeignCurrencyResponseType
            Get
                Return Me.foreignCurrencyField
            End Get
            Set(ByVal value As ForeignCurrencyResponseType)
                Me.foreignCurrencyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds the amount as element text and the currency code as the qualified cc attribute. Both
    ''' are strings, so an amount such as 1250 passes through here with no scaling or parsing.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class MainAmountType
        Private amountField As String
        Private ccField As String

        Public Property Amount() As String
            Get
                Return Me.amountField
            End Get
            Set(ByVal value As String)
                Me.amountField = value
            End Set
        End Property

        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified)> _
        Public Property cc() As String
            Get
                Return Me.ccField
            End Get
            Set(ByVal value As String)
                Me.ccField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' PreAmount and ExchangedAmount are element text, while cc and rate are attributes. The rate
    ''' is the only numeric member in these classes, typed Double rather than String.
    ''' </summary>
    <Serializable(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class ForeignCurrencyResponseType
        Private preAmountField As String
        Private exchangedAmountField As String
        Private ccField As String
        Private rateField As Double
        Private rateFieldSpecified As Boolean

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property PreAmount() As String
            Get
                Return Me.preAmountField
            End Get
            Set(ByVal value As String)
                Me.preAmountField = value
            End Set
        End Property

        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Property ExchangedAmount() As String
            Get
                Return Me.exchangedAmountField
            End Get
            Set(ByVal value As String)
                Me.exchangedAmountField = value
            End Set
        End Property

        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified)> _
        Public Property cc() As String
            Get
                Return Me.ccField
            End Get
            Set(ByVal value As String)
                Me.ccField = value
            End Set
        End Property

        ''' <summary>
        ''' As a Double, rate is read and written by the serializer in the culture-invariant XML
        ''' form, so 1.5 is always written as 1.5, and a non-numeric attribute makes deserialization
        ''' fail.
        ''' </summary>
        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified)> _
        Public Property rate() As Double
            Get
                Return Me.rateField
            End Get
            Set(ByVal value As Double)
                Me.rateField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer pairs this flag with rate by its Specified name: the attribute is written
        ''' only while the flag is True, and the flag is set True on reading when the attribute is
        ''' present. For example, a rate of 0 with rateSpecified False writes no rate at all, so a
        ''' reader must check the flag to tell an absent rate from zero.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public Property rateSpecified() As Boolean
            Get
                Return Me.rateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.rateFieldSpecified = value
            End Set
        End Property
    End Class
End Namespace
