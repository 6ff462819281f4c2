''' <summary>
''' Group of SMS items that share one text.
''' </summary>
Public Class CSmsGroup
    Private mvarPozycje As New Collection

    Friend Property Pozycje() As Collection
        Get
            Return mvarPozycje
        End Get
        Set(ByVal Value As Collection)
            mvarPozycje = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes the same text into every item, each of which must be a CSmsAny; the result is always
    ''' a new CRet.
    ''' </summary>
    Friend Function SetTrescSms(ByVal lStrTrescSms As String) As CRet
        Dim lRet As New CRet
        Dim lObjSms As CSmsAny = Nothing

        For Each lObjSms In mvarPozycje
            lObjSms.TrescSms = lStrTrescSms
        Next

        SetTrescSms = lRet
    End Function

End Class
