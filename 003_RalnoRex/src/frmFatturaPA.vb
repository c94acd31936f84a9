''' <summary>
''' Hosts a single action that passes the invoice id in m_id_fat, as a string, to
''' getXmlFatturaElettronica and then closes. The caller must set m_id_fat before showing the form,
''' because Load closes it when the id is still zero. Activated formats the form only once, using a
''' static flag.
''' </summary>
Public Class frmFatturaPA

    Public m_id_fat As Long = 0

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        'per la formattazione della form
        Static mBln As Boolean = False
        If mBln = False Then
            uiFormatForm(Me, True, False)
            mBln = True
        End If
    End Sub

    Private Sub frmFatturaPA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If m_id_fat = 0 Then
            MsgBox("Attenzione, numero di fattura assente o non valido!", MsgBoxStyle.Exclamation)
            Me.Close()
        End If
    End Sub
    Private Sub btnGeneraFatturaPA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeneraFatturaPA.Click
        getXmlFatturaElettronica(CStr(m_id_fat), True, True)
        Me.Close()
    End Sub
End Class
