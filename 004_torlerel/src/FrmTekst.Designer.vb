Partial Class frmTekst
  Inherits frmBaseDbItem

#Region " Windows Form Designer generated code "

  'Form overrides dispose to clean up the component list.
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  Friend WithEvents GBox As System.Windows.Forms.GroupBox
  Friend WithEvents LblData As System.Windows.Forms.Label
  Friend WithEvents DtData As PVDtPicker
  Friend WithEvents LblNazwa As System.Windows.Forms.Label
  Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
  Friend WithEvents GBoxTresc As System.Windows.Forms.GroupBox
  Friend WithEvents ImgListTBar As System.Windows.Forms.ImageList
  Friend WithEvents TxtTresc As System.Windows.Forms.RichTextBox
  Friend WithEvents LblTyp As System.Windows.Forms.Label
  Friend WithEvents CtxMnuText As PVContextMenu
  Friend CtxMnuTextLeft As PVContextMenu.CMenuItem
  Friend CtxMnuTextRight As PVContextMenu.CMenuItem
  Friend CtxMnuTextCenter As PVContextMenu.CMenuItem
  Friend CtxMnuTextSep01 As PVContextMenu.CMenuItem
  Friend CtxMnuTextFont As PVContextMenu.CMenuItem
  Friend CtxMnuTextSep02 As PVContextMenu.CMenuItem
  Friend CtxMnuTextCopy As PVContextMenu.CMenuItem
  Friend CtxMnuTextPaste As PVContextMenu.CMenuItem
  Friend CtxMnuTextSep03 As PVContextMenu.CMenuItem
  Friend CtxMnuTextCut As PVContextMenu.CMenuItem
  Friend WithEvents CboTyp As System.Windows.Forms.ComboBox
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTekst))
    Me.GBox = New System.Windows.Forms.GroupBox
    Me.CboTyp = New System.Windows.Forms.ComboBox
    Me.LblTyp = New System.Windows.Forms.Label
    Me.LblData = New System.Windows.Forms.Label
    Me.DtData = New torlerel.PVDtPicker
    Me.LblNazwa = New System.Windows.Forms.Label
    Me.TxtNazwa = New System.Windows.Forms.TextBox
    Me.GBoxTresc = New System.Windows.Forms.GroupBox
    Me.TxtTresc = New System.Windows.Forms.RichTextBox
    Me.ImgListTBar = New System.Windows.Forms.ImageList(Me.components)
    Me.CtxMnuText = New torlerel.PVContextMenu
    Me.CtxMnuTextLeft = New PVContextMenu.CMenuItem
    Me.CtxMnuTextRight = New PVContextMenu.CMenuItem
    Me.CtxMnuTextCenter = New PVContextMenu.CMenuItem
    Me.CtxMnuTextSep01 = New PVContextMenu.CMenuItem
    Me.CtxMnuTextFont = New PVContextMenu.CMenuItem
    Me.CtxMnuTextSep02 = New PVContextMenu.CMenuItem
    Me.CtxMnuTextCopy = New PVContextMenu.CMenuItem
    Me.CtxMnuTextCut = New PVContextMenu.CMenuItem
    Me.CtxMnuTextSep03 = New PVContextMenu.CMenuItem
    Me.CtxMnuTextPaste = New PVContextMenu.CMenuItem
    Me.PanelFill.SuspendLayout()
    Me.GBox.SuspendLayout()
    Me.GBoxTresc.SuspendLayout()
    Me.SuspendLayout()
    '
    'PanelFill
    '
    Me.PanelFill.Controls.Add(Me.GBoxTresc)
    Me.PanelFill.Controls.Add(Me.GBox)
    Me.PanelFill.Size = New System.Drawing.Size(726, 412)
    '
    'GBox
    '
    Me.GBox.Controls.Add(Me.CboTyp)
    Me.GBox.Controls.Add(Me.LblTyp)
    Me.GBox.Controls.Add(Me.LblData)
    Me.GBox.Controls.Add(Me.DtData)
    Me.GBox.Controls.Add(Me.LblNazwa)
    Me.GBox.Controls.Add(Me.TxtNazwa)
    Me.GBox.Dock = System.Windows.Forms.DockStyle.Top
    Me.GBox.Location = New System.Drawing.Point(0, 0)
    Me.GBox.Name = "GBox"
    Me.GBox.Size = New System.Drawing.Size(726, 76)
    Me.GBox.TabIndex = 0
    Me.GBox.TabStop = False
    '
    'CboTyp
    '
    Me.CboTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboTyp.Location = New System.Drawing.Point(384, 36)
    Me.CboTyp.Name = "CboTyp"
    Me.CboTyp.Size = New System.Drawing.Size(208, 24)
    Me.CboTyp.TabIndex = 33
    '
    'LblTyp
    '
    Me.LblTyp.Location = New System.Drawing.Point(384, 20)
    Me.LblTyp.Name = "LblTyp"
    Me.LblTyp.Size = New System.Drawing.Size(180, 16)
    Me.LblTyp.TabIndex = 32
    Me.LblTyp.Text = "Typ"
    '
    'LblData
    '
    Me.LblData.Location = New System.Drawing.Point(288, 20)
    Me.LblData.Name = "LblData"
    Me.LblData.Size = New System.Drawing.Size(88, 12)
    Me.LblData.TabIndex = 31
    Me.LblData.Text = "Data "
    '
    'DtData
    '
    Me.DtData.CustomFormat = "yyyy-MM-dd"
    Me.DtData.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.DtData.Location = New System.Drawing.Point(288, 36)
    Me.DtData.Name = "DtData"
    Me.DtData.Size = New System.Drawing.Size(84, 20)
    Me.DtData.TabIndex = 29
    Me.DtData.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
    '
    'LblNazwa
    '
    Me.LblNazwa.Location = New System.Drawing.Point(16, 20)
    Me.LblNazwa.Name = "LblNazwa"
    Me.LblNazwa.Size = New System.Drawing.Size(140, 16)
    Me.LblNazwa.TabIndex = 30
    Me.LblNazwa.Text = "Nazwa (opis)"
    '
    'TxtNazwa
    '
    Me.TxtNazwa.Location = New System.Drawing.Point(16, 36)
    Me.TxtNazwa.Name = "TxtNazwa"
    Me.TxtNazwa.Size = New System.Drawing.Size(260, 20)
    Me.TxtNazwa.TabIndex = 28
    Me.TxtNazwa.Tag = "DEFAULT"
    '
    'GBoxTresc
    '
    Me.GBoxTresc.Controls.Add(Me.TxtTresc)
    Me.GBoxTresc.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBoxTresc.Location = New System.Drawing.Point(0, 76)
    Me.GBoxTresc.Name = "GBoxTresc"
    Me.GBoxTresc.Size = New System.Drawing.Size(726, 336)
    Me.GBoxTresc.TabIndex = 1
    Me.GBoxTresc.TabStop = False
    Me.GBoxTresc.Text = "Treść"
    '
    'TxtTresc
    '
    Me.TxtTresc.AcceptsTab = True
    Me.TxtTresc.DetectUrls = False
    Me.TxtTresc.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TxtTresc.EnableAutoDragDrop = True
    Me.TxtTresc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.TxtTresc.HideSelection = False
    Me.TxtTresc.Location = New System.Drawing.Point(3, 16)
    Me.TxtTresc.Name = "TxtTresc"
    Me.TxtTresc.Size = New System.Drawing.Size(720, 317)
    Me.TxtTresc.TabIndex = 0
    Me.TxtTresc.Text = ""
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
    'CtxMnuText
    '
    Me.CtxMnuText.ImageList = Me.ImgListTBar
    Me.CtxMnuText.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuTextLeft, Me.CtxMnuTextRight, Me.CtxMnuTextCenter, Me.CtxMnuTextSep01, Me.CtxMnuTextFont, Me.CtxMnuTextSep02, Me.CtxMnuTextCopy, Me.CtxMnuTextCut, Me.CtxMnuTextSep03, Me.CtxMnuTextPaste})
    '
    'CtxMnuTextLeft
    '
    Me.CtxMnuTextLeft.ImageIndex = 2
    Me.CtxMnuTextLeft.Index = 0
    Me.CtxMnuTextLeft.OwnerDraw = True
    Me.CtxMnuTextLeft.Tag = "TEXTLEFT"
    Me.CtxMnuTextLeft.Text = "Wyrównaj do lewej"
    '
    'CtxMnuTextRight
    '
    Me.CtxMnuTextRight.ImageIndex = 0
    Me.CtxMnuTextRight.Index = 1
    Me.CtxMnuTextRight.OwnerDraw = True
    Me.CtxMnuTextRight.Tag = "TEXTRIGHT"
    Me.CtxMnuTextRight.Text = "Wyrównaj do prawej"
    '
    'CtxMnuTextCenter
    '
    Me.CtxMnuTextCenter.ImageIndex = 1
    Me.CtxMnuTextCenter.Index = 2
    Me.CtxMnuTextCenter.OwnerDraw = True
    Me.CtxMnuTextCenter.Tag = "TEXTCENTER"
    Me.CtxMnuTextCenter.Text = "Wyrównaj do środka"
    '
    'CtxMnuTextSep01
    '
    Me.CtxMnuTextSep01.Index = 3
    Me.CtxMnuTextSep01.Tag = ""
    Me.CtxMnuTextSep01.Text = "-"
    '
    'CtxMnuTextFont
    '
    Me.CtxMnuTextFont.ImageIndex = 3
    Me.CtxMnuTextFont.Index = 4
    Me.CtxMnuTextFont.OwnerDraw = True
    Me.CtxMnuTextFont.Tag = "TEXTFONT"
    Me.CtxMnuTextFont.Text = "Czcionka"
    '
    'CtxMnuTextSep02
    '
    Me.CtxMnuTextSep02.Index = 5
    Me.CtxMnuTextSep02.Tag = ""
    Me.CtxMnuTextSep02.Text = "-"
    '
    'CtxMnuTextCopy
    '
    Me.CtxMnuTextCopy.Index = 6
    Me.CtxMnuTextCopy.Tag = "COPY"
    Me.CtxMnuTextCopy.Text = "Kopiuj"
    '
    'CtxMnuTextCut
    '
    Me.CtxMnuTextCut.Index = 7
    Me.CtxMnuTextCut.Tag = "CUT"
    Me.CtxMnuTextCut.Text = "Wytnij"
    '
    'CtxMnuTextSep03
    '
    Me.CtxMnuTextSep03.Index = 8
    Me.CtxMnuTextSep03.Tag = ""
    Me.CtxMnuTextSep03.Text = "-"
    '
    'CtxMnuTextPaste
    '
    Me.CtxMnuTextPaste.Index = 9
    Me.CtxMnuTextPaste.Tag = "PASTE"
    Me.CtxMnuTextPaste.Text = "Wklej"
    '
    'frmTekst
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(726, 444)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmTekst"
    Me.Text = "Tekst"
    Me.PanelFill.ResumeLayout(False)
    Me.GBox.ResumeLayout(False)
    Me.GBox.PerformLayout()
    Me.GBoxTresc.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

#End Region

End Class
