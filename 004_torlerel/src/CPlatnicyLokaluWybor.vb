''' <summary>
''' Pairs a premises with one payer. When no payer is passed, the Platnicy entry at index Count - 1
''' is taken, or Nothing when the list is empty.
''' </summary>
Public Class CPlatnicyLokaluWybor
    Public Lokal As CLokal = Nothing
    Public PlatnikLokalu As CPlatnikLokalu = Nothing

    Public Sub New(ByVal lObjLokal As CLokal, Optional ByVal lObjPlatnikLokalu As CPlatnikLokalu = Nothing)
        Me.Lokal = lObjLokal
        If Not IsNothing(lObjPlatnikLokalu) Then
            Me.PlatnikLokalu = lObjPlatnikLokalu
        Else
            If Me.Lokal.Platnicy.Count > 0 Then
                Me.PlatnikLokalu = CType(lObjLokal.Platnicy(Me.Lokal.Platnicy.Count - 1), CPlatnikLokalu)
            End If
        End If
    End Sub

End Class
