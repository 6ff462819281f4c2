''' <summary>
''' Imports data from a file the user picks, and BtFileName copies the dialog's path into
''' TxtFileName. After the user confirms a data-loss warning, where No is the default button,
''' BtImport disables both buttons and shows a wait cursor. It then calls
''' CImportAltador.StartImportCzynszeFk synchronously with the path and the configured year. During
''' the import, Status events write to TxtStatus and call DoEvents so the form repaints. Afterwards
''' TxtStatus shows a completion message or the returned Description, the importer is released and
''' the buttons are re-enabled.
''' </summary>
Public Class frmImportFromAltador
    Inherits frmBaseItem


    Private WithEvents ObjImport As CImportAltador

    Private Sub BtFileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtFileName.Click
        If DlgFileName.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtFileName.Text = DlgFileName.FileName
        End If
    End Sub
    Private Sub BtImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtImport.Click
        If MsgBox("Wszystkie, dotychczas wprowadzone informacje zostaną utracone! Kontynuować?", _
            MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Import danych z poprzedniej wersji programu") = MsgBoxResult.Yes Then
            Dim lRet As OperationResult
            BtFileName.Enabled = False
            BtImport.Enabled = False
            TxtStatus.Text = ""

            ObjImport = New CImportAltador
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            lRet = ObjImport.StartImportCzynszeFk(TxtFileName.Text, "", ObjApp.CurrentUser.Config.Okres.Rok)
            If lRet.BResult Then
                TxtStatus.Text = "Koniec importu"
            Else
                TxtStatus.Text = lRet.Description
            End If
            Windows.Forms.Cursor.Current = Cursors.Default
            ObjImport = Nothing
            BtFileName.Enabled = True
            BtImport.Enabled = True
        End If
    End Sub


    Private Sub ObjImport_Status(ByVal lPercent As Short, ByVal lStrStatusText As String) Handles ObjImport.Status
        TxtStatus.Text = lStrStatusText
        System.Windows.Forms.Application.DoEvents()
    End Sub

End Class
