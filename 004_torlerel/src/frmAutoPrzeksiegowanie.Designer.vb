<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAutoPrzeksiegowanie
    Inherits torlerel.frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutoPrzeksiegowanie))
        Me.CboOkres = New System.Windows.Forms.ComboBox()
        Me.LblOkres = New System.Windows.Forms.Label()
        Me.LblRejestrDokumentow = New System.Windows.Forms.Label()
        Me.CboRejestrDokumentow = New System.Windows.Forms.ComboBox()
        Me.TxtNrDokumentu = New System.Windows.Forms.TextBox()
        Me.LblNrDokumentu = New System.Windows.Forms.Label()
        Me.DtDataDokumentu = New System.Windows.Forms.DateTimePicker()
        Me.LblDataDokumentu = New System.Windows.Forms.Label()
        Me.LblTerminPlatnosci = New System.Windows.Forms.Label()
        Me.DtTerminPlatnosci = New System.Windows.Forms.DateTimePicker()
        Me.LblTresc = New System.Windows.Forms.Label()
        Me.TxtTresc = New System.Windows.Forms.TextBox()
        Me.GBoxKontoSrc = New System.Windows.Forms.GroupBox()
        Me.RbKontoSrcStronaWnMa = New System.Windows.Forms.RadioButton()
        Me.LblKontoSrc = New System.Windows.Forms.Label()
        Me.BtKontoSrc = New System.Windows.Forms.Button()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.RbKontoSrcStronaMa = New System.Windows.Forms.RadioButton()
        Me.RbKontoSrcStronaWn = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GBoxKontoDest = New System.Windows.Forms.GroupBox()
        Me.RbKontoDestStronaWnMa = New System.Windows.Forms.RadioButton()
        Me.LblKontoDest = New System.Windows.Forms.Label()
        Me.BtKontoDest = New System.Windows.Forms.Button()
        Me.RbKontoDestStronaMa = New System.Windows.Forms.RadioButton()
        Me.RbKontoDestStronaWn = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PrgBar = New System.Windows.Forms.ProgressBar()
        Me.BtWykonaj = New System.Windows.Forms.Button()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBoxKontoSrc.SuspendLayout()
        Me.GBoxKontoDest.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Label1)
        Me.PanelFill.Controls.Add(Me.LblStatus)
        Me.PanelFill.Controls.Add(Me.BtWykonaj)
        Me.PanelFill.Controls.Add(Me.PrgBar)
        Me.PanelFill.Controls.Add(Me.GBoxKontoDest)
        Me.PanelFill.Controls.Add(Me.GBoxKontoSrc)
        Me.PanelFill.Controls.Add(Me.LblTresc)
        Me.PanelFill.Controls.Add(Me.TxtTresc)
        Me.PanelFill.Controls.Add(Me.LblTerminPlatnosci)
        Me.PanelFill.Controls.Add(Me.DtTerminPlatnosci)
        Me.PanelFill.Controls.Add(Me.LblDataDokumentu)
        Me.PanelFill.Controls.Add(Me.DtDataDokumentu)
        Me.PanelFill.Controls.Add(Me.LblNrDokumentu)
        Me.PanelFill.Controls.Add(Me.TxtNrDokumentu)
        Me.PanelFill.Controls.Add(Me.LblRejestrDokumentow)
        Me.PanelFill.Controls.Add(Me.CboRejestrDokumentow)
        Me.PanelFill.Controls.Add(Me.LblOkres)
        Me.PanelFill.Controls.Add(Me.CboOkres)
        Me.PanelFill.Size = New System.Drawing.Size(696, 619)
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.FormattingEnabled = True
        Me.CboOkres.Location = New System.Drawing.Point(14, 33)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(98, 24)
        Me.CboOkres.TabIndex = 0
        '
        'LblOkres
        '
        Me.LblOkres.AutoSize = True
        Me.LblOkres.Location = New System.Drawing.Point(11, 13)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(46, 17)
        Me.LblOkres.TabIndex = 1
        Me.LblOkres.Text = "Okres"
        '
        'LblRejestrDokumentow
        '
        Me.LblRejestrDokumentow.AutoSize = True
        Me.LblRejestrDokumentow.Location = New System.Drawing.Point(120, 13)
        Me.LblRejestrDokumentow.Name = "LblRejestrDokumentow"
        Me.LblRejestrDokumentow.Size = New System.Drawing.Size(136, 17)
        Me.LblRejestrDokumentow.TabIndex = 3
        Me.LblRejestrDokumentow.Text = "Rejestr dokumentów"
        '
        'CboRejestrDokumentow
        '
        Me.CboRejestrDokumentow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRejestrDokumentow.FormattingEnabled = True
        Me.CboRejestrDokumentow.Location = New System.Drawing.Point(122, 33)
        Me.CboRejestrDokumentow.Name = "CboRejestrDokumentow"
        Me.CboRejestrDokumentow.Size = New System.Drawing.Size(219, 24)
        Me.CboRejestrDokumentow.TabIndex = 2
        '
        'TxtNrDokumentu
        '
        Me.TxtNrDokumentu.Location = New System.Drawing.Point(356, 33)
        Me.TxtNrDokumentu.Name = "TxtNrDokumentu"
        Me.TxtNrDokumentu.Size = New System.Drawing.Size(327, 22)
        Me.TxtNrDokumentu.TabIndex = 4
        '
        'LblNrDokumentu
        '
        Me.LblNrDokumentu.AutoSize = True
        Me.LblNrDokumentu.Location = New System.Drawing.Point(353, 13)
        Me.LblNrDokumentu.Name = "LblNrDokumentu"
        Me.LblNrDokumentu.Size = New System.Drawing.Size(124, 17)
        Me.LblNrDokumentu.TabIndex = 5
        Me.LblNrDokumentu.Text = "Numer dokumentu"
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataDokumentu.Location = New System.Drawing.Point(13, 87)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(99, 22)
        Me.DtDataDokumentu.TabIndex = 6
        '
        'LblDataDokumentu
        '
        Me.LblDataDokumentu.AutoSize = True
        Me.LblDataDokumentu.Location = New System.Drawing.Point(10, 67)
        Me.LblDataDokumentu.Name = "LblDataDokumentu"
        Me.LblDataDokumentu.Size = New System.Drawing.Size(69, 17)
        Me.LblDataDokumentu.TabIndex = 7
        Me.LblDataDokumentu.Text = "Data dok."
        '
        'LblTerminPlatnosci
        '
        Me.LblTerminPlatnosci.AutoSize = True
        Me.LblTerminPlatnosci.Location = New System.Drawing.Point(119, 67)
        Me.LblTerminPlatnosci.Name = "LblTerminPlatnosci"
        Me.LblTerminPlatnosci.Size = New System.Drawing.Size(91, 17)
        Me.LblTerminPlatnosci.TabIndex = 9
        Me.LblTerminPlatnosci.Text = "Termin płatn."
        '
        'DtTerminPlatnosci
        '
        Me.DtTerminPlatnosci.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtTerminPlatnosci.Location = New System.Drawing.Point(122, 87)
        Me.DtTerminPlatnosci.Name = "DtTerminPlatnosci"
        Me.DtTerminPlatnosci.Size = New System.Drawing.Size(102, 22)
        Me.DtTerminPlatnosci.TabIndex = 8
        '
        'LblTresc
        '
        Me.LblTresc.AutoSize = True
        Me.LblTresc.Location = New System.Drawing.Point(351, 67)
        Me.LblTresc.Name = "LblTresc"
        Me.LblTresc.Size = New System.Drawing.Size(44, 17)
        Me.LblTresc.TabIndex = 11
        Me.LblTresc.Text = "Treść"
        '
        'TxtTresc
        '
        Me.TxtTresc.Location = New System.Drawing.Point(356, 87)
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(327, 22)
        Me.TxtTresc.TabIndex = 10
        '
        'GBoxKontoSrc
        '
        Me.GBoxKontoSrc.Controls.Add(Me.RbKontoSrcStronaWnMa)
        Me.GBoxKontoSrc.Controls.Add(Me.LblKontoSrc)
        Me.GBoxKontoSrc.Controls.Add(Me.BtKontoSrc)
        Me.GBoxKontoSrc.Controls.Add(Me.RbKontoSrcStronaMa)
        Me.GBoxKontoSrc.Controls.Add(Me.RbKontoSrcStronaWn)
        Me.GBoxKontoSrc.Controls.Add(Me.Panel2)
        Me.GBoxKontoSrc.Controls.Add(Me.Panel1)
        Me.GBoxKontoSrc.Location = New System.Drawing.Point(12, 169)
        Me.GBoxKontoSrc.Name = "GBoxKontoSrc"
        Me.GBoxKontoSrc.Size = New System.Drawing.Size(327, 282)
        Me.GBoxKontoSrc.TabIndex = 13
        Me.GBoxKontoSrc.TabStop = False
        Me.GBoxKontoSrc.Text = "Z konta"
        '
        'RbKontoSrcStronaWnMa
        '
        Me.RbKontoSrcStronaWnMa.AutoSize = True
        Me.RbKontoSrcStronaWnMa.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.RbKontoSrcStronaWnMa.Location = New System.Drawing.Point(89, 200)
        Me.RbKontoSrcStronaWnMa.Name = "RbKontoSrcStronaWnMa"
        Me.RbKontoSrcStronaWnMa.Size = New System.Drawing.Size(143, 37)
        Me.RbKontoSrcStronaWnMa.TabIndex = 12
        Me.RbKontoSrcStronaWnMa.TabStop = True
        Me.RbKontoSrcStronaWnMa.Text = "Zapisem ""na czarno"""
        Me.RbKontoSrcStronaWnMa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RbKontoSrcStronaWnMa.UseVisualStyleBackColor = True
        '
        'LblKontoSrc
        '
        Me.LblKontoSrc.Location = New System.Drawing.Point(36, 34)
        Me.LblKontoSrc.Name = "LblKontoSrc"
        Me.LblKontoSrc.Size = New System.Drawing.Size(252, 17)
        Me.LblKontoSrc.TabIndex = 9
        Me.LblKontoSrc.Text = "Label7"
        '
        'BtKontoSrc
        '
        Me.BtKontoSrc.ImageIndex = 0
        Me.BtKontoSrc.ImageList = Me.ImageList
        Me.BtKontoSrc.Location = New System.Drawing.Point(294, 30)
        Me.BtKontoSrc.Name = "BtKontoSrc"
        Me.BtKontoSrc.Size = New System.Drawing.Size(27, 25)
        Me.BtKontoSrc.TabIndex = 8
        Me.BtKontoSrc.Tag = "BTKONTOSRC"
        Me.BtKontoSrc.UseVisualStyleBackColor = True
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "OpenBt.ico")
        '
        'RbKontoSrcStronaMa
        '
        Me.RbKontoSrcStronaMa.AutoSize = True
        Me.RbKontoSrcStronaMa.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.RbKontoSrcStronaMa.Location = New System.Drawing.Point(182, 84)
        Me.RbKontoSrcStronaMa.Name = "RbKontoSrcStronaMa"
        Me.RbKontoSrcStronaMa.Size = New System.Drawing.Size(90, 37)
        Me.RbKontoSrcStronaMa.TabIndex = 7
        Me.RbKontoSrcStronaMa.TabStop = True
        Me.RbKontoSrcStronaMa.Text = "Zapisem MA"
        Me.RbKontoSrcStronaMa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RbKontoSrcStronaMa.UseVisualStyleBackColor = True
        '
        'RbKontoSrcStronaWn
        '
        Me.RbKontoSrcStronaWn.AutoSize = True
        Me.RbKontoSrcStronaWn.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.RbKontoSrcStronaWn.Location = New System.Drawing.Point(49, 84)
        Me.RbKontoSrcStronaWn.Name = "RbKontoSrcStronaWn"
        Me.RbKontoSrcStronaWn.Size = New System.Drawing.Size(93, 37)
        Me.RbKontoSrcStronaWn.TabIndex = 6
        Me.RbKontoSrcStronaWn.TabStop = True
        Me.RbKontoSrcStronaWn.Text = "Zapisem WN"
        Me.RbKontoSrcStronaWn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RbKontoSrcStronaWn.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.WindowText
        Me.Panel2.Location = New System.Drawing.Point(161, 63)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(2, 90)
        Me.Panel2.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Panel1.Location = New System.Drawing.Point(39, 61)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(250, 2)
        Me.Panel1.TabIndex = 4
        '
        'GBoxKontoDest
        '
        Me.GBoxKontoDest.Controls.Add(Me.RbKontoDestStronaWnMa)
        Me.GBoxKontoDest.Controls.Add(Me.LblKontoDest)
        Me.GBoxKontoDest.Controls.Add(Me.BtKontoDest)
        Me.GBoxKontoDest.Controls.Add(Me.RbKontoDestStronaMa)
        Me.GBoxKontoDest.Controls.Add(Me.RbKontoDestStronaWn)
        Me.GBoxKontoDest.Controls.Add(Me.Panel3)
        Me.GBoxKontoDest.Controls.Add(Me.Panel4)
        Me.GBoxKontoDest.Location = New System.Drawing.Point(354, 169)
        Me.GBoxKontoDest.Name = "GBoxKontoDest"
        Me.GBoxKontoDest.Size = New System.Drawing.Size(327, 282)
        Me.GBoxKontoDest.TabIndex = 14
        Me.GBoxKontoDest.TabStop = False
        Me.GBoxKontoDest.Text = "Na konto"
        '
        'RbKontoDestStronaWnMa
        '
        Me.RbKontoDestStronaWnMa.AutoSize = True
        Me.RbKontoDestStronaWnMa.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.RbKontoDestStronaWnMa.Enabled = False
        Me.RbKontoDestStronaWnMa.Location = New System.Drawing.Point(91, 200)
        Me.RbKontoDestStronaWnMa.Name = "RbKontoDestStronaWnMa"
        Me.RbKontoDestStronaWnMa.Size = New System.Drawing.Size(143, 37)
        Me.RbKontoDestStronaWnMa.TabIndex = 13
        Me.RbKontoDestStronaWnMa.TabStop = True
        Me.RbKontoDestStronaWnMa.Text = "Zapisem ""na czarno"""
        Me.RbKontoDestStronaWnMa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RbKontoDestStronaWnMa.UseVisualStyleBackColor = True
        '
        'LblKontoDest
        '
        Me.LblKontoDest.Location = New System.Drawing.Point(36, 34)
        Me.LblKontoDest.Name = "LblKontoDest"
        Me.LblKontoDest.Size = New System.Drawing.Size(252, 17)
        Me.LblKontoDest.TabIndex = 9
        Me.LblKontoDest.Text = "Label10"
        '
        'BtKontoDest
        '
        Me.BtKontoDest.ImageIndex = 0
        Me.BtKontoDest.ImageList = Me.ImageList
        Me.BtKontoDest.Location = New System.Drawing.Point(294, 30)
        Me.BtKontoDest.Name = "BtKontoDest"
        Me.BtKontoDest.Size = New System.Drawing.Size(27, 25)
        Me.BtKontoDest.TabIndex = 8
        Me.BtKontoDest.Tag = "BTKONTODEST"
        Me.BtKontoDest.UseVisualStyleBackColor = True
        '
        'RbKontoDestStronaMa
        '
        Me.RbKontoDestStronaMa.AutoSize = True
        Me.RbKontoDestStronaMa.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.RbKontoDestStronaMa.Enabled = False
        Me.RbKontoDestStronaMa.Location = New System.Drawing.Point(182, 84)
        Me.RbKontoDestStronaMa.Name = "RbKontoDestStronaMa"
        Me.RbKontoDestStronaMa.Size = New System.Drawing.Size(90, 37)
        Me.RbKontoDestStronaMa.TabIndex = 7
        Me.RbKontoDestStronaMa.TabStop = True
        Me.RbKontoDestStronaMa.Text = "Zapisem MA"
        Me.RbKontoDestStronaMa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RbKontoDestStronaMa.UseVisualStyleBackColor = True
        '
        'RbKontoDestStronaWn
        '
        Me.RbKontoDestStronaWn.AutoSize = True
        Me.RbKontoDestStronaWn.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.RbKontoDestStronaWn.Enabled = False
        Me.RbKontoDestStronaWn.Location = New System.Drawing.Point(49, 84)
        Me.RbKontoDestStronaWn.Name = "RbKontoDestStronaWn"
        Me.RbKontoDestStronaWn.Size = New System.Drawing.Size(93, 37)
        Me.RbKontoDestStronaWn.TabIndex = 6
        Me.RbKontoDestStronaWn.TabStop = True
        Me.RbKontoDestStronaWn.Text = "Zapisem WN"
        Me.RbKontoDestStronaWn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RbKontoDestStronaWn.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.WindowText
        Me.Panel3.Location = New System.Drawing.Point(161, 63)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(2, 90)
        Me.Panel3.TabIndex = 5
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.WindowText
        Me.Panel4.Location = New System.Drawing.Point(39, 61)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(250, 2)
        Me.Panel4.TabIndex = 4
        '
        'PrgBar
        '
        Me.PrgBar.Location = New System.Drawing.Point(9, 522)
        Me.PrgBar.Name = "PrgBar"
        Me.PrgBar.Size = New System.Drawing.Size(672, 12)
        Me.PrgBar.TabIndex = 15
        '
        'BtWykonaj
        '
        Me.BtWykonaj.Location = New System.Drawing.Point(286, 470)
        Me.BtWykonaj.Name = "BtWykonaj"
        Me.BtWykonaj.Size = New System.Drawing.Size(116, 35)
        Me.BtWykonaj.TabIndex = 16
        Me.BtWykonaj.Tag = "BTWYKONAJ"
        Me.BtWykonaj.Text = "Wykonaj"
        Me.BtWykonaj.UseVisualStyleBackColor = True
        '
        'LblStatus
        '
        Me.LblStatus.Location = New System.Drawing.Point(10, 554)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(672, 45)
        Me.LblStatus.TabIndex = 17
        Me.LblStatus.Text = "Status"
        Me.LblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(13, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(669, 17)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Automatyczne przeksięgowanie sald dla kont z identycznymi analitykami"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmAutoPrzeksiegowanie
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(696, 656)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAutoPrzeksiegowanie"
        Me.Text = "Automatyczne przeksięgowania"
        Me.PanelFill.ResumeLayout(False)
        Me.PanelFill.PerformLayout()
        Me.GBoxKontoSrc.ResumeLayout(False)
        Me.GBoxKontoSrc.PerformLayout()
        Me.GBoxKontoDest.ResumeLayout(False)
        Me.GBoxKontoDest.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblTerminPlatnosci As Label
    Friend WithEvents DtTerminPlatnosci As DateTimePicker
    Friend WithEvents LblDataDokumentu As Label
    Friend WithEvents DtDataDokumentu As DateTimePicker
    Friend WithEvents LblNrDokumentu As Label
    Friend WithEvents TxtNrDokumentu As TextBox
    Friend WithEvents LblRejestrDokumentow As Label
    Friend WithEvents CboRejestrDokumentow As ComboBox
    Friend WithEvents LblOkres As Label
    Friend WithEvents CboOkres As ComboBox
    Friend WithEvents GBoxKontoSrc As GroupBox
    Friend WithEvents LblTresc As Label
    Friend WithEvents TxtTresc As TextBox
    Friend WithEvents RbKontoSrcStronaWn As RadioButton
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents LblKontoSrc As Label
    Friend WithEvents BtKontoSrc As Button
    Friend WithEvents ImageList As ImageList
    Friend WithEvents RbKontoSrcStronaMa As RadioButton
    Friend WithEvents GBoxKontoDest As GroupBox
    Friend WithEvents LblKontoDest As Label
    Friend WithEvents BtKontoDest As Button
    Friend WithEvents RbKontoDestStronaMa As RadioButton
    Friend WithEvents RbKontoDestStronaWn As RadioButton
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents PrgBar As ProgressBar
    Friend WithEvents LblStatus As Label
    Friend WithEvents BtWykonaj As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents RbKontoSrcStronaWnMa As RadioButton
    Friend WithEvents RbKontoDestStronaWnMa As RadioButton
End Class
