''' <summary>
''' Translations of the category names (m_tipo "C") or item names (any other type), one column
''' per language file of the program other than Italian; SALVA writes them to
''' Categorie_Traduzioni or Articoli_Traduzioni.
''' </summary>
Public Class frmTraduzioneLista
    Inherits Form

    ''' <summary>
    ''' "C" selects the category tables; any other value selects the item tables.
    ''' </summary>
    Public m_tipo As String = "C"

    Friend WithEvents dgDati As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}
    Friend WithEvents btnSalva As New Button With {.Text = "SALVA", .Dock = DockStyle.Bottom, .Height = 40}

    ''' <summary>
    ''' Upper-case language codes taken from the language file names, Italian excluded. They name
    ''' the grid columns and are the values written to Lingua.
    ''' </summary>
    Private m_Lingue As New List(Of String)

    Public Sub New()
        Text = "Traduzioni"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(800, 500)
        Controls.AddRange({dgDati, btnSalva})
    End Sub

    ''' <summary>
    ''' Returns, in order: master table, its name column, translation table, its key to the master
    ''' id_sys, and its text column. Load and save read these by index 0 to 4.
    ''' </summary>
    Private Function getTabella() As String()
        If m_tipo = "C" Then Return {"Categorie", "Descrizione", "Categorie_Traduzioni", "id_cat", "Descrizione"}
        Return {"Articoli", "Articolo", "Articoli_Traduzioni", "id_art", "Articolo"}
    End Function

    Private Sub frmTraduzioneLista_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim t As String() = getTabella()
        ' Without the language folder the list stays empty, so only the hidden id and the name
        ' column appear and saving writes nothing.
        If IO.Directory.Exists(m_Local_Dir_Launguage) Then
            m_Lingue = IO.Directory.GetFiles(m_Local_Dir_Launguage, "*.txt").Select(Function(f) IO.Path.GetFileNameWithoutExtension(f).ToUpper).Where(Function(l) l <> "IT").ToList
        End If
        dgDati.Columns.Add("id", "id")
        dgDati.Columns("id").Visible = False
        dgDati.Columns.Add("Nome", t(1))
        dgDati.Columns("Nome").ReadOnly = True
        For Each sLingua As String In m_Lingue
            dgDati.Columns.Add(sLingua, sLingua)
        Next
        ' All translations are read once here and then filtered for each row in memory.
        Dim dtTrad As DataTable = getDataTable("SELECT " & t(3) & " AS id, Lingua, " & t(4) & " AS Testo FROM " & t(2), "Table", Nothing, True)
        For Each r As DataRow In getDataTable("SELECT id_sys, " & t(1) & " FROM " & t(0) & " ORDER BY " & t(1), "Table", Nothing, True).Rows
            Dim nRow As Integer = dgDati.Rows.Add(r(0), r(1))
            ' DataTable.Select matches the numeric id. A translation whose language has no file is
            ' skipped.
            For Each rT As DataRow In dtTrad.Select("id=" & r(0))
                If m_Lingue.Contains(rT("Lingua").ToString.ToUpper) Then dgDati(rT("Lingua").ToString.ToUpper, nRow).Value = rT("Testo")
            Next
        Next
    End Sub

    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        Dim t As String() = getTabella()
        ' EndEdit commits the cell still being typed, so its value is saved too.
        dgDati.EndEdit()
        For Each oRow As DataGridViewRow In dgDati.Rows
            For Each sLingua As String In m_Lingue
                Dim sId As String = oRow.Cells("id").Value.ToString
                ' Each id and language row is deleted before any insert, so an emptied cell
                ' removes its translation and saving twice still leaves one row. The cost is one
                ' delete per row per language; for example, 200 items and 3 languages make 600
                ' deletes.
                ExecuteQueryParametri("DELETE FROM " & t(2) & " WHERE " & t(3) & "=@p0 AND Lingua=@p1", Val(sId), sLingua)
                ' Concatenating "" turns an empty (Nothing) cell into empty text, so that language
                ' gets no insert.
                If oRow.Cells(sLingua).Value & "" = String.Empty Then Continue For
                Dim oSql As New clsSqlDB
                oSql.sqlConnection = connDB
                oSql.sqlTable = t(2)
                oSql.sqlSetField(t(3), sId, clsSqlDB.sqlTipoDati.Numerico)
                oSql.sqlSetField("Lingua", sLingua, clsSqlDB.sqlTipoDati.Testo)
                oSql.sqlSetField(t(4), oRow.Cells(sLingua).Value.ToString, clsSqlDB.sqlTipoDati.Testo)
                oSql.sqlInsert(False)
            Next
        Next
        MsgAlert("Salvataggio effettuato con successo", "success", False, False)
    End Sub
End Class
