' Stores a help article in tbHelpArticles through the CBaseDbItemSort hooks (field list, row
' loading, command parameters, before- and after-update steps) and renders the article as a help
' page. ItemName is both the page's file base name and the link target used by the contents, the
' index and the see-also lists. The parts and linked articles are child collections filled lazily
' on first read. On insert or update they are saved after the article row, and on delete they are
' emptied and saved before it. SaveAsHtmlPage takes the text from GetAsHtml, which assembles
' header, optional screenshot link, parts, see-also list and footer, and writes it as UTF-8.
Imports System.Data.SqlClient
Imports System.Text

Public Class CHelpArticle
    Inherits CBaseDbItemSort

    Private mvarItemName As String = ""
    ''' <summary>
    ''' Nothing when the row's IdImage is null; in that case it is saved back as a null IdImage.
    ''' </summary>
    Private mvarImage As CHelpImage

    ''' <summary>
    ''' Created with Me as parent. FillObjectFromDb and the CDb constructor replace both with fresh,
    ''' unfilled collections.
    ''' </summary>
    Private mvarArticleItems As New CHelpArticleItems(Me)
    Private mvarLinkedArticles As New CHelpLinkedArticles(Me)


    ''' <summary>
    ''' All other constructors chain here, so each article starts bound to the help database.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
        mvarDb = ObjApp.HelpDb
    End Sub

    ''' <summary>
    ''' Db is changed after the base setup, but the collections built here still set their own Db to
    ''' ObjApp.HelpDb in their constructors.
    ''' </summary>
    Public Sub New(lObjDb As CDb)
        Me.New()

        Db = lObjDb

        mvarArticleItems = New CHelpArticleItems(Me)
        mvarLinkedArticles = New CHelpLinkedArticles(Me)

    End Sub

    ''' <summary>
    ''' An id of zero or less leaves an empty article that has not been loaded.
    ''' </summary>
    Friend Sub New(lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then
            Call Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Call Fill(lInt32Id)
        End If
    End Sub

    ''' <summary>
    ''' Loads the article by its ItemName instead of by id.
    ''' </summary>
    Friend Sub New(lStrItemName As String)

        Me.New()
        Call FillByField("ItemName", lStrItemName)

    End Sub

    Protected Overloads Overrides Function TableName() As String
        TableName = "tbHelpArticles"
    End Function

    Protected Overloads Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("ItemName")
        lTbFields.Add("IdImage")

    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' Assigned straight from the row, so a null ItemName fails the conversion to String and
        ' raises an exception.
        mvarItemName = lObjRow("ItemName")

        ' The image is loaded, with its own query, only when the row names one.
        If Not IsDBNull(lObjRow("IdImage")) Then
            mvarImage = New CHelpImage(Db)
            mvarImage.Fill(CInt(lObjRow("IdImage")))
        Else
            mvarImage = Nothing
        End If

        ' Fresh, unfilled collections make the next read of ArticleItems or LinkedArticles load
        ' rows for the id just loaded, instead of keeping the children of a previous one.
        mvarArticleItems = New CHelpArticleItems(Me)
        mvarLinkedArticles = New CHelpLinkedArticles(Me)

    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As SqlCommandType)

        MyBase.SetSqlParams(lObjCmd, lCommandType)

        ' Only insert and update get the article's own parameters; delete uses whatever the base
        ' adds.
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@ItemName", mvarItemName))
                If Not IsNothing(mvarImage) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdImage", mvarImage.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdImage", DBNull.Value))

                End If
        End Select

    End Sub

    ''' <summary>
    ''' On delete, both child collections are emptied and saved before the article row goes, so no
    ''' part or link row is left referring to it. The link step runs only if the parts step
    ''' succeeded, and the first failed CRet is what is returned.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
        BeforeUpdate = New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                'usuniecie wszystkich pozycji przed usunieciem artykulu
                If BeforeUpdate.BResult Then
                    ' Reading ArticleItems fills the collection from the database before Clear
                    ' runs.
                    ArticleItems.Clear()
                    BeforeUpdate = ArticleItems.Save()
                End If

                If BeforeUpdate.BResult Then
                    LinkedArticles.Clear()
                    BeforeUpdate = LinkedArticles.Save()
                End If

        End Select
    End Function

    ''' <summary>
    ''' Children are saved after insert or update because CHelpArticleItem writes Parent.Id as
    ''' IdParent, and that Id must exist by then. A collection is saved only when it holds items or
    ''' has deleted ones, so a new article with no parts issues no child statements.
    ''' </summary>
    Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet

        AfterUpdate = New CRet

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If AfterUpdate.BResult Then
                    If ArticleItems.Count > 0 Or ArticleItems.DeletedItems.Count > 0 Then
                        ' Parent is set again before saving, so every child writes this article's
                        ' current Id.
                        ArticleItems.Parent = Me
                        AfterUpdate = ArticleItems.Save()
                    End If
                End If

                If AfterUpdate.BResult Then
                    If LinkedArticles.Count > 0 Or LinkedArticles.DeletedItems.Count > 0 Then
                        LinkedArticles.Parent = Me
                        AfterUpdate = LinkedArticles.Save()
                    End If
                End If

        End Select

    End Function

    ''' <summary>
    ''' Zapisywanie artykułu do pliku HTML
    ''' </summary>
    Friend Function SaveAsHtmlPage() As CRet

        Dim lObjFile As IO.FileStream = Nothing
        Dim lBytText() As Byte

        Dim lObjUnicode As New Text.UnicodeEncoding

        ' Starts as a success. Any exception while opening, building or writing is returned as a
        ' failed CRet carrying its message, so CHelp.CreateHelpHtmlPages can report it and go on
        ' to the next page.
        SaveAsHtmlPage = New CRet

        Try
            ' The file is named after ItemName in the help folder, and FileMode.Create overwrites
            ' an earlier page.
            lObjFile = New System.IO.FileStream("\\203.0.113.10\Users\user01\ProjektyVS2022\TorleRel18\Ksiegowosc SMWM .NET Help\" & ItemName & ".html", IO.FileMode.Create)

            Dim lStrArticleText As String
            lStrArticleText = GetAsHtml()

            ' UTF-8 matches the charset declared in the page head. GetBytes writes no byte-order
            ' mark.
            lBytText = Encoding.UTF8.GetBytes(lStrArticleText.ToCharArray)

            lObjFile.Write(lBytText, 0, lBytText.GetLength(0))

            lObjFile.Close()

            ' Clearing the variable stops Finally from closing the stream a second time after a
            ' normal close.
            lObjFile = Nothing
        Catch ex As Exception
            SaveAsHtmlPage = New CRet(False, ex.Message)
        Finally
            If lObjFile IsNot Nothing Then lObjFile.Close()
        End Try

    End Function

    ''' <summary>
    ''' Pobranie zawartosci artykułu jako strony HTML
    ''' </summary>
    Private Function GetAsHtml() As String
        ' Assembles the page in this order: head with title and shared style block, header banner,
        ' optional screenshot link, each part's HTML, the see-also list when there are linked
        ' articles, then the footer. Names and part text are inserted as stored; because the page
        ' is UTF-8, they do not go through ToHelpString.
        Dim lStrText As String
        Dim lObjItem As CHelpArticleItem

        Dim lObjArticle As CHelpLinkedArticle

        lStrText = ""

        lStrText = lStrText & "<html>"

        lStrText &= vbCrLf & "<head>"
        lStrText &= vbCrLf & "<title>" & Application.ProductName & " - " & Nazwa & "</title>"
        lStrText &= vbCrLf & "<META http-equiv=Content-Type content=""text/html; charset=utf-8"">"
        ' GetStylesAsHtml rebuilds the rules on every call, so each page gets the same style
        ' block.
        lStrText &= vbCrLf & ObjApp.Help.GetStylesAsHtml()
        lStrText &= vbCrLf & "</head>"

        lStrText &= vbCrLf & "<body bottomMargin=""0"" leftMargin=""0"" topMargin=""0"" rightMargin=""0"">"

        lStrText &= vbCrLf & GetHeaderAsHtml()

        ' Dir returns an empty string when no image named after ItemName exists, so the link
        ' appears only when the picture is there.
        If Dir("\\203.0.113.10\Users\user01\ProjektyVS2022\TorleRel18\Ksiegowosc SMWM .NET Help\images\" & ItemName & ".jpg") <> "" Then
            lStrText &= vbCrLf & "<table class=""TABLESUBTITLE"">"
            lStrText &= vbCrLf & "<tr><td><a href=""images/" & ItemName & ".jpg""><img src=""images\ekran.bmp"" border=""0"">&nbsp;Zobacz ekran</a></td></tr>"
            lStrText &= vbCrLf & "</table>"
        End If

        For Each lObjItem In ArticleItems
            lStrText &= vbCrLf & lObjItem.GetAsHtml()
        Next

        ' Each linked article becomes a link to its ItemName.html page, and that link resolves
        ' only if that page is generated too.
        If LinkedArticles.Count > 0 Then
            lStrText &= vbCrLf & "<table class=""TABLESUBTITLE""><tr><td>"
            lStrText &= vbCrLf & "<span class=""SUBTITLE"">Zobacz również</span>"
            lStrText &= vbCrLf & "</td></tr></table>"
            lStrText &= vbCrLf & "<ul>"
            For Each lObjArticle In LinkedArticles
                lStrText &= vbCrLf & "<li><A HREF=""" & lObjArticle.Article.ItemName & ".html"">" & lObjArticle.Article.Nazwa & "</A><br>"
            Next
            lStrText &= vbCrLf & "</ul>"
        End If
        lStrText &= vbCrLf & GetFooterAsHtml()

        lStrText &= vbCrLf & "</body>"
        lStrText &= vbCrLf & "</html>"

        GetAsHtml = lStrText
    End Function

    ''' <summary>
    ''' Title banner: the article name between two 10px spacer rows, in the TABLETOP style.
    ''' </summary>
    Private Function GetHeaderAsHtml() As String
        Dim lStrText As String

        lStrText = ""

        lStrText &= "<table class=""TABLETOP"">"
        lStrText &= vbCrLf & "<tr height=""10px""><td></td></tr>"
        lStrText &= vbCrLf & "<tr>"
        lStrText &= vbCrLf & "<td><span class=""ARTTITLE"">" & Nazwa & "</span></td>"
        lStrText &= vbCrLf & "</tr>"
        lStrText &= vbCrLf & "<tr height=""10px""><td></td></tr>"
        lStrText &= vbCrLf & "</table>"

        GetHeaderAsHtml = lStrText
    End Function

    Private Function GetFooterAsHtml() As String
        Dim lStrText As String

        lStrText = ""

        lStrText &= vbCrLf & "<table class=""TABLETEKST"">"
        lStrText &= vbCrLf & "<tr><td><hr></td></tr>"
        lStrText &= vbCrLf & "<tr><td><p class=TEKST><a href=""mailto:info@alretra.example?subject=" & Application.ProductName & ": " & Nazwa & """>Prześlij komentarz do tego tematu.</a></p></td></tr>"
        lStrText &= vbCrLf & "<tr><td><p class=TEKST>&copy; " & Year(Now) & "<a href=""http://www.alretra.example""> AlreTra</a>.</p></td></tr>"
        lStrText &= vbCrLf & "</table>"

        GetFooterAsHtml = lStrText
    End Function

    Friend Property ItemName() As String
        Get
            ItemName = mvarItemName
        End Get
        Set(ByVal lStrItemName As String)
            mvarItemName = lStrItemName
        End Set
    End Property

    Friend Property Image() As CHelpImage
        Get
            Image = mvarImage
        End Get
        Set(ByVal lObjImage As CHelpImage)
            mvarImage = lObjImage
        End Set
    End Property

    ''' <summary>
    ''' The first read loads the parts from the database. Later reads reuse the loaded collection
    ''' until FillObjectFromDb replaces it.
    ''' </summary>
    Friend ReadOnly Property ArticleItems() As CHelpArticleItems
        Get
            If Not mvarArticleItems.Filled Then
                mvarArticleItems.FillCollection()
            End If
            ArticleItems = mvarArticleItems
        End Get

    End Property

    ''' <summary>
    ''' Loaded on first read, like ArticleItems.
    ''' </summary>
    Friend ReadOnly Property LinkedArticles() As CHelpLinkedArticles
        Get
            If Not mvarLinkedArticles.Filled Then
                mvarLinkedArticles.FillCollection()
            End If
            LinkedArticles = mvarLinkedArticles
        End Get

    End Property


End Class
