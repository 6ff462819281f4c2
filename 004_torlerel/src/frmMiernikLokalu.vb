''' <summary>
''' Edits a CMiernikLokalu record and its Miernik: PVFillForm copies their values into the controls,
''' PVFillObject writes the control values back, PVValidateForm checks the inputs, and PVKlawisze
''' uses that check to enable BtOk and BtSave.
''' </summary>
Public NotInheritable Class frmMiernikLokalu
    Inherits frmBaseDbItem


#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'Wywolanie wymagane przez Windows Form Designer.
        InitializeComponent()

        'Dodaj dowolny kod inicjujacy po wywolaniu metody InitializeComponent

    End Sub

#End Region

#Region " Elementy Metody "

    Protected Overrides Sub PVFillForm()
        Dim O As CMiernikLokalu = Item

        '
        Text = O.FriendName & " - " & CType(O.Parent, CLokal).NrLokalu
        '
        ObjApp.FillAnyCbo(CboTypMiernika, "SELECT * FROM tbTypyMiernikow", New CListItem(O.Miernik.TypMiernika.Id), Nothing)
        TxtNrMiernika.Text = O.Miernik.NrMiernika
        TxtWskaznik.Text = Format(O.Wskaznik, "### ### ##0.00")
        DtDataDo.Value = O.Miernik.DataDo.Date
        ChkAktywny.Checked = (O.Aktywny = CApp.YesNo.Yes)
        TxtStanPoczatkowy.Text = Format(O.Miernik.StanPoczatkowy.Ilosc, "### ##0.0000")
        TxtWspWyrownawczy.Text = Format(O.WspWyrownawczy, "0.0000")
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim O As CMiernikLokalu = Item
        '
        O.Miernik.TypMiernika = New CTypMiernika(CType(CboTypMiernika.SelectedItem, CListItem).Id)
        O.Miernik.NrMiernika = TxtNrMiernika.Text
        O.Wskaznik = PVToDecimal(TxtWskaznik.Text, 4)
        O.Aktywny = IIf(ChkAktywny.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        O.Miernik.StanPoczatkowy.StanAktualny = PVToDecimal(TxtStanPoczatkowy.Text, 4)
        O.Miernik.DataDo = DtDataDo.Value.Date
        O.WspWyrownawczy = PVToDecimal(TxtWspWyrownawczy.Text, 4)
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim O As CMiernikLokalu = Item
        Dim Update As Boolean = Me.PVValidateForm().BResult

        ' The meter type can be changed only while the item's Id is 0.
        CboTypMiernika.Enabled = O.Id = 0
        '
        BtOk.Enabled = Update
        BtSave.Enabled = Update
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        '' Walidacja formularza
        Dim YesNo As Boolean = True

        ' Checks never exit early, so any single failing field makes the result False.
        If Not IsNumeric(TxtWskaznik.Text) Then YesNo = False

        If Not IsNumeric(TxtWspWyrownawczy.Text) Then YesNo = False

        If Not IsNumeric(TxtStanPoczatkowy.Text) Then YesNo = False

        If TxtNrMiernika.Text = "" Then YesNo = False

        If IsNothing(CboTypMiernika.SelectedItem) Then YesNo = False

        Return New CRet(YesNo)
    End Function

#End Region

End Class
