<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmRtfText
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRtfText))
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.MnuToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripBtTextLeft = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtTextCenter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtTextRight = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBtTextFont = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBtTextCopy = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtTextCut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBtTextPaste = New System.Windows.Forms.ToolStripButton()
        Me.TxtRtf = New System.Windows.Forms.RichTextBox()
        Me.CtxMnuText = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuTextLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuTextRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuTextCenter = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuTextFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuTextCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuTextCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuTextPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.PnlLinijka = New System.Windows.Forms.Panel()
        Me.ImgListTBar = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.MnuToolStrip.SuspendLayout()
        Me.CtxMnuText.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.TxtRtf)
        Me.PanelFill.Controls.Add(Me.PnlLinijka)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(1320, 662)
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.MnuToolStrip)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(1320, 29)
        Me.PnlTop.TabIndex = 0
        '
        'MnuToolStrip
        '
        Me.MnuToolStrip.ImageScalingSize = New System.Drawing.Size(18, 18)
        Me.MnuToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtTextLeft, Me.ToolStripBtTextCenter, Me.ToolStripBtTextRight, Me.ToolStripSeparator4, Me.ToolStripBtTextFont, Me.ToolStripSeparator5, Me.ToolStripBtTextCopy, Me.ToolStripBtTextCut, Me.ToolStripSeparator6, Me.ToolStripBtTextPaste})
        Me.MnuToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MnuToolStrip.Name = "MnuToolStrip"
        Me.MnuToolStrip.Size = New System.Drawing.Size(1320, 25)
        Me.MnuToolStrip.TabIndex = 0
        Me.MnuToolStrip.Text = "ToolStrip1"
        '
        'ToolStripBtTextLeft
        '
        Me.ToolStripBtTextLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtTextLeft.Image = My.Resources.Resources.JustLeft
        Me.ToolStripBtTextLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtTextLeft.Name = "ToolStripBtTextLeft"
        Me.ToolStripBtTextLeft.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripBtTextLeft.Tag = "TEXTLEFT"
        Me.ToolStripBtTextLeft.Text = "Wyrównaj do lewej"
        Me.ToolStripBtTextLeft.ToolTipText = "Wyrównaj do lewej"
        '
        'ToolStripBtTextCenter
        '
        Me.ToolStripBtTextCenter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtTextCenter.Image = My.Resources.Resources.JustCenter
        Me.ToolStripBtTextCenter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtTextCenter.Name = "ToolStripBtTextCenter"
        Me.ToolStripBtTextCenter.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripBtTextCenter.Tag = "TEXTCENTER"
        Me.ToolStripBtTextCenter.Text = "Wyrównaj do środka"
        '
        'ToolStripBtTextRight
        '
        Me.ToolStripBtTextRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtTextRight.Image = My.Resources.Resources.JustRight
        Me.ToolStripBtTextRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtTextRight.Name = "ToolStripBtTextRight"
        Me.ToolStripBtTextRight.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripBtTextRight.Tag = "TEXTRIGHT"
        Me.ToolStripBtTextRight.Text = "Wyrównaj do prawej"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripBtTextFont
        '
        Me.ToolStripBtTextFont.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtTextFont.Image = CType(resources.GetObject("ToolStripBtTextFont.Image"), System.Drawing.Image)
        Me.ToolStripBtTextFont.Name = "ToolStripBtTextFont"
        Me.ToolStripBtTextFont.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripBtTextFont.Tag = "TEXTFONT"
        Me.ToolStripBtTextFont.Text = "Czcionka"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripBtTextCopy
        '
        Me.ToolStripBtTextCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtTextCopy.Image = CType(resources.GetObject("ToolStripBtTextCopy.Image"), System.Drawing.Image)
        Me.ToolStripBtTextCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtTextCopy.Name = "ToolStripBtTextCopy"
        Me.ToolStripBtTextCopy.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripBtTextCopy.Tag = "TEXTCOPY"
        Me.ToolStripBtTextCopy.Text = "Kopiuj"
        '
        'ToolStripBtTextCut
        '
        Me.ToolStripBtTextCut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtTextCut.Image = CType(resources.GetObject("ToolStripBtTextCut.Image"), System.Drawing.Image)
        Me.ToolStripBtTextCut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtTextCut.Name = "ToolStripBtTextCut"
        Me.ToolStripBtTextCut.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripBtTextCut.Tag = "TEXTCUT"
        Me.ToolStripBtTextCut.Text = "Wytnij"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripBtTextPaste
        '
        Me.ToolStripBtTextPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtTextPaste.Image = CType(resources.GetObject("ToolStripBtTextPaste.Image"), System.Drawing.Image)
        Me.ToolStripBtTextPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtTextPaste.Name = "ToolStripBtTextPaste"
        Me.ToolStripBtTextPaste.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripBtTextPaste.Tag = "TEXTPASTE"
        Me.ToolStripBtTextPaste.Text = "Wklej"
        '
        'TxtRtf
        '
        Me.TxtRtf.AcceptsTab = True
        Me.TxtRtf.ContextMenuStrip = Me.CtxMnuText
        Me.TxtRtf.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtRtf.HideSelection = False
        Me.TxtRtf.Location = New System.Drawing.Point(204, 61)
        Me.TxtRtf.Name = "TxtRtf"
        Me.TxtRtf.ShowSelectionMargin = True
        Me.TxtRtf.Size = New System.Drawing.Size(802, 601)
        Me.TxtRtf.TabIndex = 0
        Me.TxtRtf.Text = ""
        '
        'CtxMnuText
        '
        Me.CtxMnuText.ImageScalingSize = New System.Drawing.Size(18, 18)
        Me.CtxMnuText.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuTextLeft, Me.CtxMnuTextRight, Me.CtxMnuTextCenter, Me.ToolStripSeparator1, Me.CtxMnuTextFont, Me.ToolStripSeparator2, Me.CtxMnuTextCopy, Me.CtxMnuTextCut, Me.ToolStripSeparator3, Me.CtxMnuTextPaste})
        Me.CtxMnuText.Name = "CtxMnuText"
        Me.CtxMnuText.Size = New System.Drawing.Size(218, 190)
        '
        'CtxMnuTextLeft
        '
        Me.CtxMnuTextLeft.Image = My.Resources.Resources.JustLeft
        Me.CtxMnuTextLeft.Name = "CtxMnuTextLeft"
        Me.CtxMnuTextLeft.Size = New System.Drawing.Size(219, 26)
        Me.CtxMnuTextLeft.Tag = "TEXTLEFT"
        Me.CtxMnuTextLeft.Text = "Wyrównaj do lewej"
        '
        'CtxMnuTextRight
        '
        Me.CtxMnuTextRight.Image = My.Resources.Resources.JustRight
        Me.CtxMnuTextRight.Name = "CtxMnuTextRight"
        Me.CtxMnuTextRight.Size = New System.Drawing.Size(219, 26)
        Me.CtxMnuTextRight.Tag = "TEXTRIGHT"
        Me.CtxMnuTextRight.Text = "Wyrównaj do prawej"
        '
        'CtxMnuTextCenter
        '
        Me.CtxMnuTextCenter.Image = My.Resources.Resources.JustCenter
        Me.CtxMnuTextCenter.Name = "CtxMnuTextCenter"
        Me.CtxMnuTextCenter.Size = New System.Drawing.Size(219, 26)
        Me.CtxMnuTextCenter.Tag = "TEXTCENTER"
        Me.CtxMnuTextCenter.Text = "Wyrównaj do środka"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(216, 6)
        '
        'CtxMnuTextFont
        '
        Me.CtxMnuTextFont.Image = CType(resources.GetObject("CtxMnuTextFont.Image"), System.Drawing.Image)
        Me.CtxMnuTextFont.Name = "CtxMnuTextFont"
        Me.CtxMnuTextFont.Size = New System.Drawing.Size(217, 24)
        Me.CtxMnuTextFont.Tag = "TEXTFONT"
        Me.CtxMnuTextFont.Text = "Czcionka"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(216, 6)
        '
        'CtxMnuTextCopy
        '
        Me.CtxMnuTextCopy.Image = CType(resources.GetObject("CtxMnuTextCopy.Image"), System.Drawing.Image)
        Me.CtxMnuTextCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CtxMnuTextCopy.Name = "CtxMnuTextCopy"
        Me.CtxMnuTextCopy.Size = New System.Drawing.Size(219, 26)
        Me.CtxMnuTextCopy.Tag = "TEXTCOPY"
        Me.CtxMnuTextCopy.Text = "Kopiuj"
        '
        'CtxMnuTextCut
        '
        Me.CtxMnuTextCut.Image = CType(resources.GetObject("CtxMnuTextCut.Image"), System.Drawing.Image)
        Me.CtxMnuTextCut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CtxMnuTextCut.Name = "CtxMnuTextCut"
        Me.CtxMnuTextCut.Size = New System.Drawing.Size(219, 26)
        Me.CtxMnuTextCut.Tag = "TEXTCUT"
        Me.CtxMnuTextCut.Text = "Wytnij"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(216, 6)
        '
        'CtxMnuTextPaste
        '
        Me.CtxMnuTextPaste.Image = CType(resources.GetObject("CtxMnuTextPaste.Image"), System.Drawing.Image)
        Me.CtxMnuTextPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CtxMnuTextPaste.Name = "CtxMnuTextPaste"
        Me.CtxMnuTextPaste.Size = New System.Drawing.Size(219, 26)
        Me.CtxMnuTextPaste.Tag = "TEXTPASTE"
        Me.CtxMnuTextPaste.Text = "Wklej"
        '
        'PnlLinijka
        '
        Me.PnlLinijka.BackColor = System.Drawing.SystemColors.Window
        Me.PnlLinijka.Location = New System.Drawing.Point(204, 35)
        Me.PnlLinijka.Name = "PnlLinijka"
        Me.PnlLinijka.Size = New System.Drawing.Size(802, 25)
        Me.PnlLinijka.TabIndex = 1
        '
        'ImgListTBar
        '
        Me.ImgListTBar.ImageStream = CType(resources.GetObject("ImgListTBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTBar.Images.SetKeyName(0, "JustRight.ico")
        Me.ImgListTBar.Images.SetKeyName(1, "JustCenter.ico")
        Me.ImgListTBar.Images.SetKeyName(2, "JustLeft.ico")
        Me.ImgListTBar.Images.SetKeyName(3, "FONT01.ICO")
        '
        'FrmRtfText
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(1320, 699)
        Me.Name = "FrmRtfText"
        Me.Text = "Tekst Rtf"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.PnlTop.PerformLayout()
        Me.MnuToolStrip.ResumeLayout(False)
        Me.MnuToolStrip.PerformLayout()
        Me.CtxMnuText.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlTop As Panel
    Friend WithEvents TxtRtf As RichTextBox
    Friend WithEvents ImgListTBar As ImageList
    Friend WithEvents CtxMnuText As ContextMenuStrip
    Friend WithEvents CtxMnuTextLeft As ToolStripMenuItem
    Friend WithEvents CtxMnuTextRight As ToolStripMenuItem
    Friend WithEvents CtxMnuTextCenter As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents CtxMnuTextFont As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents CtxMnuTextCopy As ToolStripMenuItem
    Friend WithEvents CtxMnuTextCut As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents CtxMnuTextPaste As ToolStripMenuItem
    Friend WithEvents MnuToolStrip As ToolStrip
    Friend WithEvents ToolStripBtTextLeft As ToolStripButton
    Friend WithEvents PnlLinijka As Panel
    Friend WithEvents ToolStripBtTextRight As ToolStripButton
    Friend WithEvents ToolStripBtTextCenter As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripBtTextFont As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripBtTextCopy As ToolStripButton
    Friend WithEvents ToolStripBtTextCut As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripBtTextPaste As ToolStripButton
End Class
