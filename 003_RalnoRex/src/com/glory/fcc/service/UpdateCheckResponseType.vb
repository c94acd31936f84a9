' Holds one ResultCode value for an update check reply.
Namespace com.glory.fcc.service

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class UpdateCheckResponseType

        Private resultCodeField As String

        ''' <summary>
        ''' ResultCode is an element rather than an attribute like result in the other replies, and
        ''' it is declared with the XML Schema integer type while stored as a String.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>
        Public Property ResultCode() As String
            Get
                Return resultCodeField
            End Get
            Set(ByVal value As String)
                resultCodeField = value
            End Set
        End Property
    End Class

End Namespace
