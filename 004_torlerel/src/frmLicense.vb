''' <summary>
''' Shows the licence as the program holds it: the owner record of the main configuration, its
''' limits and modules, and whether its signature verifies. It makes and accepts no key.
''' </summary>
Public NotInheritable Class frmLicense
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The form opens as a child of the application's MDI window and is filled once, on load.
    ''' </summary>
    Private Sub frmLicense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = ObjApp.FrmMdi
        FillForm()
    End Sub

    Private Sub FillForm()
        Dim lObjOwner As CLicenseOwner = ObjApp.LicenseOwner
        ' The result of IsRegistered sets the status line. On failure its first message, lRet(0),
        ' is appended and the line turns red.
        Dim lRet As CRet = lObjOwner.IsRegistered()

        If lRet.BResult Then
            lblStatus.Text = "Program zarejestrowany."
            lblStatus.ForeColor = SystemColors.ControlText
        Else
            lblStatus.Text = "Program nie jest zarejestrowany. " & lRet(0)
            lblStatus.ForeColor = Color.Red
        End If

        ' Each field goes on its own line, joined by vbCrLf. The licence version is shown next to
        ' the running program's version for comparison. Each of the three module flags reads "tak"
        ' only when it equals CApp.YesNo.Yes, and any other value shows "nie".
        TxtLicencja.Text = "Licencjobiorca: " & lObjOwner.Nazwa & vbCrLf & _
                           "Adres: " & lObjOwner.Ulica & ", " & lObjOwner.Poczta & vbCrLf & _
                           "NIP: " & lObjOwner.Nip & vbCrLf & _
                           "Numer seryjny: " & lObjOwner.NumerSeryjny & vbCrLf & _
                           "Wersja licencji: " & lObjOwner.Wersja & " (program: " & Application.ProductVersion & ")" & vbCrLf & _
                           "Ilość stanowisk: " & lObjOwner.IloscStanowisk & vbCrLf & _
                           "Ilość ewidencji: " & lObjOwner.IloscEwidencji & vbCrLf & _
                           "System dokumentów połączonych: " & IIf(lObjOwner.DokZewn = CApp.YesNo.Yes, "tak", "nie") & vbCrLf & _
                           "Wysyłanie poczty e-mail: " & IIf(lObjOwner.SmtpClient = CApp.YesNo.Yes, "tak", "nie") & vbCrLf & _
                           "Sprawozdania KRS: " & IIf(lObjOwner.SFKrs = CApp.YesNo.Yes, "tak", "nie")
    End Sub

    ''' <summary>
    ''' OK only closes the window, because the form changes nothing.
    ''' </summary>
    Private Sub BtOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtOk.Click
        Me.Close()
    End Sub
End Class
