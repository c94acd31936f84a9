''' <summary>
''' Edits one row of the Causali table. On load, the three text boxes are registered with the
''' validator and the defaults are set; when m_ID is positive, the fields are then filled from the
''' row with that Id_sys. Saving rejects empty fields and any failed validator rule, then loads the
''' values into a clsSqlDB helper. It updates the row when m_ID is positive and inserts a new one
''' otherwise. The caller sets m_ID before showing the form and reads DialogResult: OK follows only
''' an error-free save, and Escape or Chiudi give Cancel.
''' </summary>
Public Class frmCausaliEdit
    Dim clsControllaCampi As New clsValidateDati
    ''' <summary>
    ''' Zero means a new record; after a successful save it is overwritten with clsDb.sqlID.
    ''' </summary>
    Public m_ID As Long = 0

#Region "Chiusura con tasto ESC e InitPage"

    Private Sub frmRegistriIvaEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub frm_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Static keeps Init across activations, so uiFormatForm runs only the first time the form
        ' is activated, not every time it regains focus.
        Static Dim Init As Boolean = False
        If Not Init Then
            uiFormatForm(Me, True, False)
            Init = True
        End If
    End Sub
#End Region

    Private Sub frmPresenzaEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        clsControllaCampi.addControl(Me.txtTipo, "Tipo", clsValidateDati.tipoControlli.testo)
        clsControllaCampi.addControl(Me.txtCausale, "Causale", clsValidateDati.tipoControlli.testo)
        clsControllaCampi.addControl(Me.txtPosizione, "Posizione", clsValidateDati.tipoControlli.numerico)

        ' Index 0 maps to stato "D" and index 1 to "A", both here and in Compila and
        ' btnSalva_Click. Position starts at 0 so a new record passes the numeric check.
        cmbStato.SelectedIndex = 1
        txtPosizione.Text = 0

        ' Compila runs after the defaults so that stored values replace them; if no row matches,
        ' the defaults stay.
        If (m_ID > 0) Then
            Compila()
        End If
    End Sub

    Private Sub btnChiudi_Click(sender As System.Object, e As System.EventArgs) Handles btnChiudi.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Compila()
        Dim sqlCmd As New Data.SqlClient.SqlCommand
        Dim sqlDR As Data.SqlClient.SqlDataReader
        ' Any error here is reported and saving is disabled, so a failed read cannot be saved over
        ' the record.
        On Error GoTo ErroreLettura

        sqlCmd.Connection = connDB

        sqlCmd.CommandText = "SELECT * FROM Causali  WHERE Id_sys='" & Val(m_ID) & "'"
        sqlDR = sqlCmd.ExecuteReader
        If sqlDR.Read Then
            txtTipo.Text = sqlDR("tipo").ToString
            ' Any other stato, including empty or null, shows as index 1 and is saved back as "A".
            If sqlDR("stato").ToString = "D" Then
                cmbStato.SelectedIndex = 0
            Else
                cmbStato.SelectedIndex = 1
            End If
            txtCausale.Text = sqlDR("descrizione").ToString
            txtPosizione.Text = sqlDR("Posizione").ToString
        End If
        txtCausale.Focus()
        sqlDR.Close()
        sqlCmd.Dispose()
        Exit Sub
ErroreLettura:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        btnSalva.Enabled = False
        If sqlDR IsNot Nothing Then sqlDR.Close()
        sqlCmd.Dispose()
    End Sub

    Private Sub btnSalva_Click(sender As System.Object, e As System.EventArgs) Handles btnSalva.Click
        Dim clsDb As New clsSqlDB

        If txtTipo.Text = String.Empty Then
            MsgBoxExt("Attenzione, controllare il campo tipo.", True, True, False, Nothing, "")
            Exit Sub
        End If
        If txtCausale.Text = String.Empty Then
            MsgBoxExt("Attenzione, controllare il campo causale.", True, True, False, Nothing, "")
            Exit Sub
        End If
        If txtPosizione.Text = String.Empty Then
            MsgBoxExt("Attenzione, controllare il campo posizione.", True, True, False, Nothing, "")
            Exit Sub
        End If
        If clsControllaCampi.controllaDati = False Then
            MsgAlert(clsControllaCampi.getError, "warning", False, False)
            Exit Sub
        End If

        clsDb.sqlConnection = connDB
        clsDb.sqlTable = "Causali"

        clsDb.sqlSetField("Tipo", txtTipo.Text.ToUpper, clsSqlDB.sqlTipoDati.Testo)
        ' CInt depends on the validator having accepted the text as numeric; for example, "3"
        ' becomes 3.
        clsDb.sqlSetField("Posizione", CInt(txtPosizione.Text), clsSqlDB.sqlTipoDati.Numerico)
        ' Codice is written as an empty string on both insert and update.
        clsDb.sqlSetField("Codice", "", clsSqlDB.sqlTipoDati.Testo)
        clsDb.sqlSetField("Descrizione", txtCausale.Text, clsSqlDB.sqlTipoDati.Testo)
        If cmbStato.SelectedIndex = 0 Then
            clsDb.sqlSetField("Stato", "D", clsSqlDB.sqlTipoDati.Testo)
        Else
            clsDb.sqlSetField("Stato", "A", clsSqlDB.sqlTipoDati.Testo)
        End If

        If m_ID > 0 Then
            clsDb.sqlSetWhere("Id_sys", m_ID, clsSqlDB.sqlTipoDati.Numerico)
            clsDb.sqlUpdate(False)
        Else
            clsDb.sqlInsert(False)
        End If

        ' clsDb reports failure through sqlErrorNumber rather than an exception; on error the form
        ' stays open with its fields intact, so the user can retry.
        If clsDb.sqlErrorNumber <> 0 Then
            MsgBox(clsDb.sqlErrorDescription, MsgBoxStyle.Critical)
        Else
            MsgBoxExt("Salvataggio effettuato con successo.", True, True, False, Nothing, "")
            ' After m_ID takes the returned id, the fields are reset to their load-time defaults
            ' before the form closes with OK.
            m_ID = clsDb.sqlID
            clsDb = Nothing
            txtTipo.Text = ""
            txtCausale.Text = ""
            txtPosizione.Text = 0
            cmbStato.SelectedIndex = 1
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnTastiera_Click(sender As System.Object, e As System.EventArgs) Handles btnTastiera.Click
        ApriTastieraRalveRixNew(Me, False, False)
    End Sub


End Class
