Imports System.Linq
Imports System.Windows.Forms
Imports System.Media

''' <summary>
''' Every field starts at a failure or empty value, so a result that is never filled in reads as
''' unsuccessful with status code 0.
''' </summary>
Public Class FiskalyResult
	Public Property Success As Boolean = False
	Public Property StatusCode As Integer = 0
	Public Property ResponseBody As String = ""
	Public Property ErrorMessage As String = ""
	''' <summary>
	''' Typed as Object, so callers must cast it back to whatever type was stored; it stays Nothing
	''' unless set.
	''' </summary>
	Public Property Data As Object = Nothing
End Class
Public Class TaxpayerRequest
	Public Property EntityType As String = "COMPANY" ' Enum: NATURAL_PERSON, LEGAL_PERSON, COMPANY
	Public Property Name As String = "" ' Required for LEGAL_PERSON and COMPANY
	Public Property FirstName As String = "" ' Required for NATURAL_PERSON
	Public Property LastName As String = "" ' Required for NATURAL_PERSON
	Public Property Street As String = ""
	Public Property StreetNumber As String = ""
	Public Property PostalCode As String = ""
	Public Property City As String = ""
	Public Property CountryCode As String = "IT"
	Public Property CodiceFiscale As String = ""
	Public Property PartitaIva As String = ""
	Public Property FisconlinePin As String = ""
	Public Property FisconlinePassword As String = ""
	Public Property FisconlineTaxIdNumber As String = ""
End Class
Public Class ReceiptRequest
	' AdE Receipt Body
	Public Property DocumentNumber As String = "" ' Document number assigned by the business
	''' <summary>
	''' Nothing assigned to a Date gives its default value, 01/01/0001 00:00:00, not a null, so an
	''' unset issue date cannot be found by checking for Nothing.
	''' </summary>
	Public Property IssuedAt As Date = Nothing ' Document issue date (dd-MM-yyyy)
	Public Property TotalAmount As Decimal = 0 ' Total amount including VAT
	Public Property TotalAmountExcludingVat As Decimal = 0 ' Total amount excluding VAT
	Public Property TotalVatAmount As Decimal = 0 ' Total amount of VAT
	Public Property ActivityCode As String = "" ' ATECO code
	Public Property LotteryCode As String = "" ' Lottery code (optional)
	' Items
	Public Property Items As New List(Of ReceiptItem)
	' Payments
	Public Property Payments As New List(Of PaymentInfo)
End Class
Public Class ReceiptResponse
	Public Property Success As Boolean = False
	Public Property ErrorMessage As String = ""
	' Main Response Fields
	Public Property RecordId As String = "" ' recordId from the response
	Public Property NumeroAdE As String = "" ' numeroAdE from the response
	Public Property UrlStampa As String = "" ' urlStampa from the response
	Public Property State As String = "" ' state from the response ("OK" or "KO")
	Public Property Mode As String = "" ' mode from the response ("ONLINE", "OFFLINE", "DEFERRED")
	Public Property SignedAt As String = "" ' signedAt in dd-MM-yyyy format
	Public Property Signature As String = "" ' signature value
	Public Property SystemId As String = "" ' system_id
End Class
Public Class ReceiptItem
	Public Property Description As String = ""
	Public Property ItemType As String = "GOOD" ' GOOD or SERVICE
	Public Property Quantity As Decimal = 1
	Public Property UnitPriceInclVat As Decimal = 0			' Unit price including VAT
	Public Property TotalAmountInclVat As Decimal = 0		' Total amount for this item including VAT
	Public Property TotalAmountExclVat As Decimal = 0		' Total amount for this item excluding VAT
	Public Property VatAmount As Decimal = 0				' VAT amount for this item
	''' <summary>
	''' The rate is a whole-number percentage, not a fraction: at 10, an item totalling 11.00
	''' including VAT is 10.00 excluding VAT plus 1.00 VAT.
	''' </summary>
	Public Property VatRate As Decimal = 10					' VAT rate (e.g., 10 for 10%)
	Public Property VatCode As String = "STANDARD"			' VAT code
	Public Property DiscountInclVat As Decimal = 0			' Discount amount including VAT (as negative value)
End Class
Public Class PaymentInfo
	Public Property PaymentType As String = "CASH" ' CASH, CARD, TICKET, VOUCHER, etc.
	Public Property Amount As Decimal = 0
	Public Property CardNumber As String = "" ' Last 4 digits for card payments
	''' <summary>
	''' DEBIT is the default even when PaymentType is not CARD.
	''' </summary>
	Public Property CardKind As String = "DEBIT" ' Must be DEBIT for CARD payments
End Class
