''' <summary>
''' Edits the current value of a CWskazanieMiernika. The form shows the meter's type symbol and
''' number with the value formatted to four decimals, and PVFillObject parses the text back to a
''' decimal. PVKlawisze enables OK and Save only while PVValidateForm finds the text numeric.
''' </summary>
Public NotInheritable Class frmWskazanieMiernika
    Inherits torlerel.frmBaseItem

    '===============================================================================
    '
    '===============================================================================
    Private Sub frmWskazanieMiernika_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Pressing Enter anywhere on the form triggers BtOk.
        Me.AcceptButton = BtOk
    End Sub
    '===============================================================================
    '
    '===============================================================================
    Protected Overrides Sub PVFillForm()
        Dim wm As CWskazanieMiernika
        wm = Item
        Me.Text = wm.FriendName
        ' The meter field joins the meter type's Symbol and NrMiernika with a single space.
        TxtNrMiernika.Text = wm.Miernik.TypMiernika.Symbol & " " & wm.Miernik.NrMiernika
        ' The format always shows four decimal places and puts a literal space before the
        ' thousands group, so 1234.5 is shown with a space after the 1 and the fraction 5000.
        TxtStanAktualny.Text = Format(wm.StanAktualny, "### ##0.0000")
    End Sub
    '=============================================================================================
    '
    '=============================================================================================
    Protected Overrides Sub PVFillObject()
        Dim wm As CWskazanieMiernika
        wm = Item
        ' The 4 matches the four decimals the form displays. Parsing relies on PVValidateForm
        ' having accepted the text as numeric first.
        wm.StanAktualny = PVToDecimal(TxtStanAktualny.Text, 4)
    End Sub
    '=========================================================================================================
    '
    '=========================================================================================================
    Protected Overrides Sub PVKlawisze()
        Dim bOK As Boolean
        Dim wm As CWskazanieMiernika
        wm = Item
        bOK = PVValidateForm.BResult
        BtOk.Enabled = bOK
        BtSave.Enabled = bOK
    End Sub
    '===============================================================================
    '
    '===============================================================================
    Protected Overrides Function PVValidateForm() As CRet
        Dim bok As Boolean
        bok = True
        ' IsNumeric is the only check, so empty or non-numeric text disables OK and Save, while
        ' any numeric value, negative included, passes.
        If Not IsNumeric(TxtStanAktualny.Text) Then bok = False
        Return New CRet(bok)
    End Function

End Class
