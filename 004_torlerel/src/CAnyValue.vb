'wartość adresowa obiektu

Option Explicit On


''' <summary>
''' Holds either an Int16 or an Int32; each constructor sets only its own field and the other stays
''' zero.
''' </summary>
Friend Class CAnyValue
    Friend Int16Value As Int16 = 0
    Friend Int32Value As Int32 = 0

#Region "CTor"
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lInt16Value As Int16)
        Me.New()

        Me.Int16Value = lInt16Value
    End Sub

    Public Sub New(ByVal lInt32Value As Int32)
        Me.New()

        Me.Int32Value = lInt32Value
    End Sub
#End Region

End Class
