''' <summary>
''' Edits a CWbAutoFile's path and statement format. PVFillForm copies both into the controls and
''' PVFillObject writes them back, turning the selected combo item's Id into the format enum.
''' PVKlawisze re-decides whether OK and Save are enabled whenever the format changes or a file is
''' picked. Browsing fills the disabled path box and warns if a global event already records that
''' file name.
''' </summary>
Public NotInheritable Class frmWbAutoOpenFile
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim item As CWbAutoFile
        Dim rb As New CRachunekBankowy

        item = DirectCast(Me.Item, CWbAutoFile)

        Me.TxtPlik.Text = item.FileName
        rb.FillCboFormatPliku(Me.CboFormatPliku, item.FileType, True)

        Me.BtOk.Text = "Wczytaj"

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim item As CWbAutoFile

        item = DirectCast(Me.Item, CWbAutoFile)

        item.FileName = Me.TxtPlik.Text
        ' Needs a selected item; PVKlawisze keeps OK and Save disabled when there is none.
        item.FileType = CType(DirectCast(Me.CboFormatPliku.SelectedItem, CListItem).Id, CRachunekBankowy.eFormatPlikuWb)

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim EnBt As Boolean

        ' PVValidateForm always succeeds here, so only the checks below can disable the buttons.
        EnBt = Me.PVValidateForm.BResult

        Me.TxtPlik.Enabled = False

        If IsNothing(Me.CboFormatPliku.SelectedItem) Then
            EnBt = False
        Else
            ' Id 0 counts as no format; browsing likewise needs a positive Id.
            If DirectCast(Me.CboFormatPliku.SelectedItem, CListItem).Id = 0 Then
                EnBt = False
            End If
            Me.BtPlik.Enabled = DirectCast(Me.CboFormatPliku.SelectedItem, CListItem).Id > 0
        End If

        ' Dir returns an empty string when no file matches, so a missing file disables OK and
        ' Save.
        If Dir(Me.TxtPlik.Text) = "" Then
            EnBt = False
        End If

        Me.BtOk.Enabled = EnBt
        Me.BtSave.Enabled = EnBt

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim result As Boolean = True
        Return New CRet(result)
    End Function


    Private Sub CboFormatPliku_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboFormatPliku.SelectedIndexChanged
        Me.PVKlawisze()
    End Sub

    Private Sub BtPlik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPlik.Click
        Dim op As New OpenFileDialog
        Dim GlobalEvent As CGlobalEvent = Nothing

        op.Filter = "Wszystkie pliki (*.*)|*.*"
        op.CheckFileExists = True
        op.Multiselect = False

        op.ShowDialog(Me)

        ' Cancelling the dialog leaves FileName empty and keeps the current path.
        If op.FileName <> "" Then
            Me.TxtPlik.Text = op.FileName
            GlobalEvent = New CGlobalEvent
            ' The match uses the bare file name, so the same name from another folder also warns,
            ' but loading is not blocked.
            GlobalEvent.FillByField("Description", PVGetFileNameFromPatch(op.FileName))
            If GlobalEvent.Id > 0 Then
                MsgBox("Plik wyciągu o nazwie: " + GlobalEvent.Description + " był już wczytywany!", MsgBoxStyle.Exclamation, "Plik wyciągu")
            End If

        End If

        Me.PVKlawisze()
    End Sub
End Class
