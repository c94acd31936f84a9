' Supplies the completion-handler signatures for the checkVat and checkVatApprox operations of the
' VAT check service, and the matchCode enumeration that appears in that service's XML messages.
Option Strict On
Option Explicit On


Namespace ws_partita_iva
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub checkVatCompletedEventHandler(ByVal sender As Object, ByVal e As checkVatCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub checkVatApproxCompletedEventHandler(ByVal sender As Object, ByVal e As checkVatApproxCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types")>  _
    Public Enum matchCode
        
        ''' <summary>
        ''' XmlEnumAttribute maps each member to the literal text "1", "2" or "3" in the XML, so the
        ''' serializer rejects any other incoming value for this type.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("1")>  _
        Item1
        
        <System.Xml.Serialization.XmlEnumAttribute("2")>  _
        Item2
        
        <System.Xml.Serialization.XmlEnumAttribute("3")>  _
        Item3
    End Enum
    
End Namespace
