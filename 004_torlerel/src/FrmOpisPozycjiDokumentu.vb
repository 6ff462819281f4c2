''' <summary>
''' After the base fill, it disables the description box and limits the name to 100 characters.
''' </summary>
Public NotInheritable Class frmOpisPozycjiDokumentu

    Protected Overrides Sub PVFillForm()
        MyBase.PVFillForm()
        TxtOpis.Enabled = False
        TxtNazwa.MaxLength = 100

    End Sub

End Class
