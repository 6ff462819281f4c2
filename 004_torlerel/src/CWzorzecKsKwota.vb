''' <summary>
''' Pairs a CWzorzecKs with a Decimal Kwota that defaults to 0. It is a plain holder with no logic
''' of its own.
''' </summary>
Public Class CWzorzecKsKwota

    Private mvarWzorzec As CWzorzecKs
    Private mvarKwota As Decimal = 0

    Friend Property Wzorzec() As CWzorzecKs
        Get
            Return mvarWzorzec
        End Get
        Set(ByVal Value As CWzorzecKs)
            mvarWzorzec = Value
        End Set
    End Property

    Friend Property Kwota() As Decimal
        Get
            Return mvarKwota
        End Get
        Set(ByVal Value As Decimal)
            mvarKwota = Value
        End Set
    End Property

End Class
