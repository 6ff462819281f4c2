''' <summary>
''' Shows the stored HTML visualisation of a KSeF invoice and prints it.
''' </summary>
Public NotInheritable Class FrmDokumentKsefPreview

    Protected Overrides Sub PVFillForm()
        Dim lObjDokumentKsef As CDokumentKsef = CType(Item, CDokumentKsef)

        Me.Text = lObjDokumentKsef.FriendName & " " & lObjDokumentKsef.KsefNumber
        WBPreview.DocumentText = lObjDokumentKsef.HtmlPreview
    End Sub

    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        Select Case lStrTag
            Case "PRINT"
                WBPreview.ShowPrintDialog()
            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select
    End Sub

End Class
