''' <summary>
''' Configures the VAT-7K (16) form. Every constructor chains to the parameterless one, which sets
''' the symbol, Vat7 type, Vat_7_K_16 subtype, Kwartal period and title. The CDb overload then
''' assigns Db, and the Int32 overload calls Fill only for ids above zero.
''' </summary>
Public Class CVat7K_16 : Inherits CVat7_Base_M22_K16

    Friend Sub New()
        MyBase.New()

        mvarSymbol = "VAT-7K (16)"

        mvarTyp = eTyp.Vat7
        mvarSubTyp = eSubTyp.Vat_7_K_16
        mvarTypOkresu = eTypOkresu.Kwartal

        mvarReportName = ""

        Nazwa = "VAT-7K (16) Deklaracja dla podatku od towarów i usług"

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
