''' <summary>
''' Edits the reading-date range of a readings filter with two date pickers limited to the year of
''' the system date. The pickers are loaded from the filter and written back to it, and any date
''' change rechecks the range to enable OK.
''' </summary>
Public NotInheritable Class frmFiltrOdczyty
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim oCakt As CFiltrOdczyty = Me.Item

        Me.Text = "Kryteria przeglądania - odczyty"

        ' The limits are set before the values because a DateTimePicker rejects a Value outside
        ' MinDate..MaxDate, so the stored dates must fall within the system date's year.
        Me.DtDataOdczytuOd.MinDate = CApp.MinDateOfYear(MdlMain.ObjApp.DataSystemowa)
        Me.DtDataOdczytuOd.MaxDate = CApp.MaxDateOfYear(MdlMain.ObjApp.DataSystemowa)
        Me.DtDataOdczytuDo.MinDate = CApp.MinDateOfYear(MdlMain.ObjApp.DataSystemowa)
        Me.DtDataOdczytuDo.MaxDate = CApp.MaxDateOfYear(MdlMain.ObjApp.DataSystemowa)

        ' Date drops the time of day, so only calendar days are shown.
        Me.DtDataOdczytuOd.Value = oCakt.DataOdczytu.DataOd.Date
        Me.DtDataOdczytuDo.Value = oCakt.DataOdczytu.DataDo.Date

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim oCakt As CFiltrOdczyty = Me.Item

        oCakt.DataOdczytu.DataOd = Me.DtDataOdczytuOd.Value
        oCakt.DataOdczytu.DataDo = Me.DtDataOdczytuDo.Value

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim bret As Boolean = True

        ' An equal start and end is allowed, while a start after the end, such as 10 March to 5
        ' March, disables OK.
        If Me.DtDataOdczytuOd.Value > Me.DtDataOdczytuDo.Value Then bret = False

        Return New CRet(bret)

    End Function

    Protected Overrides Sub PVKlawisze()
        Me.BtOk.Enabled = Me.PVValidateForm.BResult
    End Sub

    Private Sub DtDataOdczytuOd_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DtDataOdczytuOd.ValueChanged
        Me.PVKlawisze()
    End Sub

    Private Sub DtDataOdczytuDo_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DtDataOdczytuDo.ValueChanged
        Me.PVKlawisze()
    End Sub

End Class
