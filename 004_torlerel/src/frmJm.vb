Public NotInheritable Class frmJm
     Inherits frmBaseDbItem

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary> Wypełnienie zawartością formularza </summary>
    Protected Overrides Sub PVFillForm()
        Dim LItem As CJm = CType(Me.Item, CJm)

        'na podstawie obiektu
        Me.Text = LItem.FriendName
        Me.TxtNazwa.Text = LItem.Nazwa
        Me.TxtOpis.Text = LItem.Opis
        ' The enum is passed as an Int so the current Typ is preselected in CboTyp.
        LItem.FillCboTypy(Me.CboTyp, New CListItem(CInt(LItem.Typ)))
    End Sub

    ''' <summary> Wypełnianie obiektu informacjami z formularza </summary>
    Protected Overrides Sub PVFillObject()
        Dim LItem As CJm = CType(Me.Item, CJm)

        LItem.Nazwa = Me.TxtNazwa.Text
        LItem.Opis = Me.TxtOpis.Text

        ' CboTyp must have a selected CListItem here; its Id is cast back to eJmTyp.
        LItem.Typ = CType(DirectCast(Me.CboTyp.SelectedItem, CListItem).Id, CJm.eJmTyp)

    End Sub

    ''' <summary> Ustawienie klawiszy </summary>
    Protected Overrides Sub PVKlawisze()

        ' OK and Save are enabled only while validation passes.
        Dim BIsValid As Boolean = PVValidateForm().BResult

        Me.BtOk.Enabled = BIsValid
        Me.BtSave.Enabled = BIsValid

    End Sub

    ''' <summary> Sprawdzenia poprawności wprowadzonych danych </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim BRet As Boolean = True

        ' A name of only spaces counts as empty; description and type are not checked.
        If Trim(Me.TxtNazwa.Text) = "" Then BRet = False

        Return New CRet(BRet)
    End Function

End Class
