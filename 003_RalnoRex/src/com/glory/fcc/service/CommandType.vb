' Pairs an integer-typed type attribute with a Parameter child element, and is used as the Command
' element of the special API response.
Namespace com.glory.fcc.service

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class CommandType

        Private parameterField As String

        Private typeField As String

        ''' <summary>
        ''' Parameter is plain element text with no namespace, and its content is free-form because
        ''' the property is an unconstrained String.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property Parameter() As String
            Get
                Return parameterField
            End Get
            Set(ByVal value As String)
                parameterField = value
            End Set
        End Property

        ''' <summary>
        ''' The type value is carried by an attribute rather than an element, so it appears on the
        ''' Command start tag.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>
        Public Property [type]() As String
            Get
                Return typeField
            End Get
            Set(ByVal value As String)
                typeField = value
            End Set
        End Property
    End Class

End Namespace
