' Holds hour and minute as two integer-typed XML attributes on the Time element of the reboot
' change request.
Namespace com.glory.fcc.service

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class AutoRebootTimeType

        Private hourField As String

        Private minuteField As String

        ''' <summary>
        ''' The value stays as String text and nothing here limits hour to a clock range, so a value
        ''' such as 25 passes through unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>
        Public Property hour() As String
            Get
                Return hourField
            End Get
            Set(ByVal value As String)
                hourField = value
            End Set
        End Property

        ''' <summary>
        ''' minute has the same form as hour, and a Nothing value leaves the attribute out entirely.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>
        Public Property minute() As String
            Get
                Return minuteField
            End Get
            Set(ByVal value As String)
                minuteField = value
            End Set
        End Property
    End Class

End Namespace
