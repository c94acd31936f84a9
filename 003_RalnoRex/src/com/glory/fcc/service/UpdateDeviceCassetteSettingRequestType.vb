' Describes a request to update cassette settings for devices: Id, SeqNo and SessionID plus an
' array of per-device settings. The array is written as a DeviceCassetteSettings wrapper holding
' one DeviceCassetteSetting element per entry. Each of those entries nests its own Accept and
' Cassette denomination lists, so the request forms three levels of nesting.
Namespace com.glory.fcc.service

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class UpdateDeviceCassetteSettingRequestType

        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        ''' <summary>
        ''' The array is stored by reference, so changing it after assignment changes what gets
        ''' serialized.
        ''' </summary>
        Private deviceCassetteSettingsField() As DeviceCassetteSettingType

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
        ''' IsNullable False skips Nothing entries: an array of three with one Nothing entry
        ''' produces two DeviceCassetteSetting elements, and a Nothing array leaves out the wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),
         System.Xml.Serialization.XmlArrayItemAttribute("DeviceCassetteSetting", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=False)>
        Public Property DeviceCassetteSettings() As DeviceCassetteSettingType()
            Get
                Return deviceCassetteSettingsField
            End Get
            Set(ByVal value As DeviceCassetteSettingType())
                deviceCassetteSettingsField = value
            End Set
        End Property
    End Class

End Namespace
