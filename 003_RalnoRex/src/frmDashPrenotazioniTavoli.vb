Imports System.Data.Odbc
''' <summary>
''' FORM PRENOTAZIONI TAVOLI
''' </summary>
Public Class frmDashPrenotazioniTavoli

#Region "Apertura Form"

#Region "FormType"
    Dim bolFirstOpen As Boolean = False
#End Region

    ''' <summary>
    ''' The first activation only formats the window, since the timer does the first stock load.
    ''' Every later activation, such as returning from a dialog opened here, reloads the stock grid.
    ''' </summary>
    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Static bGridStatus As Boolean = False
        If bGridStatus = False Then
            ' commando solo al primo avvio
            uiFormatForm(Me, True, False) ' formatta questa finestra
            bGridStatus = True
        Else
            ' comandi che vogliamo eseguire ad ogni cambio maschera
            Compila()
        End If
    End Sub

#End Region

#Region "Procedure"

    Private Sub frmDashPrenotazioniTavoli_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F10 Then ' V.1.0.X > F11
            ' Disposing the default instance makes the next opening create a fresh form.
            frmDashPannelNew.ShowDialog()
            frmDashPannelNew.Dispose()
        End If
        If e.KeyCode = Keys.F12 Then
            ' V.1.0.C apre la finestra opzioni
            frmOpzioni.ShowDialog()
            frmOpzioni.Dispose()
        End If
    End Sub

    Private Sub frmDashPrenotazioniTavoli_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' inizializza la connessione
        OpenConnection(True, False)

        ' Empty names keep the ToUpper calls in the footer from failing.
        If m_Attivita_Nome Is Nothing Then m_Attivita_Nome = String.Empty
        If m_Login_Name Is Nothing Then m_Login_Name = String.Empty
        ' With no login type the user is not treated as "A" and the restricted buttons and menus are hidden.
        If m_Login_Type Is Nothing Then m_Login_Type = String.Empty

        If m_Login_Type <> "A" Then
            ' è un utente tradizionale ( cameriere o direzione )
            btnPrenotazioni.Visible = False
            mnuRalveRix.Visible = False
            mnuElencoPrenotazioni.Visible = False
            ' Moves the entrance button into the hidden button's place so the row shows no gap.
            btnIngresso.Left = btnPrenotazioni.Left
        End If
        lblAzienda.Text = "AZIENDA: " & m_Attivita_Nome.ToUpper & " | " & m_Login_Name.ToUpper & " | " & MSQL_Name
        lblAnno.Text = "Copyright 2025 RalveRix.eu "       ' versione cloud

    End Sub
    ''' <summary>
    ''' Rebuilds the stock grid from scratch, with at most 50 articles whose id_sys is above 0 and,
    ''' when a code is typed in the filter, whose code begins with it.
    ''' Values are passed in column order: ID, Prodotto, Stock.
    ''' </summary>
    Private Sub Compila()
        Dim strSQL As String = String.Empty
        Dim vRead As DataTable
        Dim c As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        ' -------------------------------------------------
        dgStock.Rows.Clear()
        ' -------------------------------------------------
        strSQL = "SELECT TOP 50 * FROM Articoli  WHERE Articoli.id_sys>0"
        If strSQL Is Nothing Then strSQL = ""
        If txtCodice.Text = String.Empty Then
            vRead = getDataTable(strSQL, "Table", Nothing, True)
        Else
            vRead = getDataTableParametri(strSQL & " AND Articoli.Codice LIKE @p0", txtCodice.Text & "%")
        End If
        For Each myRow As DataRow In vRead.Rows
            c += 1
            ' Val turns a non-numeric or empty value into 0, so it is not painted red. For
            ' example, "-3" gives -3 and turns red.
            Dim Index As Integer = dgStock.Rows.Add(myRow("id_sys").ToString, myRow("Articolo").ToString.ToUpper, myRow("Disponibilita").ToString)
            ' evidenzia in rosso la cella Stock se la disponibilità è negativa
            If Val(myRow("Disponibilita").ToString) < 0 Then
                ' inverte i colori
                dgStock.Rows(Index).Cells("Stock").Style.BackColor = Color.FromArgb(192, 0, 0)
                dgStock.Rows(Index).Cells("Stock").Style.ForeColor = Color.White
            End If
        Next
        vRead.Dispose()
        dgStock.ClearSelection()

        Me.Cursor = Cursors.Default
    End Sub


#End Region

#Region "Eventi Pulsantiera"

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        ' This closes the form only when it was opened with ShowDialog.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
#End Region

#Region "tTimer"
    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        ' The timer is switched off before loading, so it fires only once, after the form is
        ' shown.
        tTimer.Enabled = False
        Compila()
    End Sub
#End Region

#Region "Gestione Filtri"

    ''' <summary>
    ''' GESTIONE FILTRI ( LOCALI )
    ''' </summary>
    Private Sub txtNumeroOrdine_TextChanged(sender As Object, e As EventArgs) Handles txtIdentificativo.TextChanged
    End Sub

    Private Sub txtFiltroDipendente_TextChanged(sender As Object, e As EventArgs) Handles txtFiltroDipendente.TextChanged

    End Sub

#End Region

#Region "Menu' a Tendina"

    Private Sub LogoutUtentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LogoutUtentiToolStripMenuItem.Click
        Me.Close()
    End Sub
#End Region

    Private Sub btnPrenotazioni_Click_1(sender As Object, e As EventArgs) Handles btnPrenotazioni.Click
        ' ------------------------------------PER CAPOSALA
        frmGestioneAsporto.ShowDialog()
        frmGestioneAsporto.Dispose()
    End Sub

    Private Sub txtCodice_TextChanged(sender As Object, e As EventArgs) Handles txtCodice.TextChanged
        ' Only typing by the user reloads the grid, not text set by code.
        If txtCodice.Focused = False Then Exit Sub
        Compila()
    End Sub

    Private Sub mnuRalveRix_Click(sender As Object, e As EventArgs) Handles mnuRalveRix.Click
        frmDashPannelNew.ShowDialog()
        frmDashPannelNew.Dispose()
    End Sub

    Private Sub DisponibilitàGiornalieraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisponibilitàGiornalieraToolStripMenuItem.Click
        ' V.1.0.H Disponibilità Giornaliera
        frmArticoliDisponibilita.ShowDialog()
        frmArticoliDisponibilita.Dispose()
    End Sub

    Private Sub btnReportIngressi_Click(sender As Object, e As EventArgs) Handles btnReportIngressi.Click
        ' Report Ingressi Difesa - V.2.0.4
        frmDifesaReportIngressi.ShowDialog()
        frmDifesaReportIngressi.Dispose()
    End Sub
End Class
