' Holds the fields of a request that changes an automatic reboot setting, in a shape XmlSerializer
' can read and write under the namespace set on the class. Id, SeqNo and SessionID are plain
' strings, while Enable and Time are nested objects, each written as its own child element. The
' class has no logic and no shared state, so whatever is set on its properties is exactly what the
' serializer writes out or fills back in.
Namespace com.glory.fcc.service

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class AutoRebootChangeRequestType

        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        ''' <summary>
        ''' When this is left Nothing, the serializer leaves the Enable element out instead of
        ''' writing an empty one.
        ''' </summary>
        Private enableField As AutoRebootEnableType

        Private timeField As AutoRebootTimeType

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
        ''' The unqualified form writes Enable with no namespace, even though the type itself
        ''' carries a namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property Enable() As AutoRebootEnableType
            Get
                Return enableField
            End Get
            Set(ByVal value As AutoRebootEnableType)
                enableField = value
            End Set
        End Property

        ''' <summary>
        ''' Time is also unqualified and is omitted when Nothing; its hour and minute attributes
        ''' live on the nested object.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property Time() As AutoRebootTimeType
            Get
                Return timeField
            End Get
            Set(ByVal value As AutoRebootTimeType)
                timeField = value
            End Set
        End Property
    End Class

End Namespace
