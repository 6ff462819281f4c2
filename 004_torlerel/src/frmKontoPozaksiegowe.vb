' Edits one account record. PVFillForm copies the object's fields into text boxes, check boxes and
' combo boxes, and PVFillObject writes the controls back onto the same object. The combo and
' check-box handlers are attached on Load. They refill the dependent combos and call PVKlawisze,
' which enables controls by the selected type and runs PVValidateForm to enable OK and Save. The
' dictionary and interest combos depend on CboTyp's selection, so the type combo must be filled
' first.
Imports torlerel.CTypKontaPoza

Friend NotInheritable Class frmKontoPozaksiegowe

#Region "Constructors "

  ''' <summary>
  ''' ' Klasa formy: formularz 
  ''' </summary>
  Public Sub New()
    MyBase.New()
    InitializeComponent()

  End Sub

#End Region



#Region "Metody"

  ''' <summary>
  ''' Every combo or check-box change lands in one of the two handlers, and both end in PVKlawisze,
  ''' so enabled states and the buttons follow each edit.
  ''' </summary>
  Private Sub frmTypDokumentuCzynszowego_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
    AddHandler ChkAkt.CheckedChanged, AddressOf Chk_CheckedChanged
    AddHandler ChkSprawozdanie.CheckedChanged, AddressOf Chk_CheckedChanged
    AddHandler CboTyp.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
    AddHandler CboSlownik.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
    AddHandler CboRodzajOdsetek.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
    AddHandler CboRachunekBankowy.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
    AddHandler CboSekcjaSprFinPoza.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
  End Sub

  Protected Overrides Sub PVFillForm()
    With CType(Item, CKontoPozaksiegowe)
      TxtNrKonta.Text = .NrKonta
      TxtNazwa.Text = .Nazwa
      ' Must run before the next two lines, because FillCboSlownik and FillCboRodzajOdsetek read
      ' CboTyp.SelectedItem.
      ObjApp.TypyKontPoza.FillCbo(Me.CboTyp, New CListItem(.Typ.Id), Nothing)
      ' When the flag is off, id 0 is passed as the item to preselect.
      If .Slownikowe Then FillCboSlownik(.Slownik.Id) Else FillCboSlownik(0)
      If .LiczOdsetki Then FillCboRodzajOdsetek(.RodzajOdsetek.Id) Else FillCboRodzajOdsetek(0)
      If .Rozrachunkowe Then
        If Not IsNothing(.RachunekBankowy) Then
          ' The extra item "Brak" has Id 0. PVValidateForm and PVFillObject treat SelectedIndex 0
          ' as "no bank account".
          ObjApp.FillAnyCbo(Me.CboRachunekBankowy, "SELECT Id, Nazwa FROM tbRachunkiBankowe ORDER BY Sort, Nazwa", New CListItem(.RachunekBankowy.Id), New CListItem(0, "Brak"))
        Else
          ObjApp.FillAnyCbo(Me.CboRachunekBankowy, "SELECT Id, Nazwa FROM tbRachunkiBankowe ORDER BY Sort, Nazwa", New CListItem(0), New CListItem(0, "Brak"))
        End If
      Else
        ObjApp.FillAnyCbo(Me.CboRachunekBankowy, "SELECT Id, Nazwa FROM tbRachunkiBankowe ORDER BY Sort, Nazwa", New CListItem(0), New CListItem(0, "Brak"))
      End If
      TxtNrKontaMaOdsetek.Text = .NrKontaMaOdsetek
      ChkAkt.Checked = (.Akt = CApp.YesNo.Yes)
      ChkSprawozdanie.Checked = (.Sprawozdanie = CApp.YesNo.Yes)
      If Not IsNothing(.SekcjaSprFinPoza) Then
        ObjApp.FillAnyCbo(Me.CboSekcjaSprFinPoza, "SELECT Id, Nazwa FROM tbSekcjeSprFinPoza ORDER BY Sort, Nazwa", New CListItem(.SekcjaSprFinPoza.Id), Nothing)
      Else
        ObjApp.FillAnyCbo(Me.CboSekcjaSprFinPoza, "SELECT Id, Nazwa FROM tbSekcjeSprFinPoza ORDER BY Sort, Nazwa", Nothing, Nothing)
      End If
    End With
  End Sub

  ''' <summary>
  ''' Always clears the combo but refills it only for the Rozrachunki type. For other types it stays
  ''' empty, and PVFillObject then stores Nothing.
  ''' </summary>
  Private Sub FillCboSlownik(lIdSlownika As Integer)
    With Me.Item
      CboSlownik.Items.Clear()
      ' Requires CboTyp to hold a selected CListItem, or the cast of Id fails.
      Dim objType As New CTypKontaPoza(CType(CboTyp.SelectedItem, CListItem).Id)
      If objType.Typ = eTypPozaksiegowy.Rozrachunki Then
        ObjApp.FillAnyCbo(Me.CboSlownik, "SELECT * FROM tbSlowniki WHERE Typ = " & CSlownik.eTypSlownika.Kontrahenci & " OR Typ = " & CSlownik.eTypSlownika.Wlasciciele & " ORDER By Nazwa ", New CListItem(lIdSlownika), Nothing)

      End If
    End With
  End Sub

  Private Sub FillCboRodzajOdsetek(lIdRodzajuOdsetek As Integer)
    With Me.Item
      CboRodzajOdsetek.Items.Clear()
      Dim objType As New CTypKontaPoza(CType(CboTyp.SelectedItem, CListItem).Id)
      If objType.Typ = eTypPozaksiegowy.Rozrachunki Then
        ' The added item "Nie naliczaj odsetek" has Id 0. A selection at index 0 is saved as no
        ' interest kind.
        ObjApp.FillAnyCbo(Me.CboRodzajOdsetek, "SELECT Id, Nazwa FROM tbRodzajeOdsetek ORDER BY Nazwa", New CListItem(lIdRodzajuOdsetek), New CListItem(0, "Nie naliczaj odsetek"))
      End If
    End With
  End Sub

  Protected Overrides Sub PVFillObject()
    With CType(Me.Item, CKontoPozaksiegowe)
      .Nr = TxtNrKonta.Text
      .Nazwa = TxtNazwa.Text
      .Typ = New CTypKontaPoza(CType(CboTyp.SelectedItem, CListItem).Id)
      ' Uses And, not AndAlso, so both conditions are evaluated. Example: type Rozrachunki with
      ' dictionary item Id 5 stores CSlownik(5). Any other type stores Nothing.
      If .Typ.Typ = CTypKontaPoza.eTypPozaksiegowy.Rozrachunki And Not IsNothing(Me.CboSlownik.SelectedItem) Then
        .Slownik = New CSlownik(CType(CboSlownik.SelectedItem, CListItem).Id)
      Else
        .Slownik = Nothing
      End If
      If .Typ.Typ = CTypKontaPoza.eTypPozaksiegowy.Rozrachunki And Me.CboRodzajOdsetek.SelectedIndex > 0 Then
        .RodzajOdsetek = New CRodzajOdsetek(CType(Me.CboRodzajOdsetek.SelectedItem, CListItem).Id)
      Else
        .RodzajOdsetek = Nothing
      End If
      If .Typ.Typ = CTypKontaPoza.eTypPozaksiegowy.Rozrachunki And Me.CboRachunekBankowy.SelectedIndex > 0 Then
        .RachunekBankowy = New CRachunekBankowy(CType(Me.CboRachunekBankowy.SelectedItem, CListItem).Id)
      Else
        .RachunekBankowy = Nothing
      End If
      ' Trimmed before storing, so surrounding spaces are dropped.
      .NrKontaMaOdsetek = Trim(TxtNrKontaMaOdsetek.Text)
      .Akt = IIf(ChkAkt.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
      .Sprawozdanie = IIf(ChkSprawozdanie.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
      ' The section is kept only while the report box is checked. Unchecking it clears the section
      ' even if one is selected.
      If ChkSprawozdanie.Checked And Not IsNothing(CboSekcjaSprFinPoza.SelectedItem) Then
        .SekcjaSprFinPoza = New CSekcjaSprFinPoza(CType(CboSekcjaSprFinPoza.SelectedItem, CListItem).Id)
      Else
        .SekcjaSprFinPoza = Nothing
      End If
    End With
  End Sub

  Protected Overrides Sub PVKlawisze()
    With Item
      ' Number and type are editable only for a new record, one whose Id is still 0.
      TxtNrKonta.Enabled = (.Id = 0)
      CboTyp.Enabled = (.Id = 0)
      ' The dictionary is also locked after the first save. Interest kind and bank account stay
      ' editable whenever the type is Rozrachunki.
      CboSlownik.Enabled = (.Id = 0 And CType(ObjApp.TypyKontPoza.ItemById(CType(CboTyp.SelectedItem, CListItem).Id), CTypKontaPoza).Typ = CTypKontaPoza.eTypPozaksiegowy.Rozrachunki)
      CboRodzajOdsetek.Enabled = (CType(ObjApp.TypyKontPoza.ItemById(CType(CboTyp.SelectedItem, CListItem).Id), CTypKontaPoza).Typ = CTypKontaPoza.eTypPozaksiegowy.Rozrachunki)
      CboRachunekBankowy.Enabled = (CType(ObjApp.TypyKontPoza.ItemById(CType(CboTyp.SelectedItem, CListItem).Id), CTypKontaPoza).Typ = CTypKontaPoza.eTypPozaksiegowy.Rozrachunki)
      TxtNrKontaMaOdsetek.Enabled = CboRodzajOdsetek.Enabled
      CboSekcjaSprFinPoza.Enabled = ChkSprawozdanie.Checked
      ' Validation is rerun on every refresh, so OK and Save are disabled while any rule fails.
      Dim bValid As Boolean = PVValidateForm.bResult
      BtOk.Enabled = bValid
      BtSave.Enabled = bValid
    End With
  End Sub

  Protected Overrides Function PVValidateForm() As CRet
    Dim bResult As Boolean = True
    'Pola te nie mogą być puste
    If (Trim(TxtNazwa.Text) = "") Then bResult = False
    ' The account number must parse as a number: "201" passes, "20-1" fails.
    If Not IsNumeric(TxtNrKonta.Text) Then bResult = False
    ' A Rozrachunki account needs a bank account selected beyond index 0, the "Brak" entry.
    If CType(ObjApp.TypyKontPoza.ItemById(CType(CboTyp.SelectedItem, CListItem).Id), CTypKontaPoza).Typ = CTypKontaPoza.eTypPozaksiegowy.Rozrachunki And Me.CboRachunekBankowy.SelectedIndex = 0 Then bResult = False
    If Me.ChkSprawozdanie.Checked And IsNothing(CboSekcjaSprFinPoza.SelectedItem) Then bResult = False
    Return New CRet(bResult)
  End Function

  ''' <summary>
  ''' A type change refills the dictionary combo. A dictionary change refills the interest combo. An
  ''' interest-kind change only reaches PVKlawisze.
  ''' </summary>
  Private Sub Cbo_SelectedIndexChanged(sender As Object, e As System.EventArgs)
    Select Case CType(sender, ComboBox).Name
      Case CboTyp.Name
        ' The current selection's Id is read before FillCboSlownik clears the combo, so that item
        ' is reselected after the refill.
        If Not IsNothing(CboSlownik.SelectedItem) Then FillCboSlownik(CType(CboSlownik.SelectedItem, CListItem).Id) Else FillCboSlownik(0)
      Case CboSlownik.Name
        If Not IsNothing(CboRodzajOdsetek.SelectedItem) Then FillCboRodzajOdsetek(CType(CboRodzajOdsetek.SelectedItem, CListItem).Id) Else FillCboRodzajOdsetek(0)
      Case CboRodzajOdsetek.Name
    End Select
    PVKlawisze()
  End Sub

  ''' <summary>
  ''' Check-box changes only recompute enabled states and the OK and Save buttons.
  ''' </summary>
  Private Sub Chk_CheckedChanged(sender As Object, e As System.EventArgs)
    PVKlawisze()
  End Sub
#End Region

End Class
