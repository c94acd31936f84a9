' Defines data classes that the .NET XmlSerializer maps to and from XML, all in one schema
' namespace. They cover ROM version replies for several device models, plus login, logout and
' event-status messages. Each class holds only private String or nested-object fields behind
' public properties that read and write them unchanged, with no validation, defaults or rules
' across fields. RomVersionResponseType is the hub: it holds common header strings, one optional
' nested object per model type and an integer-typed result attribute. No call order is required:
' XmlSerializer creates an instance, sets the properties whose elements it recognises and leaves
' the rest as Nothing.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace com.glory.fcc.service
	
	<System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class RBW150RomVerType
		
		''' <summary>
		''' Each private field backs one public property whose name is the field name with its first
		''' letter upper-cased and the Field suffix dropped. XmlSerializer uses only the public
		''' properties, so element names come from the property names. The Serializable attribute
		''' makes formatter-based serialization use the private field names instead, so renaming
		''' either side changes a different serialized form. The class-level DebuggerStepThrough
		''' attribute, repeated on every class here, makes the debugger step over these accessors
		''' rather than into them.
		''' </summary>
		Private uP_TOTAL_VERSIONField As String
		
		Private uP_FW_VERSIONField As String
		
		Private uP_CPLD_VERSIONField As String
		
		Private uP_FPGA_VERSIONField As String
		
		Private lOW_TOTAL_VERSIONField As String
		
		Private lOW_FW_VERSIONField As String
		
		Private lOW_CPLD_VERSIONField As String
		
		Private lOW_FPGA_VERSIONField As String
		
		Private bV_TOTAL_VERSION1Field As String
		
		''' <summary>
		''' The three BV_TOTAL_VERSION2_ fields are separate strings. Nothing in this class joins or
		''' splits them, so a consumer wanting one combined value must concatenate them itself.
		''' </summary>
		Private bV_TOTAL_VERSION2_NATION_CODEField As String
		
		Private bV_TOTAL_VERSION2_DETAIL_INFField As String
		
		Private bV_TOTAL_VERSION2_TEMPLATEField As String
		
		Private bV_MAIN_CPU_IPL_VERSIONField As String
		
		Private bV_UNIT_IDField As String
		
		Private bV_UNIT_TOTAL_VERSIONField As String
		
		Private bV_UNIT_FUNCTION_VERSIONField As String
		
		Private bV_TEMPLATE_LOGICAL_VERSIONField As String
		
		Private bV_MODEL_CODEField As String
		
		''' <summary>
		''' With no XmlElement attribute, this property serializes as an element named
		''' UP_TOTAL_VERSION in the class's namespace. A value of Nothing writes no element, while
		''' an empty string writes an empty element. On reading, a missing element leaves Nothing
		''' and an empty one yields an empty string, so callers must check for both.
		''' </summary>
		Public Property UP_TOTAL_VERSION() As String
			Get
				Return Me.uP_TOTAL_VERSIONField
			End Get
			Set
				' The setter stores whatever it receives, including Nothing, empty or non-numeric
				' text, so any format check on version strings has to be done by the caller.
				Me.uP_TOTAL_VERSIONField = value
			End Set
		End Property
		
		Public Property UP_FW_VERSION() As String
			Get
				Return Me.uP_FW_VERSIONField
			End Get
			Set
				Me.uP_FW_VERSIONField = value
			End Set
		End Property
		
		Public Property UP_CPLD_VERSION() As String
			Get
				Return Me.uP_CPLD_VERSIONField
			End Get
			Set
				Me.uP_CPLD_VERSIONField = value
			End Set
		End Property
		
		Public Property UP_FPGA_VERSION() As String
			Get
				Return Me.uP_FPGA_VERSIONField
			End Get
			Set
				Me.uP_FPGA_VERSIONField = value
			End Set
		End Property
		
		''' <summary>
		''' The LOW_ group repeats the TOTAL, FW, CPLD and FPGA pattern of the UP_ group. The two
		''' groups are independent fields with no shared type, so code treating them alike must name
		''' each property.
		''' </summary>
		Public Property LOW_TOTAL_VERSION() As String
			Get
				Return Me.lOW_TOTAL_VERSIONField
			End Get
			Set
				Me.lOW_TOTAL_VERSIONField = value
			End Set
		End Property
		
		Public Property LOW_FW_VERSION() As String
			Get
				Return Me.lOW_FW_VERSIONField
			End Get
			Set
				Me.lOW_FW_VERSIONField = value
			End Set
		End Property
		
		Public Property LOW_CPLD_VERSION() As String
			Get
				Return Me.lOW_CPLD_VERSIONField
			End Get
			Set
				Me.lOW_CPLD_VERSIONField = value
			End Set
		End Property
		
		Public Property LOW_FPGA_VERSION() As String
			Get
				Return Me.lOW_FPGA_VERSIONField
			End Get
			Set
				Me.lOW_FPGA_VERSIONField = value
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
	End Class
	
	<System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class RBW100HVE200RomVerType
		
		''' <summary>
		''' Groups the strings held under the RBW100HVE200 element of RomVersionResponseType. Many
		''' of its element names (BV_GENERAL1, IPL, UN_CC, MAIN_AP, SPEC_INFO and others) also occur
		''' in RBW100RomVerType, but the two are distinct types. An object of one cannot be assigned
		''' to a property typed as the other, and a change to one class does not carry over to the
		''' other.
		''' </summary>
		Private bV_GENERAL1Field As String
		
		Private bV_GENERAL2Field As String
		
		Private iPLField As String
		
		Private bV_APField As String
		
		Private bV_SNAPField As String
		
		Private fPGAField As String
		
		Private bV_PARAM1Field As String
		
		Private bV_PARAM2Field As String
		
		Private bV_SETTINGVALUEField As String
		
		Private uN_OPALL1Field As String
		
		Private uN_OPALL2Field As String
		
		Private uN_GENERALField As String
		
		Private uN_FUNCField As String
		
		Private uN_CCField As String
		
		Private uN_CMBField As String
		
		Private mAIN_APField As String
		
		Private cOLLECT_SERIALField As String
		
		Private sPEC_INFOField As String
		
		Public Property BV_GENERAL1() As String
			Get
				Return Me.bV_GENERAL1Field
			End Get
			Set
				Me.bV_GENERAL1Field = value
			End Set
		End Property
		
		Public Property BV_GENERAL2() As String
			Get
				Return Me.bV_GENERAL2Field
			End Get
			Set
				Me.bV_GENERAL2Field = value
			End Set
		End Property
		
		''' <summary>
		''' IPL appears in four classes of this file, each as its own property. XmlSerializer binds
		''' an IPL element by the model element that encloses it, so the same element name fills a
		''' different class depending on its parent.
		''' </summary>
		Public Property IPL() As String
			Get
				Return Me.iPLField
			End Get
			Set
				Me.iPLField = value
			End Set
		End Property
		
		Public Property BV_AP() As String
			Get
				Return Me.bV_APField
			End Get
			Set
				Me.bV_APField = value
			End Set
		End Property
		
		''' <summary>
		''' BV_SNAP exists here but not in RBW100RomVerType, which has BV_DL and BV_FORMAT that this
		''' class lacks. An element of the other kind arriving under this parent is skipped by
		''' XmlSerializer without error, and no property receives its value.
		''' </summary>
		Public Property BV_SNAP() As String
			Get
				Return Me.bV_SNAPField
			End Get
			Set
				Me.bV_SNAPField = value
			End Set
		End Property
		
		Public Property FPGA() As String
			Get
				Return Me.fPGAField
			End Get
			Set
				Me.fPGAField = value
			End Set
		End Property
		
		Public Property BV_PARAM1() As String
			Get
				Return Me.bV_PARAM1Field
			End Get
			Set
				Me.bV_PARAM1Field = value
			End Set
		End Property
		
		Public Property BV_PARAM2() As String
			Get
				Return Me.bV_PARAM2Field
			End Get
			Set
				Me.bV_PARAM2Field = value
			End Set
		End Property
		
		Public Property BV_SETTINGVALUE() As String
			Get
				Return Me.bV_SETTINGVALUEField
			End Get
			Set
				Me.bV_SETTINGVALUEField = value
			End Set
		End Property
		
		Public Property UN_OPALL1() As String
			Get
				Return Me.uN_OPALL1Field
			End Get
			Set
				Me.uN_OPALL1Field = value
			End Set
		End Property
		
		Public Property UN_OPALL2() As String
			Get
				Return Me.uN_OPALL2Field
			End Get
			Set
				Me.uN_OPALL2Field = value
			End Set
		End Property
		
		Public Property UN_GENERAL() As String
			Get
				Return Me.uN_GENERALField
			End Get
			Set
				Me.uN_GENERALField = value
			End Set
		End Property
		
		Public Property UN_FUNC() As String
			Get
				Return Me.uN_FUNCField
			End Get
			Set
				Me.uN_FUNCField = value
			End Set
		End Property
		
		Public Property UN_CC() As String
			Get
				Return Me.uN_CCField
			End Get
			Set
				Me.uN_CCField = value
			End Set
		End Property
		
		Public Property UN_CMB() As String
			Get
				Return Me.uN_CMBField
			End Get
			Set
				Me.uN_CMBField = value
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
		
		Public Property COLLECT_SERIAL() As String
			Get
				Return Me.cOLLECT_SERIALField
			End Get
			Set
				Me.cOLLECT_SERIALField = value
			End Set
		End Property
		
		Public Property SPEC_INFO() As String
			Get
				Return Me.sPEC_INFOField
			End Get
			Set
				Me.sPEC_INFOField = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class RBW100RomVerType
		
		''' <summary>
		''' Backs the RBW100 element of RomVersionResponseType with twenty string properties, one
		''' element each.
		''' </summary>
		Private bV_GENERAL1Field As String
		
		Private bV_GENERAL2Field As String
		
		Private iPLField As String
		
		Private bV_DLField As String
		
		Private bV_APField As String
		
		Private bV_PARAM1Field As String
		
		Private bV_PARAM2Field As String
		
		Private bV_FORMATField As String
		
		Private pLD1Field As String
		
		Private fPGA1Field As String
		
		Private pLD2Field As String
		
		Private fPGA2Field As String
		
		Private uN_GENERALField As String
		
		Private uN_FUNCField As String
		
		Private uN_SERIALField As String
		
		Private uN_CCField As String
		
		Private uN_CMBField As String
		
		Private mAIN_APField As String
		
		Private cOLLECT_SERIALField As String
		
		Private sPEC_INFOField As String
		
		Public Property BV_GENERAL1() As String
			Get
				Return Me.bV_GENERAL1Field
			End Get
			Set
				Me.bV_GENERAL1Field = value
			End Set
		End Property
		
		Public Property BV_GENERAL2() As String
			Get
				Return Me.bV_GENERAL2Field
			End Get
			Set
				Me.bV_GENERAL2Field = value
			End Set
		End Property
		
		Public Property IPL() As String
			Get
				Return Me.iPLField
			End Get
			Set
				Me.iPLField = value
			End Set
		End Property
		
		Public Property BV_DL() As String
			Get
				Return Me.bV_DLField
			End Get
			Set
				Me.bV_DLField = value
			End Set
		End Property
		
		Public Property BV_AP() As String
			Get
				Return Me.bV_APField
			End Get
			Set
				Me.bV_APField = value
			End Set
		End Property
		
		Public Property BV_PARAM1() As String
			Get
				Return Me.bV_PARAM1Field
			End Get
			Set
				Me.bV_PARAM1Field = value
			End Set
		End Property
		
		Public Property BV_PARAM2() As String
			Get
				Return Me.bV_PARAM2Field
			End Get
			Set
				Me.bV_PARAM2Field = value
			End Set
		End Property
		
		Public Property BV_FORMAT() As String
			Get
				Return Me.bV_FORMATField
			End Get
			Set
				Me.bV_FORMATField = value
			End Set
		End Property
		
		''' <summary>
		''' PLD1/FPGA1 and PLD2/FPGA2 are four independent strings, not an array. Adding a third
		''' pair means adding new fields and properties rather than growing a collection.
		''' </summary>
		Public Property PLD1() As String
			Get
				Return Me.pLD1Field
			End Get
			Set
				Me.pLD1Field = value
			End Set
		End Property
		
		Public Property FPGA1() As String
			Get
				Return Me.fPGA1Field
			End Get
			Set
				Me.fPGA1Field = value
			End Set
		End Property
		
		Public Property PLD2() As String
			Get
				Return Me.pLD2Field
			End Get
			Set
				Me.pLD2Field = value
			End Set
		End Property
		
		Public Property FPGA2() As String
			Get
				Return Me.fPGA2Field
			End Get
			Set
				Me.fPGA2Field = value
			End Set
		End Property
		
		Public Property UN_GENERAL() As String
			Get
				Return Me.uN_GENERALField
			End Get
			Set
				Me.uN_GENERALField = value
			End Set
		End Property
		
		Public Property UN_FUNC() As String
			Get
				Return Me.uN_FUNCField
			End Get
			Set
				Me.uN_FUNCField = value
			End Set
		End Property
		
		''' <summary>
		''' UN_SERIAL is present here but absent from RBW100HVE200RomVerType, which has UN_OPALL1
		''' and UN_OPALL2 in its place. Mapping code between the two classes cannot copy member for
		''' member.
		''' </summary>
		Public Property UN_SERIAL() As String
			Get
				Return Me.uN_SERIALField
			End Get
			Set
				Me.uN_SERIALField = value
			End Set
		End Property
		
		Public Property UN_CC() As String
			Get
				Return Me.uN_CCField
			End Get
			Set
				Me.uN_CCField = value
			End Set
		End Property
		
		Public Property UN_CMB() As String
			Get
				Return Me.uN_CMBField
			End Get
			Set
				Me.uN_CMBField = value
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
		
		Public Property COLLECT_SERIAL() As String
			Get
				Return Me.cOLLECT_SERIALField
			End Get
			Set
				Me.cOLLECT_SERIALField = value
			End Set
		End Property
		
		Public Property SPEC_INFO() As String
			Get
				Return Me.sPEC_INFOField
			End Get
			Set
				Me.sPEC_INFOField = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class RBG200RomVerType
		
		''' <summary>
		''' Unlike most model classes here, these four property names use mixed case. XML element
		''' names are case-sensitive, so an incoming element spelled UPPERUNIT would not bind to
		''' UpperUnit, and the property would stay Nothing.
		''' </summary>
		Private upperUnitField As String
		
		Private bVUnitField As String
		
		Private iFBoardField As String
		
		Private lowerUnitField As String
		
		Public Property UpperUnit() As String
			Get
				Return Me.upperUnitField
			End Get
			Set
				Me.upperUnitField = value
			End Set
		End Property
		
		Public Property BVUnit() As String
			Get
				Return Me.bVUnitField
			End Get
			Set
				Me.bVUnitField = value
			End Set
		End Property
		
		Public Property IFBoard() As String
			Get
				Return Me.iFBoardField
			End Get
			Set
				Me.iFBoardField = value
			End Set
		End Property
		
		Public Property LowerUnit() As String
			Get
				Return Me.lowerUnitField
			End Get
			Set
				Me.lowerUnitField = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class RZ100RomVerType
		
		''' <summary>
		''' Backs the RZ100 element with seventeen strings, including eight numbered CST entries.
		''' </summary>
		Private uP_APLField As String
		
		Private eSCROWField As String
		
		Private bV_CONTROLField As String
		
		Private bV_DLField As String
		
		Private bV_SETField As String
		
		Private bV_FORMATField As String
		
		Private bV_PLDField As String
		
		Private lOW_APLField As String
		
		Private cST1Field As String
		
		Private cST2Field As String
		
		Private cST3Field As String
		
		Private cST4Field As String
		
		Private cST5Field As String
		
		Private cST6Field As String
		
		Private cST7Field As String
		
		Private cST8Field As String
		
		Private cOLLECTField As String
		
		Public Property UP_APL() As String
			Get
				Return Me.uP_APLField
			End Get
			Set
				Me.uP_APLField = value
			End Set
		End Property
		
		''' <summary>
		''' ESCROW and the odd-numbered CST entries are the five members here with no counterpart in
		''' RZ50RomVerType.
		''' </summary>
		Public Property ESCROW() As String
			Get
				Return Me.eSCROWField
			End Get
			Set
				Me.eSCROWField = value
			End Set
		End Property
		
		Public Property BV_CONTROL() As String
			Get
				Return Me.bV_CONTROLField
			End Get
			Set
				Me.bV_CONTROLField = value
			End Set
		End Property
		
		Public Property BV_DL() As String
			Get
				Return Me.bV_DLField
			End Get
			Set
				Me.bV_DLField = value
			End Set
		End Property
		
		Public Property BV_SET() As String
			Get
				Return Me.bV_SETField
			End Get
			Set
				Me.bV_SETField = value
			End Set
		End Property
		
		Public Property BV_FORMAT() As String
			Get
				Return Me.bV_FORMATField
			End Get
			Set
				Me.bV_FORMATField = value
			End Set
		End Property
		
		Public Property BV_PLD() As String
			Get
				Return Me.bV_PLDField
			End Get
			Set
				Me.bV_PLDField = value
			End Set
		End Property
		
		Public Property LOW_APL() As String
			Get
				Return Me.lOW_APLField
			End Get
			Set
				Me.lOW_APLField = value
			End Set
		End Property
		
		''' <summary>
		''' CST1 to CST8 are fixed, separately named properties rather than a list. Code that loops
		''' over them has to name each one, and a CST9 element in incoming XML would be ignored.
		''' </summary>
		Public Property CST1() As String
			Get
				Return Me.cST1Field
			End Get
			Set
				Me.cST1Field = value
			End Set
		End Property
		
		Public Property CST2() As String
			Get
				Return Me.cST2Field
			End Get
			Set
				Me.cST2Field = value
			End Set
		End Property
		
		Public Property CST3() As String
			Get
				Return Me.cST3Field
			End Get
			Set
				Me.cST3Field = value
			End Set
		End Property
		
		Public Property CST4() As String
			Get
				Return Me.cST4Field
			End Get
			Set
				Me.cST4Field = value
			End Set
		End Property
		
		Public Property CST5() As String
			Get
				Return Me.cST5Field
			End Get
			Set
				Me.cST5Field = value
			End Set
		End Property
		
		Public Property CST6() As String
			Get
				Return Me.cST6Field
			End Get
			Set
				Me.cST6Field = value
			End Set
		End Property
		
		Public Property CST7() As String
			Get
				Return Me.cST7Field
			End Get
			Set
				Me.cST7Field = value
			End Set
		End Property
		
		Public Property CST8() As String
			Get
				Return Me.cST8Field
			End Get
			Set
				Me.cST8Field = value
			End Set
		End Property
		
		Public Property COLLECT() As String
			Get
				Return Me.cOLLECTField
			End Get
			Set
				Me.cOLLECTField = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class RZ50RomVerType
		
		''' <summary>
		''' Holds the members of RZ100RomVerType except ESCROW and the odd-numbered CST entries,
		''' leaving twelve strings. There is no inheritance between the two types, so code copying
		''' from an RZ100 object must drop those five values explicitly.
		''' </summary>
		Private uP_APLField As String
		
		Private bV_CONTROLField As String
		
		Private bV_DLField As String
		
		Private bV_SETField As String
		
		Private bV_FORMATField As String
		
		Private bV_PLDField As String
		
		Private lOW_APLField As String
		
		''' <summary>
		''' Only CST2, CST4, CST6 and CST8 exist here. An incoming CST1 element under RZ50 is
		''' skipped without error, and its value is lost.
		''' </summary>
		Private cST2Field As String
		
		Private cST4Field As String
		
		Private cST6Field As String
		
		Private cST8Field As String
		
		Private cOLLECTField As String
		
		Public Property UP_APL() As String
			Get
				Return Me.uP_APLField
			End Get
			Set
				Me.uP_APLField = value
			End Set
		End Property
		
		Public Property BV_CONTROL() As String
			Get
				Return Me.bV_CONTROLField
			End Get
			Set
				Me.bV_CONTROLField = value
			End Set
		End Property
		
		Public Property BV_DL() As String
			Get
				Return Me.bV_DLField
			End Get
			Set
				Me.bV_DLField = value
			End Set
		End Property
		
		Public Property BV_SET() As String
			Get
				Return Me.bV_SETField
			End Get
			Set
				Me.bV_SETField = value
			End Set
		End Property
		
		Public Property BV_FORMAT() As String
			Get
				Return Me.bV_FORMATField
			End Get
			Set
				Me.bV_FORMATField = value
			End Set
		End Property
		
		Public Property BV_PLD() As String
			Get
				Return Me.bV_PLDField
			End Get
			Set
				Me.bV_PLDField = value
			End Set
		End Property
		
		Public Property LOW_APL() As String
			Get
				Return Me.lOW_APLField
			End Get
			Set
				Me.lOW_APLField = value
			End Set
		End Property
		
		Public Property CST2() As String
			Get
				Return Me.cST2Field
			End Get
			Set
				Me.cST2Field = value
			End Set
		End Property
		
		Public Property CST4() As String
			Get
				Return Me.cST4Field
			End Get
			Set
				Me.cST4Field = value
			End Set
		End Property
		
		Public Property CST6() As String
			Get
				Return Me.cST6Field
			End Get
			Set
				Me.cST6Field = value
			End Set
		End Property
		
		Public Property CST8() As String
			Get
				Return Me.cST8Field
			End Get
			Set
				Me.cST8Field = value
			End Set
		End Property
		
		Public Property COLLECT() As String
			Get
				Return Me.cOLLECTField
			End Get
			Set
				Me.cOLLECTField = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class RCW8XRomVerType
		
		''' <summary>
		''' Backs the RCW8X element with five strings. AP, Boot, IPL and FPGA also occur in
		''' RBW10RomVerType, while BV here is one string where RBW10RomVerType spreads its BV values
		''' across five properties.
		''' </summary>
		Private apField As String
		
		Private bvField As String
		
		Private bootField As String
		
		Private iPLField As String
		
		Private fPGAField As String
		
		Public Property AP() As String
			Get
				Return Me.apField
			End Get
			Set
				Me.apField = value
			End Set
		End Property
		
		Public Property BV() As String
			Get
				Return Me.bvField
			End Get
			Set
				Me.bvField = value
			End Set
		End Property
		
		Public Property Boot() As String
			Get
				Return Me.bootField
			End Get
			Set
				Me.bootField = value
			End Set
		End Property
		
		Public Property IPL() As String
			Get
				Return Me.iPLField
			End Get
			Set
				Me.iPLField = value
			End Set
		End Property
		
		Public Property FPGA() As String
			Get
				Return Me.fPGAField
			End Get
			Set
				Me.fPGAField = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class RBW10RomVerType
		
		''' <summary>
		''' Backs the RBW10 element with nine strings in mixed-case names, so incoming elements must
		''' be spelled BVControl, BVDownload and so on exactly as written. Partial allows members to
		''' be added in another declaration of this class without editing this one.
		''' </summary>
		Private apField As String
		
		Private bVControlField As String
		
		Private bVDownloadField As String
		
		Private bVSettingField As String
		
		Private bVFormatField As String
		
		Private bVPLDField As String
		
		Private bootField As String
		
		Private iPLField As String
		
		Private fPGAField As String
		
		Public Property AP() As String
			Get
				Return Me.apField
			End Get
			Set
				Me.apField = value
			End Set
		End Property
		
		Public Property BVControl() As String
			Get
				Return Me.bVControlField
			End Get
			Set
				Me.bVControlField = value
			End Set
		End Property
		
		Public Property BVDownload() As String
			Get
				Return Me.bVDownloadField
			End Get
			Set
				Me.bVDownloadField = value
			End Set
		End Property
		
		Public Property BVSetting() As String
			Get
				Return Me.bVSettingField
			End Get
			Set
				Me.bVSettingField = value
			End Set
		End Property
		
		Public Property BVFormat() As String
			Get
				Return Me.bVFormatField
			End Get
			Set
				Me.bVFormatField = value
			End Set
		End Property
		
		''' <summary>
		''' BVPLD here and BV_PLD in the RZ classes differ in spelling, and the serializer treats
		''' them as unrelated names. Code mapping values between models must pair such properties by
		''' hand.
		''' </summary>
		Public Property BVPLD() As String
			Get
				Return Me.bVPLDField
			End Get
			Set
				Me.bVPLDField = value
			End Set
		End Property
		
		Public Property Boot() As String
			Get
				Return Me.bootField
			End Get
			Set
				Me.bootField = value
			End Set
		End Property
		
		Public Property IPL() As String
			Get
				Return Me.iPLField
			End Get
			Set
				Me.iPLField = value
			End Set
		End Property
		
		Public Property FPGA() As String
			Get
				Return Me.fPGAField
			End Get
			Set
				Me.fPGAField = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class RomVersionResponseType
		
		''' <summary>
		''' Holds header strings, up to thirteen nested model objects and the result attribute. Any
		''' subset of the model properties may be set, and each one left Nothing produces no
		''' element. On reading, those whose elements are missing stay Nothing, so callers must test
		''' each before touching its members to avoid a NullReferenceException.
		''' </summary>
		Private idField As String
		
		Private seqNoField As String
		
		Private userField As String
		
		Private customIdField As String
		
		''' <summary>
		''' CUTE, KERNEL, UBOOT and SUBCPU are plain string elements at the top level of the reply,
		''' separate from any nested model object.
		''' </summary>
		Private cUTEField As String
		
		Private kERNELField As String
		
		Private uBOOTField As String
		
		Private sUBCPUField As String
		
		''' <summary>
		''' Each nested model field stays Nothing until it is assigned or read from XML, and nothing
		''' in this class creates them. Code building a reply must assign, for example, New
		''' RBW10RomVerType() to RBW10 before setting that object's properties.
		''' </summary>
		Private rBW10Field As RBW10RomVerType
		
		Private rCW8XField As RCW8XRomVerType
		
		Private rZ50Field As RZ50RomVerType
		
		Private rZ100Field As RZ100RomVerType
		
		Private rBG200Field As RBG200RomVerType
		
		Private rBW100Field As RBW100RomVerType
		
		Private rBW100HVE200Field As RBW100HVE200RomVerType
		
		Private rBW150Field As RBW150RomVerType
		
		Private rCW100Field As RCW100RomVerType
		
		Private rBW50Field As RBW50RomVerType
		
		Private rCW50Field As RCW50RomVerType
		
		Private rBW200Field As RBW200RomVerType
		
		Private rCW200Field As RCW200RomVerType
		
		''' <summary>
		''' Backs the result attribute. XmlSerializer writes attributes on the opening tag, so
		''' declaring this field last has no effect on where the value appears relative to the
		''' elements.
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
				' SeqNo is a String, so comparisons are textual: "10" sorts before "9" unless both
				' are parsed as numbers first.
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
		
		Public Property CUTE() As String
			Get
				Return Me.cUTEField
			End Get
			Set
				Me.cUTEField = value
			End Set
		End Property
		
		Public Property KERNEL() As String
			Get
				Return Me.kERNELField
			End Get
			Set
				Me.kERNELField = value
			End Set
		End Property
		
		Public Property UBOOT() As String
			Get
				Return Me.uBOOTField
			End Get
			Set
				Me.uBOOTField = value
			End Set
		End Property
		
		Public Property SUBCPU() As String
			Get
				Return Me.sUBCPUField
			End Get
			Set
				Me.sUBCPUField = value
			End Set
		End Property
		
		''' <summary>
		''' Form Unqualified puts the RBW10 element in no namespace, unlike Id and the other header
		''' elements, which take the class's namespace. An RBW10 element carrying the schema
		''' namespace would not bind here, and the property would stay Nothing. The same setting is
		''' repeated on all thirteen nested model properties.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
		Public Property RBW10() As RBW10RomVerType
			Get
				Return Me.rBW10Field
			End Get
			Set
				Me.rBW10Field = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
		Public Property RCW8X() As RCW8XRomVerType
			Get
				Return Me.rCW8XField
			End Get
			Set
				Me.rCW8XField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
		Public Property RZ50() As RZ50RomVerType
			Get
				Return Me.rZ50Field
			End Get
			Set
				Me.rZ50Field = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
		Public Property RZ100() As RZ100RomVerType
			Get
				Return Me.rZ100Field
			End Get
			Set
				Me.rZ100Field = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
		Public Property RBG200() As RBG200RomVerType
			Get
				Return Me.rBG200Field
			End Get
			Set
				Me.rBG200Field = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
		Public Property RBW100() As RBW100RomVerType
			Get
				Return Me.rBW100Field
			End Get
			Set
				Me.rBW100Field = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
		Public Property RBW100HVE200() As RBW100HVE200RomVerType
			Get
				Return Me.rBW100HVE200Field
			End Get
			Set
				Me.rBW100HVE200Field = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
		Public Property RBW150() As RBW150RomVerType
			Get
				Return Me.rBW150Field
			End Get
			Set
				Me.rBW150Field = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
		Public Property RCW100() As RCW100RomVerType
			Get
				Return Me.rCW100Field
			End Get
			Set
				Me.rCW100Field = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
		Public Property RBW50() As RBW50RomVerType
			Get
				Return Me.rBW50Field
			End Get
			Set
				Me.rBW50Field = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
		Public Property RCW50() As RCW50RomVerType
			Get
				Return Me.rCW50Field
			End Get
			Set
				Me.rCW50Field = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
		Public Property RBW200() As RBW200RomVerType
			Get
				Return Me.rBW200Field
			End Get
			Set
				Me.rBW200Field = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
		Public Property RCW200() As RCW200RomVerType
			Get
				Return Me.rCW200Field
			End Get
			Set
				Me.rCW200Field = value
			End Set
		End Property
		
		''' <summary>
		''' Written as a namespace-qualified attribute, not as an element, and the attribute name is
		''' the lower-case property name, so renaming the property renames the attribute. DataType
		''' integer on a String keeps the unbounded range of the XML integer type. For example,
		''' 2147483648 fits in the string but overflows Integer, so CInt or Integer.Parse on it
		''' throws OverflowException. A result of Nothing omits the attribute.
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
	
	<System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class RomVersionRequestType
		
		''' <summary>
		''' Carries Id and SeqNo, names the response type also uses, plus SessionID, which the
		''' response type lacks. All three are String elements with no format checks.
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
		
		''' <summary>
		''' SessionID is the only member here without a namesake in the login or logout request
		''' types.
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
	
	<System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class LogoutUserResponseType
		
		''' <summary>
		''' Has the same five members as LoginUserResponseType (Id, SeqNo, User, CustomId and the
		''' result attribute) with identical serialization settings. The two are still separate
		''' types, so code handling both must deal with each type on its own.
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
		
		''' <summary>
		''' This is the same integer-typed, namespace-qualified attribute as
		''' RomVersionResponseType.result. Comparing it with the text "0" compares strings, so "00"
		''' would not match even though both denote the integer zero.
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
	
	<System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class LogoutUserRequestType
		
		''' <summary>
		''' Only Id and SeqNo can be sent. Unlike LoginUserRequestType, there is no User property,
		''' so this type cannot carry one.
		''' </summary>
		Private idField As String
		
		Private seqNoField As String
		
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
	End Class
	
	<System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class LoginUserResponseType
		
		''' <summary>
		''' User and CustomId appear in every response type in this file. Among the request types,
		''' only LoginUserRequestType has any of them, and it has just User.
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
		
		''' <summary>
		''' Option Strict Off allows assigning result straight to an Integer variable. That implicit
		''' conversion throws InvalidCastException for non-numeric text at run time instead of being
		''' rejected at compile time.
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
	
	<System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class LoginUserRequestType
		
		''' <summary>
		''' User is the only member beyond Id and SeqNo, and it is sent as an element, not an
		''' attribute.
		''' </summary>
		Private idField As String
		
		Private seqNoField As String
		
		Private userField As String
		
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
	End Class
	
	<System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class EventNotificationStatusType
		
		''' <summary>
		''' Holds a single status value and, unlike the request and response types in this file, has
		''' no Id or SeqNo.
		''' </summary>
		Private comStatusField As String
		
		''' <summary>
		''' Unlike result, ComStatus is an element, not an attribute, though it uses the same
		''' integer DataType on a String. A value such as "-1", or one larger than Long.MaxValue, is
		''' held as text, so any numeric use needs explicit parsing that allows for overflow.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
		Public Property ComStatus() As String
			Get
				Return Me.comStatusField
			End Get
			Set
				Me.comStatusField = value
			End Set
		End Property
	End Class
	
End Namespace
