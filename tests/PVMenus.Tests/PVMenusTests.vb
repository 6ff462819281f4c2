Imports System.Reflection
Imports PVMenus
Imports PVMenus.PVContextMenu
Imports Xunit

Public Class PVMenusTests
    ' A menu whose ImageList holds a red icon (0) and a blue one (1).
    Private Shared Function NewMenu() As PVContextMenu
        Dim menu As New PVContextMenu()
        ' Icons are added in order, so red is index 0 and blue index 1; the tests use index 1 and
        ' look for blue pixels.
        For Each c In {Color.Red, Color.Blue}
            Dim icon As New Bitmap(16, 16)
            Using g = Graphics.FromImage(icon) : g.Clear(c) : End Using
            menu.ImageList.Images.Add(icon)
        Next
        Return menu
    End Function

    Private Shared Sub Raise(item As MenuItem, method As String, e As EventArgs)
        ' Raise calls a protected MenuItem method by name through reflection, so measuring,
        ' drawing and handlers run without the menu being shown.
        GetType(MenuItem).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(item, {e})
    End Sub

    <Fact>
    Public Sub AddedItemsReachTheMenuOwnerDrawnWithImageAndTag()
        Dim menu = NewMenu()
        Dim plain As New CMenuItem("Usuń"), separator As New CMenuItem("-")
        ' Items are added through PVMenuItems, yet the count is read from MenuItems, so adding
        ' must reach the underlying menu; ordinary items become owner drawn, while the "-"
        ' separator does not.
        menu.PVMenuItems.AddRange({New CMenuItem("Dodaj") With {.Tag = "ADD", .ImageIndex = 1}, plain, separator})

        Assert.Equal(3, menu.MenuItems.Count)
        Dim item = menu.PVMenuItems(0)
        Assert.Equal("ADD", item.Tag)
        Assert.True(plain.OwnerDraw)
        Assert.False(separator.OwnerDraw)
        ' Image resolves ImageIndex 1 against the menu's ImageList, so the centre pixel (8, 8) is
        ' blue.
        Assert.Equal(Color.Blue.ToArgb(), DirectCast(item.Image, Bitmap).GetPixel(8, 8).ToArgb())
    End Sub

    <Fact>
    Public Sub ItemIsMeasuredAndDrawnWithIconAndText()
        Dim menu = NewMenu()
        Dim item As New CMenuItem("Dodaj") With {.ImageIndex = 1}
        menu.PVMenuItems.AddRange({item})
        Using bmp As New Bitmap(120, 30), g = Graphics.FromImage(bmp)
            Dim m As New MeasureItemEventArgs(g, 0)
            Raise(item, "OnMeasureItem", m)
            ' The width is 18 pixels for the icon column plus the text width in the menu font,
            ' compared with zero decimal places.
            Assert.Equal(18 + g.MeasureString("Dodaj", SystemInformation.MenuFont).Width, m.ItemWidth, 0)

            Dim bounds As New Rectangle(0, 0, m.ItemWidth, m.ItemHeight)
            Raise(item, "OnDrawItem", New DrawItemEventArgs(g, SystemInformation.MenuFont, bounds, 0, DrawItemState.None, Color.Black, Color.White))
            ' Pixel (9, 9) lies inside the icon area and must carry the blue icon's colour.
            Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(9, 9).ToArgb())
            ' Any pixel from x 18 onward darker than brightness 0.3 counts as drawn text.
            Dim textPixels = From x In Enumerable.Range(18, m.ItemWidth - 18), y In Enumerable.Range(0, m.ItemHeight)
                             Where bmp.GetPixel(x, y).GetBrightness() < 0.3
            Assert.NotEmpty(textPixels)

            item.Enabled = False
            Raise(item, "OnDrawItem", New DrawItemEventArgs(g, SystemInformation.MenuFont, bounds, 0, DrawItemState.Disabled))
            ' Drawn over the same bitmap, a disabled item must no longer show the plain blue icon
            ' pixel.
            Assert.NotEqual(Color.Blue.ToArgb(), bmp.GetPixel(9, 9).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub ClickReachesTheHandlerWithTheItem()
        Dim menu = NewMenu()
        Dim items = {New CMenuItem("A") With {.Tag = "A"}, New CMenuItem("B") With {.Tag = "B"}}
        Dim clicked As String = Nothing
        For Each mi In items
            ' The handler casts its sender to CMenuItem, so it would throw unless the clicked item
            ' itself is passed.
            AddHandler mi.Click, Sub(s, e) clicked = DirectCast(s, CMenuItem).Tag
        Next
        menu.PVMenuItems.AddRange(items)

        ' Clicking the second entry of MenuItems must reach the handler of the second CMenuItem
        ' added, "B".
        menu.MenuItems(1).PerformClick()
        Assert.Equal("B", clicked)
    End Sub

    <Fact>
    Public Sub CheckedItemIsDrawnWithItsTextOnly()
        Dim item As New CMenuItem("Dodaj")
        NewMenu().PVMenuItems.AddRange({item})
        ' draw renders the item into a new 150x20 bitmap in the given state, with black fore
        ' colour and white back colour.
        Dim draw = Function(state As DrawItemState)
                       Dim bmp As New Bitmap(150, 20)
                       Using g = Graphics.FromImage(bmp)
                           Raise(item, "OnDrawItem", New DrawItemEventArgs(g, SystemInformation.MenuFont, New Rectangle(0, 0, 150, 20), 0, state, Color.Black, Color.White))
                       End Using
                       Return bmp
                   End Function
        ' Checked falls to Case Else, Selected has its own case; both fill and write the text alike.
        Using checkedBmp = draw(DrawItemState.Checked), selectedBmp = draw(DrawItemState.Selected)
            Dim differing = From x In Enumerable.Range(0, 150), y In Enumerable.Range(0, 20)
                            Where checkedBmp.GetPixel(x, y) <> selectedBmp.GetPixel(x, y)
            ' Every pixel must match, so the checked state draws exactly as the selected state
            ' does.
            Assert.Empty(differing)
        End Using
    End Sub
End Class
