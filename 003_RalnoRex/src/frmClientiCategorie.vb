''' <summary>
''' The customer tags in use (Clienti.tag, separated by ";") with how many customers carry each.
''' </summary>
Public Class frmClientiCategorie
    Inherits Form

    ''' <summary>
    ''' Counts how many Clienti rows carry each tag, ignoring case, and lists the tags in sorted
    ''' order in a read-only grid that the constructor builds and Load fills.
    ''' </summary>
    Friend WithEvents dgTag As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}

    Public Sub New()
        Text = "Tag Clienti"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(500, 500)
        Controls.Add(dgTag)
        dgTag.Columns.Add("Tag", "Tag")
        dgTag.Columns.Add("Clienti", "Clienti")
        dgTag.Columns("Tag").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub

    Private Sub frmClientiCategorie_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim oConta As New SortedDictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        For Each r As DataRow In getDataTable("SELECT tag FROM Clienti WHERE tag <> ''", "Table", Nothing, True).Rows
            ' Both separators are accepted, and empty pieces are dropped, so "a;b;" yields two
            ' tags.
            For Each sTag As String In r("tag").ToString.Split({";"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
                ' Trimming and the case-insensitive key merge "a; A" into one row "a" with count
                ' 2.
                oConta(sTag.Trim) = If(oConta.ContainsKey(sTag.Trim), oConta(sTag.Trim), 0) + 1
            Next
        Next
        For Each oTag In oConta
            dgTag.Rows.Add(oTag.Key, oTag.Value)
        Next
    End Sub
End Class
