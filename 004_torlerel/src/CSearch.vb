''' <summary>
''' Searches dictionary entries for a case-insensitive substring and keeps the matches as objects.
''' The constructor stores the text. SearchPozycjeSlownikow queries five columns, loads each
''' matching Id into a new result collection and returns the count, which SearchResults then
''' exposes. Changing SearchedText has no effect until the search runs again.
''' </summary>
Public Class CSearch
    Inherits CObject

    Private mvarSearchedText As String = ""
    Private mvarSearchResults As New Collection
    Public Sub New(lStrText As String)
        MyBase.New()
        mvarSearchedText = lStrText
    End Sub

    Friend Function SearchPozycjeSlownikow() As Integer
        Dim req As New CSqlCommand : Dim tb As DataTable : Dim row As DataRow
        Dim pozycja As CPozycjaSlownika
        ' Both sides are upper-cased so the match ignores case, and doubled single quotes keep the
        ' typed text inside the quoted SQL literal. LIKE wildcards are escaped with '!' so they match literally.
        Dim lStrSzukany As String = Replace(UCase(mvarSearchedText), "'", "''")
        ' '!' is doubled before '%' and '_' are escaped, so the '!' added for them is not doubled
        ' again; for example, 50% becomes 50!%.
        lStrSzukany = Replace(Replace(Replace(lStrSzukany, "!", "!!"), "%", "!%"), "_", "!_")
        ' Each call starts a new collection, so a repeated search does not add to earlier matches.
        mvarSearchResults = New Collection
        req.Command = "SELECT Id"
        req.From = "FROM tbPozycjeSlownikow"
        req.OrderBy = "ORDER BY Nazwa"
        req.WhereItems.Add("UPPER(Nazwa) LIKE '%" & lStrSzukany & "%' ESCAPE '!' OR " & _
            "UPPER(Ulica) LIKE '%" & lStrSzukany & "%' ESCAPE '!' OR " & _
            "UPPER(Poczta) LIKE '%" & lStrSzukany & "%' ESCAPE '!' OR " & _
            "UPPER(Nip) LIKE '%" & lStrSzukany & "%' ESCAPE '!' OR " & _
            "UPPER(Email) LIKE '%" & lStrSzukany & "%' ESCAPE '!'")
        tb = ObjApp.Db.GetDataTable(req)
        For Each row In tb.Rows
            pozycja = New CPozycjaSlownika(CInt(row("Id")))
            mvarSearchResults.Add(pozycja)
        Next
        ' The row count equals the number of entries added to the collection.
        SearchPozycjeSlownikow = tb.Rows.Count
    End Function

    Friend Property SearchedText As String
        Get
            SearchedText = mvarSearchedText
        End Get
        Set(ByVal Value As String)
            mvarSearchedText = Value
        End Set
    End Property

    Friend ReadOnly Property SearchResults As Collection
        Get
            SearchResults = mvarSearchResults
        End Get
    End Property
End Class
