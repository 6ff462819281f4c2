''' <summary>
''' Gives lazy access to two collections built on the same CDb. Each property fills its collection
''' with FillCollection(False) the first time Filled is false, while Refresh reloads both at once
''' with FillCollection(True).
''' </summary>
Public Class CZasobyTech

    Private mvarOsiedla As COsiedlaMain
    Private mvarNieruchomosci As CNieruchomosciMain


    Friend Sub New(lObjDb As CDb)
        mvarOsiedla = New COsiedlaMain(lObjDb)
        mvarNieruchomosci = New CNieruchomosciMain(lObjDb)

    End Sub

    Friend Sub Refresh()
        mvarOsiedla.FillCollection(True)
        mvarNieruchomosci.FillCollection(True)
    End Sub

    Friend ReadOnly Property Osiedla As COsiedlaMain
        Get

            If Not mvarOsiedla.Filled Then mvarOsiedla.FillCollection(False)
            Return mvarOsiedla
        End Get
    End Property

    Friend ReadOnly Property Nieruchomosci As CNieruchomosciMain
        Get

            If Not mvarNieruchomosci.Filled Then mvarNieruchomosci.FillCollection(False)
            Return mvarNieruchomosci
        End Get
    End Property

End Class
