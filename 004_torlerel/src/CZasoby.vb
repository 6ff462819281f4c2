' Groups the Osiedla and Nieruchomosci collections, both built over one database object, fills
' each on first read and counts the rows in tbLokale.
Imports System.Data.SqlClient

Public Class CZasoby
    Private mvarIloscZasobow As Int32 = 0

    Private mvarOsiedla As COsiedlaMain
    Private mvarNieruchomosci As CNieruchomosciMain

    Friend Sub New(lObjDb As CDb)
        mvarOsiedla = New COsiedlaMain(lObjDb)
        mvarNieruchomosci = New CNieruchomosciMain(lObjDb)
    End Sub

    ''' <summary>
    ''' Refills both collections with True, whereas the getters below pass False and only while
    ''' Filled is not yet set.
    ''' </summary>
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

    Friend ReadOnly Property IloscZasobow As Int32
        Get
            ' This value is returned unchanged if the count query throws, because the Catch block
            ' is empty.
            Dim lIntIloscZasobow As Int32 = 1000000
            Try
                lIntIloscZasobow = CType(ObjApp.Db.ExecuteScalar("SELECT COUNT(*) AS Ilosc FROM tbLokale"), Int32)
            Catch ex As Exception

            End Try
            Return lIntIloscZasobow
        End Get
    End Property

End Class
