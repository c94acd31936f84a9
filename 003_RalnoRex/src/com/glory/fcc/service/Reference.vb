' Defines plain data classes that XmlSerializer turns into and out of XML messages under one
' schema namespace, so each class is only private backing fields behind get/set properties, with
' no validation or logic. Request classes carry Id, SeqNo and SessionID, and two add an Amount,
' while UpdateManualDepositTotalRequestType also nests a currency list and a ForeignAmountType.
' The response classes all carry Id, SeqNo, User, CustomId and a result attribute. A second group
' holds version, serial and date strings for devices named RCW200, RBW200, RCW50, RBW50 and
' RCW100, and the first two nest lists of TemplateVersionType. Every scalar value is a String, so
' callers parse and format any number or date, and XML names follow directly from property names
' and their attributes.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.glory.fcc.service
    
    ''' <summary>
    ''' XmlType gives only a namespace, so the XML type name is the class name itself. Serializable
    ''' allows runtime field serialization, DebuggerStepThrough makes the debugger step over the
    ''' accessors, and DesignerCategory("code") makes design tools open the class as code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class RefreshSalesTotalResponseType
        
        ''' <summary>
        ''' Holds whatever the caller or the deserializer stored. It starts as Nothing, and a
        ''' Nothing value is left out of the XML rather than written as an empty element.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' Kept as text like every scalar here, so a sequence number such as 0007 keeps its leading
        ''' zeros instead of passing through an integer type.
        ''' </summary>
        Private seqNoField As String
        
        ''' <summary>
        ''' Filled only when the class is read from a response. Nothing in this class sets it, and
        ''' there is no default.
        ''' </summary>
        Private userField As String
        
        ''' <summary>
        ''' No attribute marks this field's property, so it is serialized as an ordinary child
        ''' element just like User.
        ''' </summary>
        Private customIdField As String
        
        ''' <summary>
        ''' Holds the raw text of the result attribute. A missing attribute on deserialization
        ''' leaves it as Nothing, not zero.
        ''' </summary>
        Private resultField As String
        
        ''' <summary>
        ''' With no XML attribute, this property becomes a child element named exactly Id in the
        ''' class namespace, so renaming the property changes the name on the wire.
        ''' </summary>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                ' Stores the value as given, with no trimming or length check, so an empty string
                ' is serialized as an empty Id element while Nothing drops the element.
                Me.idField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Element name SeqNo is case-sensitive in XML. Changing the property's casing changes
        ''' which element is read back, and a mismatched element is ignored, leaving the field
        ''' Nothing.
        ''' </summary>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Element User is read into this property on deserialization. Because the setter is
        ''' public, callers can also overwrite it before re-serializing.
        ''' </summary>
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like the other untagged members, CustomId is emitted in declaration order among the
        ''' child elements, after User and before the end tag.
        ''' </summary>
        Public Property CustomId() As String
            Get
                Return Me.customIdField
            End Get
            Set
                Me.customIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a namespace-qualified attribute on the start tag, so it appears ahead of
        ''' every child element even though it is declared last. The schema type is integer but the
        ''' value stays a String, so a caller must parse it before comparing it numerically.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                ' Returns the raw attribute text. For example, a result of "0" comes back as the
                ' string "0", and the caller must convert it before any numeric test.
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request counterpart of RefreshSalesTotalResponseType. It has SessionID and Amount where the
    ''' response has User, CustomId and result, and it declares no XML attributes, so every member
    ''' becomes a child element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class RefreshSalesTotalRequestType
        
        ''' <summary>
        ''' Same role and same element name as the Id in the response classes. Nothing here links or
        ''' copies the two values; any matching happens in calling code.
        ''' </summary>
        Private idField As String
        
        Private seqNoField As String
        
        ''' <summary>
        ''' Kept as text and not checked here. A Nothing session simply leaves the SessionID element
        ''' out of the request.
        ''' </summary>
        Private sessionIDField As String
        
        ''' <summary>
        ''' Amount travels as text with no currency, scale or sign handling, so the caller decides
        ''' how a value such as 1250 is written before assigning it.
        ''' </summary>
        Private amountField As String
        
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
        
        ''' <summary>
        ''' The element is named SessionID with a capital ID, exactly as the property is spelled. A
        ''' receiver matching on different casing would not see it.
        ''' </summary>
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                Me.sessionIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The setter accepts any string, including one that is not a number. Anything passed in is
        ''' serialized as-is.
        ''' </summary>
        Public Property Amount() As String
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same five members and the same XML layout as the other response classes, but its XML
    ''' type name is its own class name. Merging it with another response class would change the
    ''' type name that the schema expects.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class UpdateManualDepositTotalResponseType
        
        ''' <summary>
        ''' Nothing until set. Like the other response fields, it is normally populated by
        ''' deserialization and not by code in this class.
        ''' </summary>
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        Private customIdField As String
        
        ''' <summary>
        ''' Raw text of the qualified result attribute. An absent attribute leaves Nothing, so
        ''' callers should test for Nothing before parsing.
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
        
        ''' <summary>
        ''' Same User element as in the other responses. It is kept as a separate declaration
        ''' because each response class has its own XML type.
        ''' </summary>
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
        ''' Same qualified integer-typed attribute as in RefreshSalesTotalResponseType. It sits on
        ''' this response's start tag, and its text must be parsed by the caller.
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
    
    ''' <summary>
    ''' Pairs one amount with a qualified cc attribute. In the XML it appears as the ForeignAmount
    ''' element of UpdateManualDepositTotalRequestType, with cc on that element's start tag and
    ''' Amount as its child.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class ForeignAmountType
        
        ''' <summary>
        ''' Text amount with no numeric type, as elsewhere in this namespace. Nothing links it to
        ''' the outer request's own Amount.
        ''' </summary>
        Private amountField As String
        
        ''' <summary>
        ''' Backing text for the cc attribute. A Nothing value means the attribute is left off the
        ''' ForeignAmount start tag entirely.
        ''' </summary>
        Private ccField As String
        
        ''' <summary>
        ''' Becomes an Amount child element in the class namespace, because only the enclosing
        ''' ForeignAmount element is marked Unqualified.
        ''' </summary>
        Public Property Amount() As String
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The attribute name is cc in lower case, exactly as the property is spelled. Renaming the
        ''' property renames the attribute the other side reads.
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
    End Class
    
    ''' <summary>
    ''' Adds to the refresh request's four strings a currency list and one nested ForeignAmountType.
    ''' Only these two new members are marked Unqualified, so their elements carry no namespace
    ''' while Id, SeqNo, SessionID and Amount stay in the class namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class UpdateManualDepositTotalRequestType
        
        ''' <summary>
        ''' Each request class keeps its own copy of these identifier fields. Setting Id on one
        ''' request object has no effect on any other.
        ''' </summary>
        Private idField As String
        
        Private seqNoField As String
        
        Private sessionIDField As String
        
        Private amountField As String
        
        ''' <summary>
        ''' An array and not a list, so adding an entry means assigning a new array. A Nothing array
        ''' is omitted from the XML, while a zero-length array still writes an empty DepositCurrency
        ''' element.
        ''' </summary>
        Private depositCurrencyField() As CurrencyType
        
        ''' <summary>
        ''' A single nested object. Leaving it Nothing drops the ForeignAmount element altogether,
        ''' including its cc attribute.
        ''' </summary>
        Private foreignAmountField As ForeignAmountType
        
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
        
        Public Property Amount() As String
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as a DepositCurrency wrapper with one Currency element per entry. Because
        ''' IsNullable is false, Nothing entries produce no element, so a three-entry array holding
        ''' one Nothing writes two Currency elements and reads back as two entries.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.Xml.Serialization.XmlArrayItemAttribute("Currency", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property DepositCurrency() As CurrencyType()
            Get
                ' Returns the stored array itself, not a copy, so changing an element through the
                ' returned array changes this request's content.
                Return Me.depositCurrencyField
            End Get
            Set
                Me.depositCurrencyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unqualified applies only to the ForeignAmount element name. The Amount child and cc
        ''' attribute inside it follow ForeignAmountType's own settings.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ForeignAmount() As ForeignAmountType
            Get
                Return Me.foreignAmountField
            End Get
            Set
                ' Stores the reference as given, so later changes to the ForeignAmountType
                ' instance still show up when this request is serialized.
                Me.foreignAmountField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Another response with the shared five-member layout. Like the others, it holds no reference
    ''' to the request it answers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class StartLogreadResponseType
        
        ''' <summary>
        ''' Plain text identifier, filled on deserialization from the Id child element.
        ''' </summary>
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        Private customIdField As String
        
        ''' <summary>
        ''' Holds the qualified result attribute's text. It is the only member of this class written
        ''' on the start tag rather than as a child.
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
        
        ''' <summary>
        ''' User element text as received, stored without any checks.
        ''' </summary>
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
        ''' The Qualified form makes the attribute carry the schema namespace prefix. An unprefixed
        ''' result attribute in incoming XML would not bind here, leaving the field Nothing.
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
    
    ''' <summary>
    ''' Carries only identifiers and the session, with no payload. StartDownloadRequestType has the
    ''' identical member set but a different XML type name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class StartLogreadRequestType
        
        Private idField As String
        
        Private seqNoField As String
        
        ''' <summary>
        ''' Required in the schema sense only. The class itself accepts Nothing and then leaves the
        ''' SessionID element out.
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
        
        ''' <summary>
        ''' Element SessionID, in the class namespace, written after Id and SeqNo in declaration
        ''' order.
        ''' </summary>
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
    ''' Response type with the same five members as the logread response. Its XML type name, taken
    ''' from the class name, is what tells the two apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class StartDownloadResponseType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        Private customIdField As String
        
        ''' <summary>
        ''' Same result attribute backing text as in the other responses.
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
        
        ''' <summary>
        ''' Integer-typed qualified attribute kept as a String, so the caller parses it, as with
        ''' every other result here.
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
    
    ''' <summary>
    ''' Request with identifiers and session only. The member order Id, SeqNo, SessionID sets the
    ''' order of its child elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class StartDownloadRequestType
        
        Private idField As String
        
        Private seqNoField As String
        
        ''' <summary>
        ''' Nothing omits the SessionID element, just as in the other request classes.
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
    
    ''' <summary>
    ''' Holds twenty-one version, serial and date strings plus a TemplateVersions list. Each string
    ''' is a child element named in upper case with underscores, exactly as the property is spelled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class RCW200RomVerType
        
        ''' <summary>
        ''' Backing fields use the property name with its first letter lowered plus a Field suffix.
        ''' XmlSerializer reads the public properties and not these private fields, so renaming a
        ''' field leaves the XML unchanged, though it does change the names used by runtime
        ''' serialization.
        ''' </summary>
        Private mAIN_TOTAL_VERSIONField As String
        
        Private mAIN_FW_VERSIONField As String
        
        Private mAIN_FPGA_VERSIONField As String
        
        ''' <summary>
        ''' All fields in this class are independent strings. Nothing checks that related versions
        ''' agree with each other.
        ''' </summary>
        Private rECOGNITION_UNIT_MODEL_CODEField As String
        
        Private rECOGNITION_UNIT_NAMEField As String
        
        Private rECOGNITION_UNIT_TOTAL_VERSIONField As String
        
        Private rECOGNITION_UNIT_FUNCTION_VERSIONField As String
        
        Private rECOGNITION_UNIT_SERIAL_NUMBERField As String
        
        ''' <summary>
        ''' The 1 and 2 suffixes in these names are only part of the element names. The code gives
        ''' them no ordering or grouping.
        ''' </summary>
        Private rECOGNITION_TOTAL_VERSION1Field As String
        
        Private rECOGNITION_TOTAL_VERSION1_APField As String
        
        Private rECOGNITION_TOTAL_VERSION1_FPGA1Field As String
        
        Private rECOGNITION_TOTAL_VERSION1_FPGA2Field As String
        
        Private rECOGNITION_TOTAL_VERSION2_ISOField As String
        
        Private rECOGNITION_TOTAL_VERSION2_DETAIL_INFField As String
        
        Private rECOGNITION_TOTAL_VERSION2_VERSIONField As String
        
        Private rECOGNITION_TOTAL_VERSION2_MARKET_VERSIONField As String
        
        Private rECOGNITION_TOTAL_VERSION2_DETAIL_INF2Field As String
        
        ''' <summary>
        ''' Serial numbers are kept as text, so alphanumeric values and leading zeros pass through
        ''' unchanged.
        ''' </summary>
        Private dEVICE_SERIAL_NUMBERField As String
        
        Private dEVICE_HARDWARE_REVISIONField As String
        
        Private iF_CASSETTE_SERIAL_NUMBERField As String
        
        ''' <summary>
        ''' Kept as a String and not a DateTime, so whatever date format arrives is passed through
        ''' unparsed and unchecked.
        ''' </summary>
        Private iNSTALL_DATEField As String
        
        ''' <summary>
        ''' Nothing when the TemplateVersions element is absent from the XML. Callers should check
        ''' for Nothing before looping over it.
        ''' </summary>
        Private templateVersionsField() As TemplateVersionType
        
        ''' <summary>
        ''' Untagged property, so its element is MAIN_TOTAL_VERSION in the class namespace, unlike
        ''' the TemplateVersions list, which is unqualified.
        ''' </summary>
        Public Property MAIN_TOTAL_VERSION() As String
            Get
                Return Me.mAIN_TOTAL_VERSIONField
            End Get
            Set
                Me.mAIN_TOTAL_VERSIONField = value
            End Set
        End Property
        
        Public Property MAIN_FW_VERSION() As String
            Get
                Return Me.mAIN_FW_VERSIONField
            End Get
            Set
                Me.mAIN_FW_VERSIONField = value
            End Set
        End Property
        
        Public Property MAIN_FPGA_VERSION() As String
            Get
                Return Me.mAIN_FPGA_VERSIONField
            End Get
            Set
                Me.mAIN_FPGA_VERSIONField = value
            End Set
        End Property
        
        Public Property RECOGNITION_UNIT_MODEL_CODE() As String
            Get
                Return Me.rECOGNITION_UNIT_MODEL_CODEField
            End Get
            Set
                Me.rECOGNITION_UNIT_MODEL_CODEField = value
            End Set
        End Property
        
        Public Property RECOGNITION_UNIT_NAME() As String
            Get
                Return Me.rECOGNITION_UNIT_NAMEField
            End Get
            Set
                Me.rECOGNITION_UNIT_NAMEField = value
            End Set
        End Property
        
        Public Property RECOGNITION_UNIT_TOTAL_VERSION() As String
            Get
                Return Me.rECOGNITION_UNIT_TOTAL_VERSIONField
            End Get
            Set
                Me.rECOGNITION_UNIT_TOTAL_VERSIONField = value
            End Set
        End Property
        
        Public Property RECOGNITION_UNIT_FUNCTION_VERSION() As String
            Get
                Return Me.rECOGNITION_UNIT_FUNCTION_VERSIONField
            End Get
            Set
                Me.rECOGNITION_UNIT_FUNCTION_VERSIONField = value
            End Set
        End Property
        
        Public Property RECOGNITION_UNIT_SERIAL_NUMBER() As String
            Get
                Return Me.rECOGNITION_UNIT_SERIAL_NUMBERField
            End Get
            Set
                Me.rECOGNITION_UNIT_SERIAL_NUMBERField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Element RECOGNITION_TOTAL_VERSION1 is a separate name from
        ''' RECOGNITION_TOTAL_VERSION1_AP. Each maps one-to-one to its own property.
        ''' </summary>
        Public Property RECOGNITION_TOTAL_VERSION1() As String
            Get
                Return Me.rECOGNITION_TOTAL_VERSION1Field
            End Get
            Set
                Me.rECOGNITION_TOTAL_VERSION1Field = value
            End Set
        End Property
        
        Public Property RECOGNITION_TOTAL_VERSION1_AP() As String
            Get
                Return Me.rECOGNITION_TOTAL_VERSION1_APField
            End Get
            Set
                Me.rECOGNITION_TOTAL_VERSION1_APField = value
            End Set
        End Property
        
        Public Property RECOGNITION_TOTAL_VERSION1_FPGA1() As String
            Get
                Return Me.rECOGNITION_TOTAL_VERSION1_FPGA1Field
            End Get
            Set
                Me.rECOGNITION_TOTAL_VERSION1_FPGA1Field = value
            End Set
        End Property
        
        Public Property RECOGNITION_TOTAL_VERSION1_FPGA2() As String
            Get
                Return Me.rECOGNITION_TOTAL_VERSION1_FPGA2Field
            End Get
            Set
                Me.rECOGNITION_TOTAL_VERSION1_FPGA2Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' The ISO in this name is just part of the element name. The value is stored as text with
        ''' no format rule.
        ''' </summary>
        Public Property RECOGNITION_TOTAL_VERSION2_ISO() As String
            Get
                Return Me.rECOGNITION_TOTAL_VERSION2_ISOField
            End Get
            Set
                Me.rECOGNITION_TOTAL_VERSION2_ISOField = value
            End Set
        End Property
        
        Public Property RECOGNITION_TOTAL_VERSION2_DETAIL_INF() As String
            Get
                Return Me.rECOGNITION_TOTAL_VERSION2_DETAIL_INFField
            End Get
            Set
                Me.rECOGNITION_TOTAL_VERSION2_DETAIL_INFField = value
            End Set
        End Property
        
        Public Property RECOGNITION_TOTAL_VERSION2_VERSION() As String
            Get
                Return Me.rECOGNITION_TOTAL_VERSION2_VERSIONField
            End Get
            Set
                Me.rECOGNITION_TOTAL_VERSION2_VERSIONField = value
            End Set
        End Property
        
        Public Property RECOGNITION_TOTAL_VERSION2_MARKET_VERSION() As String
            Get
                Return Me.rECOGNITION_TOTAL_VERSION2_MARKET_VERSIONField
            End Get
            Set
                Me.rECOGNITION_TOTAL_VERSION2_MARKET_VERSIONField = value
            End Set
        End Property
        
        Public Property RECOGNITION_TOTAL_VERSION2_DETAIL_INF2() As String
            Get
                Return Me.rECOGNITION_TOTAL_VERSION2_DETAIL_INF2Field
            End Get
            Set
                Me.rECOGNITION_TOTAL_VERSION2_DETAIL_INF2Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' The same element name also appears in every device class except RCW100RomVerType, so
        ''' code reading a serial generically can use this property name on those four classes.
        ''' </summary>
        Public Property DEVICE_SERIAL_NUMBER() As String
            Get
                Return Me.dEVICE_SERIAL_NUMBERField
            End Get
            Set
                Me.dEVICE_SERIAL_NUMBERField = value
            End Set
        End Property
        
        Public Property DEVICE_HARDWARE_REVISION() As String
            Get
                Return Me.dEVICE_HARDWARE_REVISIONField
            End Get
            Set
                Me.dEVICE_HARDWARE_REVISIONField = value
            End Set
        End Property
        
        Public Property IF_CASSETTE_SERIAL_NUMBER() As String
            Get
                Return Me.iF_CASSETTE_SERIAL_NUMBERField
            End Get
            Set
                Me.iF_CASSETTE_SERIAL_NUMBERField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns the date text exactly as stored, whatever its format.
        ''' </summary>
        Public Property INSTALL_DATE() As String
            Get
                Return Me.iNSTALL_DATEField
            End Get
            Set
                Me.iNSTALL_DATEField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as an unqualified TemplateVersions wrapper with one TemplateVersion item per
        ''' entry. As with DepositCurrency, Nothing entries are skipped and a Nothing array drops
        ''' the wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.Xml.Serialization.XmlArrayItemAttribute("TemplateVersion", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property TemplateVersions() As TemplateVersionType()
            Get
                ' Returns the live array, so edits to its items affect this object.
                Return Me.templateVersionsField
            End Get
            Set
                Me.templateVersionsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Has no element content: both members are qualified attributes, so each TemplateVersion item
    ''' is an empty element carrying its data on the start tag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class TemplateVersionType
        
        ''' <summary>
        ''' Holds the text of the qualified cc attribute. It has the same attribute name as
        ''' ForeignAmountType's cc, but the two classes share no code.
        ''' </summary>
        Private ccField As String
        
        ''' <summary>
        ''' Version text for one template item. It is not parsed or compared here.
        ''' </summary>
        Private versionField As String
        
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
        ''' The lower-case attribute name version comes from the property spelling. Renaming the
        ''' property to Version would change the attribute the other side sees.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Shares the three MAIN_ strings, DEVICE_SERIAL_NUMBER, INSTALL_DATE and TemplateVersions with
    ''' RCW200RomVerType. It uses BV_ members in place of the RECOGNITION_ ones and names its
    ''' revision HARDWARE_REVISION without the DEVICE_ prefix, so code copying values between the
    ''' two must map those names by hand.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class RBW200RomVerType
        
        ''' <summary>
        ''' Same element name as RCW200RomVerType's MAIN_TOTAL_VERSION, but declared separately
        ''' because this class has its own XML type.
        ''' </summary>
        Private mAIN_TOTAL_VERSIONField As String
        
        Private mAIN_FW_VERSIONField As String
        
        Private mAIN_FPGA_VERSIONField As String
        
        ''' <summary>
        ''' First of eleven BV_ strings. All are independent text elements with no checks between
        ''' them.
        ''' </summary>
        Private bV_TOTAL_VERSION1Field As String
        
        Private bV_TOTAL_VERSION2_NATION_CODEField As String
        
        Private bV_TOTAL_VERSION2_DETAIL_INFField As String
        
        Private bV_TOTAL_VERSION2_TEMPLATEField As String
        
        Private bV_MAIN_CPU_IPL_VERSIONField As String
        
        Private bV_UNIT_IDField As String
        
        Private bV_UNIT_TOTAL_VERSIONField As String
        
        Private bV_UNIT_FUNCTION_VERSIONField As String
        
        Private bV_TEMPLATE_LOGICAL_VERSIONField As String
        
        Private bV_MODEL_CODEField As String
        
        Private bV_UNIT_NAMEField As String
        
        Private dEVICE_SERIAL_NUMBERField As String
        
        ''' <summary>
        ''' Element HARDWARE_REVISION. The RCW200 class calls this value DEVICE_HARDWARE_REVISION,
        ''' so a shared lookup by name will not find it there.
        ''' </summary>
        Private hARDWARE_REVISIONField As String
        
        ''' <summary>
        ''' Unique to this class among the device types. It takes the place of
        ''' IF_CASSETTE_SERIAL_NUMBER in RCW200RomVerType.
        ''' </summary>
        Private cOLLECTION_CONTAINER_SERIAL_NUMBERField As String
        
        Private iNSTALL_DATEField As String
        
        ''' <summary>
        ''' Same TemplateVersionType array as in RCW200RomVerType, with the same Nothing and
        ''' empty-array behaviour.
        ''' </summary>
        Private templateVersionsField() As TemplateVersionType
        
        Public Property MAIN_TOTAL_VERSION() As String
            Get
                Return Me.mAIN_TOTAL_VERSIONField
            End Get
            Set
                Me.mAIN_TOTAL_VERSIONField = value
            End Set
        End Property
        
        Public Property MAIN_FW_VERSION() As String
            Get
                Return Me.mAIN_FW_VERSIONField
            End Get
            Set
                Me.mAIN_FW_VERSIONField = value
            End Set
        End Property
        
        Public Property MAIN_FPGA_VERSION() As String
            Get
                Return Me.mAIN_FPGA_VERSIONField
            End Get
            Set
                Me.mAIN_FPGA_VERSIONField = value
            End Set
        End Property
        
        Public Property BV_TOTAL_VERSION1() As String
            Get
                Return Me.bV_TOTAL_VERSION1Field
            End Get
            Set
                Me.bV_TOTAL_VERSION1Field = value
            End Set
        End Property
        
        Public Property BV_TOTAL_VERSION2_NATION_CODE() As String
            Get
                Return Me.bV_TOTAL_VERSION2_NATION_CODEField
            End Get
            Set
                Me.bV_TOTAL_VERSION2_NATION_CODEField = value
            End Set
        End Property
        
        Public Property BV_TOTAL_VERSION2_DETAIL_INF() As String
            Get
                Return Me.bV_TOTAL_VERSION2_DETAIL_INFField
            End Get
            Set
                Me.bV_TOTAL_VERSION2_DETAIL_INFField = value
            End Set
        End Property
        
        Public Property BV_TOTAL_VERSION2_TEMPLATE() As String
            Get
                Return Me.bV_TOTAL_VERSION2_TEMPLATEField
            End Get
            Set
                Me.bV_TOTAL_VERSION2_TEMPLATEField = value
            End Set
        End Property
        
        Public Property BV_MAIN_CPU_IPL_VERSION() As String
            Get
                Return Me.bV_MAIN_CPU_IPL_VERSIONField
            End Get
            Set
                Me.bV_MAIN_CPU_IPL_VERSIONField = value
            End Set
        End Property
        
        Public Property BV_UNIT_ID() As String
            Get
                Return Me.bV_UNIT_IDField
            End Get
            Set
                Me.bV_UNIT_IDField = value
            End Set
        End Property
        
        Public Property BV_UNIT_TOTAL_VERSION() As String
            Get
                Return Me.bV_UNIT_TOTAL_VERSIONField
            End Get
            Set
                Me.bV_UNIT_TOTAL_VERSIONField = value
            End Set
        End Property
        
        Public Property BV_UNIT_FUNCTION_VERSION() As String
            Get
                Return Me.bV_UNIT_FUNCTION_VERSIONField
            End Get
            Set
                Me.bV_UNIT_FUNCTION_VERSIONField = value
            End Set
        End Property
        
        Public Property BV_TEMPLATE_LOGICAL_VERSION() As String
            Get
                Return Me.bV_TEMPLATE_LOGICAL_VERSIONField
            End Get
            Set
                Me.bV_TEMPLATE_LOGICAL_VERSIONField = value
            End Set
        End Property
        
        Public Property BV_MODEL_CODE() As String
            Get
                Return Me.bV_MODEL_CODEField
            End Get
            Set
                Me.bV_MODEL_CODEField = value
            End Set
        End Property
        
        Public Property BV_UNIT_NAME() As String
            Get
                Return Me.bV_UNIT_NAMEField
            End Get
            Set
                Me.bV_UNIT_NAMEField = value
            End Set
        End Property
        
        Public Property DEVICE_SERIAL_NUMBER() As String
            Get
                Return Me.dEVICE_SERIAL_NUMBERField
            End Get
            Set
                Me.dEVICE_SERIAL_NUMBERField = value
            End Set
        End Property
        
        Public Property HARDWARE_REVISION() As String
            Get
                Return Me.hARDWARE_REVISIONField
            End Get
            Set
                Me.hARDWARE_REVISIONField = value
            End Set
        End Property
        
        Public Property COLLECTION_CONTAINER_SERIAL_NUMBER() As String
            Get
                Return Me.cOLLECTION_CONTAINER_SERIAL_NUMBERField
            End Get
            Set
                Me.cOLLECTION_CONTAINER_SERIAL_NUMBERField = value
            End Set
        End Property
        
        Public Property INSTALL_DATE() As String
            Get
                Return Me.iNSTALL_DATEField
            End Get
            Set
                Me.iNSTALL_DATEField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unqualified wrapper and items, matching the RCW200 class. An item list with Nothing
        ''' entries writes fewer TemplateVersion elements than the array length.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.Xml.Serialization.XmlArrayItemAttribute("TemplateVersion", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property TemplateVersions() As TemplateVersionType()
            Get
                Return Me.templateVersionsField
            End Get
            Set
                Me.templateVersionsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The smallest of the recognition-style version sets: seven strings, with no TemplateVersions
    ''' list and no INSTALL_DATE. Its template data is two single strings rather than a list of
    ''' TemplateVersionType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class RCW50RomVerType
        
        Private mAIN_TOTAL_VERSIONField As String
        
        Private mAIN_FW_VERSIONField As String
        
        Private mAIN_FPGA_VERSIONField As String
        
        Private rECOGNITION_UNIT_VERSIONField As String
        
        ''' <summary>
        ''' A single nation-code string, where the 200 classes can carry several template items.
        ''' Callers expecting a list must treat this as one value.
        ''' </summary>
        Private rECOGNITION_UNIT_TEMPLATE_NATION_CODEField As String
        
        Private rECOGNITION_UNIT_TEMPLATE_VERSIONField As String
        
        ''' <summary>
        ''' DEVICE_SERIAL_NUMBER is the last element written for this class.
        ''' </summary>
        Private dEVICE_SERIAL_NUMBERField As String
        
        Public Property MAIN_TOTAL_VERSION() As String
            Get
                Return Me.mAIN_TOTAL_VERSIONField
            End Get
            Set
                Me.mAIN_TOTAL_VERSIONField = value
            End Set
        End Property
        
        Public Property MAIN_FW_VERSION() As String
            Get
                Return Me.mAIN_FW_VERSIONField
            End Get
            Set
                Me.mAIN_FW_VERSIONField = value
            End Set
        End Property
        
        Public Property MAIN_FPGA_VERSION() As String
            Get
                Return Me.mAIN_FPGA_VERSIONField
            End Get
            Set
                Me.mAIN_FPGA_VERSIONField = value
            End Set
        End Property
        
        Public Property RECOGNITION_UNIT_VERSION() As String
            Get
                Return Me.rECOGNITION_UNIT_VERSIONField
            End Get
            Set
                Me.rECOGNITION_UNIT_VERSIONField = value
            End Set
        End Property
        
        Public Property RECOGNITION_UNIT_TEMPLATE_NATION_CODE() As String
            Get
                Return Me.rECOGNITION_UNIT_TEMPLATE_NATION_CODEField
            End Get
            Set
                Me.rECOGNITION_UNIT_TEMPLATE_NATION_CODEField = value
            End Set
        End Property
        
        Public Property RECOGNITION_UNIT_TEMPLATE_VERSION() As String
            Get
                Return Me.rECOGNITION_UNIT_TEMPLATE_VERSIONField
            End Get
            Set
                Me.rECOGNITION_UNIT_TEMPLATE_VERSIONField = value
            End Set
        End Property
        
        Public Property DEVICE_SERIAL_NUMBER() As String
            Get
                Return Me.dEVICE_SERIAL_NUMBERField
            End Get
            Set
                Me.dEVICE_SERIAL_NUMBERField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the same sixteen strings as the first sixteen members of RBW200RomVerType, without
    ''' COLLECTION_CONTAINER_SERIAL_NUMBER, INSTALL_DATE or TemplateVersions.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class RBW50RomVerType
        
        Private mAIN_TOTAL_VERSIONField As String
        
        Private mAIN_FW_VERSIONField As String
        
        Private mAIN_FPGA_VERSIONField As String
        
        Private bV_TOTAL_VERSION1Field As String
        
        Private bV_TOTAL_VERSION2_NATION_CODEField As String
        
        Private bV_TOTAL_VERSION2_DETAIL_INFField As String
        
        Private bV_TOTAL_VERSION2_TEMPLATEField As String
        
        Private bV_MAIN_CPU_IPL_VERSIONField As String
        
        Private bV_UNIT_IDField As String
        
        Private bV_UNIT_TOTAL_VERSIONField As String
        
        Private bV_UNIT_FUNCTION_VERSIONField As String
        
        Private bV_TEMPLATE_LOGICAL_VERSIONField As String
        
        Private bV_MODEL_CODEField As String
        
        Private bV_UNIT_NAMEField As String
        
        Private dEVICE_SERIAL_NUMBERField As String
        
        ''' <summary>
        ''' HARDWARE_REVISION is the final element for this class. No list follows it, unlike in
        ''' RBW200RomVerType.
        ''' </summary>
        Private hARDWARE_REVISIONField As String
        
        ''' <summary>
        ''' Element names here match RBW200RomVerType's, so values with the same name can be copied
        ''' property by property between the two.
        ''' </summary>
        Public Property MAIN_TOTAL_VERSION() As String
            Get
                Return Me.mAIN_TOTAL_VERSIONField
            End Get
            Set
                Me.mAIN_TOTAL_VERSIONField = value
            End Set
        End Property
        
        Public Property MAIN_FW_VERSION() As String
            Get
                Return Me.mAIN_FW_VERSIONField
            End Get
            Set
                Me.mAIN_FW_VERSIONField = value
            End Set
        End Property
        
        Public Property MAIN_FPGA_VERSION() As String
            Get
                Return Me.mAIN_FPGA_VERSIONField
            End Get
            Set
                Me.mAIN_FPGA_VERSIONField = value
            End Set
        End Property
        
        Public Property BV_TOTAL_VERSION1() As String
            Get
                Return Me.bV_TOTAL_VERSION1Field
            End Get
            Set
                Me.bV_TOTAL_VERSION1Field = value
            End Set
        End Property
        
        Public Property BV_TOTAL_VERSION2_NATION_CODE() As String
            Get
                Return Me.bV_TOTAL_VERSION2_NATION_CODEField
            End Get
            Set
                Me.bV_TOTAL_VERSION2_NATION_CODEField = value
            End Set
        End Property
        
        Public Property BV_TOTAL_VERSION2_DETAIL_INF() As String
            Get
                Return Me.bV_TOTAL_VERSION2_DETAIL_INFField
            End Get
            Set
                Me.bV_TOTAL_VERSION2_DETAIL_INFField = value
            End Set
        End Property
        
        Public Property BV_TOTAL_VERSION2_TEMPLATE() As String
            Get
                Return Me.bV_TOTAL_VERSION2_TEMPLATEField
            End Get
            Set
                Me.bV_TOTAL_VERSION2_TEMPLATEField = value
            End Set
        End Property
        
        Public Property BV_MAIN_CPU_IPL_VERSION() As String
            Get
                Return Me.bV_MAIN_CPU_IPL_VERSIONField
            End Get
            Set
                Me.bV_MAIN_CPU_IPL_VERSIONField = value
            End Set
        End Property
        
        Public Property BV_UNIT_ID() As String
            Get
                Return Me.bV_UNIT_IDField
            End Get
            Set
                Me.bV_UNIT_IDField = value
            End Set
        End Property
        
        Public Property BV_UNIT_TOTAL_VERSION() As String
            Get
                Return Me.bV_UNIT_TOTAL_VERSIONField
            End Get
            Set
                Me.bV_UNIT_TOTAL_VERSIONField = value
            End Set
        End Property
        
        Public Property BV_UNIT_FUNCTION_VERSION() As String
            Get
                Return Me.bV_UNIT_FUNCTION_VERSIONField
            End Get
            Set
                Me.bV_UNIT_FUNCTION_VERSIONField = value
            End Set
        End Property
        
        Public Property BV_TEMPLATE_LOGICAL_VERSION() As String
            Get
                Return Me.bV_TEMPLATE_LOGICAL_VERSIONField
            End Get
            Set
                Me.bV_TEMPLATE_LOGICAL_VERSIONField = value
            End Set
        End Property
        
        Public Property BV_MODEL_CODE() As String
            Get
                Return Me.bV_MODEL_CODEField
            End Get
            Set
                Me.bV_MODEL_CODEField = value
            End Set
        End Property
        
        Public Property BV_UNIT_NAME() As String
            Get
                Return Me.bV_UNIT_NAMEField
            End Get
            Set
                Me.bV_UNIT_NAMEField = value
            End Set
        End Property
        
        Public Property DEVICE_SERIAL_NUMBER() As String
            Get
                Return Me.dEVICE_SERIAL_NUMBERField
            End Get
            Set
                Me.dEVICE_SERIAL_NUMBERField = value
            End Set
        End Property
        
        Public Property HARDWARE_REVISION() As String
            Get
                Return Me.hARDWARE_REVISIONField
            End Get
            Set
                Me.hARDWARE_REVISIONField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Four strings whose names, apart from MAIN_AP, share none of the MAIN_TOTAL, FW or FPGA names
    ''' of the other device classes. It has no serial number or template list, so generic code
    ''' reading those fields must handle this class separately.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class RCW100RomVerType
        
        Private cV_APField As String
        
        ''' <summary>
        ''' Text only. The class applies no code list or length rule.
        ''' </summary>
        Private cV_COUNTRYField As String
        
        Private mAIN_APField As String
        
        Private sPEC_INFOField As String
        
        Public Property CV_AP() As String
            Get
                Return Me.cV_APField
            End Get
            Set
                Me.cV_APField = value
            End Set
        End Property
        
        Public Property CV_COUNTRY() As String
            Get
                Return Me.cV_COUNTRYField
            End Get
            Set
                Me.cV_COUNTRYField = value
            End Set
        End Property
        
        Public Property MAIN_AP() As String
            Get
                Return Me.mAIN_APField
            End Get
            Set
                Me.mAIN_APField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last element written for this class, after CV_AP, CV_COUNTRY and MAIN_AP in declaration
        ''' order.
        ''' </summary>
        Public Property SPEC_INFO() As String
            Get
                Return Me.sPEC_INFOField
            End Get
            Set
                Me.sPEC_INFOField = value
            End Set
        End Property
    End Class
    
End Namespace
