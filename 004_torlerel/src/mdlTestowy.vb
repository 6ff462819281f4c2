''' <summary>
''' Friend module whose only member is a private Sub test1 with an empty body.
''' </summary>
Friend Module MdlTestowy

    Private Sub test1()

    End Sub

End Module
