Imports System.Reflection

''' <summary>
''' Answers the program's modal dialogs as a user would: each step waits for a form of the named
''' type to be on screen, then acts on it (a button pressed, a field filled).
''' </summary>
Public Class Risponditore
    Implements IDisposable

    ''' <summary>
    ''' Steps run in the order they were queued. Each step pairs a form's type name with an action
    ''' on that form. Only the head of the queue is ever tried, so a step whose form never shows
    ''' holds back every later step.
    ''' </summary>
    Private ReadOnly m_Passi As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread's message loop. Steps therefore run every 50 ms
    ''' only while something pumps messages, such as a modal dialog's loop or Application.DoEvents.
    ''' </summary>
    Private WithEvents m_Timer As New Timer With {.Interval = 50}

    Public Sub New()
        ' Started at construction, so any step queued later runs as soon as its form is on screen.
        m_Timer.Start()
    End Sub

    Public Sub Quando(sForm As String, oAzione As Action(Of Form))
        m_Passi.Enqueue(New KeyValuePair(Of String, Action(Of Form))(sForm, oAzione))
    End Sub

    ''' <summary>Presses the named buttons of the next form of that type, in order.</summary>
    Public Sub Premi(sForm As String, ParamArray sTasti() As String)
        ' Each name is resolved through Ctl, so a missing button throws inside the tick. The
        ' clicks run in the order given, all on the same form.
        Quando(sForm, Sub(f) Array.ForEach(sTasti, Sub(t) Ctl(Of Button)(f, t).PerformClick()))
    End Sub

    Public ReadOnly Property Finito As Boolean
        Get
            ' True once every queued step has found its form and run. Tests assert it to prove
            ' that the dialogs they expected did appear.
            Return m_Passi.Count = 0
        End Get
    End Property

    Private Sub m_Timer_Tick(sender As Object, e As EventArgs) Handles m_Timer.Tick
        If m_Passi.Count = 0 Then Exit Sub
        ' Peek leaves the step queued until a visible form of that type exists.
        Dim oForm As Form = Aperta(m_Passi.Peek.Key)
        If oForm Is Nothing Then Exit Sub
        ' The step is dequeued before its action runs. If the action opens another modal dialog,
        ' the timer ticks again inside it and moves on to the next step instead of repeating this
        ' one.
        m_Passi.Dequeue().Value.Invoke(oForm)
    End Sub

    Public Shared Function Aperta(sForm As String) As Form
        ' Matches on the type's short name only, and only on visible forms. With several matches,
        ' the first in Application.OpenForms wins; with none, Nothing comes back.
        Return Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType.Name = sForm AndAlso f.Visible)
    End Function

    Public Shared Function Ctl(Of T As Control)(oForm As Control, sNome As String) As T
        ' Searches all nested controls and takes the first match. A name with no match throws
        ' IndexOutOfRangeException, and a control of another type throws InvalidCastException.
        Return CType(oForm.Controls.Find(sNome, True)(0), T)
    End Function

    ''' <summary>A click as the user makes it: the control's Click handlers run.</summary>
    Public Shared Sub Clicca(oControl As Control)
        ' Control.OnClick is protected, so it is reached through reflection. This serves controls
        ' such as a TextBox, which have no PerformClick.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(oControl, {EventArgs.Empty})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopped first, so no step fires on forms that are being closed.
        m_Timer.Stop()
        ' Copied with ToList because closing a form removes it from OpenForms during the loop.
        ' Every open form is closed, including the ones the test made itself.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Close()
        Next
    End Sub
End Class

''' <summary>
''' The forms run as in the program, with its database (the stand-in) behind them.
''' </summary>
<Collection("SqlServer")>
Public Class DialogsTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test and disposes it, so no leftover step or form
    ''' carries into the next test.
    ''' </summary>
    Private ReadOnly m_Utente As New Risponditore

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Utente.Dispose()
    End Sub

    Private Function MsgBoxExt(sMessaggio As String, bolSiNo As Boolean) As DialogResult
        ' Only the message and bolSiNo vary. The call returns only once the box is answered, so
        ' the answering step must be queued before it.
        Return Chiama("mdlGenerale", "MsgBoxExt", sMessaggio, False, False, bolSiNo, Nothing, "")
    End Function

    <Fact>
    Public Sub MsgBoxExtAnswersOkForSiAndNoForNo()
        ' With bolSiNo True, the first button gives OK and the second gives No.
        m_Utente.Premi("frmMsgBox", "btnOK")
        Assert.Equal(DialogResult.OK, MsgBoxExt("Eliminare la registrazione?", True))
        m_Utente.Premi("frmMsgBox", "btnAnnulla")
        Assert.Equal(DialogResult.No, MsgBoxExt("Eliminare la registrazione?", True))
        ' Without Si/No the second button cancels.
        m_Utente.Premi("frmMsgBox", "btnAnnulla")
        Assert.Equal(DialogResult.Cancel, MsgBoxExt("Vuoi aggiornare i colori?", False))
    End Sub

    <Fact>
    Public Sub KeypadAmountReachesTheNoShowCharge()
        Dim frm As New RalnoRex.frmPrenotazioniAccredito
        frm.Show()
        ' Clicking this box opens the keypad, and the keypad's answer comes back as the box's
        ' currency text.
        Dim txtEuro As TextBox = Risponditore.Ctl(Of TextBox)(frm, "txtEuro")

        ' Keys 1, 2, comma, 5 make 12,5, which the box shows as FormatCurrency(12.5).
        m_Utente.Premi("frmTastieraNumerica", "btn1", "btn2", "btnVirgola", "btn5", "btnOK")
        Risponditore.Clicca(txtEuro)
        Assert.Equal(FormatCurrency(12.5D), txtEuro.Text)

        ' ANNULLA gives zero, which every caller reads as "nothing entered".
        m_Utente.Premi("frmTastieraNumerica", "btn9", "btnAnnulla")
        Risponditore.Clicca(txtEuro)
        Assert.Equal(FormatCurrency(0D), txtEuro.Text)
    End Sub

    <Fact>
    Public Sub KeypadMultiplierGivesVoucherCountAndTotal()
        ' As the fidelity card top-up reads it: 10 meal vouchers of 7,50.
        Dim frm As New RalnoRex.frmTastieraNumerica
        frm.m_RicaricaCard = True
        ' btnPer separates the count from the unit price: 10 before it and 7,50 after it, so
        ' m_Value is 10 × 7,5 = 75.
        m_Utente.Premi("frmTastieraNumerica", "btn1", "btn0", "btnPer", "btn7", "btnVirgola", "btn5", "btnOK")
        ' ShowDialog pumps messages, so the queued step presses the keys while the dialog is open.
        Assert.Equal(DialogResult.OK, frm.ShowDialog())
        Assert.Equal(10D, frm.m_PER)
        Assert.Equal(75D, frm.m_Value)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub RequiredFieldLeftBlankIsRefused()
        Dim frm As New RalnoRex.frmCausaliEdit
        frm.Show()
        Dim txtTipo As TextBox = Risponditore.Ctl(Of TextBox)(frm, "txtTipo")
        Dim txtPosizione As TextBox = Risponditore.Ctl(Of TextBox)(frm, "txtPosizione")
        ' Spaces alone count as blank.
        txtTipo.Text = "  "
        Risponditore.Ctl(Of TextBox)(frm, "txtCausale").Text = "RESO"
        txtPosizione.Text = "1"

        Risponditore.Ctl(Of Button)(frm, "btnSalva").PerformClick()
        ' The alert is found right after the click returns, with no step queued, so it is shown
        ' without blocking. Its label names the refused field.
        Dim oAvviso As Form = Risponditore.Aperta("frmMsgAlert")
        Assert.Equal("Tipo", Risponditore.Ctl(Of Label)(oAvviso, "lblText").Text)
        Assert.Equal(Drawing.Color.MistyRose, txtTipo.BackColor)
        Assert.NotEqual(DialogResult.OK, frm.DialogResult)
        ' Closed by hand so that the next Aperta finds the new alert rather than this one.
        oAvviso.Close()

        ' A number field must hold a number; the field fixed before loses its mark.
        txtTipo.Text = "V"
        txtPosizione.Text = "primo"
        Risponditore.Ctl(Of Button)(frm, "btnSalva").PerformClick()
        Assert.Equal("Posizione", Risponditore.Ctl(Of Label)(Risponditore.Aperta("frmMsgAlert"), "lblText").Text)
        ' Tipo now holds a value, so its mark is gone while Posizione is refused.
        Assert.NotEqual(Drawing.Color.MistyRose, txtTipo.BackColor)
        Assert.NotEqual(DialogResult.OK, frm.DialogResult)
    End Sub

    <Fact>
    Public Sub PartitaIvaCheckDigit()
        ' As the customer and supplier forms call it before saving.
        Assert.True(Chiama("mdlGenerale", "CheckPartitaIVA", "01234567897", False, True))
        ' No box appears for the accepted number. The refused one shows a box, answered OK here,
        ' and Finito proves it appeared.
        m_Utente.Premi("frmMsgBox", "btnOK")
        Assert.False(Chiama("mdlGenerale", "CheckPartitaIVA", "01234567890", False, True))
        Assert.True(m_Utente.Finito)
    End Sub

    <Fact>
    Public Sub LotteryCodeTypedOnTheKeyboardIsCheckedAsTaxCode()
        Dim frm As New RalnoRex.frmScontrinoLotteria
        frm.Show()
        ' The form opens the program's on-screen keyboard by itself, for its code box.
        Dim oLimite As Date = Now.AddSeconds(10)
        ' The keyboard opens after Show returns, so messages are pumped until it appears or ten
        ' seconds pass.
        Do While Risponditore.Aperta("frmTastiera") Is Nothing And Now < oLimite
            Application.DoEvents()
        Loop
        Dim oTastiera As Form = Risponditore.Aperta("frmTastiera")
        Dim Digita = Sub(s As String)
                         For Each c As Char In s
                             Dim pnl As Control = Risponditore.Ctl(Of Control)(oTastiera, "pnlTasti")
                             ' Keys are found by their lower-case text, so each character is
                             ' lowered first. A character with no matching key throws.
                             pnl.Controls.Cast(Of Button).First(Function(b) b.Text = c.ToString.ToLower).PerformClick()
                         Next
                     End Sub

        Digita("RSSMRA80A01H501X")
        Dim txtBarcode As TextBox = Risponditore.Ctl(Of TextBox)(frm, "txtBarcode")
        ' Although typed through lower-case keys, the code lands upper-case in the box.
        Assert.Equal("RSSMRA80A01H501X", txtBarcode.Text)
        m_Utente.Premi("frmMsgBox", "btnOK")
        ' The test expects this code to be refused: a box answered OK, and m_barcode left empty.
        Risponditore.Ctl(Of Button)(frm, "btnConferma").PerformClick()
        Assert.True(m_Utente.Finito)
        Assert.Equal(String.Empty, frm.m_barcode)

        ' btnCanc takes back the last character, so only the final letter changes before the
        ' second confirm.
        Risponditore.Ctl(Of Button)(oTastiera, "btnCanc").PerformClick()
        Digita("U")
        Risponditore.Ctl(Of Button)(frm, "btnConferma").PerformClick()
        Assert.Equal("RSSMRA80A01H501U", frm.m_barcode)
        Assert.Equal(DialogResult.OK, frm.DialogResult)
    End Sub
