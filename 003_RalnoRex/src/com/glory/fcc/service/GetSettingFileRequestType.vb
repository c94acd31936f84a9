' Describes a request to fetch a named setting file: the common Id, SeqNo and SessionID elements
' plus a FileName element. Nothing is computed here; the serializer reads and writes these strings
' exactly as they are.
Namespace com.glory.fcc.service

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class GetSettingFileRequestType

        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        ''' <summary>
        ''' FileName is passed through untouched, and no path or name checks happen in this class.
        ''' </summary>
        Private fileNameField As String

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
        ''' The unqualified form puts FileName in no namespace, while the three header fields use
        ''' the default form.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property FileName() As String
            Get
                Return fileNameField
            End Get
            Set(ByVal value As String)
                fileNameField = value
            End Set
        End Property
    End Class

End Namespace
