''' <summary>
''' Keeps the order of automatic settlement in step between three radio buttons and the Kolejnosc
''' property of the CRozrachunkiAutoParams object held in Item. PVFillForm checks the button
''' matching Kolejnosc, and PVFillObject writes the checked button's value back.
''' </summary>
Public NotInheritable Class frmRozrachunkiRozliczAuto

    ''' <summary>
    ''' Ustawia elementy formatki na podstawie parametrów
    ''' </summary>
    Protected Overrides Sub PVFillForm()

        Dim lObjParams As CRozrachunkiAutoParams

        lObjParams = CType(Item, CRozrachunkiAutoParams)

        ' If Kolejnosc holds none of these three values, every button ends up unchecked.
        Me.RbNajstarsze.Checked = lObjParams.Kolejnosc = CBaseRozrachunekKonta.eRodzajPozycji.Najstarsza
        Me.RbNalGl_Odsetki.Checked = lObjParams.Kolejnosc = CBaseRozrachunekKonta.eRodzajPozycji.NaleznoscGlowna
        Me.RbOdsetki_NalGl.Checked = lObjParams.Kolejnosc = CBaseRozrachunekKonta.eRodzajPozycji.Odsetki

    End Sub

    ''' <summary>
    ''' Ustawia parametry na podstawie elementów formy 
    ''' </summary>
    Protected Overrides Sub PVFillObject()

        Dim lObjParams As CRozrachunkiAutoParams
        lObjParams = CType(Item, CRozrachunkiAutoParams)

        ' The If statements run in sequence, so a later checked button would override an earlier
        ' one. With no button checked, Kolejnosc keeps its previous value.
        If Me.RbNajstarsze.Checked Then lObjParams.Kolejnosc = CBaseRozrachunekKonta.eRodzajPozycji.Najstarsza
        If Me.RbNalGl_Odsetki.Checked Then lObjParams.Kolejnosc = CBaseRozrachunekKonta.eRodzajPozycji.NaleznoscGlowna
        If Me.RbOdsetki_NalGl.Checked Then lObjParams.Kolejnosc = CBaseRozrachunekKonta.eRodzajPozycji.Odsetki

    End Sub

    ''' <summary>
    ''' Sprawdza poprawność danych wprowadzonych na formie
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        ' No checks are made, so validation always succeeds.
        Dim lBResult As Boolean = True

        Return New CRet(lBResult)

    End Function

    Protected Overrides Sub PVKlawisze()

    End Sub

End Class
