Namespace com.glory.fcc.service

    ''' <summary>
    ''' Special command request. Option and Command are unqualified and follow the bruebox-qualified
    ''' Id, SeqNo and SessionID, in member order.
    ''' </summary>
    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>
    Public Class RASSpecialAPIRequestType

        ''' <summary>
        ''' The private fields are what SerializableAttribute-based runtime serialization stores,
        ''' while XmlSerializer reads and writes only through the public properties.
        ''' </summary>
        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        ''' <summary>
        ''' optionField backs the property written as [Option], where the brackets only escape the
        ''' Visual Basic keyword, so the XML element is still named Option.
        ''' </summary>
        Private optionField As SpecialAPIOptionType

        Private commandField As CommandType

        ''' <summary>
        ''' With no XmlElementAttribute, this element takes its namespace from the XmlTypeAttribute
        ''' and its name from the property, so it is written as Id.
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
        ''' SeqNo is held as a string, so the serializer writes it exactly as set, with no numeric
        ''' formatting or check.
        ''' </summary>
        Public Property SeqNo() As String
            Get
                Return seqNoField
            End Get
            Set(ByVal value As String)
                seqNoField = value
            End Set
        End Property

        ''' <summary>
        ''' Renaming the property renames the element on the wire, including its exact SessionID
        ''' casing.
        ''' </summary>
        Public Property SessionID() As String
            Get
                Return sessionIDField
            End Get
            Set(ByVal value As String)
                sessionIDField = value
            End Set
        End Property

        ''' <summary>
        ''' If Option or Command is Nothing, that element is left out rather than sent empty.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property [Option]() As SpecialAPIOptionType
            Get
                Return optionField
            End Get
            Set(ByVal value As SpecialAPIOptionType)
                optionField = value
            End Set
        End Property

        ''' <summary>
        ''' Unqualified form writes Command in no namespace, unlike the header elements, and
        ''' renaming or moving this property changes its element name or position.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property Command() As CommandType
            Get
                Return commandField
            End Get
            Set(ByVal value As CommandType)
                commandField = value
            End Set
        End Property
    End Class

End Namespace
