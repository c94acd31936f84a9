' Holds the reply to a setting file request: Id, SeqNo, User and CustomId elements, the
' SettingFile text, and a result attribute. SettingFile is one String, so its whole text is
' carried as element content and held in memory at once; the class does not split or decode it.
Namespace com.glory.fcc.service

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class GetSettingFileResponseType

        Private idField As String

        Private seqNoField As String

        Private userField As String

        Private customIdField As String

        ''' <summary>
        ''' Stores the SettingFile text as given. An empty String writes an empty SettingFile
        ''' element, whereas Nothing leaves the element out.
        ''' </summary>
        Private settingFileField As String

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
        Public Property SettingFile() As String
            Get
                Return settingFileField
            End Get
            Set(ByVal value As String)
                settingFileField = value
            End Set
        End Property

        ''' <summary>
        ''' result and SettingFile end up in different parts of the XML: result is a qualified
        ''' integer attribute on the root element, and SettingFile is child content.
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
