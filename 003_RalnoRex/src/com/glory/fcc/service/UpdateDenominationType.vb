' Describes one denomination entry inside the Accept and Cassette lists of a device cassette
' setting. Every value is a namespace-qualified attribute on the Denomination element, so an entry
' has no child elements. Eight of the ten attributes are declared with the XML Schema integer
' type, while cc and cst_type have no DataType and are written as plain strings. All values are
' held as String, so no numeric range check or parsing happens here.
Namespace com.glory.fcc.service

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class UpdateDenominationType

        ''' <summary>
        ''' Each field backs one attribute, and a field left Nothing means its attribute is omitted
        ''' from the Denomination element.
        ''' </summary>
        Private noField As String

        Private ncField As String

        Private dcField As String

        Private ccField As String

        Private fvField As String

        Private revField As String

        Private maxField As String

        Private nfField As String

        Private neField As String

        Private cst_typeField As String

        ''' <summary>
        ''' no is declared integer but stored as a String, so comparing entries by no compares text:
        ''' 10 sorts before 9 unless the caller parses the values first.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>
        Public Property no() As String
            Get
                Return noField
            End Get
            Set(ByVal value As String)
                noField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>
        Public Property nc() As String
            Get
                Return ncField
            End Get
            Set(ByVal value As String)
                ncField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>
        Public Property dc() As String
            Get
                Return dcField
            End Get
            Set(ByVal value As String)
                dcField = value
            End Set
        End Property

        ''' <summary>
        ''' cc has no DataType, so it is written as an ordinary string attribute and can hold
        ''' non-numeric text, unlike the integer-declared attributes around it.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>
        Public Property cc() As String
            Get
                Return ccField
            End Get
            Set(ByVal value As String)
                ccField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>
        Public Property fv() As String
            Get
                Return fvField
            End Get
            Set(ByVal value As String)
                fvField = value
            End Set
        End Property

        ''' <summary>
        ''' rev uses the same form as the other integer-declared attributes: written qualified and
        ''' held as String text.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>
        Public Property rev() As String
            Get
                Return revField
            End Get
            Set(ByVal value As String)
                revField = value
            End Set
        End Property

        ''' <summary>
        ''' max is kept as text like the rest, and nothing here compares it with any other attribute
        ''' of the entry, such as nc or dc.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>
        Public Property max() As String
            Get
                Return maxField
            End Get
            Set(ByVal value As String)
                maxField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>
        Public Property nf() As String
            Get
                Return nfField
            End Get
            Set(ByVal value As String)
                nfField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>
        Public Property ne() As String
            Get
                Return neField
            End Get
            Set(ByVal value As String)
                neField = value
            End Set
        End Property

        ''' <summary>
        ''' cst_type, like cc, is written without a DataType, so the serializer places no schema
        ''' type on its text.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>
        Public Property cst_type() As String
            Get
                Return cst_typeField
            End Get
            Set(ByVal value As String)
                cst_typeField = value
            End Set
        End Property
    End Class

End Namespace
