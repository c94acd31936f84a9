' Chooses the bitmap set and text settings used to draw table icons, selected by a numeric theme.
' The module's public fields hold one bitmap per table state plus the theme number, two font sizes
' and a text alignment. getImpostazioneIconeTavoli fills all of them from an explicit theme index
' or from the saved user settings. Callers must run it before reading the fields, because until
' then the bitmaps are Nothing and the integers are zero. Every call overwrites every field, so
' whatever reads them afterwards sees only the most recent theme.
Imports System
Imports System.Drawing
Imports System.Data.OleDb
Imports System.IO.StringWriter
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Xml.XPath
Imports System.ServiceProcess
Imports System.Runtime.InteropServices
Imports System.Net.Mail
Imports System.Web.Script.Serialization
Imports Newtonsoft.Json
Imports System.Web
Imports System.Printing

Partial Module mdlGenerale

    ''' <summary>
    ''' One shared bitmap per table state. Each Case branch below assigns all ten, so switching
    ''' themes never leaves a bitmap from the previous theme behind.
    ''' </summary>
    Public icon_table_libero,
    icon_table_occupato,
    icon_table_prenotato,
    icon_table_in_corso,
    icon_table_richiesta_conto,
    icon_table_stampato_preconto,
    icon_table_turno_in_corso,
    icon_table_unione,
    icon_table_timer,
    icon_table_fine_pasto As Bitmap

    ''' <summary>
    ''' icon_table_style keeps the resolved theme number as given, even when it has no matching
    ''' Case. For example, a style of 15 stays 15 here while the bitmaps come from the theme 1 set
    ''' through Case Else.
    ''' </summary>
    Public icon_table_style,
    icon_table_text_align,
    icon_font_table_size,
    icon_font_coperti_size As Integer

    ''' <summary>
    ''' nIndexIcon overrides the saved theme only when it is positive; the default of -1 defers to
    ''' the settings. bolSetFont chooses between the saved font and alignment settings and fixed
    ''' built-in values.
    ''' </summary>
    Public Sub getImpostazioneIconeTavoli(Optional nIndexIcon As Integer = -1, Optional bolSetFont As Boolean = True)

        ' The test is strictly greater than zero, so both 0 and negative values fall back to
        ' My.Settings. For example, nIndexIcon = 3 selects theme 3, while nIndexIcon = 0 reads
        ' TavoliIconStyle.
        If nIndexIcon > 0 Then
            icon_table_style = nIndexIcon
        Else
            icon_table_style = My.Settings.TavoliIconStyle
        End If

        ' Font sizes and alignment are decided apart from the theme, so a caller can preview
        ' another theme while keeping the user's saved text settings.
        If bolSetFont = True Then
            icon_font_table_size = My.Settings.TavoliNumeroFontSize
            icon_font_coperti_size = My.Settings.TavoliCopertiFontSize
            icon_table_text_align = My.Settings.TavoliTextAlign
        Else
            ' With bolSetFont False these fixed values apply whatever the saved settings hold: 10
            ' for the table number, 7 for the covers text and alignment 1.
            icon_font_table_size = 10
            icon_font_coperti_size = 7
            icon_table_text_align = 1
        End If

        ' Themes 1 to 10 and 20 have their own branches. Any other value, such as 0 or 11 read
        ' from settings, gets the theme 1 set through Case Else.
        Select Case icon_table_style

            'TEMA 1
            Case 1
                ' Themes 1 to 8 follow one pattern: the resource prefix matches the theme number,
                ' and each state takes the same colour name. In these themes the timer state
                ' shares the orange bitmap with the in-corso state.
                icon_table_libero = My.Resources.s1_green
                icon_table_occupato = My.Resources.s1_red
                icon_table_prenotato = My.Resources.s1_sky
                icon_table_in_corso = My.Resources.s1_orange
                icon_table_richiesta_conto = My.Resources.s1_blue
                icon_table_stampato_preconto = My.Resources.s1_violet
                icon_table_turno_in_corso = My.Resources.s1_yellow
                icon_table_unione = My.Resources.s1_grey
                icon_table_timer = My.Resources.s1_orange
                icon_table_fine_pasto = My.Resources.s1_maroon

            'TEMA 2
            Case 2
                icon_table_libero = My.Resources.s2_green
                icon_table_occupato = My.Resources.s2_red
                icon_table_prenotato = My.Resources.s2_sky
                icon_table_in_corso = My.Resources.s2_orange
                icon_table_richiesta_conto = My.Resources.s2_blue
                icon_table_stampato_preconto = My.Resources.s2_violet
                icon_table_turno_in_corso = My.Resources.s2_yellow
                icon_table_unione = My.Resources.s2_grey
                icon_table_timer = My.Resources.s2_orange
                icon_table_fine_pasto = My.Resources.s2_maroon

            'TEMA 3
            Case 3
                icon_table_libero = My.Resources.s3_green
                icon_table_occupato = My.Resources.s3_red
                icon_table_prenotato = My.Resources.s3_sky
                icon_table_in_corso = My.Resources.s3_orange
                icon_table_richiesta_conto = My.Resources.s3_blue
                icon_table_stampato_preconto = My.Resources.s3_violet
                icon_table_turno_in_corso = My.Resources.s3_yellow
                icon_table_unione = My.Resources.s3_grey
                icon_table_timer = My.Resources.s3_orange
                icon_table_fine_pasto = My.Resources.s3_maroon

            'TEMA 4
            Case 4
                icon_table_libero = My.Resources.s4_green
                icon_table_occupato = My.Resources.s4_red
                icon_table_prenotato = My.Resources.s4_sky
                icon_table_in_corso = My.Resources.s4_orange
                icon_table_richiesta_conto = My.Resources.s4_blue
                icon_table_stampato_preconto = My.Resources.s4_violet
                icon_table_turno_in_corso = My.Resources.s4_yellow
                icon_table_unione = My.Resources.s4_grey
                icon_table_timer = My.Resources.s4_orange
                icon_table_fine_pasto = My.Resources.s4_maroon

            'TEMA 5
            Case 5
                icon_table_libero = My.Resources.s5_green
                icon_table_occupato = My.Resources.s5_red
                icon_table_prenotato = My.Resources.s5_sky
                icon_table_in_corso = My.Resources.s5_orange
                icon_table_richiesta_conto = My.Resources.s5_blue
                icon_table_stampato_preconto = My.Resources.s5_violet
                icon_table_turno_in_corso = My.Resources.s5_yellow
                icon_table_unione = My.Resources.s5_grey
                icon_table_timer = My.Resources.s5_orange
                icon_table_fine_pasto = My.Resources.s5_maroon

            'TEMA 6
            Case 6
                icon_table_libero = My.Resources.s6_green
                icon_table_occupato = My.Resources.s6_red
                icon_table_prenotato = My.Resources.s6_sky
                icon_table_in_corso = My.Resources.s6_orange
                icon_table_richiesta_conto = My.Resources.s6_blue
                icon_table_stampato_preconto = My.Resources.s6_violet
                icon_table_turno_in_corso = My.Resources.s6_yellow
                icon_table_unione = My.Resources.s6_grey
                icon_table_timer = My.Resources.s6_orange
                icon_table_fine_pasto = My.Resources.s6_maroon

            'TEMA 7
            Case 7
                icon_table_libero = My.Resources.s7_green
                icon_table_occupato = My.Resources.s7_red
                icon_table_prenotato = My.Resources.s7_sky
                icon_table_in_corso = My.Resources.s7_orange
                icon_table_richiesta_conto = My.Resources.s7_blue
                icon_table_stampato_preconto = My.Resources.s7_violet
                icon_table_turno_in_corso = My.Resources.s7_yellow
                icon_table_unione = My.Resources.s7_grey
                icon_table_timer = My.Resources.s7_orange
                icon_table_fine_pasto = My.Resources.s7_maroon

            'TEMA 8
            Case 8
                icon_table_libero = My.Resources.s8_green
                icon_table_occupato = My.Resources.s8_red
                icon_table_prenotato = My.Resources.s8_sky
                icon_table_in_corso = My.Resources.s8_orange
                icon_table_richiesta_conto = My.Resources.s8_blue
                icon_table_stampato_preconto = My.Resources.s8_violet
                icon_table_turno_in_corso = My.Resources.s8_yellow
                icon_table_unione = My.Resources.s8_grey
                icon_table_timer = My.Resources.s8_orange
                icon_table_fine_pasto = My.Resources.s8_maroon

            'TEMA 9
            Case 9
                ' Theme 9 takes no resources of its own. It reuses the s1 bitmaps with a different
                ' colour mapping: white for libero, green for occupato and red for the timer,
                ' instead of orange.
                icon_table_libero = My.Resources.s1_white
                icon_table_occupato = My.Resources.s1_green
                icon_table_prenotato = My.Resources.s1_sky
                icon_table_in_corso = My.Resources.s1_orange
                icon_table_richiesta_conto = My.Resources.s1_blue
                icon_table_stampato_preconto = My.Resources.s1_violet
                icon_table_turno_in_corso = My.Resources.s1_yellow
                icon_table_unione = My.Resources.s1_grey
                icon_table_timer = My.Resources.s1_red
                icon_table_fine_pasto = My.Resources.s1_maroon

            'TEMA 10
            Case 10
                ' Theme 10 uses its own s10 resources but maps colours as theme 9 does for the
                ' timer. The timer takes red, the same bitmap as occupato, so those two states
                ' look alike.
                icon_table_libero = My.Resources.s10_green
                icon_table_occupato = My.Resources.s10_red
                icon_table_prenotato = My.Resources.s10_sky
                icon_table_in_corso = My.Resources.s10_orange
                icon_table_richiesta_conto = My.Resources.s10_blue
                icon_table_stampato_preconto = My.Resources.s10_violet
                icon_table_turno_in_corso = My.Resources.s10_yellow
                icon_table_unione = My.Resources.s10_grey
                icon_table_timer = My.Resources.s10_red
                icon_table_fine_pasto = My.Resources.s10_maroon

            'TEMA 20
            Case 20
                ' Theme 20 draws on the a1 resource set and keeps the theme 1 colour mapping,
                ' except for fine_pasto below.
                icon_table_libero = My.Resources.a1_green
                icon_table_occupato = My.Resources.a1_red
                icon_table_prenotato = My.Resources.a1_sky
                icon_table_in_corso = My.Resources.a1_orange
                icon_table_richiesta_conto = My.Resources.a1_blue
                icon_table_stampato_preconto = My.Resources.a1_violet
                icon_table_turno_in_corso = My.Resources.a1_yellow
                icon_table_unione = My.Resources.a1_grey
                icon_table_timer = My.Resources.a1_orange
                ' Here fine_pasto uses the red bitmap rather than maroon, so in this theme it
                ' looks the same as occupato.
                icon_table_fine_pasto = My.Resources.a1_red

            ' The fallback assigns exactly the same bitmaps as Case 1. Any change to theme 1 has
            ' to be repeated here, or unknown styles will look different from theme 1.
            Case Else
                icon_table_libero = My.Resources.s1_green
                icon_table_occupato = My.Resources.s1_red
                icon_table_prenotato = My.Resources.s1_sky
                icon_table_in_corso = My.Resources.s1_orange
                icon_table_richiesta_conto = My.Resources.s1_blue
                icon_table_stampato_preconto = My.Resources.s1_violet
                icon_table_turno_in_corso = My.Resources.s1_yellow
                icon_table_unione = My.Resources.s1_grey
                icon_table_timer = My.Resources.s1_orange
                icon_table_fine_pasto = My.Resources.s1_maroon

        End Select

    End Sub

End Module
