<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSFKrsBRZR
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSFKrsBRZR))
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.LblTop = New System.Windows.Forms.Label()
        Me.GBoxBottom = New System.Windows.Forms.GroupBox()
        Me.LblBottom = New System.Windows.Forms.Label()
        Me.GBoxFill = New System.Windows.Forms.GroupBox()
        Me.PnlScrollBar = New System.Windows.Forms.Panel()
        Me.ScrollBar = New System.Windows.Forms.VScrollBar()
        Me.CtlTextBox = New torlerel.SFKrsCtlPozycjaBRZR()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.CHNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHKwotaRP = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHKwotaRB = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxTsMnuListV = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxTsMnuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxTsMnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxTsMnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelFill.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.GBoxBottom.SuspendLayout()
        Me.GBoxFill.SuspendLayout()
        Me.PnlScrollBar.SuspendLayout()
        Me.CtxTsMnuListV.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxFill)
        Me.PanelFill.Controls.Add(Me.GBoxBottom)
        Me.PanelFill.Controls.Add(Me.GBoxTop)
        Me.PanelFill.Size = New System.Drawing.Size(1166, 650)
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.LblTop)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(1166, 53)
        Me.GBoxTop.TabIndex = 0
        Me.GBoxTop.TabStop = False
        '
        'LblTop
        '
        Me.LblTop.AutoSize = True
        Me.LblTop.Location = New System.Drawing.Point(19, 18)
        Me.LblTop.Name = "LblTop"
        Me.LblTop.Size = New System.Drawing.Size(51, 17)
        Me.LblTop.TabIndex = 0
        Me.LblTop.Text = "Label1"
        '
        'GBoxBottom
        '
        Me.GBoxBottom.Controls.Add(Me.LblBottom)
        Me.GBoxBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GBoxBottom.Location = New System.Drawing.Point(0, 595)
        Me.GBoxBottom.Name = "GBoxBottom"
        Me.GBoxBottom.Size = New System.Drawing.Size(1166, 55)
        Me.GBoxBottom.TabIndex = 1
        Me.GBoxBottom.TabStop = False
        '
        'LblBottom
        '
        Me.LblBottom.AutoSize = True
        Me.LblBottom.Location = New System.Drawing.Point(6, 18)
        Me.LblBottom.Name = "LblBottom"
        Me.LblBottom.Size = New System.Drawing.Size(51, 17)
        Me.LblBottom.TabIndex = 1
        Me.LblBottom.Text = "Label1"
        '
        'GBoxFill
        '
        Me.GBoxFill.Controls.Add(Me.PnlScrollBar)
        Me.GBoxFill.Controls.Add(Me.CtlTextBox)
        Me.GBoxFill.Controls.Add(Me.ListV)
        Me.GBoxFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxFill.Location = New System.Drawing.Point(0, 53)
        Me.GBoxFill.Name = "GBoxFill"
        Me.GBoxFill.Size = New System.Drawing.Size(1166, 542)
        Me.GBoxFill.TabIndex = 2
        Me.GBoxFill.TabStop = False
        '
        'PnlScrollBar
        '
        Me.PnlScrollBar.Controls.Add(Me.ScrollBar)
        Me.PnlScrollBar.Location = New System.Drawing.Point(1137, 18)
        Me.PnlScrollBar.Name = "PnlScrollBar"
        Me.PnlScrollBar.Size = New System.Drawing.Size(26, 453)
        Me.PnlScrollBar.TabIndex = 2
        '
        'ScrollBar
        '
        Me.ScrollBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ScrollBar.Location = New System.Drawing.Point(0, 0)
        Me.ScrollBar.Name = "ScrollBar"
        Me.ScrollBar.Size = New System.Drawing.Size(26, 453)
        Me.ScrollBar.TabIndex = 0
        '
        'CtlTextBox
        '
        Me.CtlTextBox.CausesValidation = False
        Me.CtlTextBox.Location = New System.Drawing.Point(22, 364)
        Me.CtlTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.CtlTextBox.Name = "CtlTextBox"
        Me.CtlTextBox.Size = New System.Drawing.Size(781, 32)
        Me.CtlTextBox.TabIndex = 1
        Me.CtlTextBox.Visible = False
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa, Me.CHKwotaRP, Me.CHKwotaRB})
        Me.ListV.ContextMenuStrip = Me.CtxTsMnuListV
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.FullRowSelect = True
        Me.ListV.Location = New System.Drawing.Point(3, 18)
        Me.ListV.MultiSelect = False
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(1160, 521)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 0
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa pozycji"
        Me.CHNazwa.Width = 630
        '
        'CHKwotaRP
        '
        Me.CHKwotaRP.Text = "Rok poprzedni"
        Me.CHKwotaRP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHKwotaRP.Width = 150
        '
        'CHKwotaRB
        '
        Me.CHKwotaRB.Text = "Rok bieżący"
        Me.CHKwotaRB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHKwotaRB.Width = 150
        '
        'CtxTsMnuListV
        '
        Me.CtxTsMnuListV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxTsMnuNew, Me.CtxTsMnuOpen, Me.CtxTsMnuDelete})
        Me.CtxTsMnuListV.Name = "CtxTsMnuListV"
        Me.CtxTsMnuListV.Size = New System.Drawing.Size(135, 70)
        '
        'CtxTsMnuNew
        '
        Me.CtxTsMnuNew.Name = "CtxTsMnuNew"
        Me.CtxTsMnuNew.Size = New System.Drawing.Size(134, 22)
        Me.CtxTsMnuNew.Tag = "NEW"
        Me.CtxTsMnuNew.Text = "Dodaj"
        '
        'CtxTsMnuOpen
        '
        Me.CtxTsMnuOpen.Name = "CtxTsMnuOpen"
        Me.CtxTsMnuOpen.Size = New System.Drawing.Size(134, 22)
        Me.CtxTsMnuOpen.Tag = "OPEN"
        Me.CtxTsMnuOpen.Text = "Edycja"
        '
        'CtxTsMnuDelete
        '
        Me.CtxTsMnuDelete.Name = "CtxTsMnuDelete"
        Me.CtxTsMnuDelete.Size = New System.Drawing.Size(134, 22)
        Me.CtxTsMnuDelete.Tag = "DELETE"
        Me.CtxTsMnuDelete.Text = "Usuń"
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "Sum16.ico")
        Me.ImgListV.Images.SetKeyName(1, "Paragraf.ico")
        '
        'frmSFKrsBRZR
        '
        Me.Buttons = "OK"
        Me.ClientSize = New System.Drawing.Size(1166, 687)
        Me.Name = "frmSFKrsBRZR"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.GBoxBottom.ResumeLayout(False)
        Me.GBoxBottom.PerformLayout()
        Me.GBoxFill.ResumeLayout(False)
        Me.PnlScrollBar.ResumeLayout(False)
        Me.CtxTsMnuListV.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBoxFill As System.Windows.Forms.GroupBox
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents GBoxBottom As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHKwotaRP As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHKwotaRB As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents CtxTsMnuListV As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxTsMnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxTsMnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxTsMnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtlTextBox As SFKrsCtlPozycjaBRZR
    Friend WithEvents PnlScrollBar As System.Windows.Forms.Panel
    Friend WithEvents ScrollBar As System.Windows.Forms.VScrollBar
    Friend WithEvents LblTop As System.Windows.Forms.Label
    Friend WithEvents LblBottom As System.Windows.Forms.Label
End Class
