Partial Public Class DSDokRozlSkl
    Partial Public Class tbWskazaniaMiernikowDataTable
    End Class

    Partial Public Class tbPozycjeDataTable
    End Class
End Class
