' Describes a user setting request: Id, SeqNo and SessionID, an Option element holding a type
' attribute, and User, Group, Password and NewPassword strings. Option is the only nested object
' and the only member given an explicit unqualified form; the rest are written in the default
' form, named after each property. This class does not decide which of User, Group, Password and
' NewPassword are required, because any property can be left Nothing and is then omitted.
Namespace com.glory.fcc.service

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class UserSettingRequestType

        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        ''' <summary>
        ''' Option holds a reference to a separate object, so changing that object after assignment
        ''' alters the serialized request.
        ''' </summary>
        Private optionField As UserSettingOptionType

        Private userField As String

        Private groupField As String

        ''' <summary>
        ''' Password and NewPassword are plain String fields, so their text appears as ordinary
        ''' element content when the request is serialized.
        ''' </summary>
        Private passwordField As String

        Private newPasswordField As String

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

        Public Property SessionID() As String
            Get
                Return sessionIDField
            End Get
            Set(ByVal value As String)
                sessionIDField = value
            End Set
        End Property

        ''' <summary>
        ''' The unqualified form writes Option without a namespace, while its nested type attribute
        ''' stays qualified.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property [Option]() As UserSettingOptionType
            Get
                Return optionField
            End Get
            Set(ByVal value As UserSettingOptionType)
                optionField = value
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

        ''' <summary>
        ''' Group has no serialization attribute, so it is written as a plain element in the default
        ''' form, after Option and User.
        ''' </summary>
        Public Property Group() As String
            Get
                Return groupField
            End Get
            Set(ByVal value As String)
                groupField = value
            End Set
        End Property

        Public Property Password() As String
            Get
                Return passwordField
            End Get
            Set(ByVal value As String)
                passwordField = value
            End Set
        End Property

        Public Property NewPassword() As String
            Get
                Return newPasswordField
            End Get
            Set(ByVal value As String)
                newPasswordField = value
            End Set
        End Property
    End Class

End Namespace
