''' <summary>
''' Generates a compiled-help project from the help database. CreateHelp writes the project file
''' with its options and file list, then the table of contents, then the index, then one HTML page
''' per linked article, in that order. Each of the three project files is built as one string,
''' encoded in the Windows-1250 code page and written with FileMode.Create; CHelpArticle writes the
''' pages themselves as UTF-8. TocHtml walks tbHelpItems and their linked articles, IndexHtml walks
''' tbHelpArticles and their parts, and FileNames lists every article page, all reading
''' ObjApp.HelpDb in Sort order. ToHelpString rewrites Polish letters in displayed names, and
''' GetStylesAsHtml supplies the shared style block that every article page embeds.
''' </summary>
Public Class CHelp

    Private mvarDb As CDb
    ''' <summary>
    ''' CSS rule strings, one per entry. CreateStyles rebuilds them and GetStylesAsHtml emits them
    ''' in the order they were added.
    ''' </summary>
    Private mvarStyles As Collection

    ''' <summary>
    ''' Keeps a reference to the help database and prepares the style rules once, at construction.
    ''' </summary>
    Friend Sub New()
        mvarDb = ObjApp.HelpDb
        CreateStyles()
    End Sub

    ''' <summary>
    ''' Assigns a new Collection before adding, so calling this again replaces the rules instead of
    ''' appending a second copy of each one.
    ''' </summary>
    Private Sub CreateStyles()
        mvarStyles = New Collection
        mvarStyles.Add("BODY {font: 10pt Arial;line-height: normal;font-style: normal; font-size: 10pt;line-height: normal; }")
        mvarStyles.Add("TABLE {border: 0; width: 100%;}")
        mvarStyles.Add("A {text-decoration:none}")
        mvarStyles.Add("LI {line-height: 1.4;}")
        mvarStyles.Add(".TABLETOP {background-color:#99ccff;border-bottom: black 1px solid;}")
        mvarStyles.Add(".PRODUCTNAME {font-style: italic; font-size: 10pt;margin-left: 10px;}")
        mvarStyles.Add(".ARTTITLE {font-style: normal; font-weight:bold; font-size: 12pt;margin-left: 10px;}")
        mvarStyles.Add(".SUBTITLE {font-style: normal; font-weight:bold;margin-top: 15px; margin-bottom: 0px;}")
        mvarStyles.Add(".TEKST {font-style: normal; font-size: 10pt;line-height: 1.4;margin-top: 5px;margin-bottom: 0px;margin-right: 10px;}")
        mvarStyles.Add(".TABLESUBTITLE {font-style: normal; font-size: 10pt;line-height: normal;MARGIN-LEFT: 1.5%; WIDTH: 98%;margin-top: 5px;margin-bottom: 0px;}")
        mvarStyles.Add(".TABLETEKST {font-style: normal; font-size: 10pt;line-height: normal;MARGIN-LEFT: 4%; WIDTH: 96%;margin-top: 5px;margin-bottom: 0px;}")
        mvarStyles.Add(".TBSIMPLE {border: 1px solid black;border-collapse: collapse;font-style: normal; font-size: 10pt;line-height: normal;margin-top: 5px;margin-bottom: 0px;}")
        mvarStyles.Add(".TDNORMAL {border: 1px solid black;border-collapse: collapse;font-style: normal; font-size: 10pt;")
        mvarStyles.Add("")
    End Sub

    ''' <summary>
    ''' Returns a style element with each rule on its own CRLF-separated line.
    ''' CHelpArticle.GetAsHtml calls this once for every generated page.
    ''' </summary>
    Friend Function GetStylesAsHtml() As String
        Dim lStrStyles As String

        lStrStyles = ""
        lStrStyles = "<style type=""text/css"">"


        ' Rebuilds the rules before reading them, so the output does not depend on anything done
        ' to mvarStyles since construction.
        CreateStyles()

        Dim lStrStyle As String
        For Each lStrStyle In mvarStyles
            lStrStyles &= vbCrLf & lStrStyle
        Next

        lStrStyles &= vbCrLf & "</style>"

        GetStylesAsHtml = lStrStyles

    End Function

    ''' <summary>
    ''' Runs the whole export: project file, contents, index, then pages. The returned CRet is
    ''' always a success. Page failures are only shown to the user, while IO exceptions from the
    ''' project, contents or index files propagate out of here.
    ''' </summary>
    Friend Function CreateHelp() As CRet

        Dim lBytHelpString() As Byte
        Dim lObjFile As IO.FileStream
        Dim lStrHelp As String = ""
        Dim lObjEncoder As System.Text.Encoding

        ' Windows-1250 code page. The project, contents and index files are written in it, while
        ' the article pages are written as UTF-8.
        lObjEncoder = System.Text.Encoding.GetEncoding(1250)

        ' FileMode.Create overwrites an existing file. Nothing here catches an error, so a path or
        ' IO error propagates to the caller.
        lObjFile = New System.IO.FileStream("\\203.0.113.10\Users\user01\ProjektyVS2022\TorleRel18\Ksiegowosc SMWM .NET Help\torlerel.hhp", IO.FileMode.Create)
        Try

        ' The contents and index file names given here match the files that CreateTocFile and
        ' CreateIndexFile write, so they must change together.
        lStrHelp &= "[OPTIONS]" & vbCrLf
        lStrHelp &= "Compatibility=1.1 or later" & vbCrLf
        lStrHelp &= "Compiled file=torlerel.chm" & vbCrLf
        lStrHelp &= "Contents file=TOC.hhc" & vbCrLf
        lStrHelp &= "Default topic=frmMain.html" & vbCrLf
        lStrHelp &= "Display compile progress=No" & vbCrLf
        lStrHelp &= "Index file=Index.hhk" & vbCrLf
        lStrHelp &= "Language=0x415 Polski" & vbCrLf
        lStrHelp &= "Title=AlreTra Księgowość SM/WM SQL NET" & vbCrLf
        lStrHelp &= "" & vbCrLf
        lStrHelp &= "[FILES]" & vbCrLf
        ' FileNames ends every line with CRLF, so [INFOTYPES] always starts on its own line. With
        ' no articles, the [FILES] section is left empty.
        lStrHelp &= FileNames()
        lStrHelp &= "[INFOTYPES]" & vbCrLf
        lStrHelp &= "" & vbCrLf

        ' Characters outside the code page are replaced by the encoding's default fallback instead
        ' of raising an error.
        lBytHelpString = lObjEncoder.GetBytes(lStrHelp.ToCharArray)

        lObjFile.Write(lBytHelpString, 0, lBytHelpString.GetLength(0))

        Finally
            ' Closing in Finally releases the file handle even when building the text, querying
            ' the database or writing throws.
            lObjFile.Close()
        End Try

        ' The CRet results of these two calls are not inspected; only an exception stops the
        ' export.
        CreateTocFile()
        CreateIndexFile()

        ' Pages come last, after all three project files are on disk.
        CreateHelpHtmlPages()

        CreateHelp = New CRet

    End Function
    
    ''' <summary>
    ''' Writes the contents sitemap: a fixed header and properties object, then TocHtml's entries
    ''' wrapped in an outer list. Returns a success CRet, and errors surface as exceptions.
    ''' </summary>
    Friend Function CreateTocFile() As CRet
        Dim lBytHelpString() As Byte
        Dim lObjFile As IO.FileStream
        Dim lStrHelp As String = ""
        Dim lObjEncoder As System.Text.Encoding

        lObjEncoder = System.Text.Encoding.GetEncoding(1250)

        lObjFile = New System.IO.FileStream("\\203.0.113.10\Users\user01\ProjektyVS2022\TorleRel18\Ksiegowosc SMWM .NET Help\TOC.hhc", IO.FileMode.Create)
        Try

        lStrHelp &= "<!DOCTYPE HTML PUBLIC ""-//IETF//DTD HTML//EN"">" & vbCrLf
        lStrHelp &= "<HTML>" & vbCrLf
        lStrHelp &= "<HEAD>" & vbCrLf
        lStrHelp &= "<meta name=""GENERATOR"" content=""Microsoft&reg; HTML Help Workshop 4.1"">" & vbCrLf
        lStrHelp &= "<!-- Sitemap 1.0 -->" & vbCrLf
        lStrHelp &= "</HEAD><BODY>" & vbCrLf
        lStrHelp &= "<OBJECT type=""text/site properties"">" & vbCrLf
        lStrHelp &= vbTab & "<param name=""Window Styles"" value=""0x800025"">" & vbCrLf
        lStrHelp &= "</OBJECT>" & vbCrLf
        lStrHelp &= "<UL>" & vbCrLf
        lStrHelp &= TocHtml() & vbCrLf
        lStrHelp &= "</UL>" & vbCrLf
        lStrHelp &= "</BODY></HTML>" & vbCrLf

        lBytHelpString = lObjEncoder.GetBytes(lStrHelp.ToCharArray)

        lObjFile.Write(lBytHelpString, 0, lBytHelpString.GetLength(0))

        Finally
            lObjFile.Close()
        End Try

        CreateTocFile = New CRet
    End Function

    ''' <summary>
    ''' Builds the contents entries. Every tbHelpItems row, in Sort order, becomes a heading with
    ''' only a Name, followed by a nested list of its linked articles, each with a Name and a Local
    ''' page ItemName.html. For example, an item with two articles yields one heading object and a
    ''' nested list of two page objects, while an item with no articles yields nothing.
    ''' </summary>
    Friend Function TocHtml() As String

        Dim lDtArticles As DataTable
        Dim lDrArticle As DataRow

        Dim lObjArticle As CHelpItem
        Dim lObjItem As CHelpItemArticle

        Dim lStrToc As String

        lStrToc = ""

        ' Reads only the ids here; each CHelpItem constructor then loads its own row. The cost is
        ' one query per item plus whatever loading its articles needs.
        lDtArticles = ObjApp.HelpDb.GetDataTableBySql("SELECT * FROM tbHelpItems ORDER BY Sort")
        For Each lDrArticle In lDtArticles.Rows
            lObjArticle = New CHelpItem(CInt(lDrArticle("Id")))
            ' Skipping empty items keeps headings with no pages out of the contents.
            If lObjArticle.Articles.Count > 0 Then
                lStrToc &= vbTab & "<LI> <OBJECT type=""text/sitemap"">" & vbCrLf
                ' Display names go through ToHelpString, while the Local file name is used as
                ' stored.
                lStrToc &= vbTab & vbTab & "<param name=""Name"" value=""" & ToHelpString(lObjArticle.Nazwa) & """>" & vbCrLf
                lStrToc &= vbTab & vbTab & "</OBJECT>" & vbCrLf
                lStrToc &= vbTab & "<UL>" & vbCrLf
                For Each lObjItem In lObjArticle.Articles
                    lStrToc &= vbTab & vbTab & "<LI> <OBJECT type=""text/sitemap"">" & vbCrLf
                    lStrToc &= vbTab & vbTab & vbTab & "<param name=""Name"" value=""" & ToHelpString(lObjItem.Article.Nazwa) & """>" & vbCrLf
                    lStrToc &= vbTab & vbTab & vbTab & "<param name=""Local"" value=""" & lObjItem.Article.ItemName & ".html""" & ">" & vbCrLf
                    lStrToc &= vbTab & vbTab & vbTab & "</OBJECT>" & vbCrLf
                Next
                lStrToc &= "       </UL>" & vbCrLf
            End If
        Next

        TocHtml = lStrToc

    End Function

    ''' <summary>
    ''' Builds the index keywords. Each article, in Sort order, gets one entry under its own name,
    ''' followed by one entry per named part, and every entry of an article points at that article's
    ''' page. Part entries sit at the same list level as article entries. An article with parts
    ''' named "-" and "Opcje" gives two entries: the article name and "Opcje".
    ''' </summary>
    Friend Function IndexHtml() As String

        Dim lStrIndex As String

        Dim lDtArticles As DataTable
        Dim lDrArticle As DataRow

        Dim lObjArticle As CHelpArticle
        Dim lObjItem As CHelpArticleItem

        lStrIndex = ""

        lDtArticles = ObjApp.HelpDb.GetDataTableBySql("SELECT * FROM tbHelpArticles ORDER BY Sort")

        lStrIndex &= vbTab & "<UL>" & vbCrLf

        For Each lDrArticle In lDtArticles.Rows
            lObjArticle = New CHelpArticle(CInt(lDrArticle("Id")))
            lStrIndex &= vbTab & "<LI> <OBJECT type=""text/sitemap"">" & vbCrLf
            lStrIndex &= vbTab & vbTab & "<param name=""Name"" value=""" & ToHelpString(lObjArticle.Nazwa) & """>" & vbCrLf
            lStrIndex &= vbTab & vbTab & "<param name=""Local"" value=""" & lObjArticle.ItemName & ".html""" & ">" & vbCrLf
            lStrIndex &= vbTab & vbTab & "</OBJECT>" & vbCrLf
            For Each lObjItem In lObjArticle.ArticleItems
                ' Parts named "-" have no heading on the page, so they get no keyword. Trim also
                ' drops names such as " - ".
                If Trim(lObjItem.Nazwa) <> "-" Then
                    lStrIndex &= "   <LI>" & "<OBJECT type=""text/sitemap"">" & vbCrLf
                    lStrIndex &= vbTab & vbTab & vbTab & "<param name=""Name"" value=""" & ToHelpString(lObjItem.Nazwa) & """>" & vbCrLf
                    lStrIndex &= vbTab & vbTab & vbTab & "<param name=""Local"" value=""" & lObjArticle.ItemName & ".html""" & ">" & vbCrLf
                    lStrIndex &= vbTab & vbTab & "</OBJECT>" & vbCrLf
                End If
            Next
        Next

        ' Closes the list opened before the loop; CreateIndexFile adds its own outer list around
        ' this one.
        lStrIndex &= "       </UL>" & vbCrLf

        IndexHtml = lStrIndex

    End Function

    ''' <summary>
    ''' Writes the index sitemap in the same code page and layout as the contents file, with
    ''' IndexHtml's entries in place of TocHtml's. Returns a success CRet, and errors surface as
    ''' exceptions.
    ''' </summary>
    Friend Function CreateIndexFile() As CRet
        Dim lBytHelpString() As Byte
        Dim lObjFile As IO.FileStream
        Dim lStrHelp As String = ""
        Dim lObjEncoder As System.Text.Encoding

        lObjEncoder = System.Text.Encoding.GetEncoding(1250)

        lObjFile = New System.IO.FileStream("\\203.0.113.10\Users\user01\ProjektyVS2022\TorleRel18\Ksiegowosc SMWM .NET Help\Index.hhk", IO.FileMode.Create)
        Try

        lStrHelp &= "<!DOCTYPE HTML PUBLIC ""-//IETF//DTD HTML//EN"">" & vbCrLf
        lStrHelp &= "<HTML>" & vbCrLf
        lStrHelp &= "<HEAD>" & vbCrLf
        lStrHelp &= "<meta name=""GENERATOR"" content=""Microsoft&reg; HTML Help Workshop 4.1"">" & vbCrLf
        lStrHelp &= "<!-- Sitemap 1.0 -->" & vbCrLf
        lStrHelp &= "</HEAD><BODY>" & vbCrLf
        lStrHelp &= "<UL>" & vbCrLf
        lStrHelp &= IndexHtml() & vbCrLf
        lStrHelp &= "</UL>" & vbCrLf
        lStrHelp &= "</BODY></HTML>" & vbCrLf

        lBytHelpString = lObjEncoder.GetBytes(lStrHelp.ToCharArray)

        lObjFile.Write(lBytHelpString, 0, lBytHelpString.GetLength(0))

        Finally
            lObjFile.Close()
        End Try

        CreateIndexFile = New CRet
    End Function

    ''' <summary>
    ''' Lists one page file per tbHelpArticles row in Sort order, each line ending with CRLF,
    ''' whether or not the article is linked to a help item.
    ''' </summary>
    Friend Function FileNames() As String

        Dim lStrFiles As String
        Dim lDtArticles As DataTable
        Dim lDrArticle As DataRow

        lStrFiles = ""

        lDtArticles = ObjApp.HelpDb.GetDataTableBySql("SELECT * FROM tbHelpArticles ORDER BY Sort")
        For Each lDrArticle In lDtArticles.Rows
            lStrFiles &= lDrArticle("ItemName") & ".html" & vbCrLf
        Next

        FileNames = lStrFiles

    End Function

    ''' <summary>
    ''' Writes pages by walking help items and their linked articles. Only articles reached through
    ''' an item get a page, and an article linked to several items is written once per link, each
    ''' time overwriting its file. A failed page is reported in a message box and the loop
    ''' continues; the method itself always returns success.
    ''' </summary>
    Friend Function CreateHelpHtmlPages() As CRet

        Dim lDtArticles As DataTable
        Dim lDrArticles As DataRow

        Dim lObjArticle As CHelpItem
        Dim lObjItem As CHelpItemArticle

        Dim lRet As CRet

        lDtArticles = ObjApp.HelpDb.GetDataTableBySql("SELECT * FROM tbHelpItems ORDER BY Sort")
        For Each lDrArticles In lDtArticles.Rows
            lObjArticle = New CHelpItem(CInt(lDrArticles("Id")))
            ' Skips rows whose CHelpItem ends up with an Id that is not positive.
            If lObjArticle.Id > 0 Then
                For Each lObjItem In lObjArticle.Articles
                    lRet = lObjItem.Article.SaveAsHtmlPage()
                    If Not lRet.BResult Then
                        Call lRet.MessageBox("", MsgBoxStyle.Information)
                    End If
                Next
            End If
        Next

        CreateHelpHtmlPages = New CRet

    End Function

    ''' <summary>
    ''' Replaces each of the fourteen listed upper- and lower-case Polish letters with the fixed
    ''' entity given beside it, using one Replace pass per letter. All other characters pass through
    ''' unchanged. Used only for display names in the contents and index, never for file names.
    ''' </summary>
    Private Function ToHelpString(ByVal lStr As String) As String

        ToHelpString = ""

        ToHelpString = lStr
        ToHelpString = Replace(ToHelpString, "Ą", "&yen;")
        ToHelpString = Replace(ToHelpString, "ą", "&sup1;")
        ToHelpString = Replace(ToHelpString, "Ę", "&Ecirc;")
        ToHelpString = Replace(ToHelpString, "ę", "&ecirc;")
        ToHelpString = Replace(ToHelpString, "Ó", "&Oacute;")
        ToHelpString = Replace(ToHelpString, "ó", "&oacute;")
        ToHelpString = Replace(ToHelpString, "Ł", "&pound;")
        ToHelpString = Replace(ToHelpString, "ł", "&sup3;")
        ToHelpString = Replace(ToHelpString, "Ż", "&hibar;")
        ToHelpString = Replace(ToHelpString, "ż", "&iquest;")
        ToHelpString = Replace(ToHelpString, "Ć", "&AElig;")
        ToHelpString = Replace(ToHelpString, "ć", "&aelig;")
        ToHelpString = Replace(ToHelpString, "Ń", "&Ntilde;")
        ToHelpString = Replace(ToHelpString, "ń", "&ntilde;")

    End Function


End Class
