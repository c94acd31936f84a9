' Describes a language change request: Id, SeqNo and SessionID, a Language string, and a nested
' Option object that holds a type attribute. Option is the only member that is not a plain string,
' so it is the one place where a nested element with its own attribute appears.
Namespace com.glory.fcc.service

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class LanguageChangeRequestType

        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        ''' <summary>
        ''' Language has no serialization attribute and is written as an element of that name, and
        ''' no code here restricts which values it may hold.
        ''' </summary>
        Private languageField As String

        Private optionField As LanguageChangeOptionType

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

        Public Property Language() As String
            Get
                Return languageField
            End Get
            Set(ByVal value As String)
                languageField = value
            End Set
        End Property

        ''' <summary>
        ''' The brackets escape the keyword, so the element is still named Option; it is unqualified
        ''' and is left out when the property is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property [Option]() As LanguageChangeOptionType
            Get
                Return optionField
            End Get
            Set(ByVal value As LanguageChangeOptionType)
                optionField = value
            End Set
        End Property
    End Class

End Namespace
