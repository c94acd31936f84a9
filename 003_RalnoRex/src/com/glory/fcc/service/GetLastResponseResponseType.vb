' Holds the reply to a last-response request. Id, SeqNo, User and CustomId are elements,
' LastResponse is an unqualified element, and result is a qualified integer attribute.
' LastResponse is a single String, so whatever it carries arrives as text for the caller to
' interpret; this class does not parse it.
Namespace com.glory.fcc.service

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class GetLastResponseResponseType

        Private idField As String

        Private seqNoField As String

        Private userField As String

        Private customIdField As String

        ''' <summary>
        ''' If this text contains markup characters, the serializer escapes them as element content,
        ''' so reading it back returns the same text.
        ''' </summary>
        Private lastResponseField As String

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
        Public Property LastResponse() As String
            Get
                Return lastResponseField
            End Get
            Set(ByVal value As String)
                lastResponseField = value
            End Set
        End Property

        ''' <summary>
        ''' result is a namespace-qualified attribute declared as integer but stored as a String, so
        ''' callers must parse it, for example turning the text 0 into a number, before comparing
        ''' codes.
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
