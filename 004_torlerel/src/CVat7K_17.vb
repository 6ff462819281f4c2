''' <summary>
''' Same pattern as the (16) form, on CVat7_Base_M23_K17 with the Vat_7_K_17 subtype and "VAT-7K
''' (17)" symbol. An id of zero or below skips Fill, leaving only the constructor-set defaults.
''' </summary>
Public Class CVat7K_17 : Inherits CVat7_Base_M23_K17

    Friend Sub New()
        MyBase.New()

        mvarSymbol = "VAT-7K (17)"

        mvarTyp = eTyp.Vat7
        mvarSubTyp = eSubTyp.Vat_7_K_17
        mvarTypOkresu = eTypOkresu.Kwartal

        mvarReportName = ""

        Nazwa = "VAT-7K (17) Deklaracja dla podatku od towarów i usług"

    End Sub

    Friend Sub New(ByVal lObjDb As CDb)
        Call Me.New()

        Db = lObjDb

    End Sub

    Friend Sub New(ByVal lInt32Id As Int32)
        Call Me.New()

        If lInt32Id > 0 Then
            Call Fill(lInt32Id)
        End If
    End Sub

End Class
