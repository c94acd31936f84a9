' Holds the reply to a user setting request, with Id, SeqNo, User and CustomId elements and a
' result attribute. The reply's User is a separate field from the request's User, and the class
' neither copies nor compares the two.
Namespace com.glory.fcc.service

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class UserSettingResponseType

        Private idField As String

        Private seqNoField As String

        Private userField As String

        ''' <summary>
        ''' CustomId, like the other reply headers, has no serialization attribute and is written as
        ''' a plain element.
        ''' </summary>
        Private customIdField As String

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

        ''' <summary>
        ''' result is a qualified attribute declared as integer but stored as a String, so a value
        ''' such as 0 must be parsed before any numeric comparison.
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
