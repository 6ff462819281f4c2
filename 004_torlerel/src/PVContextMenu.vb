' Builds a context menu whose items paint themselves: each CMenuItem reserves an 18-pixel left
' column for an icon taken from the owning PVContextMenu's ImageList, then draws its text beside
' it. CMenuItems switches items to owner drawing as they are added, and the ImageIndex setter does
' the same. MeasureItem sets the item height and the vertical text offset that DrawItem then
' reads, so the measure step must come before the draw step. Clones made during menu merging are
' tracked by their source, so later Visible and Enabled changes reach them too.
Imports System.Drawing.Drawing2D


Public Class PVContextMenu
Inherits ContextMenu

    Private mvarImage As Image
    ''' <summary>
    ''' Starts as an empty list rather than Nothing, so images must be added before any item's
    ''' ImageIndex points into it.
    ''' </summary>
    Private mvarImageList As New ImageList
    Private mvarMenuItems As CMenuItems

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Items passed here go straight to the base menu, so OwnerDraw is not switched on for them
    ''' unless their ImageIndex was already set to 0 or more.
    ''' </summary>
    Public Sub New(ByVal menuItems As CMenuItem())
        MyBase.New(menuItems)
    End Sub

    Public Class CMenuItems
        Inherits MenuItemCollection

        Public Sub New(ByVal owner As Menu)
            MyBase.New(owner)

        End Sub

        ''' <summary>
        ''' Separators ("-") keep system drawing because the paint code only handles text and icons.
        ''' For {"Open", "-", "Close"}, Open and Close are owner drawn and the separator is not.
        ''' </summary>
        Public Overloads Sub AddRange(ByVal items As CMenuItem())
            ' Add ich owner draw == false leider nur als read only Eigenschaft möglich dafür
            ' wird der Owner Draw vor dem Add gesetzt

            For Each ilmi As CMenuItem In items
                If ilmi.Text <> "-" Then
                    ilmi.OwnerDraw = True
                End If
                MyBase.Add(CType(ilmi, MenuItem))
            Next

        End Sub

        ''' <summary>
        ''' The cast throws if a plain MenuItem was added through the base collection.
        ''' </summary>
        Default Public Overloads ReadOnly Property Item(ByVal index As Integer) As CMenuItem
            Get
                Return CType(MyBase.Item(index), CMenuItem)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Tag here is a String in its own field, separate from the base item's object Tag, and it is
    ''' the Tag that CloneMenu carries over.
    ''' </summary>
    Public Class CMenuItem
        Inherits MenuItem


        Public Event Ala()

        ''' <summary>
        ''' -1 means no icon.
        ''' </summary>
        Private mvarImageIndex As Integer = -1
        Private mvarTag As String = ""
        Private mvarMenuItems As CMenuItems
        ''' <summary>
        ''' Recomputed in MeasureItem to centre the text vertically.
        ''' </summary>
        Private mvarTextSpaceTop As Integer = 1
        ''' <summary>
        ''' Width of the icon column; text starts after it.
        ''' </summary>
        Private mvarTextSpaceLeft As Integer = 18
        ''' <summary>
        ''' Only grows, never shrinks, across measurements.
        ''' </summary>
        Private mvarMinHeight As Integer = 18

        Public Sub New()
            MyBase.New()
            ' Child items get a typed collection owned by this item.
            Me.mvarMenuItems = New CMenuItems(Me)
        End Sub

        Public Sub New(ByVal text As String)
            Me.New()
            Me.Text = text
        End Sub

        Public Property Tag() As String
            Get
                Return Me.mvarTag
            End Get
            Set(ByVal Value As String)
                Me.mvarTag = Value
            End Set
        End Property

        ''' <summary>
        ''' Mono's MergeMenu adds CloneMenu copies that share nothing with their source, where .NET's
        ''' merged items share its state. The copy is a CMenuItem with the Tag, so the click handler
        ''' can dispatch on it, and Visible/Enabled set on the source later reach the copies.
        ''' </summary>
        Private mvarClones As New List(Of CMenuItem)

        ''' <summary>
        ''' Only the Tag is copied on top of the base properties. ImageIndex stays -1, so the clone
        ''' draws without an icon. The clone list only ever grows.
        ''' </summary>
        Public Overrides Function CloneMenu() As MenuItem
            Dim lObjItem As New CMenuItem
            lObjItem.CloneMenu(Me)
            lObjItem.Tag = Me.Tag
            mvarClones.Add(lObjItem)
            Return lObjItem
        End Function

        ''' <summary>
        ''' Because this shadows rather than overrides, setting Visible through a MenuItem reference
        ''' bypasses the propagation to clones.
        ''' </summary>
        Public Shadows Property Visible() As Boolean
            Get
                Return MyBase.Visible
            End Get
            Set(ByVal Value As Boolean)
                MyBase.Visible = Value
                For Each lObjItem In mvarClones : lObjItem.Visible = Value : Next
            End Set
        End Property

        Public Shadows Property Enabled() As Boolean
            Get
                Return MyBase.Enabled
            End Get
            Set(ByVal Value As Boolean)
                MyBase.Enabled = Value
                For Each lObjItem In mvarClones : lObjItem.Enabled = Value : Next
            End Set
        End Property


        ''' <summary>
        ''' Setting the index back to -1 leaves OwnerDraw on.
        ''' </summary>
        <System.ComponentModel.TypeConverterAttribute(GetType(System.Windows.Forms.ImageIndexConverter)), _
         System.ComponentModel.Editor("System.Windows.Forms.Design.ImageIndexEditor, System.Design", GetType(System.Drawing.Design.UITypeEditor)), _
         System.ComponentModel.DefaultValue(-1)> Property ImageIndex() As Integer
            Get
                Return mvarImageIndex
            End Get
            Set(ByVal Value As Integer)

                mvarImageIndex = Value
                If Value >= 0 And Me.Text <> "-" Then
                    Me.OwnerDraw = True
                End If
            End Set
        End Property


        <System.ComponentModel.Browsable(False)> _
        ReadOnly Property Image() As Image
            Get
                Dim il As ImageList = Nothing
                Dim img As Image = Nothing

                ' Returns Nothing when the index is negative, the menu is not a PVContextMenu, or
                ' its ImageList is Nothing.
                If mvarImageIndex >= 0 Then
                    ' Only a PVContextMenu supplies an ImageList; under any other menu there is
                    ' no image.
                    Dim cm As PVContextMenu = TryCast(Me.GetContextMenu(), PVContextMenu)
                    If Not (cm Is Nothing) Then il = cm.ImageList
                    If Not (il Is Nothing) Then
                        img = il.Images.Item(mvarImageIndex)
                    End If
                End If
                Return img
            End Get
        End Property


        ''' <summary>
        ''' Matches exact state combinations. Disabled states paint the menu colour with the text
        ''' drawn in white one pixel down-right and then in InactiveCaption on top, giving an
        ''' engraved look, even when hovered. None uses the menu colour. Selected and any other
        ''' combination fill with the supplied BackColor.
        ''' </summary>
        Private Sub CMenuItem_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Me.DrawItem
            Dim mi As CMenuItem = CType(sender, CMenuItem)
            Dim foreBrush As Brush = New SolidBrush(e.ForeColor)
            Dim stringSize As SizeF = e.Graphics.MeasureString(mi.Text, e.Font)
            Dim backBrush As Brush = New SolidBrush(e.BackColor)
            Dim l As Int32 = e.State
            Dim c As Color

            Select Case e.State
                ' gedrückter Button
                Case DrawItemState.Disabled Or DrawItemState.Grayed, _
                     DrawItemState.Disabled Or DrawItemState.Grayed Or DrawItemState.Selected, _
                     DrawItemState.Disabled Or DrawItemState.Grayed Or DrawItemState.NoAccelerator, _
                     DrawItemState.Disabled Or DrawItemState.Grayed Or DrawItemState.NoAccelerator Or DrawItemState.Selected
                    backBrush.Dispose()
                    backBrush = New SolidBrush(System.Drawing.SystemColors.Menu)
                    e.Graphics.FillRectangle(backBrush, e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
                    c = Color.FromKnownColor(KnownColor.White)
                    foreBrush.Dispose()
                    foreBrush = New SolidBrush(c)
                    e.Graphics.DrawString(mi.Text, e.Font, foreBrush, e.Bounds.X + Me.mvarTextSpaceLeft + 1, e.Bounds.Y + Me.mvarTextSpaceTop + 1)
                    c = Color.FromKnownColor(KnownColor.InactiveCaption)
                    foreBrush.Dispose()
                    foreBrush = New SolidBrush(c)
                    e.Graphics.DrawString(mi.Text, e.Font, foreBrush, e.Bounds.X + Me.mvarTextSpaceLeft, e.Bounds.Y + Me.mvarTextSpaceTop)

                Case DrawItemState.None, DrawItemState.NoAccelerator
                    backBrush.Dispose()
                    backBrush = New SolidBrush(System.Drawing.SystemColors.Menu)
                    e.Graphics.FillRectangle(backBrush, e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
                    e.Graphics.DrawString(mi.Text, e.Font, foreBrush, e.Bounds.X + Me.mvarTextSpaceLeft, e.Bounds.Y + Me.mvarTextSpaceTop)

                Case DrawItemState.Selected, DrawItemState.NoAccelerator Or DrawItemState.Selected
                    e.Graphics.FillRectangle(backBrush, e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
                    e.Graphics.DrawString(mi.Text, e.Font, foreBrush, e.Bounds.X + Me.mvarTextSpaceLeft, e.Bounds.Y + Me.mvarTextSpaceTop)

                Case Else
                    e.Graphics.FillRectangle(backBrush, e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
                    e.Graphics.DrawString(mi.Text, e.Font, foreBrush, e.Bounds.X + Me.mvarTextSpaceLeft, e.Bounds.Y + Me.mvarTextSpaceTop)
            End Select
            foreBrush.Dispose()
            backBrush.Dispose()

            ' The icon is drawn after the background so it isn't covered, at (X+1, Y+1) inside the
            ' left column, and disabled items get a greyed copy.
            If mi.ImageIndex >= 0 AndAlso Not (mi.Image Is Nothing) Then
                If mi.Enabled Then
                    e.Graphics.DrawImage(mi.Image, e.Bounds.X + 1, e.Bounds.Y + 1)
                Else
                    ControlPaint.DrawImageDisabled(e.Graphics, mi.Image, e.Bounds.X + 1, e.Bounds.Y + 1, SystemColors.GrayText)
                End If
            End If

        End Sub

        ''' <summary>
        ''' Uses the system menu font, not the draw font. For text 15 high the height stays 18 and
        ''' the top offset is CInt(1.5) = 2. For 20.4 the minimum becomes 20 and the offset is
        ''' CInt(-0.2) = 0. A 60.3-wide text gives width CInt(78.3) = 78.
        ''' </summary>
        Private Sub CMenuItem_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles Me.MeasureItem
            Dim mi As CMenuItem = CType(sender, CMenuItem)
            Dim stringSize As SizeF = e.Graphics.MeasureString(mi.Text, System.Windows.Forms.SystemInformation.MenuFont)
            If mvarMinHeight < stringSize.Height Then mvarMinHeight = CInt(stringSize.Height)

            e.ItemHeight = mvarMinHeight
            e.ItemWidth = CInt(Me.mvarTextSpaceLeft + stringSize.Width)
            Me.mvarTextSpaceTop = CInt((e.ItemHeight - stringSize.Height) / 2)
        End Sub

	End Class


    ''' <summary>
    ''' Setting Nothing makes every item's Image return Nothing.
    ''' </summary>
    Property ImageList() As ImageList
        Get
            Return Me.mvarImageList
        End Get
        Set(ByVal Value As ImageList)
            Me.mvarImageList = Value
        End Set
    End Property


    ''' <summary>
    ''' Created on first access with this menu as owner, so typed AddRange calls go through here.
    ''' </summary>
    Public ReadOnly Property PVMenuItems() As CMenuItems
        Get
            If Me.mvarMenuItems Is Nothing Then
                Me.mvarMenuItems = New CMenuItems(Me)
            End If
            Return Me.mvarMenuItems
        End Get
    End Property


End Class
