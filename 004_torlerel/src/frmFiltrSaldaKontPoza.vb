''' <summary>
''' Edits a filter for balances of off-balance-sheet accounts. PVFillForm loads the stored filter
''' into the form: a period list, and a type list and an account list that each have a checkbox.
''' PVValidateForm checks the input, and PVFillObject writes the choices back to the filter object.
''' PVKlawisze enables each list only while its checkbox is ticked, and the checkbox events call it
''' again.
''' </summary>
Public NotInheritable Class frmFiltrSaldaKontPoza
    Inherits torlerel.frmBaseItem
    '
#Region " Wypełnienie Item "
    Protected Overrides Sub PVFillForm()
        With CType(Item, CFiltrSaldaKontPoza)
            ObjApp.FillAnyCbo(CboOkres, "SELECT Id, Nazwa FROM tbOkresy ORDER BY Rok, Miesiac", New CListItem(.Okres.Id), Nothing)
            '
            ChkTypKonta.Checked = (.TypKontaPoza.Id > 0)
            ' A type Id above zero counts as chosen and ticks the checkbox; zero or less leaves it
            ' cleared. The same rule holds for the account below.
            ObjApp.FillAnyCbo(CboTypKonta, "SELECT Id, Nazwa FROM tbTypyKontPoza ORDER BY Sort", New CListItem(.TypKontaPoza.Id), Nothing)
            '
            ChkKontoSlownikowe.Checked = (.KontoSl.Id > 0)
            ' Only accounts with a non-null IdSlownika are listed, sorted by NrKontaValue rather
            ' than by the text shown.
            ObjApp.FillAnyCbo(CboKontoSlownikowe, "SELECT Id, NrKonta + ' ' + Nazwa As Nazwa FROM tbKontaPozaksiegowe " & _
                                                  "WHERE NOT IdSlownika IS NULL ORDER BY NrKontaValue", New CListItem(.KontoSl.Id), Nothing)
            '
            ChkSprawozdanie.Checked = (.Sprawozdanie = CApp.YesNo.Yes)
            '
            Me.Text = "Kryteria - salda kont pozaksięgowych"
        End With
    End Sub
    Protected Overrides Sub PVFillObject()
        With CType(Item, CFiltrSaldaKontPoza)
            'wybrany okres
            .Okres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
            'wybrany rodzaj kont
            If ChkTypKonta.Checked Then
                ' The list is read only when its checkbox is ticked; when it is unticked, a
                ' parameterless instance is stored instead.
                .TypKontaPoza = New CTypKontaPoza(CType(CboTypKonta.SelectedItem, CListItem).Id)
            Else
                .TypKontaPoza = New CTypKontaPoza()
            End If
            'wybrane konto słownikowe konkretnie
            If ChkKontoSlownikowe.Checked Then
                .KontoSl = New CKontoPozaksiegowe(CType(CboKontoSlownikowe.SelectedItem, CListItem).Id, 0)
            Else
                .KontoSl = New CKontoPozaksiegowe()
            End If
            .Sprawozdanie = IIf(ChkSprawozdanie.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        End With
    End Sub
    ''' <summary>
    ''' Validation fails only when a checkbox is ticked but its list has no selection (SelectedIndex
    ''' below zero).
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim OK As Boolean = True
        If ChkTypKonta.Checked Then
            If CboTypKonta.SelectedIndex < 0 Then OK = False
        End If
        If ChkKontoSlownikowe.Checked Then
            If CboKontoSlownikowe.SelectedIndex < 0 Then OK = False
        End If
        Return New CRet(OK)
    End Function
    Protected Overrides Sub PVKlawisze()
        CboTypKonta.Enabled = ChkTypKonta.Checked
        CboKontoSlownikowe.Enabled = ChkKontoSlownikowe.Checked
    End Sub
#End Region
#Region " Zdarzenia wyzwalające odświeżenie "
    Private Sub ChkTypKonta_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkTypKonta.CheckedChanged
        PVKlawisze()
    End Sub
    Private Sub ChkKontoSlownikowe_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkKontoSlownikowe.CheckedChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' The report checkbox controls no list in PVKlawisze, so this handler reapplies the same
    ''' enabling.
    ''' </summary>
    Private Sub ChkSprawozdanie_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkSprawozdanie.CheckedChanged
        PVKlawisze()
    End Sub
#End Region
End Class
