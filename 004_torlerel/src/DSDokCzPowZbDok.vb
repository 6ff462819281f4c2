Partial Class DSDokCzPowZbDok

    Partial Class tbPozycjeDataTable

    End Class
    Partial Public Class tbRozliczeniaWskazaniaMiernikowDataTable

    End Class

End Class
