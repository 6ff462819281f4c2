''' <summary>
''' Filters cash reports by accounting period (column IdOkresu) and by cash register (column
''' IdKasy), using two sub-filters that are both switched on at construction. UpdateSqlCommand and
''' ToText include only the sub-filters whose [Is] is on. The filter's own [Is] is derived from the
''' two sub-filters.
''' </summary>
Public Class CFiltrRaportyKasowe
    Inherits CBaseFiltr


    Private mvarOkresKsiegowy As CFiltrOkres
    Private mvarKasa As CFiltrKasa

    Public Sub New(ByVal lObjOkres As COkres)
        ' Because the column name contains "IdOkresu", CFiltrOkres compares by period id, and an
        ' unassigned period turns into IS NULL.
        mvarOkresKsiegowy = New CFiltrOkres("IdOkresu", lObjOkres)
        mvarKasa = New CFiltrKasa("IdKasy")

        mvarOkresKsiegowy.Is = True
        mvarKasa.Is = True

    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If OkresKsiegowy.Is Then
            OkresKsiegowy.UpdateSqlCommand(lObjSqlCommand)
        End If

        If Kasa.Is Then
            Kasa.UpdateSqlCommand(lObjSqlCommand)
        End If


    End Sub

    Public Overrides Function ToText() As String
        Dim lStrInfo As String = ""

        If OkresKsiegowy.Is Then
            lStrInfo = lStrInfo & OkresKsiegowy.ToText() & vbLf & vbCr
        End If

        If Kasa.Is Then
            lStrInfo = lStrInfo & Kasa.ToText()
        End If
        Return lStrInfo
    End Function

#Region "Properties"

    Friend Property OkresKsiegowy() As CFiltrOkres
        Get
            Return mvarOkresKsiegowy
        End Get
        Set(ByVal Value As CFiltrOkres)
            mvarOkresKsiegowy = Value
        End Set
    End Property

    Friend Property Kasa() As CFiltrKasa
        Get
            Return mvarKasa
        End Get
        Set(ByVal Value As CFiltrKasa)
            mvarKasa = Value
        End Set
    End Property

    Public Overrides Property [Is]() As Boolean
        Get


            ' Inside a property getter, assigning to the property's own name sets the return
            ' value. The result is True when either sub-filter is on.
            [Is] = False


            If mvarOkresKsiegowy.Is Then


                [Is] = True

            End If

            If mvarKasa.Is Then
                [Is] = True
            End If
        End Get

        Set(ByVal Value As Boolean)

            ' The stored base value is never read back by the getter, which always recomputes the
            ' result from the sub-filters.
            MyBase.Is = Value

        End Set
    End Property
#End Region

End Class
