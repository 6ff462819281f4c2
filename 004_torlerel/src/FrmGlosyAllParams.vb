''' <summary>
''' Edits the parameters for fetching all votes: either continue from the previous fetch time or
''' start from a chosen date, plus a password. PVFillForm shows the continuation time in the first
''' option's label and loads the values. PVFillObject copies them back. PVKlawisze enables the date
''' picker only for the chosen-date option and enables OK only while validation passes.
''' </summary>
Public NotInheritable Class FrmGlosyAllParams
    Protected Overrides Sub PVFillForm()
        Dim LCImel = CType(Item, CGlosyAllParams)
        Me.RbRodzajDatyKontynuacja.Text = "Pobierz głosy oddane od czasu poprzedniego pobierania (" & Format(LCImel.DataKontynuacja, "yyyy-MM-dd HH:mm:ss.ff") & ")"
        Me.RbRodzajDatyKontynuacja.Checked = LCImel.RodzajDaty = CGlosyAllParams.ERodzajDaty.Kontynuacja
        Me.RbRodzajDatyWskazana.Checked = LCImel.RodzajDaty = CGlosyAllParams.ERodzajDaty.Wskazana
        Me.DtDataWskazana.Value = LCImel.DataWskazana
        Me.TxtPwd.Text = LCImel.Pwd
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim LCImel = CType(Item, CGlosyAllParams)
        If Me.RbRodzajDatyKontynuacja.Checked = True Then LCImel.RodzajDaty = CGlosyAllParams.ERodzajDaty.Kontynuacja
        If Me.RbRodzajDatyWskazana.Checked = True Then LCImel.RodzajDaty = CGlosyAllParams.ERodzajDaty.Wskazana
        ' The picker's date is copied even when the continuation option is selected.
        LCImel.DataWskazana = Me.DtDataWskazana.Value
        LCImel.Pwd = Me.TxtPwd.Text
    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim LCImel = CType(Item, CGlosyAllParams)
        Me.DtDataWskazana.Enabled = Me.RbRodzajDatyWskazana.Checked
        Me.BtOk.Enabled = Me.PVValidateForm.BResult

    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim LCImel = CType(Item, CGlosyAllParams)
        ' An empty password is the only failure case, and the option and date are not checked.
        If Me.TxtPwd.Text = "" Then Return New CRet(False)
        Return New CRet
    End Function
End Class
