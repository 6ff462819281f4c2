''' <summary>
''' Shows one CZadanieKsef record in a form: the base class supplies Me.Item, and the PVFillForm
''' override copies the record's dates, status, result, action, user, read context, date range and
''' log into the controls.
''' </summary>
Public NotInheritable Class FrmZadanieKsef
    Inherits frmBaseDbItem

    Public Sub New()
        InitializeComponent()
    End Sub
    Protected Overrides Sub PVFillForm()


        Dim zadanie As CZadanieKsef

        ' Item is assigned without an explicit cast, so this form expects the base class to hold a
        ' CZadanieKsef there.
        zadanie = Me.Item

        DtDataRozpoczecia.Value = zadanie.DataRozpoczecia
        DtDataZakonczenia.Value = zadanie.DataZakonczenia

        TxtStatus.Text = CStr(zadanie.Status)
        TxtResultCode.Text = CStr(zadanie.ResultCode)
        TxtResultMessage.Text = zadanie.ResultMessage

        TxtAction.Text = CStr(zadanie.Action)
        TxtUserName.Text = zadanie.UserName
        TxtKontekstOdczyt.Text = CStr(zadanie.KontekstOdczyt)
        DtDataOd.Value = zadanie.DataOd
        DtDataDo.Value = zadanie.DataDo

        TxtLog.Text = zadanie.Log
    End Sub

End Class
