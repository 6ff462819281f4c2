''' <summary>
''' Shows a license owner's registration data and lets the user load registration details from an
''' XML file. PVFillForm copies the owner's fields, its records and its terminal users into the
''' controls, then calls PVKlawisze to set which buttons are enabled. BtRegister_Click runs
''' LoadRegFile, which reads the chosen file into a DataSet and hands it to the owner, and refills
''' the form when that succeeds. Every method casts the inherited Item to CLicenseOwner, so Item
''' must hold one.
''' </summary>
Public NotInheritable Class frmRegister
    Inherits torlerel.frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim LicenseOwner As CLicenseOwner = DirectCast(Item, CLicenseOwner)
        Dim Ewidencja As CEwidencja, LvItem As ListViewItem
        Dim User As CTerminalUser

        TxtLicenseOwner.Text = LicenseOwner.Nazwa
        TxtUlica.Text = LicenseOwner.Ulica
        TxtPoczta.Text = LicenseOwner.Poczta
        TxtNip.Text = LicenseOwner.Nip
        TxtIloscStanowisk.Text = LicenseOwner.IloscStanowisk
        TxtWersja.Text = LicenseOwner.Wersja
        ' Each checkbox is ticked only when its flag equals CApp.YesNo.Yes; any other value leaves
        ' it clear.
        ChkDokZewn.Checked = LicenseOwner.DokZewn = CApp.YesNo.Yes
        ChkSmtpClient.Checked = LicenseOwner.SmtpClient = CApp.YesNo.Yes
        ChkSFKrs.Checked = LicenseOwner.SFKrs = CApp.YesNo.Yes
        TxtOpis.Text = "Pobierz z dysku plik z informacjami rejestracyjnymi dostarczony przez producenta oprogramowania."

        ' Both lists are cleared first because PVFillForm runs again after a successful
        ' registration, and without clearing the rows would appear twice.
        ListV.Items.Clear()
        For Each Ewidencja In LicenseOwner.Ewidencje
            LvItem = New ListViewItem(Ewidencja.Symbol, 0)
            LvItem.SubItems.Add(Ewidencja.MaxCount)
            ' The third column shows each record's own IsRegistered result, so a file can register
            ' some records and not others.
            If Ewidencja.IsRegistered().BResult Then
                LvItem.SubItems.Add("OK")
            Else
                LvItem.SubItems.Add("Nie zarejestrowana")
            End If
            ListV.Items.Add(LvItem)
        Next
        ListVTerminalUsers.Items.Clear()
        For Each User In LicenseOwner.TerminalUsers
            LvItem = New ListViewItem(User.Nazwa, 0)
            If User.IsRegistered().BResult Then
                LvItem.SubItems.Add("OK")
            Else
                LvItem.SubItems.Add("Błąd")
            End If
            ListVTerminalUsers.Items.Add(LvItem)
        Next
        PVKlawisze()
        ' Tymczasowo docelowo wszystkie wydania mogą mieć terminal usery
        If CInt(Microsoft.VisualBasic.Left(Application.ProductVersion, 2)) < 14 Then
            ' This runs when the first two characters of the product version convert to a number
            ' below 14: "13.2.0" gives 13 and hides the list, while "14.0.1" keeps it. The record
            ' list then widens to leave equal margins on both sides.
            ListVTerminalUsers.Visible = False
            LblTerminalUsers.Visible = False
            ListV.Width = Me.Width - 2 * ListV.Left
        End If
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim LicenseOwner As CLicenseOwner = DirectCast(Item, CLicenseOwner)
        Dim ButtonEnabled As Boolean = True
        ' OK and Save follow form validation, while Register depends only on a non-blank owner
        ' name; a name of only spaces counts as blank.
        Dim ButtonOkEnabled As Boolean = PVValidateForm().BResult

        If Trim(LicenseOwner.Nazwa) = "" Then
            ButtonEnabled = False
        End If
        ChkSFKrs.Visible = LicenseOwner.IsSFKrs

        BtRegister.Enabled = ButtonEnabled
        BtOk.Enabled = ButtonOkEnabled
        BtSave.Enabled = ButtonOkEnabled
    End Sub
    Private Sub BtRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRegister.Click
        Dim R As CRet
        Dim LicenseOwner As CLicenseOwner = DirectCast(Item, CLicenseOwner)

        ' A cancelled dialog returns the CRet from the parameterless constructor, so what the user
        ' sees then depends on that default result.
        R = LoadRegFile()
        If R.BResult Then
            PVFillForm()
            MsgBox("Dziękujemy za zarejestrowanie produktu. Po zatwierdzeniu tego komunikatu sprawdź czy wszystkie informacje zgadzają się z zamówieniem.")
        Else
            R.MessageBox("Rejestracja", MsgBoxStyle.Information)
        End If
    End Sub
    Private Function LoadRegFile() As CRet
        Dim R As New CRet
        Dim LicenseOwner As CLicenseOwner = DirectCast(Item, CLicenseOwner)
        Dim Ofd As OpenFileDialog
        Dim FStream As System.IO.FileStream = Nothing
        Dim XmlReaderRP As System.Xml.XmlTextReader = Nothing
        Dim Ds As DataSet = Nothing

        Ofd = New OpenFileDialog
        Ofd.AddExtension = True
        Ofd.DefaultExt = ".xml"
        Ofd.FileName = ""
        Ofd.Filter = "Pliki xml (*.xml)|*.xml"
        Ofd.ValidateNames = True
        If Ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                FStream = New IO.FileStream(Ofd.FileName, IO.FileMode.Open, IO.FileAccess.Read)
                XmlReaderRP = New Xml.XmlTextReader(FStream)
                ' DTD processing is prohibited, so a file that contains a DTD raises an exception
                ' and is reported through the Catch.
                XmlReaderRP.DtdProcessing = System.Xml.DtdProcessing.Prohibit
                Ds = New DataSet
                Ds.ReadXml(XmlReaderRP)
                ' The reader and stream are closed before the owner inspects the data, so the file
                ' is released before RegFromDs runs.
                XmlReaderRP.Close()
                FStream.Close()
                ' IsRegDataSet decides whether the file holds registration data, and only then
                ' does RegFromDs apply it and supply the result.
                If LicenseOwner.IsRegDataSet(Ds) Then
                    R = LicenseOwner.RegFromDs(Ds)
                Else
                    R = New CRet(False, "Wskazany plik nie jest prawidłowy.")
                End If
            Catch ex As System.Exception
                ' Any exception raised while opening, parsing or applying the file becomes a
                ' failed CRet, with the exception text on a new line.
                R = New CRet(False, "Nie można otworzyć pliku." & vbCrLf & ex.Message)
            Finally
                ' Once the DataSet has been created, it is disposed on every path.
                If Ds IsNot Nothing Then Ds.Dispose()
                Ds = Nothing
                XmlReaderRP = Nothing
                FStream = Nothing
            End Try
        End If
        Return R
    End Function
    ''' <summary>
    ''' Asks for a target XML file, suggests "Rejestracja" as the name and confirms before
    ''' overwriting. The owner then writes its registration data there; on cancel the default CRet
    ''' is returned.
    ''' </summary>
    Private Function SaveToRegFile() As CRet
        Dim R As New CRet
        Dim LicenseOwner As CLicenseOwner = DirectCast(Item, CLicenseOwner)
        Dim Sfd As SaveFileDialog

        Sfd = New SaveFileDialog
        Sfd.AddExtension = True
        Sfd.DefaultExt = ".xml"
        Sfd.FileName = "Rejestracja"
        Sfd.Filter = "Pliki xml (*.xml)|*.xml"
        Sfd.OverwritePrompt = True
        Sfd.ValidateNames = True
        If Sfd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            R = LicenseOwner.SaveRegFile(Sfd.FileName)
        End If
        Return R
    End Function
End Class
