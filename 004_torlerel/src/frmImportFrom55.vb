''' <summary>
''' Runs an import of data from a file chosen by the user into the application's database, after a
''' warning that existing data will be lost. The radio buttons and checkbox are turned into options
''' for CImportFrom55.StartImport, which runs synchronously on the UI thread. Progress text arrives
''' through the importer's Status event. When the call returns, the application collections are
''' reset and the outcome is shown.
''' </summary>
Public NotInheritable Class frmImportFrom55
    Inherits frmBaseItem

    ''' <summary>
    ''' Holds the importer only for the length of one import, so its Status events reach this form;
    ''' it is set to Nothing afterwards.
    ''' </summary>
    Private WithEvents ObjImport As CImportFrom55

    Protected Overrides Sub PVFillForm()
        ' These are the default option choices shown when the form is filled.
        RbSlownikLBudynki.Checked = True
        RbRozrSaldo.Checked = True
    End Sub


    Private Sub BtFileName_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles BtFileName.Click
        If DlgFileName.ShowDialog() = DialogResult.OK Then
            TxtFileName.Text = DlgFileName.FileName
        End If
    End Sub

    Private Sub BtImport_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles BtImport.Click
        Dim lBudSlo As CApp.YesNo
        Dim lRozr As CImportFrom55.eRozrachunki
        Dim lImportDokKs As CApp.YesNo
        Dim lRetVal As CRet

        If MsgBox("Wszystkie, dotychczas wprowadzone informacje zostaną utracone! Kontynuować?", vbYesNo + vbDefaultButton2, _
        "Import danych z poprzedniej wersji programu") = MsgBoxResult.Yes Then
            ' The buttons are disabled because DoEvents in the status handler lets queued clicks
            ' run mid-import, which could otherwise start a second import.
            BtFileName.Enabled = False
            BtImport.Enabled = False
            TxtStatus.Text = ""
            ObjImport = New CImportFrom55(ObjApp.Db)
            Cursor.Current = Cursors.WaitCursor
            If RbSlownikLBudynki.Checked Then
                lBudSlo = CApp.YesNo.Yes
            Else
                lBudSlo = CApp.YesNo.No
            End If
            If RbRozrRzcs.Checked Then
                lRozr = CImportFrom55.eRozrachunki.Rzcs
            Else
                lRozr = CImportFrom55.eRozrachunki.Saldo
            End If
            If ChkImportujDokKs.Checked Then
                lImportDokKs = CApp.YesNo.Yes
            Else
                lImportDokKs = CApp.YesNo.No
            End If
            lRetVal = ObjImport.StartImport(ObjApp.Ewidencja, TxtFileName.Text, lBudSlo, ObjApp.CurrentUser.Config.Okres.Rok, lRozr, lImportDokKs)
            ' The collections are reset after every attempt, whether it succeeded or failed.
            ObjApp.ResetCollections()
            If lRetVal.BResult Then
                TxtStatus.Text = "Koniec importu"
            Else
                ' On failure, only the first message of the result is shown.
                TxtStatus.Text = lRetVal(0)
            End If
            Cursor.Current = Cursors.Default
            ObjImport = Nothing
            BtFileName.Enabled = True
            BtImport.Enabled = True
        End If
    End Sub

    Private Sub ObjImport_Status(ByVal lPercent As Short, ByVal lStrStatusText As String) Handles ObjImport.Status
        TxtStatus.Text = lStrStatusText
        ' DoEvents lets the status text repaint while StartImport still holds the UI thread.
        Application.DoEvents()
    End Sub

End Class
