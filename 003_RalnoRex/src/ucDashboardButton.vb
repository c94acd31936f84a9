' Dashboard tile user control that shows a caption and a picture and forwards clicks as one event.
' The Tag setter maps a code string to a built-in icon and decides whether the picNew badge is
' shown. CardImage writes to the same picture box, so whichever of Tag or CardImage is assigned
' last decides the visible picture. Clicks on the control, either picture box or the label all go
' to one handler, which raises the shadowed Click event with the tile as sender. SetRoundedCorners
' is called once with 30 when the control loads.
Imports System.Drawing.Drawing2D

Public Class ucDashboardButton

    ''' <summary>
    ''' Shadows the inherited Click so subscribers get one event for the whole tile. The base Click
    ''' of the control itself is also forwarded by the shared handler, so clicks on the background
    ''' are not lost.
    ''' </summary>
    Public Shadows Event Click As EventHandler

    Private m_CardID As String = String.Empty
    ''' <summary>
    ''' Only stored; nothing shown here reads it or changes the display when it changes.
    ''' </summary>
    Public Property CardID As String
        Get
            Return m_CardID
        End Get
        Set(value As String)
            m_CardID = value
        End Set
    End Property

    Private m_CardName As String = String.Empty
    ''' <summary>
    ''' The setter copies the value into lblButtonName at once. The getter returns the stored field,
    ''' not the label text.
    ''' </summary>
    Public Property CardName As String
        Get
            Return m_CardName
        End Get
        Set(value As String)
            m_CardName = value

            Me.lblButtonName.Text = m_CardName
        End Set
    End Property

    Private m_CardImage As Bitmap = Nothing
    ''' <summary>
    ''' Assigning this overwrites picImage.Image, and a later Tag assignment overwrites it again.
    ''' After that the getter still returns the bitmap last set here, even though the picture box
    ''' shows the tag's icon.
    ''' </summary>
    Public Property CardImage As Bitmap
        Get
            Return m_CardImage
        End Get
        Set(value As Bitmap)
            m_CardImage = value

            Me.picImage.Image = m_CardImage
        End Set
    End Property

    Private m_Tag As String = String.Empty
    ''' <summary>
    ''' Shadows Control.Tag with a String-typed property. Code that reaches the tile through a
    ''' Control or Object reference uses the base Tag, which this setter never sees, so no icon is
    ''' chosen.
    ''' </summary>
    Public Shadows Property Tag As String
        Get
            Return m_Tag
        End Get
        Set(ByVal value As String)
            m_Tag = value

            ' The default image and hidden badge are set before matching, so any code with no Case
            ' (including an empty string) shows dash_default without a badge. This also stops a
            ' badge from an earlier tag staying on: setting "MOD-CON" and then "MOD-CLI" hides
            ' picNew here, and the MOD-CLI branch never shows it again.
            Me.picImage.Image = My.Resources.dash_default
            Me.picNew.Visible = False

            ' The value must equal one of the listed codes exactly. The m_Tag field already holds
            ' the new value even when no Case matches.
            Select Case value
                Case "MOD-CAS"
                    Me.picImage.Image = My.Resources.dash_cassa
                Case "MOD-TAV"
                    Me.picImage.Image = My.Resources.dash_tavoli
                Case "MOD-ASP"
                    Me.picImage.Image = My.Resources.dash_asporto
                Case "MOD-INC"
                    Me.picImage.Image = My.Resources.dash_incassi
                Case "REP-DOC"
                    Me.picImage.Image = My.Resources.dash_rep_documenti
                Case "MOD-FTE"
                    Me.picImage.Image = My.Resources.dash_fattura_elettronica
                Case "MOD-CLI"
                    Me.picImage.Image = My.Resources.dash_clienti
                Case "MOD-SOS"
                    Me.picImage.Image = My.Resources.dash_sospesi
                Case "MOD-PRE"
                    Me.picImage.Image = My.Resources.dash_prenotazioni
                Case "MOD-PER"
                    Me.picImage.Image = My.Resources.dash_personale
                Case "MOD-CON"
                    Me.picImage.Image = My.Resources.dash_contabilita
                    ' Only five codes show the picNew badge: MOD-CON, MOD-PRO, MOD-MAR, MOD-NEW
                    ' and MOD-AIN. Every other branch leaves it hidden as set above.
                    Me.picNew.Visible = True
                Case "MOD-PRO"
                    Me.picImage.Image = My.Resources.dash_produzione
                    Me.picNew.Visible = True
                Case "MOD-CAT"
                    Me.picImage.Image = My.Resources.dash_categorie
                Case "MOD-ART"
                    Me.picImage.Image = My.Resources.dash_prodotti
                Case "MOD-VAR"
                    Me.picImage.Image = My.Resources.dash_varianti
                Case "MOD-MNU"
                    Me.picImage.Image = My.Resources.dash_menu
                Case "PRO-LIS"
                    Me.picImage.Image = My.Resources.dash_listini
                Case "MNU-TRA"
                    Me.picImage.Image = My.Resources.dash_traduci
                Case "MNU-STA"
                    Me.picImage.Image = My.Resources.dash_stampa
                Case "MNU-GRU"
                    Me.picImage.Image = My.Resources.dash_tab_causali
                Case "MNU-SIN"
                    Me.picImage.Image = My.Resources.dash_sync
                Case "DIS-GIO"
                    Me.picImage.Image = My.Resources.desk_disp_giornaliera
                Case "REP-ART"
                    Me.picImage.Image = My.Resources.dash_report_aricoli
                Case "REP-INV"
                    Me.picImage.Image = My.Resources.desk_report_inventario
                Case "AGG-FIT"
                    Me.picImage.Image = My.Resources.dash_fit
                Case "MOD-FID"
                    Me.picImage.Image = My.Resources.desk_fidelity_card
                Case "MOD-ORD"
                    Me.picImage.Image = My.Resources.dash_report_aricoli
                Case "MOD-VOU"
                    Me.picImage.Image = My.Resources.dash_voucher
                Case "CLI-PRE"
                    Me.picImage.Image = My.Resources.dash_preventivi
                ' Comma-separated codes share one branch. Several resources are reached from more
                ' than one branch as well: dash_fattura is used for CLI-FAT, CON-PRI and FOR-FAT,
                ' and dash_report_aricoli for REP-ART and MOD-ORD.
                Case "CLI-FAT", "CON-PRI"
                    Me.picImage.Image = My.Resources.dash_fattura
                Case "CLI-DEB"
                    Me.picImage.Image = My.Resources.dash_nota_debito
                Case "CLI-CRE"
                    Me.picImage.Image = My.Resources.dash_nota_credito
                Case "REP-CLI"
                    Me.picImage.Image = My.Resources.dash_report_clienti
                Case "MOD-MAR"
                    Me.picImage.Image = My.Resources.dash_marketing
                    Me.picNew.Visible = True
                Case "MOD-NEW"
                    Me.picImage.Image = My.Resources.dash_newsletter
                    Me.picNew.Visible = True
                Case "MOD-FOR"
                    Me.picImage.Image = My.Resources.dash_fornitori
                Case "FOR-ORD", "ORD-SIG"
                    Me.picImage.Image = My.Resources.dash_ordine
                Case "FOR-FAT"
                    Me.picImage.Image = My.Resources.dash_fattura
                Case "FOR-MOV"
                    Me.picImage.Image = My.Resources.dash_nuovo_movimento
                Case "MAG-CAR"
                    Me.picImage.Image = My.Resources.dash_carico
                Case "SCO-MIN"
                    Me.picImage.Image = My.Resources.dash_scorte
                Case "REP-RIC"
                    Me.picImage.Image = My.Resources.dash_report_ricavi
                Case "REP-FOR"
                    Me.picImage.Image = My.Resources.dash_report_fornitori
                Case "MOD-MAG"
                    Me.picImage.Image = My.Resources.dash_magazzino
                Case "MAG-SCA"
                    Me.picImage.Image = My.Resources.dash_scarico
                Case "MAG-PRO"
                    Me.picImage.Image = My.Resources.dash_produzione
                Case "ART-CAR"
                    Me.picImage.Image = My.Resources.dash_carico_immediato
                ' REP-LOG and CON-RPR both map to dash_log_utenti.
                Case "REP-LOG", "CON-RPR"
                    Me.picImage.Image = My.Resources.dash_log_utenti
                Case "REP-COR"
                    Me.picImage.Image = My.Resources.dash_corrispettivi
                Case "REP-VEN", "CON-BIL"
                    Me.picImage.Image = My.Resources.dash_report_vendite
                Case "REP-IVA"
                    Me.picImage.Image = My.Resources.dash_report_iva
                Case "REP-SCO"
                    Me.picImage.Image = My.Resources.dash_report_sconti
                Case "REP-TAV"
                    Me.picImage.Image = My.Resources.dash_report_tavoli
                Case "REP-MAN"
                    ' REP-MAN reuses the same resource as REP-TAV in a separate branch.
                    Me.picImage.Image = My.Resources.dash_report_tavoli

                Case "REP-ANA", "CON-ANC"
                    Me.picImage.Image = My.Resources.dash_analytics
                Case "MOD-AIN"
                    Me.picImage.Image = My.Resources.dash_ai
                    Me.picNew.Visible = True

                Case "TAB-ATT"
                    Me.picImage.Image = My.Resources.dash_attivita
                Case "TAB-UTE"
                    Me.picImage.Image = My.Resources.dash_utenti
                Case "TAB-SAL"
                    Me.picImage.Image = My.Resources.dash_sale_tavoli

                ' TAB-STA and CON-SRI share dash_stampa, which MNU-STA also uses.
                Case "TAB-STA", "CON-SRI"
                    Me.picImage.Image = My.Resources.dash_stampa
                Case "TAB-PAG"
                    Me.picImage.Image = My.Resources.dash_tab_pagamenti
                Case "TAB-SCO"
                    Me.picImage.Image = My.Resources.dash_tab_sconti
                Case "TAB-IVA", "CAR-CGV"
                    Me.picImage.Image = My.Resources.dash_tab_iva
                Case "TAB-CAU"
                    Me.picImage.Image = My.Resources.dash_tab_causali
                Case "TAB-CAS"
                    Me.picImage.Image = My.Resources.dash_tab_casse
                Case "CLI-CAT"
                    Me.picImage.Image = My.Resources.dash_categorie_clienti
                Case "POS-IMP"
                    Me.picImage.Image = My.Resources.dash_impostazioni
                Case "MOD-BAK"
                    Me.picImage.Image = My.Resources.dash_backup
                Case "MOD-ASS", "MOD-GLD"
                    ' MOD-ASS and MOD-GLD map to the same dash_assistenza image.
                    Me.picImage.Image = My.Resources.dash_assistenza
                Case "MOD-TIK"
                    Me.picImage.Image = My.Resources.dash_ticket
                Case "MOD-H5S"
                    Me.picImage.Image = My.Resources.logo_hotel_5_stelle
                Case "MOD-HBR"
                    Me.picImage.Image = My.Resources.dash_hubrise
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Wired to MyBase.Click and to picImage, picNew and lblButtonName. It raises the event with Me
    ''' as sender instead of the clicked child, so a handler can read CardID, CardName or Tag
    ''' straight from the sender. The original EventArgs are passed through unchanged.
    ''' </summary>
    Private Sub lblButtonName_Click(sender As Object, e As EventArgs) Handles MyBase.Click, picImage.Click, picNew.Click, lblButtonName.Click

        RaiseEvent Click(Me, e)
    End Sub

    Private Sub ucDashboardButton_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs once on Load, passing the control itself and 30. A size change after loading does
        ' not call it again.
        SetRoundedCorners(Me, 30)
    End Sub
End Class
