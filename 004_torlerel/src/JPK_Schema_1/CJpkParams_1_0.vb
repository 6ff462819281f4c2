' Holds the settings for producing one file and fills combo boxes for choosing its type and
' purpose. Field defaults are evaluated at construction, so the date range comes from the current
' user's configured system date at that moment. Each combo item pairs an enum value with a
' caption, and the preselected item is found by its position.
Namespace JPK_Schema_1
Public Class CJpkParams_1_0

    Public Enum eTypJpk
        JPK_FA = 0
        JPK_KR = 1
        JPK_MAG = 2
        JPK_WB = 3
        JPK_VAT = 4
    End Enum

    ''' <summary>
    ''' Values start at 1, so unlike eTypJpk they do not equal combo indices.
    ''' </summary>
    Public Enum eCelZlozenia
        Zlozenie = 1
        Korekta = 2
    End Enum

    Public TypJpk As eTypJpk = eTypJpk.JPK_FA
    Public CelZlozenia As eCelZlozenia = eCelZlozenia.Zlozenie
    Public DataOd As Date = CApp.MinDateOfMonth(ObjApp.CurrentUser.Config.DataSystemowa)
    Public DataDo As Date = CApp.MaxDateOfMonth(ObjApp.CurrentUser.Config.DataSystemowa)
    Public Waluta As String = "PLN"
    Public RachunekBankowy As CRachunekBankowy = Nothing
    Public Magazyn As CMagazyn = Nothing

    Friend Sub FillCboTypJpk(ByVal lObjCbo As ComboBox, Optional ByVal lSelected As eTypJpk = eTypJpk.JPK_FA)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(eTypJpk.JPK_FA, "JPK FA - jednolity plik kontrolny, faktury"))
        lObjCbo.Items.Add(New CListItem(eTypJpk.JPK_KR, "JPK KR - jednolity plik kontrolny, księgi rachunkowe"))
        lObjCbo.Items.Add(New CListItem(eTypJpk.JPK_MAG, "JPK MAG - jednolity plik kontrolny, magazyn"))
        lObjCbo.Items.Add(New CListItem(eTypJpk.JPK_WB, "JPK WB - jednolity plik kontrolny, wyciąg bankowy"))
        lObjCbo.Items.Add(New CListItem(eTypJpk.JPK_VAT, "JPK VAT - jednolity plik kontrolny VAT"))
        ' Indices follow the Add order above, so reordering the items must change these cases. A
        ' value not listed here leaves no selection after Clear.
        Select Case lSelected
            Case eTypJpk.JPK_FA : lObjCbo.SelectedIndex = 0
            Case eTypJpk.JPK_KR : lObjCbo.SelectedIndex = 1
            Case eTypJpk.JPK_MAG : lObjCbo.SelectedIndex = 2
            Case eTypJpk.JPK_WB : lObjCbo.SelectedIndex = 3
            Case eTypJpk.JPK_VAT : lObjCbo.SelectedIndex = 4
        End Select
    End Sub

    Friend Sub FillCboCelZlozenia(ByVal lObjCbo As ComboBox, Optional ByVal lSelected As eCelZlozenia = eCelZlozenia.Zlozenie)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(eCelZlozenia.Zlozenie, "Złożenie"))
        lObjCbo.Items.Add(New CListItem(eCelZlozenia.Korekta, "Korekta"))
        ' Korekta maps to index 1 because its value 2 is one above its position.
        Select Case lSelected
            Case eCelZlozenia.Zlozenie : lObjCbo.SelectedIndex = 0
            Case eCelZlozenia.Korekta : lObjCbo.SelectedIndex = 1
        End Select
    End Sub

End Class
End Namespace
