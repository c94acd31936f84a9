' Carries the identifying fields of a request for the last response: Id, SeqNo and SessionID, with
' no other payload.
Namespace com.glory.fcc.service

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class GetLastResponseRequestType

        ''' <summary>
        ''' None of these properties has a serialization attribute, so each one is written as an
        ''' element named after the property, in the default form for the type's namespace.
        ''' </summary>
        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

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
    End Class

End Namespace
