' Describes an occupy request: the common Id, SeqNo and SessionID plus an OccupyImg string. None
' of the four properties has a serialization attribute, so each becomes a child element named
' after the property, in the default form.
Namespace com.glory.fcc.service

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class OccupyRequestType

        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        ''' <summary>
        ''' Whatever OccupyImg contains is neither encoded nor checked here; the text passes through
        ''' exactly as it was set.
        ''' </summary>
        Private occupyImgField As String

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
        ''' No member of this request is marked unqualified, so OccupyImg uses the same form as the
        ''' header fields.
        ''' </summary>
        Public Property OccupyImg() As String
            Get
                Return occupyImgField
            End Get
            Set(ByVal value As String)
                occupyImgField = value
            End Set
        End Property
    End Class

End Namespace
