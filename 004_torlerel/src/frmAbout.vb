''' <summary>
''' About dialog, opened as an MDI child, that shows the product name, version, contact text,
''' registration status, license holder and serial number from the application's license owner
''' object. Administrators can open the shared license-owner form to edit the main configuration. A
''' WithEvents reference lets this dialog receive that form's events. When that form reports OK, the
''' configuration is saved, the MDI menu is rebuilt and the labels are refilled. Its close event, or
''' this dialog closing, drops the reference.
''' </summary>
Public NotInheritable Class frmAbout
    Inherits System.Windows.Forms.Form
#Region "Deklaracje lokalne"

    ''' <summary>
    ''' Declared WithEvents so PVFormEvent from the license-owner form reaches this dialog; it is
    ''' Nothing while no edit session is open.
    ''' </summary>
    Private WithEvents fLicenseOwner As frmLicenseOwner

#End Region

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Layout is suspended while the MDI parent is set and the labels are filled, then resumed
        ' without forcing an immediate layout pass.
        Me.SuspendLayout()
        Me.MdiParent = ObjApp.FrmMdi
        FillForm()
        Me.ResumeLayout(False)
    End Sub
    Private Sub FillForm()
        lblProgramNazwa.Text = Application.ProductName

        lblProgramWersja.Text = "Wersja: " & Application.ProductVersion

        lblAlreTra.Text = Application.CompanyName & vbNewLine & _
               "00-000 Miasto, ul. Przykładowa 1" & vbNewLine & _
               "tel. 00 000-00-00" & vbNewLine & _
               "E-mail: info@firma-przykladowa.example"

        If ObjApp.LicenseOwner.IsRegistered().BResult Then
            lblLic.Text = "Ten produkt jest licencjonowany dla:"
        Else
            lblLic.Text = "Ten produkt nie jest zarejestrowany."
            lblLic.ForeColor = Color.Red
        End If

        ' Owner text and serial number are shown whether or not the product is registered.
        lblFirma.Text = ObjApp.LicenseOwner.ToText()

        LblSn.Text = "Numer seryjny: " & ObjApp.LicenseOwner.NumerSeryjny
    End Sub
    Private Sub lblProgramHttpLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProgramHttpLink.Click
        System.Diagnostics.Process.Start(lblProgramHttpLink.Text)
    End Sub
    Private Sub BtLicencja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtLicencja.Click
        ObjApp.FrmLicense.Show()
    End Sub
    Private Sub BtLicenseOwner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtLicenseOwner.Click

        ' Only a user holding the Admin role, of any type and scope, may edit the license owner;
        ' anyone else gets a message and no form opens.
        If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Admin, _
                 CUserSecurityRole.eRoleType.Any, _
                 CUserSecurityRole.eRoleApply.Any) Then

            MsgBox("Brak wystarczających uprawnień. Musisz posiadać uprawnienia Administratora.")
            Exit Sub

        End If

        fLicenseOwner = ObjApp.FrmLicenseOwner

        Cursor.Current = Cursors.WaitCursor

        ' The form edits the application's main configuration object, which comes back in e.Item
        ' with the OK event for saving.
        fLicenseOwner.Item = ObjApp.MainConfig
        fLicenseOwner.Show()
        fLicenseOwner.Select()

        Cursor.Current = Cursors.Default
    End Sub
    Private Sub frmAbout_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        fLicenseOwner = Nothing
    End Sub
    Private Sub fLicenseOwner_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fLicenseOwner.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim Item As CMainConfig = e.Item
                Item.Save()
                ObjApp.FrmMdi.PrepareMenu()
                ' Refilling updates the registration label, owner text and serial number from the
                ' saved configuration.
                FillForm()

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the reference ends event handling for that form instance.
                fLicenseOwner = Nothing

        End Select

    End Sub
    Private Sub BtOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtOk.Click
        Me.Close()

    End Sub
End Class
