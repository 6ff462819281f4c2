''' <summary>
''' Edits the internet service settings held on the configuration's license owner: PVFillForm copies
''' code, address and timeout into the text boxes, PVFillObject writes them back, and PVKlawisze
''' sets the test, OK and Save buttons from the current entries.
''' </summary>
Public NotInheritable Class frmINetCfg
    Inherits torlerel.frmBaseItem
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub PVFillForm()

        Dim Obj As CMainConfig
        Dim LicOwn As CLicenseOwner
        Obj = Item
        LicOwn = Obj.LicenseOwner

        TxtINetKod.Text = LicOwn.INetKod
        TxtINetServiceName.Text = LicOwn.INetServiceName
        TxtINetTimeout.Text = LicOwn.INetTimeout
    End Sub

    Protected Overrides Sub PVFillObject()

        Dim Obj As CMainConfig
        Dim LicOwn As CLicenseOwner
        Obj = Item
        LicOwn = Obj.LicenseOwner

        LicOwn.INetKod = TxtINetKod.Text
        ' Only the address is trimmed on save.
        LicOwn.INetServiceName = Trim(TxtINetServiceName.Text)
        LicOwn.INetTimeout = TxtINetTimeout.Text
    End Sub

    Protected Overrides Sub PVKlawisze()

        BtINetTestService.Enabled = Len(Trim(TxtINetServiceName.Text)) > 9 And (Strings.Left(TxtINetServiceName.Text, 7) = "http://" Or Strings.Left(TxtINetServiceName.Text, 8) = "https://") _
                                                                          And Len(Trim(TxtINetKod.Text)) = 3 And IsNumeric(TxtINetKod.Text)

        ' Must run after the button state is set, since validation reads it.
        Dim Valid As Boolean
        Valid = PVValidateForm.BResult

        BtOk.Enabled = Valid
        BtSave.Enabled = Valid
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim Ret As Boolean = True

        ' Length is measured after trimming, so " 12" fails as two characters.
        If Not (Len(Trim(TxtINetKod.Text)) = 3) Or Not IsNumeric(TxtINetKod.Text) Then Ret = False
        If Not IsNumeric(TxtINetTimeout.Text) Then Ret = False

        ' Ties the form's validity to the address rules applied to the test button.
        If Not BtINetTestService.Enabled Then Ret = False

        Return New CRet(Ret)
    End Function
End Class
