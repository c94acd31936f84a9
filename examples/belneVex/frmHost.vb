Imports System.Configuration
Imports System.Data.SqlClient

''' <summary>
''' Example host for belneVex: a window that opens frmRicercaDatiTouch over the Articoli table of the
''' SQL Server stand-in (connection string "Articoli" in App.config) and shows the picked article.
''' </summary>
Public Class frmHost
    Inherits Form

    Private WithEvents btnCerca As New Button With {.Text = "Cerca articolo...", .Location = New Point(12, 12), .Size = New Size(160, 35)}
    Private WithEvents chkMultipla As New CheckBox With {.Text = "Selezione multipla", .Location = New Point(190, 18), .AutoSize = True}
    Private ReadOnly txtCodice As New TextBox With {.Location = New Point(12, 60), .Size = New Size(120, 80), .Multiline = True, .ReadOnly = True}
    Private ReadOnly txtDescrizione As New TextBox With {.Location = New Point(140, 60), .Size = New Size(400, 80), .Multiline = True, .ReadOnly = True}

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New frmHost)
    End Sub

    Public Sub New()
        Me.Text = "belneVex - esempio"
        Me.Size = New Size(1000, 700)
        Me.Controls.AddRange(New Control() {btnCerca, chkMultipla, txtCodice, txtDescrizione})
    End Sub

    Private Sub btnCerca_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCerca.Click
        Using oConn As New SqlConnection(ConfigurationManager.ConnectionStrings("Articoli").ConnectionString)
            Dim frm As New belneVex.frmRicercaDatiTouch
            frm.m_Conn = oConn
            frm.m_SQL = "SELECT Codice, Descrizione, Prezzo FROM Articoli"
            frm.m_TitleForm = "Articoli"
            frm.m_ControlFieldId = "Codice"
            frm.m_ControlFieldText = "Descrizione"
            frm.m_FieldOrder = "Codice"
            frm.m_FieldSearch = "Descrizione"
            frm.m_MultiSelect = chkMultipla.Checked
            frm.ctr_ID = txtCodice
            frm.ctr_Text = txtDescrizione
            frm.ShowDialog(Me)
        End Using
    End Sub
End Class
