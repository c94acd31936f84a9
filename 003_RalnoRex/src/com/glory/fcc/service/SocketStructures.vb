' Plain data classes that XmlSerializer maps to and from the XML messages of a command protocol,
' with one request type and one response type for each command, plus small helper types for nested
' lists and options. None of the classes has logic: each property just reads or writes one private
' field. The XML shape therefore comes entirely from the serialization attributes and the property
' names. Request types share Id, SeqNo and SessionID, and response types share Id, SeqNo, User,
' CustomId and a result attribute. Helper types such as CashType, DenominationType and
' ExchangeRateType are reached only through the request or response property that holds them, and
' every scalar value, including ones typed integer in the XML, is kept as a String.
Imports System.Xml.Serialization


Namespace com.glory.fcc.service

	''' <summary>
	''' Response to the set-restriction request. XmlTypeAttribute puts this type in its XML
	''' namespace, so the unattributed elements Id, SeqNo, User and CustomId are written
	''' namespace-qualified. SerializableAttribute also allows runtime serialization,
	''' DebuggerStepThrough makes the debugger skip these accessors, and DesignerCategory("code")
	''' keeps the class out of the visual designer. When an instance is serialized as the root, the
	''' root element name defaults to the class name.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class SetRestrictionResponseType

		''' <summary>
		''' The fields are private and XmlSerializer only goes through the public properties, so a
		''' field added without a matching property never reaches the XML.
		''' </summary>
		Dim idField As String
		Dim seqNoField As String
		Dim userField As String
		Dim customIdField As String
		''' <summary>
		''' The value is kept as text even though the XML attribute is typed integer. Values like
		''' "0", a negative code or one wider than Int32 round-trip here unchanged, and any numeric
		''' conversion is left to the caller.
		''' </summary>
		Dim resultField As String

		''' <summary>
		''' There is no XmlElementAttribute here, so the element name is taken from the property
		''' name itself; renaming the property changes the message format.
		''' </summary>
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
		''' Written as a qualified attribute named result on this response's own element, not as a
		''' child element. Setting it to Nothing omits the attribute entirely.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property result() As String
			Get
				Return Me.resultField
			End Get
			Set
				Me.resultField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Holds a single restriction entry made only of a stacker attribute. Each instance becomes one
	''' Restriction item inside SetRestrictionRequestType.Restrictions.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class RestrictionType

		Dim stackerField As String

		''' <summary>
		''' A qualified integer-typed attribute on the Restriction element, kept as text like the
		''' other integer values in this file.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property stacker() As String
			Get
				Return Me.stackerField
			End Get
			Set
				Me.stackerField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Set-restriction request: the three common request elements followed by a list of
	''' RestrictionType entries.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class SetRestrictionRequestType

		Dim idField As String
		Dim seqNoField As String
		Dim sessionIDField As String
		''' <summary>
		''' Nothing and an empty array serialize differently: Nothing omits the Restrictions
		''' wrapper, while an empty array writes an empty wrapper element.
		''' </summary>
		Dim restrictionsField As RestrictionType()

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
		''' XmlArray makes a wrapper element and XmlArrayItem names each child. For example, two
		''' entries with stacker "1" and "2" produce one unqualified Restrictions element holding
		''' two Restriction elements, each with its own qualified stacker attribute. IsNullable
		''' False means a Nothing item in the array is skipped rather than written as a nil element.
		''' </summary>
		<System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
		 System.Xml.Serialization.XmlArrayItemAttribute("Restriction", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=False)> _
		Public Property Restrictions() As RestrictionType()
			Get
				Return Me.restrictionsField
			End Get
			Set
				Me.restrictionsField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Response to the update-setting-file request. It has the same five members and the same XML
	''' mapping as the other plain responses here, but it is a separate class, so values must be
	''' copied over by hand to move between them.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class UpdateSettingFileResponseType

		Dim idField As String
		Dim seqNoField As String
		Dim userField As String
		Dim customIdField As String
		Dim resultField As String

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

		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property result() As String
			Get
				Return Me.resultField
			End Get
			Set
				Me.resultField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' A single entry of the update list. Its update attribute is the only attribute in this file
	''' declared without a Form, so it is written unqualified while every other attribute here
	''' carries the namespace prefix.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class UpdateType

		Dim updateField As String

		''' <summary>
		''' Not typed integer, so any text is accepted and written as given.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute()> _
		Public Property update() As String
			Get
				Return Me.updateField
			End Get
			Set
				Me.updateField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Update-setting-file request: the common request elements, a file path element and a list of
	''' UpdateType entries.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class UpdateSettingFileRequestType

		Dim idField As String
		Dim seqNoField As String
		Dim sessionIDField As String
		''' <summary>
		''' An empty string still writes an empty FilePath element, while Nothing leaves the element
		''' out.
		''' </summary>
		Dim filePathField As String
		Dim updateListField As UpdateType()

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
		''' Marked Unqualified, so FilePath is written without the namespace, while its sibling Id,
		''' SeqNo and SessionID elements carry it. A reader matching elements by full name must
		''' expect both forms in one message.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
		Public Property FilePath() As String
			Get
				Return Me.filePathField
			End Get
			Set
				Me.filePathField = value
			End Set
		End Property

		''' <summary>
		''' Serializes as an unqualified UpdateList wrapper with one Update child per array item.
		''' Items that are Nothing are dropped, and a Nothing array drops the wrapper as well.
		''' </summary>
		<System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
		 System.Xml.Serialization.XmlArrayItemAttribute("Update", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=False)> _
		Public Property UpdateList() As UpdateType()
			Get
				Return Me.updateListField
			End Get
			Set
				Me.updateListField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Response to the rollback request. Beyond the usual response members it returns a Cash block
	''' describing the cash involved.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class RollbackResponseType

		Dim idField As String
		Dim seqNoField As String
		Dim userField As String
		Dim customIdField As String
		''' <summary>
		''' Uses the same CashType class as RollbackRequestType, so a request's Cash block and this
		''' response's block have an identical XML layout.
		''' </summary>
		Dim cashField As CashType
		Dim resultField As String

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
		''' Written as an unqualified Cash child element whose content and attributes come from
		''' CashType. If it is Nothing, no Cash element appears.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
		Public Property Cash() As CashType
			Get
				Return Me.cashField
			End Get
			Set
				Me.cashField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property result() As String
			Get
				Return Me.resultField
			End Get
			Set
				Me.resultField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Describes a set of cash. It carries a repeated Denomination element plus type,
	''' note_destination and coin_destination attributes, all of them qualified.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class CashType

		''' <summary>
		''' May stay Nothing after reading a message with no Denomination elements, so code that
		''' reads it should test for Nothing before looping.
		''' </summary>
		Dim denominationField As DenominationType()
		Dim typeField As String
		Dim note_destinationField As String
		Dim coin_destinationField As String

		''' <summary>
		''' XmlElementAttribute on an array removes the wrapper. For example, three DenominationType
		''' items become three sibling Denomination elements directly inside Cash, with no enclosing
		''' list element. Changing this to XmlArray would insert a wrapper and break the existing
		''' layout.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("Denomination", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
		Public Property Denomination() As DenominationType()
			Get
				Return Me.denominationField
			End Get
			Set
				Me.denominationField = value
			End Set
		End Property

		''' <summary>
		''' The brackets only escape the Visual Basic keyword; the XML attribute is named type. It
		''' is integer-typed, unlike the two destination attributes below.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property [type]() As String
			Get
				Return Me.typeField
			End Get
			Set
				Me.typeField = value
			End Set
		End Property

		''' <summary>
		''' No DataType, so the destination is any text. It is kept separately from
		''' coin_destination, so notes and coins can name different targets in one Cash block.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
		Public Property note_destination() As String
			Get
				Return Me.note_destinationField
			End Get
			Set
				Me.note_destinationField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
		Public Property coin_destination() As String
			Get
				Return Me.coin_destinationField
			End Get
			Set
				Me.coin_destinationField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Holds one denomination entry. Piece and Status are child elements, and cc, fv, rev and devid
	''' are qualified attributes on the Denomination element.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class DenominationType

		Dim pieceField As String
		Dim statusField As String
		Dim ccField As String
		Dim fvField As String
		Dim revField As String
		Dim devidField As String

		''' <summary>
		''' XmlElementAttribute here sets only the integer type and no Form, so Piece stays
		''' qualified with the type namespace, unlike the unqualified elements elsewhere.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="integer")> _
		Public Property Piece() As String
			Get
				Return Me.pieceField
			End Get
			Set
				Me.pieceField = value
			End Set
		End Property

		''' <summary>
		''' Qualified integer-typed element like Piece, kept as text so a caller can store any value
		''' the peer sends.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="integer")> _
		Public Property Status() As String
			Get
				Return Me.statusField
			End Get
			Set
				Me.statusField = value
			End Set
		End Property

		''' <summary>
		''' The only DenominationType attribute with no integer type, so its text is passed through
		''' untouched.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
		Public Property cc() As String
			Get
				Return Me.ccField
			End Get
			Set
				Me.ccField = value
			End Set
		End Property

		''' <summary>
		''' Qualified integer-typed attribute; as with the other integer values, this class does no
		''' parsing or range check.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property fv() As String
			Get
				Return Me.fvField
			End Get
			Set
				Me.fvField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property rev() As String
			Get
				Return Me.revField
			End Get
			Set
				Me.revField = value
			End Set
		End Property

		''' <summary>
		''' The name matches the devid attribute of ResultDetailType, but the two are separate
		''' properties on separate classes.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property devid() As String
			Get
				Return Me.devidField
			End Get
			Set
				Me.devidField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Rollback request: the common request elements plus an optional Cash block. If Cash is
	''' Nothing, only Id, SeqNo and SessionID are sent.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class RollbackRequestType

		Dim idField As String
		Dim seqNoField As String
		Dim sessionIDField As String
		''' <summary>
		''' Holds a reference, so assigning one CashType instance to both a request and a response
		''' makes them share the same object and its Denomination array.
		''' </summary>
		Dim cashField As CashType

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

		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
		Public Property Cash() As CashType
			Get
				Return Me.cashField
			End Get
			Set
				Me.cashField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Response to the set-exchange-rate request, with only the common response members and the
	''' result attribute.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class SetExchangeRateResponseType

		Dim idField As String
		Dim seqNoField As String
		Dim userField As String
		Dim customIdField As String
		Dim resultField As String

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

		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property result() As String
			Get
				Return Me.resultField
			End Get
			Set
				Me.resultField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' One exchange-rate entry. Rate is an unqualified child element, and from and to are qualified
	''' attributes naming the pair.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class ExchangeRateType

		''' <summary>
		''' Not typed integer, so a fractional text value such as "1.25" is stored and written
		''' exactly as given, with no decimal formatting applied.
		''' </summary>
		Dim rateField As String
		Dim fromField As String
		Dim toField As String

		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
		Public Property Rate() As String
			Get
				Return Me.rateField
			End Get
			Set
				Me.rateField = value
			End Set
		End Property

		''' <summary>
		''' A qualified attribute with no data type, so any text is accepted and nothing checks that
		''' from and to differ.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
		Public Property from() As String
			Get
				Return Me.fromField
			End Get
			Set
				Me.fromField = value
			End Set
		End Property

		''' <summary>
		''' Bracketed because To is a Visual Basic keyword; the attribute name on the wire is to.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
		Public Property [to]() As String
			Get
				Return Me.toField
			End Get
			Set
				Me.toField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Set-exchange-rate request: the common request elements and a list of rate entries.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class SetExchangeRateRequestType

		Dim idField As String
		Dim seqNoField As String
		Dim sessionIDField As String
		''' <summary>
		''' As with the other list properties, Nothing omits the list element and an empty array
		''' sends an empty one.
		''' </summary>
		Dim exchangeRateSettingField As ExchangeRateType()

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
		''' Wraps the entries in an unqualified ExchangeRateSetting element with one ExchangeRate
		''' child per item. For example, two rates give ExchangeRateSetting holding two ExchangeRate
		''' elements, each with its own Rate, from and to.
		''' </summary>
		<System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
		 System.Xml.Serialization.XmlArrayItemAttribute("ExchangeRate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=False)> _
		Public Property ExchangeRateSetting() As ExchangeRateType()
			Get
				Return Me.exchangeRateSettingField
			End Get
			Set
				Me.exchangeRateSettingField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Response to the offline-recovery event request. Compared with the other responses it adds a
	''' Url element.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class EventOfflineRecoveryResponseType

		Dim idField As String
		Dim seqNoField As String
		Dim userField As String
		Dim customIdField As String
		''' <summary>
		''' Kept as plain text; nothing here checks its format.
		''' </summary>
		Dim urlField As String
		Dim resultField As String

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
		''' Qualified with the type namespace because it has no XmlElementAttribute, unlike Url's
		''' unqualified neighbours in other request types.
		''' </summary>
		Public Property Url() As String
			Get
				Return Me.urlField
			End Get
			Set
				Me.urlField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property result() As String
			Get
				Return Me.resultField
			End Get
			Set
				Me.resultField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Offline-recovery event request: the common request elements, a Url and Port pair, and a list
	''' of event numbers.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class EventOfflineRecoveryRequestType

		Dim idField As String
		Dim seqNoField As String
		Dim sessionIDField As String
		Dim urlField As String
		''' <summary>
		''' Kept as text even though the element is typed integer, so a caller that needs a number
		''' must parse it and handle failure.
		''' </summary>
		Dim portField As String
		Dim requireEventListField As RequireEventType()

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

		Public Property Url() As String
			Get
				Return Me.urlField
			End Get
			Set
				Me.urlField = value
			End Set
		End Property

		''' <summary>
		''' XmlElementAttribute sets only the integer data type and no Form, so Port stays qualified
		''' like Url.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="integer")> _
		Public Property Port() As String
			Get
				Return Me.portField
			End Get
			Set
				Me.portField = value
			End Set
		End Property

		''' <summary>
		''' Serialized as an unqualified RequireEventList wrapper with one RequireEvent child per
		''' item. For example, event numbers "1" and "3" give two RequireEvent elements, each with
		''' an eventno attribute.
		''' </summary>
		<System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
		 System.Xml.Serialization.XmlArrayItemAttribute("RequireEvent", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=False)> _
		Public Property RequireEventList() As RequireEventType()
			Get
				Return Me.requireEventListField
			End Get
			Set
				Me.requireEventListField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Holds one requested event, made of a single qualified, integer-typed eventno attribute.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class RequireEventType

		Dim eventnoField As String

		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property eventno() As String
			Get
				Return Me.eventnoField
			End Get
			Set
				Me.eventnoField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Response to the close-exit-cover request, carrying only the common response members and the
	''' result attribute.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class CloseExitCoverResponseType

		Dim idField As String
		Dim seqNoField As String
		Dim userField As String
		Dim customIdField As String
		Dim resultField As String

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

		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property result() As String
			Get
				Return Me.resultField
			End Get
			Set
				Me.resultField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Close-exit-cover request. It has only the three common elements, so its XML body is Id,
	''' SeqNo and SessionID and nothing more.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class CloseExitCoverRequestType

		Dim idField As String
		Dim seqNoField As String
		Dim sessionIDField As String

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

	''' <summary>
	''' Response to the open-exit-cover request. It has the same shape as the close-exit-cover
	''' response but is a distinct class, so the two cannot be assigned to each other.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class OpenExitCoverResponseType

		Dim idField As String
		Dim seqNoField As String
		Dim userField As String
		Dim customIdField As String
		Dim resultField As String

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

		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property result() As String
			Get
				Return Me.resultField
			End Get
			Set
				Me.resultField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Open-exit-cover request, made of only the three common request elements.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class OpenExitCoverRequestType

		Dim idField As String
		Dim seqNoField As String
		Dim sessionIDField As String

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

	''' <summary>
	''' Response to the unlock-unit request, with the common response members and the result
	''' attribute.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class UnLockUnitResponseType

		Dim idField As String
		Dim seqNoField As String
		Dim userField As String
		Dim customIdField As String
		Dim resultField As String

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

		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property result() As String
			Get
				Return Me.resultField
			End Get
			Set
				Me.resultField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Holds a single qualified, integer-typed time attribute and is used as the Delay element of
	''' UnLockUnitRequestType.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class DelayMinutesType

		Dim timeField As String

		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property time() As String
			Get
				Return Me.timeField
			End Get
			Set
				Me.timeField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Option block for the unlock-unit request, holding one integer-typed type attribute.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class UnLockUnitOptionType

		Dim typeField As String

		''' <summary>
		''' Bracketed only to escape the keyword; the attribute is written as type.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property [type]() As String
			Get
				Return Me.typeField
			End Get
			Set
				Me.typeField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Unlock-unit request: the common request elements plus optional Option and Delay blocks. Each
	''' block is left out of the XML when its property is Nothing, so a request with neither sends
	''' only the three common elements.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class UnLockUnitRequestType

		Dim idField As String
		Dim seqNoField As String
		Dim sessionIDField As String
		Dim optionField As UnLockUnitOptionType
		''' <summary>
		''' Holds a DelayMinutesType rather than a bare string, so the delay value travels as the
		''' time attribute of a Delay element.
		''' </summary>
		Dim delayField As DelayMinutesType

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
		''' The brackets escape Option, a Visual Basic keyword; the element is written unqualified
		''' as Option.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
		Public Property [Option]() As UnLockUnitOptionType
			Get
				Return Me.optionField
			End Get
			Set
				Me.optionField = value
			End Set
		End Property

		''' <summary>
		''' Unqualified Delay element. For example, a DelayMinutesType whose time is "5" is written
		''' as a Delay element with a qualified time attribute of 5.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
		Public Property Delay() As DelayMinutesType
			Get
				Return Me.delayField
			End Get
			Set
				Me.delayField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Response to the lock-unit request, with the common response members and the result
	''' attribute.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class LockUnitResponseType

		Dim idField As String
		Dim seqNoField As String
		Dim userField As String
		Dim customIdField As String
		Dim resultField As String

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

		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property result() As String
			Get
				Return Me.resultField
			End Get
			Set
				Me.resultField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Same shape as UnLockUnitOptionType but a separate class; a lock request needs this type, and
	''' the unlock option cannot be passed in its place.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class LockUnitOptionType

		Dim typeField As String

		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property [type]() As String
			Get
				Return Me.typeField
			End Get
			Set
				Me.typeField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Lock-unit request: the common request elements plus an optional Option block. Unlike the
	''' unlock request it has no Delay.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class LockUnitRequestType

		Dim idField As String
		Dim seqNoField As String
		Dim sessionIDField As String
		Dim optionField As LockUnitOptionType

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
		''' Written as an unqualified Option element, and omitted when Nothing.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
		Public Property [Option]() As LockUnitOptionType
			Get
				Return Me.optionField
			End Get
			Set
				Me.optionField = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Detail of a result, made of three qualified, integer-typed attributes: devid, completion and
	''' replenishfrom.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
	 System.SerializableAttribute(), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
	Public Class ResultDetailType

		Dim devidField As String
		Dim completionField As String
		Dim replenishfromField As String

		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property devid() As String
			Get
				Return Me.devidField
			End Get
			Set
				Me.devidField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property completion() As String
			Get
				Return Me.completionField
			End Get
			Set
				Me.completionField = value
			End Set
		End Property

		''' <summary>
		''' Kept as text like the other integer attributes, so a missing attribute reads back as
		''' Nothing rather than zero.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
		Public Property replenishfrom() As String
			Get
				Return Me.replenishfromField
			End Get
			Set
				Me.replenishfromField = value
			End Set
		End Property

	End Class

End Namespace
