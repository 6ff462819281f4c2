' Provides a context menu whose items draw themselves. Each item can show an icon from the menu's
' ImageList, with its text shifted right into a fixed left gutter. Items are added through
' PVMenuItems, whose AddRange switches each non-separator item to owner drawing and places it in
' the owning menu's own item list. Windows Forms then raises MeasureItem for each owner-drawn item
' to fix its size and text offset. It then raises DrawItem to paint the item, which reads that
' offset and fetches the icon back through the containing PVContextMenu.
Imports System.ComponentModel
Imports System.Drawing.Design

<ToolboxBitmapAttribute("C:\Documents and Settings\Administrator\Moje dokumenty\Visual Studio Projects\AlreTra\Controls\PVMenus\PVMenus\PVContextMenu.ico")> _
Public Class PVContextMenu
    Inherits System.Windows.Forms.ContextMenu

    Private mvarImage As Image
    ''' <summary>
    ''' Starts as an empty list rather than Nothing, so an item's Image finds a list unless a caller
    ''' assigns Nothing here.
    ''' </summary>
    Private mvarImageList As New ImageList
    Private mvarMenuItems As CMenuItems

Public Sub New()
MyBase.New
End Sub

Public Sub New(ByVal menuItems() As CMenuItem)
MyBase.New(menuItems)
End Sub

	Public Property ImageList() As ImageList
		Get
            Return mvarImageList
		End Get
		Set(ByVal Value As ImageList)
            mvarImageList = Value
		End Set
	End Property

	<ListBindable(False)> Public ReadOnly Property PVMenuItems() As CMenuItems
		Get
			' Created on first read and reused afterwards, so every caller gets the same
			' collection bound to this menu.
			If mvarMenuItems Is Nothing Then
                mvarMenuItems = New CMenuItems(Me)
                Return mvarMenuItems
            Else
                Return mvarMenuItems
            End If
		End Get
	End Property

    Public Class CMenuItems
        Inherits MenuItemCollection

        Public Sub AddRange(ByVal items() As CMenuItem)
            For Each newItem As CMenuItem In items
                ' Separators (text "-") keep default drawing. Every other item gets OwnerDraw, so
                ' the MeasureItem and DrawItem handlers below run for it.
                If newItem.Text <> "-" Then
                    newItem.OwnerDraw = True
                End If
                ' The owner's own collection: Mono gives each MenuItemCollection a list of its own.
                mvarOwner.MenuItems.Add(newItem)
            Next
        End Sub


        Private ReadOnly mvarOwner As Menu

        Sub New(ByVal owner As Menu)
            MyBase.New(owner)
            mvarOwner = owner
        End Sub

        ''' <summary>
        ''' Reads through the owner's list and casts, so the item at that index must be a CMenuItem.
        ''' Any other MenuItem there raises InvalidCastException.
        ''' </summary>
        Default Public Overloads ReadOnly Property Item(ByVal index As Integer) As CMenuItem
            Get
                Return DirectCast(mvarOwner.MenuItems(index), CMenuItem)
            End Get
        End Property
    End Class



    Public Class CMenuItem
        Inherits MenuItem

        ''' <summary>
        ''' The string literals convert to Integer when the field is initialised. An index of -1
        ''' means the item has no icon.
        ''' </summary>
        Private mvarImageIndex As Integer = ("-1")
        Private mvarTag As String = ("")
        Private mvarMenuItems As CMenuItems
        'object to place Text and Image
        Private mvarTextSpaceTop As Integer = ("1")
        ''' <summary>
        ''' Left gutter in pixels kept for the icon. Text starts here, and MeasureItem adds it to
        ''' the item width.
        ''' </summary>
        Private mvarTextSpaceLeft As Integer = ("18")
        'Minimum height to be compared with Text height
        Private mvarMinHeight As Integer = ("18")

        Event Ala()

        Public Sub New()
            MyBase.New()
            'make instance of Mymenus
            mvarMenuItems = New CMenuItems(Me)
        End Sub

        Public Sub New(ByVal text As String)
            Me.New()
            Me.Text = text
        End Sub

        Public Property Tag() As String
            Get
                Return mvarTag
            End Get
            Set(ByVal Value As String)
                mvarTag = Value
            End Set
        End Property

        <DefaultValue(-1)> _
        <TypeConverter(GetType(ImageIndexConverter))> _
        <Editor("System.Windows.Forms.Design.ImageIndexEditor, System.Design", GetType(UITypeEditor))> _
        Public Property ImageIndex() As Integer
            Get
                Return mvarImageIndex
            End Get
            Set(ByVal Value As Integer)
                mvarImageIndex = Value
                ' A non-negative index on a non-separator item turns owner drawing on. Setting -1
                ' later leaves it on.
                If Value >= 0 And Text <> "-" Then
                    OwnerDraw = True
                End If
            End Set
        End Property

        <Browsable(False)> _
        Public ReadOnly Property Image() As Image
            Get
                ' Returns Nothing when the index is negative or the menu's ImageList is Nothing,
                ' because the Get then ends without a Return.
                If mvarImageIndex >= 0 Then
                    Dim list As ImageList
                    list = CType(Me.GetContextMenu, PVContextMenu).ImageList
                    If Not list Is Nothing Then
                        Return list.Images(mvarImageIndex)
                    End If
                End If
            End Get
        End Property

        Private Sub CMenuItem_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles MyBase.DrawItem
            Dim mi As CMenuItem = DirectCast(sender, CMenuItem)
            Dim textBrush As Brush = New SolidBrush(e.ForeColor)
            Dim textSize As SizeF = e.Graphics.MeasureString(mi.Text, e.Font)
            Dim backBrush As Brush = New SolidBrush(e.BackColor)
            Dim year As Integer

            year = e.State

            ' Each Case matches exact state values, so a state carrying any extra flag falls to
            ' Case Else. That branch paints with the colours supplied in the event args.
            Select Case e.State
                Case 262, 263, DrawItemState.Grayed Or DrawItemState.Disabled, DrawItemState.Selected Or DrawItemState.Grayed Or DrawItemState.Disabled
                    backBrush.Dispose()
                    backBrush = New SolidBrush(SystemColors.Menu)
                    e.Graphics.FillRectangle(backBrush, e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
                    Dim col As Drawing.Color = Color.FromKnownColor(KnownColor.White)
                    textBrush.Dispose()
                    textBrush = New SolidBrush(col)
                    ' Grayed text is drawn twice: first in white one pixel down and right, then in
                    ' InactiveCaption at the normal spot on top, giving an etched look.
                    e.Graphics.DrawString(mi.Text, e.Font, textBrush, e.Bounds.X + mvarTextSpaceLeft + 1, e.Bounds.Y + mvarTextSpaceTop + 1)

                    col = Color.FromKnownColor(KnownColor.InactiveCaption)
                    textBrush.Dispose()
                    textBrush = New SolidBrush(col)
                    e.Graphics.DrawString(mi.Text, e.Font, textBrush, e.Bounds.X + mvarTextSpaceLeft, e.Bounds.Y + mvarTextSpaceTop)

                Case 256, DrawItemState.None
                    backBrush.Dispose()
                    ' The unselected state paints the system menu colour instead of the event's
                    ' back colour.
                    backBrush = New SolidBrush(SystemColors.Menu)
                    e.Graphics.FillRectangle(backBrush, e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
                    e.Graphics.DrawString(mi.Text, e.Font, textBrush, e.Bounds.X + mvarTextSpaceLeft, e.Bounds.Y + mvarTextSpaceTop)

                Case 257, DrawItemState.Selected
                    e.Graphics.FillRectangle(backBrush, e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)

                    e.Graphics.DrawString(mi.Text, e.Font, textBrush, e.Bounds.X + mvarTextSpaceLeft, e.Bounds.Y + mvarTextSpaceTop)

                Case Else
                    e.Graphics.FillRectangle(backBrush, e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
                    e.Graphics.DrawString(mi.Text, e.Font, textBrush, e.Bounds.X + mvarTextSpaceLeft, e.Bounds.Y + mvarTextSpaceTop)

            End Select
            ' Both brushes are disposed here whichever branch replaced them, since every
            ' replacement disposes the previous brush first.
            textBrush.Dispose()
            backBrush.Dispose()


            ' The icon is drawn after the background so the fill does not cover it. It sits one
            ' pixel inside the gutter, and disabled items get a greyed copy from ControlPaint.
            If mi.ImageIndex >= 0 Then
                If mi.Enabled = True Then
                    e.Graphics.DrawImage(mi.Image, e.Bounds.X + 1, e.Bounds.Y + 1)
                Else
                    ControlPaint.DrawImageDisabled(e.Graphics, mi.Image, e.Bounds.X + 1, e.Bounds.Y + 1, SystemColors.GrayText)
                End If
            End If
        End Sub


        Private Sub CMenuItem_MeasureItem(ByVal sender As Object, ByVal e As MeasureItemEventArgs) Handles MyBase.MeasureItem
            Dim mi As CMenuItem = DirectCast(sender, CMenuItem)
            Dim textSize As SizeF = e.Graphics.MeasureString(mi.Text, SystemInformation.MenuFont)

            ' The height only grows: it is the tallest text measured so far for this item, and
            ' never less than 18.
            If mvarMinHeight < textSize.Height Then
                mvarMinHeight = textSize.Height 'set minimim height to be shared with others
            End If
            e.ItemHeight = mvarMinHeight
            e.ItemWidth = mvarTextSpaceLeft + textSize.Width
            'center Text vertical
            mvarTextSpaceTop = (e.ItemHeight - textSize.Height) / 2
        End Sub

    End Class
End Class
