' Describes one device's denomination lists for a cassette setting update: a Device name plus two
' arrays, Accept and Cassette, of the same denomination type. Each array is written as a wrapper
' element that holds one Denomination child per entry.
Namespace com.glory.fcc.service

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class DeviceCassetteSettingType

        Private deviceField As String

        ''' <summary>
        ''' The array fields hold references, so setting one shares the caller's array instead of
        ''' copying it.
        ''' </summary>
        Private acceptField() As UpdateDenominationType

        Private cassetteField() As UpdateDenominationType

        Public Property Device() As String
            Get
                Return deviceField
            End Get
            Set(ByVal value As String)
                deviceField = value
            End Set
        End Property

        ''' <summary>
        ''' With IsNullable False the serializer skips Nothing entries rather than writing nil
        ''' elements. A Nothing array leaves out the Accept wrapper, while an empty array produces
        ''' an empty wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),
         System.Xml.Serialization.XmlArrayItemAttribute("Denomination", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=False)>
        Public Property Accept() As UpdateDenominationType()
            Get
                Return acceptField
            End Get
            Set(ByVal value As UpdateDenominationType())
                acceptField = value
            End Set
        End Property

        ''' <summary>
        ''' Cassette uses the same Denomination item name as Accept, so only the wrapper element
        ''' name tells the two lists apart.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),
         System.Xml.Serialization.XmlArrayItemAttribute("Denomination", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=False)>
        Public Property Cassette() As UpdateDenominationType()
            Get
                Return cassetteField
            End Get
            Set(ByVal value As UpdateDenominationType())
                cassetteField = value
            End Set
        End Property
    End Class

End Namespace
