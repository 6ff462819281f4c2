''' <summary>
''' Holds the settings for one export run: an action to perform, yes/no switches per data group for
''' updating, deleting and suspend/resume, and a year-month range kept as yyyymm integers. The range
''' is derived from the stored year and month.
''' </summary>
Public Class CINetExportParams
    Public Akcja As eAkcja = eAkcja.Aktualizuj
    Public AktWlasciciele As CApp.YesNo = CApp.YesNo.No
    Public AktNazwaJakoKod As CApp.YesNo = CApp.YesNo.No
    Public AktLokale As CApp.YesNo = CApp.YesNo.No
    Public AktInformacjeFinansowe As CApp.YesNo = CApp.YesNo.No
    Public AktZapisyKsiegowe As CApp.YesNo = CApp.YesNo.No
    Public AktDokumentyCzynszowe As CApp.YesNo = CApp.YesNo.No
    Public AktPisma As CApp.YesNo = CApp.YesNo.No

    ''' <summary>
    ''' Both bounds are yyyymm integers built by GetRokMiesiacAsInt.
    ''' </summary>
    Public RokMiesiacOd As Integer
    Public RokMiesiacDo As Integer

    Public DelInformacjeFinansowe As CApp.YesNo = CApp.YesNo.No
    Public DelZapisyKsiegowe As CApp.YesNo = CApp.YesNo.No
    Public DelDokumentyCzynszowe As CApp.YesNo = CApp.YesNo.No
    Public DelAll As CApp.YesNo = CApp.YesNo.No

    Public ZarzWstrzymaj As CApp.YesNo = CApp.YesNo.Yes
    Public ZarzWznow As CApp.YesNo = CApp.YesNo.Yes

    Private mvarRok As Integer = Year(Now)
    Private mvarMiesiac As Integer

    Public Enum eAkcja
        Aktualizuj = 1
        Usun = 2
        Zarzadzaj = 3
    End Enum

    Public Sub New(ByVal lRok As Integer, ByVal lMiesiac As Integer)
        mvarRok = lRok
        mvarMiesiac = lMiesiac
        ' Both bounds start at the same month, so a new instance covers one month.
        RokMiesiacOd = GetRokMiesiacAsInt(lRok, lMiesiac)
        RokMiesiacDo = GetRokMiesiacAsInt(lRok, lMiesiac)
    End Sub

    Private Function GetRokMiesiacAsInt(ByVal lRok As Integer, ByVal lMiesiac As Integer) As Integer
        ' The padded strings are joined and converted to an integer. For example, 1234 and 7 give
        ' "123407", which becomes 123407.
        Return Format(lRok, "0000") & Format(lMiesiac, "00")
    End Function

    Friend Sub FillCboRokMiesiac(ByVal lObjCbo As ComboBox, ByVal lSelRokMiesiac As Integer)
        Dim lObjItem As CListItem
        Dim I As Int16
        lObjCbo.Items.Clear()
        ' The first entry, with month code 00, is the opening balance ("/BO") item, followed by
        ' months 01 to 12 of the stored year. If no Id equals lSelRokMiesiac, nothing is selected.
        lObjItem = New CListItem(Format(mvarRok, "0000") & "00", Format(mvarRok, "0000") & "/BO")
        lObjCbo.Items.Add(lObjItem)
        If lObjItem.Id = lSelRokMiesiac Then
            lObjCbo.SelectedItem = lObjItem
        End If
        For I = 1 To 12
            lObjItem = Nothing
            lObjItem = New CListItem(Format(mvarRok, "0000") & Format(I, "00"), Format(mvarRok, "0000") & "/" & Format(I, "00"))
            lObjCbo.Items.Add(lObjItem)
            If lObjItem.Id = lSelRokMiesiac Then
                lObjCbo.SelectedItem = lObjItem
            End If
        Next
    End Sub

    Friend Property Rok() As Integer
        Get
            Return mvarRok
        End Get
        Set(ByVal Value As Integer)
            mvarRok = Value
            ' Changing the year recomputes both bounds from the stored month, overwriting any
            ' range set separately.
            RokMiesiacOd = GetRokMiesiacAsInt(mvarRok, mvarMiesiac)
            RokMiesiacDo = GetRokMiesiacAsInt(mvarRok, mvarMiesiac)
        End Set
    End Property

End Class
