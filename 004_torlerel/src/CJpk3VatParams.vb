''' <summary>
''' Holds the chosen JPK_V7 submission purpose, an original filing or corrections 1 to 10, and fills
''' a combo box with those choices.
''' </summary>
Public Class CJpk3VatParams
	Public CelZlozenia As eCelZlozenia = eCelZlozenia.Zlozenie

	Public Enum eCelZlozenia
		Zlozenie = 0
		Korekta01 = 1
		Korekta02 = 2
		Korekta03 = 3
		Korekta04 = 4
		Korekta05 = 5
		Korekta06 = 6
		Korekta07 = 7
		Korekta08 = 8
		Korekta09 = 9
		Korekta10 = 10
	End Enum

	Friend Sub FillCboCelZlozenia(lObjCbo As ComboBox, lSelected As eCelZlozenia)
		lObjCbo.Items.Clear()
		lObjCbo.Items.Add(New CListItem(0, "Złożenie"))
		lObjCbo.Items.Add(New CListItem(1, "Korekta nr 1"))
		lObjCbo.Items.Add(New CListItem(2, "Korekta nr 2"))
		lObjCbo.Items.Add(New CListItem(3, "Korekta nr 3"))
		lObjCbo.Items.Add(New CListItem(4, "Korekta nr 4"))
		lObjCbo.Items.Add(New CListItem(5, "Korekta nr 5"))
		lObjCbo.Items.Add(New CListItem(6, "Korekta nr 6"))
		lObjCbo.Items.Add(New CListItem(7, "Korekta nr 7"))
		lObjCbo.Items.Add(New CListItem(8, "Korekta nr 8"))
		lObjCbo.Items.Add(New CListItem(9, "Korekta nr 9"))
		lObjCbo.Items.Add(New CListItem(10, "Korekta nr 10"))
		' Works because items are added in enum order, so index equals value; Korekta03 (3)
		' selects "Korekta nr 3".
		lObjCbo.SelectedIndex = lSelected
	End Sub

End Class