End Class

<Collection("SqlServer")>
Public Class SceltaTests
    Implements IDisposable

    Private ReadOnly m_Utente As New Risponditore

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Utente.Dispose()
    End Sub

    <Fact>
    Public Sub RoomPickerFillsTheCallersBoxes()
        Chiama("mdlGenerale", "ExecuteQuery", "INSERT INTO Sale (Nome) VALUES ('TERRAZZA')", True, Nothing)
        Dim nId As Long = CLng(Chiama("mdlGenerale", "getDataTable", "SELECT Id_sys FROM Sale WHERE Nome = 'TERRAZZA'", "Table", Nothing, True).Rows(0)(0))
        Dim frm As New Form
        frm.Show()
        Dim txtId As New TextBox, txtSala As New TextBox With {.Text = "TUTTE"}

        ' Cancelled, the caller's boxes stay as they were.
        m_Utente.Premi("frmAbout", "btnOK")
        m_Utente.Premi("frmRicercaDatiTouch", "btnAnnulla")
        Assert.False(Chiama("mdlGenerale", "SceltaSala", frm, txtId, txtSala))
        Assert.Equal("TUTTE", txtSala.Text)

        m_Utente.Premi("frmAbout", "btnOK")
        m_Utente.Quando("frmRicercaDatiTouch", Sub(f)
                                                   ' The test expects the TERR filter to leave the new
                                                   ' room in the grid's first row.
                                                   Risponditore.Ctl(Of TextBox)(f, "txtTesto").Text = "TERR"
                                                   Dim dGrid As DataGridView = Risponditore.Ctl(Of DataGridView)(f, "dGrid")
                                                   dGrid.CurrentCell = dGrid.Rows(0).Cells("Nome")
                                                   Risponditore.Ctl(Of Button)(f, "btnSeleziona").PerformClick()
                                               End Sub)
        Assert.True(Chiama("mdlGenerale", "SceltaSala", frm, txtId, txtSala))
        ' txtId gets the room's Id_sys as text, and txtSala gets its name.
        Assert.Equal(CStr(nId), txtId.Text)
        Assert.Equal("TERRAZZA", txtSala.Text)
    End Sub
End Class
