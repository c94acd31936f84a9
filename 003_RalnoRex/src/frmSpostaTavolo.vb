' A dialog that moves the open orders of one table to another. Load fills the two table lists and
' preselects the tables whose ids the caller put in the public fields. OK sets the source to state
' "L" and the destination to "O" with the source's amount, then repoints the open orders. It
' carries the shift count to the destination, prints a slip on each flagged printer through the
' PrintPage handler, logs the move and returns OK. Cancel and close return No without touching
' data.
Imports System.Windows.Forms
Imports System.Data.SqlClient

Public Class frmSpostaTavolo

    ''' <summary>
    ''' The caller sets these before the form loads. Load reads them once, to preselect the source
    ''' (1) and destination (2).
    ''' </summary>
    Public m_id_tavolo_1 As Long = 0
    Public m_id_tavolo_2 As Long = 0

    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' A Static local keeps its value for this form instance, so the styling runs on the first
        ' activation only.
        Static frmStyleSet As Boolean = False
        If frmStyleSet = False Then uiFormatForm(Me, True, False) : frmStyleSet = True
    End Sub

    Private Sub frmSpostaOrdine_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CompilaTavoli(cmbTavoloMittente, 0, True, False)
        CompilaTavoli(cmbTavoloDestinazione, 0, False, False)
        setLanguage()
        ' Selection is cleared after filling, so a box starts empty unless a positive id is
        ' passed.
        cmbTavoloMittente.SelectedIndex = -1
        cmbTavoloDestinazione.SelectedIndex = -1
        Try
            ' Ids of 0 or less leave the box empty; an error while presetting is ignored so the
            ' form still opens. The lists hold the ids as text (CompilaTavoli).
            If m_id_tavolo_1 > 0 Then cmbTavoloMittente.SelectedValue = CStr(m_id_tavolo_1)
            If m_id_tavolo_2 > 0 Then cmbTavoloDestinazione.SelectedValue = CStr(m_id_tavolo_2)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub setLanguage()
        getLanguage("key_title_sposta_ordine", lblTitolo.Text, "", True)
        getLanguage("key_caption_tavolo_spostare", lblTavSpostare.Text, "", False)
        getLanguage("key_caption_tavolo_destinazione", lblTavDestinazione.Text, "", False)
        getLanguage("key_button_sposta", btnOK.Text, "", True)
        getLanguage("key_button_annulla", btnAnnulla.Text, "", True)
    End Sub


    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim cmd As New SqlCommand
        Dim msg As Object = String.Empty
        On Error Resume Next
        ' An empty selection in either box stops here, before any database change. Because of On
        ' Error Resume Next, an error in any later step moves on to the next step.
        If cmbTavoloMittente.SelectedValue = String.Empty Or cmbTavoloDestinazione.SelectedValue = String.Empty Then
            msg = "Attenzione, controllare la selezione dei tavoli!"
            getLanguage("key_message_controlla_selezione_tavoli", msg, msg)
            MsgBoxExt(msg)
            Exit Sub
        End If
        cmd.Connection = connDB
        Dim sts As String = getStatoTavolo(cmbTavoloMittente.SelectedValue)
        ' The shift count and the amount are read before either table changes state (freeing the
        ' source clears them), then carried to the destination.
        Dim tur As Object = getTavoloTurnoCount(cmbTavoloMittente.SelectedValue)
        ' ISNULL turns a missing amount into 0, so imp is 0 for a source table with no amount.
        Dim imp As Decimal = CDec(getDataTableParametri("SELECT ISNULL(Importo,0) FROM Tavoli WHERE id_sys=@p0", cmbTavoloMittente.SelectedValue).Rows(0)(0))
        setStatoTavolo(cmbTavoloMittente.SelectedValue, "L")
        setStatoTavolo(cmbTavoloDestinazione.SelectedValue, "O", nImporto:=imp)
        ' Only orders with Stato 'A' move. Rows in any other state stay on the source table.
        cmd.CommandText = "UPDATE Tavoli_Ordini SET id_tav=@id_tav_dest" _
                            & " WHERE id_tav=@id_tav_mitt" _
                            & " AND Stato='A'"
        cmd.Parameters.AddWithValue("@id_tav_dest", CStr(cmbTavoloDestinazione.SelectedValue))
        cmd.Parameters.AddWithValue("@id_tav_mitt", CStr(cmbTavoloMittente.SelectedValue))
        cmd.ExecuteNonQuery()

        ' The destination's cover count is read here, after its orders have arrived. It is passed
        ' together with the shift count saved from the source.
        setTurnoCountTavolo(cmbTavoloDestinazione.SelectedValue, tur, getTavoloCopertiCount(cmbTavoloDestinazione.SelectedValue))

        ' Prints one slip per row of Stampanti with StampaPreconto=1. If there are no rows,
        ' nothing is printed.
        If My.Settings.StampaVariazioniCassa Then ' stampa scontrino da cassa

            Dim dtbStampante As DataTable = getDataTable("SELECT * FROM Stampanti WHERE StampaPreconto=1")

            For Each rowS As DataRow In dtbStampante.Rows

                ' The printer is switched before each Print call. Each call raises
                ' pDocument_PrintPage, which draws the same slip again.
                pDocument.PrinterSettings.PrinterName = rowS("Stampante")
                pDocument.Print()
            Next

        End If

        ' The log entry holds the source id and the text "source > destination" under the code
        ' SPO-TAV.
        WriteLogUtente(m_Login_Id, Date.Now, cmbTavoloMittente.SelectedValue,
                       cmbTavoloMittente.Text & " > " & cmbTavoloDestinazione.Text, "SPO-TAV")

        ' On a modal form, setting DialogResult closes it and returns OK to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub



    Private Sub pDocument_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles pDocument.PrintPage
        Dim drawFont As Object = New Font("Verdana", 11, FontStyle.Regular, GraphicsUnit.Point)
        Dim drawFontBold As Object = New Font("Verdana", 11, FontStyle.Bold, GraphicsUnit.Point)
        Dim drawFormat As New StringFormat
        e.Graphics.DrawString("Utente: " & m_Login_Name.ToUpper, drawFont, Brushes.Black, 0, 0, drawFormat)
        e.Graphics.DrawString("Ora: " & Now, drawFont, Brushes.Black, 0, 20, drawFormat)
        drawFormat.LineAlignment = StringAlignment.Near
        drawFormat.Alignment = StringAlignment.Center
        ' With Center alignment, x = 12*12 = 144 is the centre of each line. These lines step down
        ' 30 units, from 60 to 180, below the two left-aligned lines at y 0 and 20.
        e.Graphics.DrawString(">>> SPOSTAMENTO TAVOLO <<<", drawFont, Brushes.Black, 12 * 12, 60, drawFormat)
        e.Graphics.DrawString(cmbTavoloMittente.Text.ToUpper, drawFontBold, Brushes.Black, 12 * 12, 90, drawFormat)
        e.Graphics.DrawString("NELLA POSIZIONE", drawFont, Brushes.Black, 12 * 12, 120, drawFormat)
        e.Graphics.DrawString(cmbTavoloDestinazione.Text.ToUpper, drawFontBold, Brushes.Black, 12 * 12, 150, drawFormat)
        e.Graphics.DrawString(">>> SPOSTAMENTO TAVOLO <<<", drawFont, Brushes.Black, 12 * 12, 180, drawFormat)
    End Sub
     
    Private Sub bntAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        ' Cancel and close both return No, so the caller cannot tell them apart.
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub lblTitolo_Click(sender As Object, e As EventArgs) Handles lblTitolo.Click

    End Sub
End Class
