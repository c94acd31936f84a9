' Declares data shapes only, with no methods. TickeraData and TickeraAdditional sit under a
' Tickera root, a fidelity card record holds customer and card fields, an enum lists input
' validation kinds with alias names, and a structure pairs two integers.
Imports System.Math
Imports System.Drawing.Printing

Imports ZXing
Imports System.Printing

Imports System.Data.OleDb
Imports Newtonsoft
Imports System.IO.Ports
Imports System.Web.UI
Imports System.Web


Partial Module mdlGenerale
#Region "Classe Tickera"


    Partial Public Class TickeraData
        Public Property checksum As String
        Public Property buyer_first As String
        Public Property buyer_last As String
        ''' <summary>
        ''' Each inner array holds one custom field; custom_field_count is stored separately, so
        ''' nothing keeps it equal to the array length.
        ''' </summary>
        Public Property custom_fields As String()()
        Public Property custom_field_count As Integer
        Public Property allowed_checkins As Integer
    End Class
    Public Class TickeraAdditional
        Public Property results_count As Integer
        Public Property execution_time As Double
    End Class
    ''' <summary>
    ''' Both sections stay Nothing until assigned, so callers must check them before use.
    ''' </summary>
    Public Class Tickera
        Public Property data As TickeraData
        Public Property additional As TickeraAdditional
    End Class

    ''' <summary>
    ''' Strings start empty and numbers start at zero, but fidelity_data_scadenza has no initializer
    ''' and stays at Date's default.
    ''' </summary>
    Public Class oDatiFidelityCard
        Public id_cliente As Long = 0
        Public cliente As String = String.Empty
        Public cognome As String = String.Empty
        Public nome As String = String.Empty
        Public email As String = String.Empty
        Public password As String = String.Empty

        Public fidelity_card As String = String.Empty
        Public fidelity_card_tipo As String = String.Empty
        Public fidelity_card_punti As Long = 0
        Public fidelity_card_minuti As Long = 0
        Public fidelity_card_credito As Decimal = 0
        Public fidelity_data_scadenza As Date
        Public fidelity_partner As String = String.Empty

    End Class
#End Region

    Public Enum ValidateTipoDati
        Testo = 1
        Numerico = 2
        Valuta = 3
        Data = 4
        Ora = 5
        CoficeFiscale = 6
        PartitaIva = 7
        PasswordNumerica = 8
        ' Other names that callers use for the same kinds
        Prezzo = Valuta
        ''' <summary>
        ''' Each alias equals its target, so Prezzo, Valute and adCurrency all equal 3 and match a
        ''' test for Valuta.
        ''' </summary>
        Valute = Valuta
        adCurrency = Valuta
        tipo_numero = Numerico
    End Enum

    ''' <summary>
    ''' Field order defines the layout, so structSize must stay first.
    ''' </summary>
    Public Structure inputInfo
        Public structSize As Integer
        Public tickCount As Integer
    End Structure

End Module
