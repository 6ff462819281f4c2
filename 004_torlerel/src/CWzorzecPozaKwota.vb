''' <summary>
''' Pairs a CWzorzecPoza with a Decimal Kwota that defaults to 0. It is a plain holder with no logic
''' of its own.
''' </summary>
Public Class CWzorzecPozaKwota

    Private mvarWzorzec As CWzorzecPoza
    Private mvarKwota As Decimal = 0

    Friend Property Wzorzec() As CWzorzecPoza
        Get
            Return mvarWzorzec
        End Get
        Set(ByVal Value As CWzorzecPoza)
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
