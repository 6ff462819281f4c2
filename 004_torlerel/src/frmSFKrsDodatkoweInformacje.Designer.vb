<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSFKrsDodatkoweInformacje
    Inherits torlerel.frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSFKrsDodatkoweInformacje))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.CHLp = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHOpis = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHPlikNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxTsMnuListV = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxTsMnuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxTsMnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxTsMnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxTsMnuSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxTsMnuZalacznik = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.CtxTsMnuListV.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(919, 566)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.ListV)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(919, 566)
        Me.GBox.TabIndex = 1
        Me.GBox.TabStop = False
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHLp, Me.CHOpis, Me.CHPlikNazwa})
        Me.ListV.ContextMenuStrip = Me.CtxTsMnuListV
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(3, 18)
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(913, 545)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 0
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHLp
        '
        Me.CHLp.Text = "Lp"
        Me.CHLp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CHOpis
        '
        Me.CHOpis.Text = "Opis"
        Me.CHOpis.Width = 580
        '
        'CHPlikNazwa
        '
        Me.CHPlikNazwa.Text = "Załącznik"
        Me.CHPlikNazwa.Width = 300
        '
        'CtxTsMnuListV
        '
        Me.CtxTsMnuListV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxTsMnuNew, Me.CtxTsMnuOpen, Me.CtxTsMnuDelete, Me.CtxTsMnuSep01, Me.CtxTsMnuZalacznik})
        Me.CtxTsMnuListV.Name = "CtxTsMnuListV"
        Me.CtxTsMnuListV.Size = New System.Drawing.Size(213, 98)
        '
        'CtxTsMnuNew
        '
        Me.CtxTsMnuNew.Name = "CtxTsMnuNew"
        Me.CtxTsMnuNew.Size = New System.Drawing.Size(212, 22)
        Me.CtxTsMnuNew.Tag = "NEW"
        Me.CtxTsMnuNew.Text = "Dodaj"
        '
        'CtxTsMnuOpen
        '
        Me.CtxTsMnuOpen.Name = "CtxTsMnuOpen"
        Me.CtxTsMnuOpen.Size = New System.Drawing.Size(212, 22)
        Me.CtxTsMnuOpen.Tag = "OPEN"
        Me.CtxTsMnuOpen.Text = "Edycja"
        '
        'CtxTsMnuDelete
        '
        Me.CtxTsMnuDelete.Name = "CtxTsMnuDelete"
        Me.CtxTsMnuDelete.Size = New System.Drawing.Size(212, 22)
        Me.CtxTsMnuDelete.Tag = "DELETE"
        Me.CtxTsMnuDelete.Text = "Usuń"
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "blank.ico")
        '
        'CtxTsMnuSep01
        '
        Me.CtxTsMnuSep01.Name = "CtxTsMnuSep01"
        Me.CtxTsMnuSep01.Size = New System.Drawing.Size(209, 6)
        '
        'CtxTsMnuZalacznik
        '
        Me.CtxTsMnuZalacznik.Name = "CtxTsMnuZalacznik"
        Me.CtxTsMnuZalacznik.Size = New System.Drawing.Size(212, 22)
        Me.CtxTsMnuZalacznik.Tag = "ZALACZNIK"
        Me.CtxTsMnuZalacznik.Text = "Podgląd załącznika"
        '
        'frmSFKrsDodatkoweInformacje
        '
        Me.Buttons = "OK"
        Me.ClientSize = New System.Drawing.Size(919, 603)
        Me.Name = "frmSFKrsDodatkoweInformacje"
        Me.Text = "Dodatkowe informacje"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.CtxTsMnuListV.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents CHOpis As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPlikNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CtxTsMnuListV As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxTsMnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxTsMnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxTsMnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents CHLp As System.Windows.Forms.ColumnHeader
    Friend WithEvents CtxTsMnuSep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxTsMnuZalacznik As System.Windows.Forms.ToolStripMenuItem
End Class
