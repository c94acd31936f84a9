''' <summary>
''' Edits one row of the articoli table, chosen by mIdArticolo, and reports the outcome through
''' DialogResult. Callers must set the public fields before the form loads, because Load reads them.
''' Load registers the required fields with the validator and locks the price boxes when needed. It
''' then fills the printer combo before reading the article, so the stored printer id can select a
''' row that already exists. Saving validates the fields, copies list 1 into any non-numeric list 2
''' to 5 box, and writes every field as one update keyed on mIdArticolo. The dialog closes with OK
''' only when the update reports no error.
''' </summary>
Public Class frmArticoliEdit
    ''' <summary>
    ''' Holds the two fields registered in Load; UpdateArticolo calls its controllaDati and getError
    ''' before writing anything.
    ''' </summary>
    Dim clsControllaCampi As New clsValidateDati
    ''' <summary>
    ''' Used as the SELECT key in CompilaArticolo and the WHERE key in UpdateArticolo. If no row
    ''' matches, Read returns False and the fields keep their designer contents.
    ''' </summary>
    Public mIdArticolo As Long = 0
    Public mPrezziEdit As Boolean = False
    Public mPrezziLabelOriginal As Boolean = False

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' A Static local in an instance method keeps its value per form instance, so uiFormatForm
        ' runs only on the first activation, not each time the form regains focus.
        Static bFormatted As Boolean = False
        If Not bFormatted Then
            uiFormatForm(Me, True, False)
            bFormatted = True
        End If
    End Sub

    Private Sub frmArticoliEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        clsControllaCampi.addControl(Me.txtArticolo, "Articolo", clsValidateDati.tipoControlli.testo)
        clsControllaCampi.addControl(Me.txtListino1, "Listino1", clsValidateDati.tipoControlli.numerico)

        ' Lists 1 to 5 are locked without the permission or mPrezziEdit.
        If Not getAutorizzazioneUtente(m_Key_Fun_ModificaPrezzoArticoli, False, True) And Not mPrezziEdit Then
            txtListino1.Enabled = False
            txtListino2.Enabled = False
            txtListino3.Enabled = False
            txtListino4.Enabled = False
            txtListino5.Enabled = False
        End If

        ' Must come before CompilaArticolo, which sets cmbStampanteReparto.SelectedValue from the
        ' article and needs the rows to be present.
        CompilaComboStampanti()

        CompilaArticolo()

        If mPrezziLabelOriginal Then
            Me.lblListinoPranzo.Text = "Listino1"
            Me.lblListinoCena.Text = "Listino2"
            Me.lblListinoAsporto.Text = "Listino3"
            Me.lblListinoDelivery.Text = "Listino4"
            Me.lblListinoBilancia.Text = "Listino5"
            ' Preselects the whole list 1 value so typing replaces it.
            Me.txtListino1.Select(0, Me.txtListino1.Text.Length)
        End If

    End Sub
   
    Private Sub CompilaComboStampanti()
        Dim rsComboReparti As New DataTable

        rsComboReparti = getDataTable("SELECT id_sys, reparto FROM Stampanti ORDER BY Reparto", "Table", Nothing, True)
        ' Values go to the columns in order, id_sys = 0 and reparto = "Come da categoria". The row
        ' is appended after the sorted query rows, so it shows last, and it is the default
        ' selection below.
        rsComboReparti.Rows.Add(0, "Come da categoria")

        Me.cmbStampanteReparto.DataSource = rsComboReparti
        Me.cmbStampanteReparto.DisplayMember = "reparto"
        Me.cmbStampanteReparto.ValueMember = "id_sys"
        Me.cmbStampanteReparto.SelectedValue = 0

    End Sub
    ''' <summary>
    ''' Despite its name, this handles btnChiudi; both close buttons return Cancel.
    ''' </summary>
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub
    Private Sub btnKo_Click(sender As Object, e As EventArgs) Handles btnKo.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click

        UpdateArticolo()

    End Sub

    Private Sub CompilaArticolo()

        Dim rsArticoli As New SqlClient.SqlCommand
        Dim objReader As SqlClient.SqlDataReader

        ' From here on, a failing line is skipped and execution continues. For example, a DBNull
        ' column assigned to a Text property leaves that box unchanged instead of aborting the
        ' load.
        On Error Resume Next

        rsArticoli.Connection = connDB
        rsArticoli.CommandText = "SELECT * FROM articoli WHERE id_sys=@id_sys"
        rsArticoli.Parameters.AddWithValue("@id_sys", mIdArticolo)

        objReader = rsArticoli.ExecuteReader
        ' Err is checked only after ExecuteReader; later errors are not reported.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            rsArticoli.Dispose()
            Exit Sub
        End If

        If objReader.Read Then
            Me.lblNomeArticolo.Text = String.Format("Nome Articolo ({0})", mIdArticolo)
            Me.txtArticolo.Text = objReader.Item("articolo")
            Me.txtDescrizioneArticoloFull.Text = objReader.Item("descrizione")
            Me.txtPosizione.Text = objReader.Item("posizione")
            Me.txtListino1.Text = FormatNumber(objReader.Item("listino1"), 2)
            Me.txtListino2.Text = FormatNumber(objReader.Item("listino2"), 2)
            Me.txtListino3.Text = FormatNumber(objReader.Item("listino3"), 2)
            Me.txtListino4.Text = FormatNumber(objReader.Item("listino4"), 2)
            Me.txtListino5.Text = FormatNumber(objReader.Item("listino5"), 2)
            ' The stored value is used directly as the combo index. An out-of-range index raises
            ' an error that is skipped, and if nothing ends up selected, the check below falls
            ' back to index 1.
            Me.cmbVisibileCliente.SelectedIndex = Val(objReader.Item("visibile_cliente"))
            If Me.cmbVisibileCliente.SelectedIndex = -1 Then
                Me.cmbVisibileCliente.SelectedIndex = 1
            End If
            ' ToString turns DBNull into "", and Val("") gives 0, which selects the "Come da
            ' categoria" row.
            Me.cmbStampanteReparto.SelectedValue = Val(objReader.Item("StampanteReparto").ToString)
            Me.txtNote.Text = objReader.Item("Note")


        End If

        objReader.Close()

        rsArticoli.Dispose()

    End Sub
    Private Sub UpdateArticolo()
        Dim sqlDB As New clsSqlDB
        Dim sMessaggio = String.Empty

        ' Errors in the field setup do not stop the save; success is judged only by
        ' sqlErrorNumber.
        On Error Resume Next

        If clsControllaCampi.controllaDati = False Then
            sMessaggio = "Attenzione controllare i seguenti campi: "

            Call getLanguage("key_message_controllare_campi", sMessaggio, sMessaggio, False)

            frmMsgBox.lblText.Text = sMessaggio & vbNewLine & vbNewLine & clsControllaCampi.getError
            frmMsgBox.ShowDialog()

            Exit Sub
        End If

        sqlDB.sqlConnection = connDB
        sqlDB.sqlTable = "articoli"

        sqlDB.sqlSetField("articolo", Me.txtArticolo.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Posizione", Me.txtPosizione.Text, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("descrizione", Me.txtDescrizioneArticoloFull.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("StampanteReparto", Me.cmbStampanteReparto.SelectedValue, clsSqlDB.sqlTipoDati.Numerico)
        ' Stores the selected index, mirroring how CompilaArticolo reads it back.
        sqlDB.sqlSetField("visibile_cliente", Me.cmbVisibileCliente.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("Listino1", Me.txtListino1.Text, clsSqlDB.sqlTipoDati.Numerico)

        ' This save-time fallback checks only IsNumeric, so an explicit 0 in lists 2 to 5 is kept
        ' here. For example, list 1 "3,50" and a blank list 2 save list 2 as "3,50".
        If IsNumeric(Me.txtListino2.Text) = False Then
            Me.txtListino2.Text = txtListino1.Text
        End If

        If IsNumeric(Me.txtListino3.Text) = False Then
            Me.txtListino3.Text = txtListino1.Text
        End If

        If IsNumeric(Me.txtListino4.Text) = False Then
            Me.txtListino4.Text = txtListino1.Text
        End If

        If IsNumeric(Me.txtListino5.Text) = False Then
            Me.txtListino5.Text = txtListino1.Text
        End If

        sqlDB.sqlSetField("Listino2", Me.txtListino2.Text, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("Listino3", Me.txtListino3.Text, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("Listino4", Me.txtListino4.Text, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("Listino5", Me.txtListino5.Text, clsSqlDB.sqlTipoDati.Numerico)

        sqlDB.sqlSetField("Note", Me.txtNote.Text, clsSqlDB.sqlTipoDati.Testo)
        ' Today carries only the date, with the time at midnight.
        sqlDB.sqlSetField("DataModifica", Today, clsSqlDB.sqlTipoDati.DataOra)

        sqlDB.sqlSetWhere("id_sys", mIdArticolo, clsSqlDB.sqlTipoDati.Numerico)

        sqlDB.sqlUpdate(False)

        ' Setting DialogResult closes a modal form, so on error the form stays open with the
        ' user's edits intact.
        If sqlDB.sqlErrorNumber <> 0 Then
            MsgBox(sqlDB.sqlErrorDescription, MsgBoxStyle.Critical)
        Else
            sqlDB = Nothing
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub
    Private Sub txtListino1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtListino1.Validating

        ' A True result from ValidateControl cancels the event, which keeps focus in the box and
        ' skips the copying below.
        e.Cancel = ValidateControl(ValidateTipoDati.Valuta, sender, 2)

        If e.Cancel Then Exit Sub

        ' Blank or non-numeric text and an explicit 0 in lists 2 to 5 are overwritten with
        ' list 1 when leaving list 1.
        If Not IsNumeric(Me.txtListino2.Text) OrElse CDbl(Me.txtListino2.Text) = 0 Then Me.txtListino2.Text = Me.txtListino1.Text
        If Not IsNumeric(Me.txtListino3.Text) OrElse CDbl(Me.txtListino3.Text) = 0 Then Me.txtListino3.Text = Me.txtListino1.Text
        If Not IsNumeric(Me.txtListino4.Text) OrElse CDbl(Me.txtListino4.Text) = 0 Then Me.txtListino4.Text = Me.txtListino1.Text
        If Not IsNumeric(Me.txtListino5.Text) OrElse CDbl(Me.txtListino5.Text) = 0 Then Me.txtListino5.Text = Me.txtListino1.Text


    End Sub
    ''' <summary>
    ''' One handler covers lists 2 to 5. It only validates and never copies values to other lists.
    ''' </summary>
    Private Sub txtListino2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtListino2.Validating, txtListino3.Validating, txtListino4.Validating, txtListino5.Validating

        e.Cancel = ValidateControl(ValidateTipoDati.Valuta, sender, 2)
    End Sub
    Private Sub btnTastiera_Click(sender As Object, e As EventArgs) Handles btnTastiera.Click

        ApriTastieraRalveRixNew(Me, False, False)

    End Sub
End Class
