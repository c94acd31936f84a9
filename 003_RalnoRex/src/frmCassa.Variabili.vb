' Holds the per-instance state of the cash-register form as fields with initial values, and
' supplies its constructor and Dispose override. Field initializers run when New is called, before
' InitializeComponent, so the settings-based fields and the fonts already exist when designer code
' runs. Public fields can be read and written by any code holding the form instance, while Dim and
' Private fields are visible only inside this class and its other partial files.
Imports RalnoRex.clsUtility
Imports RalnoRex.halbuero_json
Imports RalnoRex.libreriaFIDELITY
Imports RalnoRex.libreriaFatture
Imports RalnoRex.libreriaPOS
Imports RalnoRex.pdc
Imports RalnoRex.simply
Imports Newtonsoft.Json

Partial Public Class frmCassa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Array of 100 slots, indices 0 through 99; each element stays Nothing until a Collection is
    ''' assigned to it.
    ''' </summary>
    Private colArt(99) As Microsoft.VisualBasic.Collection

    ''' <summary>
    ''' Zero and the empty string are the starting values of these identifiers until other code sets
    ''' them.
    ''' </summary>
    Public m_id_document As Long = 0
    Public m_id_document_type As String = String.Empty
    Public m_id_ordine_mobile As Long = 0

    Dim m_id_cat As Long = 0
    Dim m_id_sca As Long = 0
    Dim m_id_articolo_last As Long = 0
    Dim m_current_turno As String = "1T"
    Dim m_current_posto As String = "1P"

    Dim m_PageCurrent As Integer = 0
    Dim m_PageCount As Integer = 0

    ''' <summary>
    ''' Read once from My.Settings when the form instance is created, so later changes to the
    ''' setting are not seen by this instance unless the field is reassigned.
    ''' </summary>
    Dim m_cassa_viewprezzi As Integer = My.Settings.CassaVisualizzaPrezzi
    Dim m_cassa_disponibilita As Integer = My.Settings.CassaDisponibilita

    ''' <summary>
    ''' A new Font object is created for each of these fields in every form instance.
    ''' </summary>
    Public m_Font_Articolo As Font = New Font("Segoe UI", 14, FontStyle.Bold)
    Public m_Font_Prezzo As Font = New Font("Segoe UI", 12, FontStyle.Regular)
    Public m_Font_Vino As Font = New Font("Segoe UI", 9, FontStyle.Regular)
    Public m_Font_Disponibilita As Font = New Font("Segoe UI", 8, FontStyle.Bold)

    Public m_SalaAsporto As Boolean = False
    Public m_SalaBilancia As Boolean = False
    Public m_RFID As Boolean = False
    Public m_SalaDescrizione As String = String.Empty

    Public m_Tavolo As Integer = 0
    Public m_TavoloDescrizione As String = String.Empty
    Public m_TavoloStato As String = String.Empty
    Public m_TavoloInvioReparti As Boolean = False
    Public m_TavoloRichiestaCredito As Boolean = False

    Public m_asporto_id_cliente As Long = 0
    Public m_asporto_tipo As String = String.Empty
    Public m_asporto_data As String = String.Empty
    Public m_asporto_costo_consegna As Decimal = 0

    Public m_booking_food As Boolean = False
    Public m_booking_produzione As Boolean = False
    Public m_booking_food_id As Long = 0


    Public m_persone As Integer = 0

    Public m_ValoreIncassato As Decimal = 0
    Public m_PER As Integer = 0
    Dim bmpImageNull As Bitmap = New Bitmap(1, 1)
    Public bolPreconto As Boolean = False
    Public bolDoppiaCassa As Boolean = False
    Public bolAddArticolo As Boolean = False
    Dim dtRighePreconto As DataTable = New DataTable

    Dim sTotalePreconto As String = String.Empty
    Dim m_Sconto As Decimal = 0

    Dim m_CodiceLotteria As String = String.Empty

    Public m_dtSospesi As DataTable = New DataTable
    Public m_FidelityClienteID As Long = 0
    Public m_FidelityCardSaldoPrint As String = String.Empty
    Public m_FidelityCardNumero As String = String.Empty
    Public m_FidelityCreditoPrecedente As String = String.Empty
    Public m_FidelityCreditoAttuale As String = String.Empty

    Public m_id_cliente_prenotazione As Integer = 0
    Public m_ScontrinoDigitaleEmail As String = String.Empty
    Public m_ScontrinoDigitaleCellulare As String = String.Empty
    Private m_TipoStampaNonFiscale As String = "P"
    Private m_ProgressivoGiornaliero As Long = 0
    Private m_tipo_invio_da_cassa As String = String.Empty

    ''' <summary>
    ''' Light green selection colour with red 170, green 220 and blue 190.
    ''' </summary>
    Private m_row_select_back_color As Color = Color.FromArgb(170, 220, 190)

    Dim bolCassaDoppioClick As Boolean = My.Settings.CassaDoppioClick

    Dim bolDivisioneContiContinuazione As Boolean = False

    Public m_id_odl_cliente As Long = 0

    Dim m_Template As Integer = 0
    Public m_OpenTable As Boolean = False

    Public m_varie_decimali As Integer = My.Settings.TastieraVarie

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the components container throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True), and only
            ' when the designer created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form

End Class
