Namespace com.glory.fcc.service

    ''' <summary>
    ''' Starts sealing. It has only the header elements, all bruebox-qualified. Any header left as
    ''' Nothing is left out of the request.
    ''' </summary>
    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class StartSealingRequestType

        ''' <summary>
        ''' As in RASSpecialAPIRequestType, these private fields back public properties, and
        ''' XmlSerializer sees only those properties.
        ''' </summary>
        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        ''' <summary>
        ''' Element names and order come from the property names and their declaration order (Id,
        ''' SeqNo, SessionID), so renaming or moving one changes the XML sent.
        ''' </summary>
        Public Property Id() As String
            Get
                Return idField
            End Get
            Set(ByVal value As String)
                idField = value
            End Set
        End Property

        ''' <summary>
        ''' SeqNo and SessionID are plain strings that the caller sets, and this type makes no check
        ''' on them.
        ''' </summary>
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
