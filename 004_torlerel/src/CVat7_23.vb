''' <summary>
''' Monthly VAT-7 return, edition 23. Symbol, type and period are fixed here, and everything else
''' comes from the base class.
''' </summary>
Public Class CVat7_23
    Inherits CVat7_Base_M23_K17

    Friend Sub New()
        MyBase.New()
        mvarSymbol = "VAT-7 (23)"
        mvarTyp = eTyp.Vat7
        mvarSubTyp = eSubTyp.Vat_7_23
        mvarTypOkresu = eTypOkresu.Miesiac
        mvarReportName = ""
        Nazwa = "VAT-7 (23) Deklaracja dla podatku od towarów i usług"
    End Sub

    '''<summary>
    ' Konstruktor nie tworzący nowego formularza tylko przypisujący aktualny obiekt
    ' db, przydaje się podczas konwersji
    ' Nie może być tutaj konieczności utworzenia nowego obiektu db
    '''</summary>
    Friend Sub New(ByVal lObjDb As CDb)
        ' Defaults are set first, so only the db reference differs from an empty form.
        Me.New()
        db = lObjDb
    End Sub

    '''<summary>
    ' Konstruktor ładuje formularz z bazy danych
    '''</summary>
    '''<remarks>
    ' Wymagane jest aby był to identyfikator formularza uniwersalnego (tabela d_formularze_uniwersalne)
    ' jeżeli id formularza > 0 to od razu zostanie wczytana cała zawartość formularza do klasy
    '''</remarks>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        ' A zero or negative id skips loading and leaves an empty form.
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
End Class
