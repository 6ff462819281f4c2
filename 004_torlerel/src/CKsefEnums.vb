''' <summary>
''' Defines the identifier kinds and roles for a third party on a KSeF invoice, and fills combo
''' boxes with matching CListItem entries. Each fill method clears the box and adds items whose Id
''' equals the enum's numeric value. It then calls SelectCboItem, which selects the first item with
''' the requested Id and stops there. If no item matches, SelectCboItem selects nothing. Every entry
''' must be a CListItem, because the loop treats each item as one. In the role list, each label
''' starts with its number, except Brak (0).
''' </summary>
Public Class CKsefEnums
    Public Enum EPodmiot3RodzajIden
        Nip = 1
        IDWew = 2
    End Enum
    Public Enum EPodmiot3Rola
        Brak = 0
        Faktor = 1
        Odbiorca = 2
        Podmiot_pierwotny = 3
        Dodatkowy_nabywca = 4
        Wystawca_faktury = 5
        Dokonujący_platnosci = 6
        JST_wystawca = 7
        JST_odbiorca = 8
        Czlonek_grupy_VAT_wystawca = 9
        Czlonek_grupy_VAT_odbiorca = 10
        Pracownik = 11
    End Enum

    Public Shared Sub FillCboPodmiot3Rola(lCbo As ComboBox, lSelected As EPodmiot3Rola)
        lCbo.Items.Clear
        lCbo.Items.Add(New CListItem(0, "Brak"))
        lCbo.Items.Add(New CListItem(1, "1 - Faktor"))
        lCbo.Items.Add(New CListItem(2, "2 - Odbiorca"))
        lCbo.Items.Add(New CListItem(3, "3 - Podmiot pierwotny"))
        lCbo.Items.Add(New CListItem(4, "4 - Dodatkowy nabywca"))
        lCbo.Items.Add(New CListItem(5, "5 - Wystawca faktury"))
        lCbo.Items.Add(New CListItem(6, "6 - Dokonujący płatnosci"))
        lCbo.Items.Add(New CListItem(7, "7 - JST wystawca"))
        lCbo.Items.Add(New CListItem(8, "8 - JST odbiorca"))
        lCbo.Items.Add(New CListItem(9, "9 - Czlonek grupy VAT wystawca"))
        lCbo.Items.Add(New CListItem(10, "10 - Czlonek grupy VAT odbiorca"))
        lCbo.Items.Add(New CListItem(11, "11 - Pracownik"))
        SelectCboItem(lCbo, lSelected)
    End Sub
    Public Shared Sub FillCboPodmiot3RodzajIden(lCbo As ComboBox, lSelected As EPodmiot3RodzajIden)
        lCbo.Items.Clear
        lCbo.Items.Add(New CListItem(1, "Nip"))
        lCbo.Items.Add(New CListItem(2, "IDWew"))
        SelectCboItem(lCbo, lSelected)
    End Sub    
    Private Shared Sub SelectCboItem(lCbo As ComboBox, lId As integer) 
        For each lItem as CListItem in lCbo.Items 
            if lItem.Id  = lId Then 
                lCbo.SelectedItem = lItem
                Return
            End If
        Next
    End Sub
End Class
