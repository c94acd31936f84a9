' Carries a Date string and an UpdateTarget string for an update check request, both written as
' child elements.
Namespace com.glory.fcc.service

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class UpdateCheckRequestType

        ''' <summary>
        ''' Date is a String rather than a DateTime, so the serializer writes the text as given and
        ''' applies no date format or check.
        ''' </summary>
        Private dateField As String

        Private updateTargetField As String

        ''' <summary>
        ''' The brackets escape the keyword, so the element is named Date.
        ''' </summary>
        Public Property [Date]() As String
            Get
                Return dateField
            End Get
            Set(ByVal value As String)
                dateField = value
            End Set
        End Property

        Public Property UpdateTarget() As String
            Get
                Return updateTargetField
            End Get
            Set(ByVal value As String)
                updateTargetField = value
            End Set
        End Property
    End Class

End Namespace
