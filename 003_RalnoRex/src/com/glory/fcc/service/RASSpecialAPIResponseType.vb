' Holds the reply to a special API call: the shared Id, SeqNo, User and CustomId elements, an
' Option element, a Command element and a result attribute. Option and Command are nested objects,
' so a reply can carry a type attribute under Option, and both a type attribute and a Parameter
' element under Command. Either nested object can be Nothing, in which case its element is simply
' absent from the XML.
Namespace com.glory.fcc.service

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class RASSpecialAPIResponseType

        Private idField As String

        Private seqNoField As String

        Private userField As String

        Private customIdField As String

        ''' <summary>
        ''' Option and Command hold references to separate objects that are not copied, so later
        ''' changes to those objects show up when the response is serialized.
        ''' </summary>
        Private optionField As SpecialAPIOptionType

        Private commandField As CommandType

        Private resultField As String

        Public Property Id() As String
            Get
                Return idField
            End Get
            Set(ByVal value As String)
                idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return seqNoField
            End Get
            Set(ByVal value As String)
                seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return userField
            End Get
            Set(ByVal value As String)
                userField = value
            End Set
        End Property

        Public Property CustomId() As String
            Get
                Return customIdField
            End Get
            Set(ByVal value As String)
                customIdField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property [Option]() As SpecialAPIOptionType
            Get
                Return optionField
            End Get
            Set(ByVal value As SpecialAPIOptionType)
                optionField = value
            End Set
        End Property

        ''' <summary>
        ''' Command is written unqualified while its own type attribute is qualified, so the nested
        ''' attribute carries a namespace even though its element does not.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property Command() As CommandType
            Get
                Return commandField
            End Get
            Set(ByVal value As CommandType)
                commandField = value
            End Set
        End Property

        ''' <summary>
        ''' result follows the same qualified, integer-declared, String-stored form as in the other
        ''' replies.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>
        Public Property result() As String
            Get
                Return resultField
            End Get
            Set(ByVal value As String)
                resultField = value
            End Set
        End Property
    End Class

End Namespace
