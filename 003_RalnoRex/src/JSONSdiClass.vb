' Plain data holders with no methods or logic, made of string, boolean, integer and DataTable
' members. Some expose properties and others public fields, so code that reads or fills them must
' handle both kinds of member. Callers fill the request types and read the response types, and
' nothing here checks or converts a value.
Imports System
Public Class RequestingStato
    Public Property Codice As String
    Public Uuid As String
End Class

Public Class RequestingInvoice
    Public Property guid As String
End Class

Public Class RequestingInvoiceNotification
    Public Property Uuid As String
End Class

Public Class RecevingInvoiceNotificationUuid
    Public Uuid As String
End Class

Public Class RequestingInvoiceResponse
    Public Property Success As String
    Public Property Response As String
End Class

Public Class RequestingLicense
    Public PartitaIva As String
    Public CodiceFiscale As String
    Public RagioneSociale As String
    Public CodiceDestinatario As String
    Public Email As String
    Public Piattaforma As String
End Class

''' <summary>
''' Defaults make a fresh instance report failure, with empty strings and zero counts, until a
''' caller fills it.
''' </summary>
Public Class ResponseGetLicense
    Public Success As Boolean = False
    Public [Error] As String = ""

    Public sdiDataAttivazione As String = ""
    Public sdiFattureAttivate As Integer = 0
    Public sdiFattureCount As Integer = 0

    Public licenseState As String = ""
    Public licenseKey As String = ""
    Public licenseDataInit As String = ""
    Public licenseDataExpires As String = ""
    Public licenseMessageForced As String = ""
End Class

''' <summary>
''' Wraps a DataTable, the only member in these classes that is not a string, boolean or integer.
''' </summary>
Public Class DataResponse
    Public dp As DataTable
End Class
Public Class Response
    Public Property uuid As String
    Public Property xml As String
    Public Property data As String
End Class

Public Class SendAzienda
    Public GuidAzienda As String
    Public PartitaIva As String
    Public CodiceFiscale As String
    Public RagioneSociale As String
    Public Email As String

    Public RiceviEmail As String
End Class

Public Class RemoteRecevingInvoicePdf
    Public Property uuid As String
End Class

Public Class ResponseRecevingInvoicePdf
    Public Success As Boolean = False

    Public Fattura As String
    Public [Error] As String
End Class
