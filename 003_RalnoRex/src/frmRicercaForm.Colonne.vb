' Sets up the dgView grid once its columns exist. It sets widths, alignment, null display and
' currency formats by column name, and hides columns based on m_key, a user authorization check
' and the form's width. Names are compared in lowercase, so Prezzo and PREZZO get the same
' settings as prezzo. Unlisted columns are set to fill the leftover width, as articolo is. The
' method reads m_key, m_Key_Frm_Carico and m_Attivita_Piva from elsewhere in the form, and the
' loop does nothing if the grid has no columns yet.
Imports System.Windows.Forms.ListBox
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing

Partial Public Class frmRicercaForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in three passes in a fixed order: hiding for one table first, then sizing and
    ''' formatting each column, then hiding by form width. The loop sets width and style but leaves
    ''' Visible alone except for guidcloud, so the first pass's hiding survives it. The last pass
    ''' can hide columns the loop has just sized.
    ''' </summary>
    Private Sub setRisezeColumns()
        Dim i As Integer = 0
        ' m_key is compared without regard to case. This branch looks up id and Stock directly,
        ' without a Contains check, so the grid for this table is expected to have both names.
        If m_key.ToUpper = "TAB_CAS" Then
            Me.dgView.Columns("id").Visible = False
            ' Stock stays visible only when getAutorizzazioneUtente, asked about m_Key_Frm_Carico,
            ' returns True. The loop below still sets the width and format of a hidden Stock
            ' column, and that does not make it visible again.
            If getAutorizzazioneUtente(m_Key_Frm_Carico, False, True) = False Then
                Me.dgView.Columns("Stock").Visible = False
            End If

        End If

        ' Goes through the columns by index. Each column falls into exactly one Case, so a name
        ' gets one set of settings, and any name not listed reaches Case Else.
        For i = 0 To dgView.Columns.Count - 1
            Select Case dgView.Columns(i).Name.ToLower
                ' Hidden for every table. It is the only column this loop hides.
                Case "guidcloud"
                    Me.dgView.Columns(i).Visible = False

                ' Cases that set only a width leave alignment, null display and format at the
                ' grid's defaults.
                Case "edit"
                    Me.dgView.Columns(i).Width = 36
                Case "delete"
                    Me.dgView.Columns(i).Width = 36
                Case "iva"
                    Me.dgView.Columns(i).Width = 45
                Case "id"
                    Me.dgView.Columns(i).Width = 70

                Case "id_sys"
                    Me.dgView.Columns(i).Width = 70
                Case "numero"
                    Me.dgView.Columns(i).Width = 70

                ' articolo is the only named column that fills the available width instead of
                ' taking a fixed size. MinimumWidth 325 keeps it from shrinking below that when
                ' space is short, and wrapping lets long text run onto several lines in the cell
                ' instead of being cut off.
                Case "articolo"
                    Me.dgView.Columns(i).MinimumWidth = 325
                    Me.dgView.Columns(i).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    Me.dgView.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                ' Short values are centred in 60-pixel columns. The 80-pixel group further down
                ' follows the same pattern.
                Case "sconto"
                    Me.dgView.Columns(i).Width = 60
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case "provincia"
                    Me.dgView.Columns(i).Width = 60
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case "anno"
                    Me.dgView.Columns(i).Width = 60
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                Case "tipo"
                    Me.dgView.Columns(i).Width = 110
                Case "data"
                    Me.dgView.Columns(i).Width = 110

                Case "fidelitycard"
                    Me.dgView.Columns(i).Width = 110
                Case "barcode"
                    Me.dgView.Columns(i).Width = 150
                Case "partitaiva"
                    Me.dgView.Columns(i).Width = 150
                Case "telefono"
                    Me.dgView.Columns(i).Width = 150
                Case "richiestacoperto"
                    Me.dgView.Columns(i).Width = 150
                Case "regione"
                    Me.dgView.Columns(i).Width = 150
                Case "distintabase"
                    Me.dgView.Columns(i).Width = 150
                Case "stampante"
                    Me.dgView.Columns(i).Width = 150
                Case "cantina"
                    Me.dgView.Columns(i).Width = 160
                Case "codice"
                    Me.dgView.Columns(i).Width = 160
                Case "reparto"
                    Me.dgView.Columns(i).Width = 160
                Case "natura"
                    Me.dgView.Columns(i).Width = 160
                Case "utente"
                    Me.dgView.Columns(i).Width = 160
                Case "riferimento"
                    Me.dgView.Columns(i).Width = 160

                ' richiestacoperti is a different name from richiestacoperto above and gets 160
                ' pixels instead of 150. Each spelling matches only itself.
                Case "richiestacoperti"
                    Me.dgView.Columns(i).Width = 160
                Case "indetraibilita"
                    Me.dgView.Columns(i).Width = 160
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Case "um"
                    Me.dgView.Columns(i).Width = 80
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case "stato"
                    Me.dgView.Columns(i).Width = 80
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case "posizione"
                    Me.dgView.Columns(i).Width = 80
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case "cap"
                    Me.dgView.Columns(i).Width = 80
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case "preferiti"
                    Me.dgView.Columns(i).Width = 80
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case "articoli"
                    Me.dgView.Columns(i).Width = 80
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case "pagato"
                    Me.dgView.Columns(i).Width = 80
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case "caricato"
                    Me.dgView.Columns(i).Width = 80
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                ' Count columns are right-aligned, and a null or DBNull cell shows 0 instead of
                ' staying blank. No Format is set, so the numbers appear in their default form.
                Case "ordini"
                    Me.dgView.Columns(i).Width = 70
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0
                Case "fatture"
                    Me.dgView.Columns(i).Width = 70
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0
                Case "annata"
                    Me.dgView.Columns(i).Width = 70
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0
                Case "stock"
                    Me.dgView.Columns(i).Width = 70
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0
                Case "live"
                    Me.dgView.Columns(i).Width = 70
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0

                ' These three flag-like columns are centred at 110 pixels, the same width as tipo
                ' and data.
                Case "visibile"
                    Me.dgView.Columns(i).Width = 110
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case "visibilecassa"
                    Me.dgView.Columns(i).Width = 110
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case "asporto"
                    Me.dgView.Columns(i).Width = 110
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                ' Right-aligned at 120 pixels, but with no null value or format, so empty cells
                ' stay blank.
                Case "disponibilita"
                    Me.dgView.Columns(i).Width = 120
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Case "numerotavoli"
                    Me.dgView.Columns(i).Width = 120
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Case "icona"
                    Me.dgView.Columns(i).Width = 120
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Case "maxcoperti"
                    Me.dgView.Columns(i).Width = 120
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                ' Money columns use the standard C2 currency format, so the currency symbol and
                ' separators follow the current culture. For example, 3.14159 is shown as 3.14
                ' with the culture's symbol. Null cells show the NullValue 0.00, which is a Double
                ' literal in VB.
                Case "prezzo"
                    Me.dgView.Columns(i).Width = 80
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"

                Case "costo"
                    Me.dgView.Columns(i).Width = 80
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"

                Case "costi"
                    Me.dgView.Columns(i).Width = 80
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"

                ' prezzo_piu, prezzo_meno, prezzo_con and prezzo_senza are 100 pixels wide, wider
                ' than prezzo and costo at 80. They use the same C2 format and 0.00 null display.
                Case "prezzo_piu"
                    Me.dgView.Columns(i).Width = 100
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"
                Case "prezzo_meno"
                    Me.dgView.Columns(i).Width = 100
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"
                Case "prezzo_con"
                    Me.dgView.Columns(i).Width = 100
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"
                Case "prezzo_senza"
                    Me.dgView.Columns(i).Width = 100
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"
                Case "totale"
                    Me.dgView.Columns(i).Width = 100
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"


                ' prezzopranzo, prezzocena, prezzoa and prezzov follow the same 100-pixel C2 rule.
                ' prezzocena may be hidden again by the width check after the loop.
                Case "prezzopranzo"
                    Me.dgView.Columns(i).Width = 100
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"

                Case "prezzocena"
                    Me.dgView.Columns(i).Width = 100
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"
                Case "prezzoa"
                    Me.dgView.Columns(i).Width = 100
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"
                Case "prezzov"
                    Me.dgView.Columns(i).Width = 100
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"

                ' From importo down to listinopuntovendita, the columns are 120 wide and choose
                ' their number of decimals at run time instead of always using two.
                Case "importo"
                    Me.dgView.Columns(i).Width = 120
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00

                    ' If m_Attivita_Piva equals this exact literal, amounts are shown with five
                    ' decimals (C5), otherwise with two (C2). A value of 1.234567 becomes 1.23457
                    ' in the first case and 1.23 in the second, each with the culture's currency
                    ' symbol. This is an exact string match, so any other value takes the C2
                    ' branch.
                    If m_Attivita_Piva = "01234567890" Then
                        Me.dgView.Columns(i).DefaultCellStyle.Format = "C5"
                    Else
                        Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"
                    End If


                ' Same rule as importo. The five-decimal format depends only on m_Attivita_Piva,
                ' so all seven columns in this group switch together.
                Case "fatturato"
                    Me.dgView.Columns(i).Width = 120
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    If m_Attivita_Piva = "01234567890" Then
                        Me.dgView.Columns(i).DefaultCellStyle.Format = "C5"
                    Else
                        Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"
                    End If
                ' prezzoacquisto gets its format here, but narrow forms hide it in the check after
                ' the loop.
                Case "prezzoacquisto"
                    Me.dgView.Columns(i).Width = 120
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    If m_Attivita_Piva = "01234567890" Then
                        Me.dgView.Columns(i).DefaultCellStyle.Format = "C5"
                    Else
                        Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"
                    End If
                Case "costoacquisto"
                    Me.dgView.Columns(i).Width = 120
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    If m_Attivita_Piva = "01234567890" Then
                        Me.dgView.Columns(i).DefaultCellStyle.Format = "C5"
                    Else
                        Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"
                    End If
                Case "listinodiretto"
                    Me.dgView.Columns(i).Width = 120
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    If m_Attivita_Piva = "01234567890" Then
                        Me.dgView.Columns(i).DefaultCellStyle.Format = "C5"
                    Else
                        Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"
                    End If
                Case "listinoclientepers"
                    Me.dgView.Columns(i).Width = 120
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    If m_Attivita_Piva = "01234567890" Then
                        Me.dgView.Columns(i).DefaultCellStyle.Format = "C5"
                    Else
                        Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"
                    End If
                Case "listinopuntovendita"
                    Me.dgView.Columns(i).Width = 120
                    Me.dgView.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgView.Columns(i).DefaultCellStyle.NullValue = 0.00
                    If m_Attivita_Piva = "01234567890" Then
                        Me.dgView.Columns(i).DefaultCellStyle.Format = "C5"
                    Else
                        Me.dgView.Columns(i).DefaultCellStyle.Format = "C2"
                    End If
                ' Any column not listed is switched to Fill, so it shares the leftover width with
                ' articolo and the other unlisted columns. A new column meant to have a fixed size
                ' needs a Case for its lowercase name, or it will stretch.
                Case Else
                    Me.dgView.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End Select

        Next i
        ' Runs after the loop, so it can hide columns the loop has just sized. If the form is
        ' narrower than 1098 pixels, for example 1024 wide, up to ten columns are hidden where
        ' present. At 1098 or more, nothing is hidden here. Each name is checked with Contains
        ' first because any one grid has only some of these columns.
        If Me.Width < 1098 Then
            ' For tables other than TAB_CAS, id is hidden only here, so it shows on wide forms and
            ' is hidden on narrow ones. This block only ever sets Visible to False.
            If Me.dgView.Columns.Contains("id") = True Then
                Me.dgView.Columns("id").Visible = False
            End If
            If Me.dgView.Columns.Contains("posizione") = True Then
                Me.dgView.Columns("posizione").Visible = False
            End If
            If Me.dgView.Columns.Contains("prezzoacquisto") = True Then
                Me.dgView.Columns("prezzoacquisto").Visible = False
            End If

            If Me.dgView.Columns.Contains("prezzocena") = True Then
                Me.dgView.Columns("prezzocena").Visible = False
            End If

            If Me.dgView.Columns.Contains("ordini") = True Then
                Me.dgView.Columns("ordini").Visible = False
            End If

            ' barcode and fidelitycard have widths set in the loop, but on narrow forms they are
            ' hidden here whatever their width.
            If Me.dgView.Columns.Contains("barcode") = True Then
                Me.dgView.Columns("barcode").Visible = False
            End If

            If Me.dgView.Columns.Contains("fidelitycard") = True Then
                Me.dgView.Columns("fidelitycard").Visible = False
            End If
            If Me.dgView.Columns.Contains("fatture") = True Then
                Me.dgView.Columns("fatture").Visible = False
            End If

            If Me.dgView.Columns.Contains("provincia") = True Then
                Me.dgView.Columns("provincia").Visible = False
            End If

            ' riferimento is the last column hidden by width. A column added to this list also
            ' needs its own Contains check, or a grid without that column will not find it by
            ' name.
            If Me.dgView.Columns.Contains("riferimento") = True Then
                Me.dgView.Columns("riferimento").Visible = False
            End If
        End If


    End Sub


End Class
