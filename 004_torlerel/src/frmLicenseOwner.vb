''' <summary>
''' Edits the license owner record held inside the form's CMainConfig item. PVFillForm copies the
''' record into text boxes, and PVFillObject copies the boxes back. PVValidateForm requires a name,
''' numeric counts and two matching non-blank passwords. PVKlawisze locks the identity fields and
''' enables OK and Save from that check. The signature button writes the boxes into the record, then
''' signs the record's signature string with the key file in the startup folder.
''' </summary>
Public NotInheritable Class frmLicenseOwner
    Inherits frmBaseItem

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub PVFillForm()
        Dim VCMainConfig As CMainConfig
        Dim VCElem As CLicenseOwner
        VCMainConfig = Item
        VCElem = VCMainConfig.LicenseOwner
        TxtNazwa.Text = VCElem.Nazwa
        TxtNip.Text = VCElem.Nip
        TxtUlica.Text = VCElem.Ulica
        TxtPoczta.Text = VCElem.Poczta
        TxtTelefon.Text = VCElem.Telefon
        TxtEmail.Text = VCElem.Email
        TxtIloscEwidencji.Text = VCElem.IloscEwidencji
        TxtIloscStanowisk.Text = VCElem.IloscStanowisk
        ' Both password boxes get the stored value, so the match check passes on load.
        TxtHaslo01.Text = VCElem.Haslo
        TxtHaslo02.Text = VCElem.Haslo
        TxtSygnatura.Text = VCElem.Sygnatura
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim VCMainConfig As CMainConfig
        Dim VCElem As CLicenseOwner
        VCMainConfig = Item
        VCElem = VCMainConfig.LicenseOwner
        VCElem.Nazwa = TxtNazwa.Text
        VCElem.Nip = TxtNip.Text
        VCElem.Ulica = TxtUlica.Text
        VCElem.Poczta = TxtPoczta.Text
        VCElem.Telefon = TxtTelefon.Text
        VCElem.Email = TxtEmail.Text
        VCElem.IloscEwidencji = TxtIloscEwidencji.Text
        VCElem.IloscStanowisk = TxtIloscStanowisk.Text
        VCElem.Sygnatura = TxtSygnatura.Text
        ' Both boxes are written, so TxtHaslo02 is the value kept, and validation requires it to
        ' equal TxtHaslo01.
        VCElem.Haslo = TxtHaslo01.Text
        VCElem.Haslo = TxtHaslo02.Text
    End Sub

    Protected Overrides Sub PVKlawisze()
        ' The form is re-validated each time the buttons are refreshed, so OK and Save follow the
        ' current input.
        Dim BValid As Boolean = PVValidateForm.BResult
        TxtNazwa.Enabled = False : TxtUlica.Enabled = False : TxtPoczta.Enabled = False
        TxtNip.Enabled = False : TxtIloscStanowisk.Enabled = False : TxtIloscEwidencji.Enabled = False
        BtOk.Enabled = BValid : BtSave.Enabled = BValid
        'na etapie developmentu widoczne, na etapie licencji w klientach niewidoczne
        BtCreateSignature.Visible = (Dir(Application.StartupPath & "\" & "pv.key") <> "")
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim BResult As Boolean = True
        If Trim(TxtNazwa.Text) = "" Then BResult = False
        ' An empty box fails IsNumeric, so a blank count blocks saving.
        If Not IsNumeric(TxtIloscEwidencji.Text) Then BResult = False
        If Trim(TxtHaslo02.Text) = "" Then BResult = False
        If TxtHaslo01.Text <> TxtHaslo02.Text Then BResult = False
        If Trim(TxtHaslo01.Text) = "" Then BResult = False
        If Not IsNumeric(TxtIloscStanowisk.Text) Then BResult = False
        Return New CRet(BResult)
    End Function

    Private Sub BtCreateSignature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtCreateSignature.Click
        Dim VCMainConfig As CMainConfig
        Dim VCElem As CLicenseOwner
        Dim CrManager As CCrManager
        Dim VPrivteKeyString As String = Application.StartupPath & "\" & "pv.key"
        VCMainConfig = Item
        VCElem = VCMainConfig.LicenseOwner
        CrManager = New CCrManager(VPrivteKeyString)
        ' The object is refreshed first so the signature covers the current edits rather than the
        ' loaded values.
        PVFillObject()
        ' The new signature goes only into the text box and reaches the record on the next
        ' PVFillObject.
        TxtSygnatura.Text = CrManager.SignatureGet(VCElem.SignatureString())
    End Sub
End Class
