Imports System.Xml.Serialization

Namespace com.glory.fcc.service

    ' The request, response and option types of the operations of BrueBoxService that the
    ' generated files in this folder use but do not hold. They follow the shape of the other
    ' operations: requests carry Id, SeqNo and SessionID as elements, responses Id, SeqNo, User
    ' and CustomId as elements and the qualified attribute result, options a qualified type
    ' attribute; only the members the program reads or sets beyond those are here.
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class InventoryRequestType
        ''' <summary>
        ''' With no serialization attribute, XmlSerializer writes each of these as an element named
        ''' after the property, in the bruebox.xsd namespace of the type; a property left Nothing is
        ''' omitted from the message.
        ''' </summary>
        Public Property Id As String
        Public Property SeqNo As String
        Public Property SessionID As String
        ''' <summary>
        ''' Option is bracketed because it is a Visual Basic keyword, but the element is still named
        ''' Option. Form Unqualified writes it with no namespace, unlike Id, SeqNo and SessionID, so
        ''' changing or dropping the Form changes what the service receives.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property [Option] As InventoryOptionType
    End Class

    ''' <summary>
    ''' The reply to an inventory request. On reading, an element whose name or namespace matches no
    ''' property is skipped silently, leaving that property Nothing instead of failing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class InventoryResponseType
        ''' <summary>
        ''' Header fields shared by every response type here, read as namespace-qualified elements
        ''' like the request header.
        ''' </summary>
        Public Property Id As String
        Public Property SeqNo As String
        Public Property User As String
        Public Property CustomId As String
        ''' <summary>
        ''' Each item of the array is its own repeated Cash element, with no wrapping element around
        ''' them. When the reply holds no Cash element, the property stays Nothing, so callers check
        ''' it before looping.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Cash", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property Cash As CashType()
        ''' <summary>
        ''' The outcome code travels as a namespace-qualified attribute typed xs:integer, but it is
        ''' held as text, so it is compared or parsed as a string; it is Nothing when the attribute
        ''' is absent.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property result As String
    End Class

    ''' <summary>
    ''' Request of the collect operation: besides the header, it can carry an option, a partial
    ''' setting and a cash element, and each is written only when set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class CollectRequestType
        Public Property Id As String
        Public Property SeqNo As String
        Public Property SessionID As String
        ''' <summary>
        ''' Written as an unqualified Option element that holds the collect type as an attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property [Option] As CollectOptionType
        ''' <summary>
        ''' Partial is also a Visual Basic keyword, hence the brackets; the element name stays
        ''' Partial.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property [Partial] As CollectPartialType
        ''' <summary>
        ''' A single CashType here, unlike the array in InventoryResponseType, so at most one Cash
        ''' element is sent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property Cash As CashType
    End Class

    ''' <summary>
    ''' Reset request: only the three header elements, with no option.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class ResetRequestType
        Public Property Id As String
        Public Property SeqNo As String
        Public Property SessionID As String
    End Class

    ''' <summary>
    ''' Counter-clear request: like the reset request, it carries only Id, SeqNo and SessionID, so
    ''' the type itself, not any member, tells the operations apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class CounterClearRequestType
        Public Property Id As String
        Public Property SeqNo As String
        Public Property SessionID As String
    End Class

    ''' <summary>
    ''' Request to register for events; it has the header only.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class RegisterEventRequestType
        Public Property Id As String
        Public Property SeqNo As String
        Public Property SessionID As String
    End Class

    ''' <summary>
    ''' Counterpart of the register request, with the same header-only shape.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class UnRegisterEventRequestType
        Public Property Id As String
        Public Property SeqNo As String
        Public Property SessionID As String
    End Class

    ''' <summary>
    ''' Asks for the event-notification state; it has the header only.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class EventNotificationStatusRequestType
        Public Property Id As String
        Public Property SeqNo As String
        Public Property SessionID As String
    End Class

    ''' <summary>
    ''' Cashout reply: it has no cash list, so result is the only outcome data beyond the header.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class CashoutResponseType
        Public Property Id As String
        Public Property SeqNo As String
        Public Property User As String
        Public Property CustomId As String
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property result As String
    End Class

    ''' <summary>
    ''' Reset reply, with the same five members as the other replies that carry no payload.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class ResetResponseType
        Public Property Id As String
        Public Property SeqNo As String
        Public Property User As String
        Public Property CustomId As String
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property result As String
    End Class

    ''' <summary>
    ''' Collect reply: unlike InventoryResponseType it has no Cash elements, so collected amounts
    ''' are not read from it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class CollectResponseType
        Public Property Id As String
        Public Property SeqNo As String
        Public Property User As String
        Public Property CustomId As String
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property result As String
    End Class

    ''' <summary>
    ''' Counter-clear reply; only result reports the outcome.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class CounterClearResponseType
        Public Property Id As String
        Public Property SeqNo As String
        Public Property User As String
        Public Property CustomId As String
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property result As String
    End Class

    ''' <summary>
    ''' Register-event reply; only result reports the outcome.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class RegisterEventResponseType
        Public Property Id As String
        Public Property SeqNo As String
        Public Property User As String
        Public Property CustomId As String
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property result As String
    End Class

    ''' <summary>
    ''' Unregister-event reply, with the same shape as the register reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class UnRegisterEventResponseType
        Public Property Id As String
        Public Property SeqNo As String
        Public Property User As String
        Public Property CustomId As String
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property result As String
    End Class

    ''' <summary>
    ''' Event-notification-status reply: result is its only field beyond the header, with no member
    ''' that holds the notification state itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class EventNotificationStatusResponseType
        Public Property Id As String
        Public Property SeqNo As String
        Public Property User As String
        Public Property CustomId As String
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property result As String
    End Class

    ''' <summary>
    ''' Each option type carries a single qualified type attribute, xs:integer on the wire and a
    ''' string here, left out of the message when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class InventoryOptionType
        ''' <summary>
        ''' The attribute is written under the name type.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property [type] As String
    End Class

    ''' <summary>
    ''' Collect option, with the same single type attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class CollectOptionType
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property [type] As String
    End Class

    ''' <summary>
    ''' Partial setting of a collect request, again only a type attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class CollectPartialType
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property [type] As String
    End Class

    ''' <summary>
    ''' Status option, the same single-attribute shape.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class StatusOptionType
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property [type] As String
    End Class

    ''' <summary>
    ''' Verification requirement, with the same single type attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class RequireVerificationType
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property [type] As String
    End Class

    ''' <summary>
    ''' Has no members, so it serializes as an empty element, and any content the service sends
    ''' inside it is dropped on reading.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class DelayOptionType
    End Class

    ''' <summary>
    ''' Also empty: a StatusType read from a reply keeps nothing of the element except that it was
    ''' present.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Public Class StatusType
    End Class

End Namespace
