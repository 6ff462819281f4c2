' Shows a PVContextMenu with drawn icons; right-click the form (or it opens by itself) and the
' clicked item's Tag goes to the label and the console.
Imports PVMenus

Module Program
    Sub Main()
        Dim menu As New PVContextMenu()
        ' Each colour becomes a 16x16 icon holding a filled circle inset by one pixel; its place
        ' in the ImageList (green 0, red 1, blue 2) is the index that Item later passes as
        ' ImageIndex.
        For Each c In {Color.Green, Color.Red, Color.Blue}
            Dim icon As New Bitmap(16, 16)
            Using g = Graphics.FromImage(icon)
                g.FillEllipse(New SolidBrush(c), 1, 1, 14, 14)
            End Using
            menu.ImageList.Images.Add(icon)
        Next
        Dim form As New Form With {.Text = "PVMenus", .Width = 300, .Height = 200, .ContextMenu = menu}
        Dim label As New Label With {.Text = "Right-click here", .Dock = DockStyle.Fill}
        form.Controls.Add(label)
        ' The label fills the form (DockStyle.Fill), so right-clicks land on the label, not the
        ' form; the menu is therefore set on both.
        label.ContextMenu = menu
        Dim report As EventHandler = Sub(sender, e)
                                         label.Text = "Tag: " & DirectCast(sender, PVContextMenu.CMenuItem).Tag
                                         Console.WriteLine(label.Text)
                                     End Sub
        ' The "-" item is built without Item, so it gets no tag, no image and no click handler.
        menu.PVMenuItems.AddRange({Item("Dodaj", "ADD", 0, report), Item("Usuń", "DEL", 1, report),
                                   New PVContextMenu.CMenuItem("-"), Item("Drukuj", "PRINT", 2, report)})
        ' Shown is raised after the form is first displayed, so the menu opens once by itself at
        ' (20, 20) relative to the label.
        AddHandler form.Shown, Sub() menu.Show(label, New Point(20, 20))
        Application.Run(form)
    End Sub

    Function Item(text As String, tag As String, image As Integer, click As EventHandler) As PVContextMenu.CMenuItem
        Dim mi As New PVContextMenu.CMenuItem(text) With {.Tag = tag, .ImageIndex = image}
        AddHandler mi.Click, click
        Return mi
    End Function
End Module
