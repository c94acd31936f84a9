' Imports articles into the "articoli" table from a semicolon-separated CSV and loads an article
' from a remote connection into the form. The CSV path inserts one row per line, setting the
' category from the Categorie row matching the subcategory and the supplier from its code. The
' button handler swaps the shared connDB for a remote connection, lets the user pick an article
' and fills the form from it. It calls OpenConnection(True) in a Finally block, so that call runs
' even if selection or loading throws.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.SqlClient
Imports System.Resources

Partial Public Class frmArticoli
    Inherits System.Windows.Forms.Form

    Friend Sub ImportCsvArticoli()
        ' Refresh makes the wait cursor show before the blocking loop starts.
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        ' Rows are split on CRLF and fields on ";". A Nothing result ends the import after the
        ' cursor is reset.
        Dim dt As DataTable = getDataTableByCsv(vbCrLf, ";")

        If dt Is Nothing Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        For Each riga As DataRow In dt.Rows
            ' Each CSV row gets its own clsSqlDB bound to connDB, so no fields carry over between
            ' rows.
            Dim c As New clsSqlDB

            c.sqlConnection = connDB
            c.sqlTable = "articoli"

            c.sqlSetField("codice", riga.Item("Codice"), clsSqlDB.sqlTipoDati.Testo)
            c.sqlSetField("barcode", riga.Item("Barcode"), clsSqlDB.sqlTipoDati.Testo)
            c.sqlSetField("CodiceFornitore", "", clsSqlDB.sqlTipoDati.Testo)
            c.sqlSetField("posizione", "999", clsSqlDB.sqlTipoDati.Numerico)
            c.sqlSetField("articolo", riga.Item("Descrizione"), clsSqlDB.sqlTipoDati.Testo)
            c.sqlSetField("descrizione", "Import: " & riga.Item("DataRif"), clsSqlDB.sqlTipoDati.Testo)
            c.sqlSetField("Um", "PZ", clsSqlDB.sqlTipoDati.Testo)
            c.sqlSetField("id_sca", riga.Item("IdSottocategoria"), clsSqlDB.sqlTipoDati.Numerico)

            ' Val turns the cell into a number, so "12" becomes 12, "12abc" becomes 12 and
            ' non-numeric text becomes 0.
            Dim dtC As DataTable = getDataTable("SELECT * FROM Categorie WHERE id_sys='" & Val(riga.Item("IdSottocategoria")) & "'")

            ' With a match, id_rif goes into id_cat and the uppercased description into Categoria.
            ' Without one they become 0 and empty.
            If dtC.Rows.Count > 0 Then
                c.sqlSetField("id_cat", dtC.Rows(0).Item("id_rif").ToString, clsSqlDB.sqlTipoDati.Numerico)
                c.sqlSetField("Categoria", dtC.Rows(0).Item("descrizione").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            Else
                c.sqlSetField("id_cat", 0, clsSqlDB.sqlTipoDati.Numerico)
                c.sqlSetField("Categoria", String.Empty, clsSqlDB.sqlTipoDati.Testo)
            End If

            c.sqlSetField("GestioneMagazzino", 1, clsSqlDB.sqlTipoDati.Numerico)
            c.sqlSetField("iva", 10, clsSqlDB.sqlTipoDati.Numerico)
            c.sqlSetField("ivaA", 10, clsSqlDB.sqlTipoDati.Numerico)
            c.sqlSetField("prezzoA", 0, clsSqlDB.sqlTipoDati.Numerico)

            Dim ImportoVendita As String = Replace(riga.Item("PrezzoVendita"), ".", ",")
            c.sqlSetField("Listino1", riga.Item("Listino1"), clsSqlDB.sqlTipoDati.Numerico)
            c.sqlSetField("Listino2", riga.Item("Listino2"), clsSqlDB.sqlTipoDati.Numerico)
            c.sqlSetField("Listino3", riga.Item("Listino3"), clsSqlDB.sqlTipoDati.Numerico)
            c.sqlSetField("Listino4", riga.Item("Listino4"), clsSqlDB.sqlTipoDati.Numerico)
            c.sqlSetField("Listino5", riga.Item("Listino4"), clsSqlDB.sqlTipoDati.Numerico)

            c.sqlSetField("visibile", True, clsSqlDB.sqlTipoDati.Booleano)
            c.sqlSetField("visibile_cliente", True, clsSqlDB.sqlTipoDati.Booleano)
            c.sqlSetField("richiedi_quantita", 0, clsSqlDB.sqlTipoDati.Numerico)

            c.sqlSetField("QntScortaMinima", riga.Item("ScortaMinima"), clsSqlDB.sqlTipoDati.Numerico)
            c.sqlSetField("reparto_fiscale", 1, clsSqlDB.sqlTipoDati.Numerico)
            c.sqlSetField("MenuGiorno", 0, clsSqlDB.sqlTipoDati.Numerico)
            c.sqlSetField("MenuGiornoPrezzoFisso", 0, clsSqlDB.sqlTipoDati.Numerico)

            c.sqlSetField("DataModifica", Today, clsSqlDB.sqlTipoDati.DataOra)
            c.sqlSetField("Note", "", clsSqlDB.sqlTipoDati.Testo)
            c.sqlSetField("Disponibilita", 0, clsSqlDB.sqlTipoDati.Numerico)

            ' The IdFornitore column holds a supplier code, which is resolved to the numeric id
            ' stored in id_for.
            Dim idFornitore As Long = getFornitoreByCodice(riga.Item("IdFornitore"))
            c.sqlSetField("id_for", idFornitore, clsSqlDB.sqlTipoDati.Numerico)

            Dim id_sys As Long = 0
            ' The row is inserted when id_sys is not positive; otherwise the row whose id_sys
            ' matches is updated.
            If id_sys <= 0 Then
                c.sqlInsert()
            Else
                c.sqlSetWhere("id_sys", id_sys, clsSqlDB.sqlTipoDati.Testo)

                c.sqlUpdate()

            End If

            c = Nothing
        Next

        Me.Cursor = Cursors.Default

        MsgBox("Importazione Articoli eseguita con successo!", MsgBoxStyle.Information)
    End Sub

    Private Sub btnImportZentador_Click(sender As System.Object, e As System.EventArgs) Handles btnImportZentador.Click
        ' These unshown TextBoxes only receive the id and barcode chosen in SceltaArticoloLab.
        Dim txtIdArticolo As New TextBox
        Dim txtBarcodeArticolo As New TextBox

        ' ToUpper makes the key check case-insensitive.
        If m_Attivita_KeyWaiterless.ToUpper.Contains("ZENTADOR") = True Then
            ' connDB is replaced before the Try, so the Finally runs only once the remote
            ' connection is in place.
            connDB = getConnectionRemoteOrder("ZENTADOR_PRODUZIONE")

            Try

            If SceltaArticoloLab(Me, txtIdArticolo, txtBarcodeArticolo, "", False, False, False, connDB) = True Then
                'CARICO I DATI ARTICOLO
                AzzeraForm()
                ' CompilaArticolo loads the article whose id is in txtID, which is cleared
                ' straight after loading.
                txtID.Text = txtIdArticolo.Text
                CompilaArticolo()
                txtID.Clear()

                MsgBoxExt("Adesso salva per importare l'articolo.", True)
            End If

            Finally
            OpenConnection(True)
            End Try
        End If
    End Sub

End Class
