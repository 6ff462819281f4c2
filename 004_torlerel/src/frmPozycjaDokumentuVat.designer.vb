Partial Public NotInheritable Class frmPozycjaDokumentuVat
  Inherits frmBaseItem

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub
  Friend WithEvents GBox As System.Windows.Forms.GroupBox
  Friend WithEvents LblRejestr As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents CboTypVat As System.Windows.Forms.ComboBox
  Friend WithEvents CboStawkaVat As System.Windows.Forms.ComboBox
  Friend WithEvents LblNrDokumentu As System.Windows.Forms.Label
  Friend WithEvents TxtWrNetto As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents TxtWrVat As System.Windows.Forms.TextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents TxtWrBrutto As System.Windows.Forms.TextBox
  Friend WithEvents PicStatus As System.Windows.Forms.PictureBox
  Friend WithEvents LblOkres As System.Windows.Forms.Label
  Friend WithEvents LblWrVatDoOdliczenia As System.Windows.Forms.Label
  Friend WithEvents TxtWrVatDoOdliczenia As System.Windows.Forms.TextBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents TxtWrNettoDoOdliczenia As System.Windows.Forms.TextBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents TxtProcOdliczenia As System.Windows.Forms.TextBox
  Friend WithEvents LblData As System.Windows.Forms.Label
  Friend WithEvents DtDataTpDz As System.Windows.Forms.DateTimePicker
  Friend WithEvents CboOkres As System.Windows.Forms.ComboBox

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPozycjaDokumentuVat))
    Me.GBox = New System.Windows.Forms.GroupBox()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.TxtWrNettoDoOdliczenia = New System.Windows.Forms.TextBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.TxtProcOdliczenia = New System.Windows.Forms.TextBox()
    Me.LblWrVatDoOdliczenia = New System.Windows.Forms.Label()
    Me.TxtWrVatDoOdliczenia = New System.Windows.Forms.TextBox()
    Me.LblOkres = New System.Windows.Forms.Label()
    Me.CboOkres = New System.Windows.Forms.ComboBox()
    Me.PicStatus = New System.Windows.Forms.PictureBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.TxtWrBrutto = New System.Windows.Forms.TextBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.TxtWrVat = New System.Windows.Forms.TextBox()
    Me.LblNrDokumentu = New System.Windows.Forms.Label()
    Me.TxtWrNetto = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.CboStawkaVat = New System.Windows.Forms.ComboBox()
    Me.LblRejestr = New System.Windows.Forms.Label()
    Me.CboTypVat = New System.Windows.Forms.ComboBox()
    Me.LblData = New System.Windows.Forms.Label()
    Me.DtDataTpDz = New System.Windows.Forms.DateTimePicker()
    Me.PanelFill.SuspendLayout()
    Me.GBox.SuspendLayout()
    CType(Me.PicStatus, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'PanelFill
    '
    Me.PanelFill.Controls.Add(Me.GBox)
    Me.PanelFill.Size = New System.Drawing.Size(522, 201)
    '
    'GBox
    '
    Me.GBox.Controls.Add(Me.LblData)
    Me.GBox.Controls.Add(Me.DtDataTpDz)
    Me.GBox.Controls.Add(Me.Label5)
    Me.GBox.Controls.Add(Me.TxtWrNettoDoOdliczenia)
    Me.GBox.Controls.Add(Me.Label4)
    Me.GBox.Controls.Add(Me.TxtProcOdliczenia)
    Me.GBox.Controls.Add(Me.LblWrVatDoOdliczenia)
    Me.GBox.Controls.Add(Me.TxtWrVatDoOdliczenia)
    Me.GBox.Controls.Add(Me.LblOkres)
    Me.GBox.Controls.Add(Me.CboOkres)
    Me.GBox.Controls.Add(Me.PicStatus)
    Me.GBox.Controls.Add(Me.Label3)
    Me.GBox.Controls.Add(Me.TxtWrBrutto)
    Me.GBox.Controls.Add(Me.Label2)
    Me.GBox.Controls.Add(Me.TxtWrVat)
    Me.GBox.Controls.Add(Me.LblNrDokumentu)
    Me.GBox.Controls.Add(Me.TxtWrNetto)
    Me.GBox.Controls.Add(Me.Label1)
    Me.GBox.Controls.Add(Me.CboStawkaVat)
    Me.GBox.Controls.Add(Me.LblRejestr)
    Me.GBox.Controls.Add(Me.CboTypVat)
    Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBox.Location = New System.Drawing.Point(0, 0)
    Me.GBox.Name = "GBox"
    Me.GBox.Size = New System.Drawing.Size(522, 201)
    Me.GBox.TabIndex = 0
    Me.GBox.TabStop = False
    '
    'Label5
    '
    Me.Label5.Location = New System.Drawing.Point(134, 140)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(112, 14)
    Me.Label5.TabIndex = 42
    Me.Label5.Text = "Netto"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'TxtWrNettoDoOdliczenia
    '
    Me.TxtWrNettoDoOdliczenia.Location = New System.Drawing.Point(134, 159)
    Me.TxtWrNettoDoOdliczenia.MaxLength = 15
    Me.TxtWrNettoDoOdliczenia.Name = "TxtWrNettoDoOdliczenia"
    Me.TxtWrNettoDoOdliczenia.Size = New System.Drawing.Size(112, 22)
    Me.TxtWrNettoDoOdliczenia.TabIndex = 6
    Me.TxtWrNettoDoOdliczenia.Tag = ""
    Me.TxtWrNettoDoOdliczenia.Text = "0,00"
    Me.TxtWrNettoDoOdliczenia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label4
    '
    Me.Label4.Location = New System.Drawing.Point(19, 140)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(101, 14)
    Me.Label4.TabIndex = 40
    Me.Label4.Text = "Wsk. odl. [%]"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'TxtProcOdliczenia
    '
    Me.TxtProcOdliczenia.Location = New System.Drawing.Point(19, 159)
    Me.TxtProcOdliczenia.MaxLength = 15
    Me.TxtProcOdliczenia.Name = "TxtProcOdliczenia"
    Me.TxtProcOdliczenia.Size = New System.Drawing.Size(101, 22)
    Me.TxtProcOdliczenia.TabIndex = 5
    Me.TxtProcOdliczenia.Tag = ""
    Me.TxtProcOdliczenia.Text = "0,00"
    Me.TxtProcOdliczenia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'LblWrVatDoOdliczenia
    '
    Me.LblWrVatDoOdliczenia.Location = New System.Drawing.Point(254, 140)
    Me.LblWrVatDoOdliczenia.Name = "LblWrVatDoOdliczenia"
    Me.LblWrVatDoOdliczenia.Size = New System.Drawing.Size(112, 14)
    Me.LblWrVatDoOdliczenia.TabIndex = 38
    Me.LblWrVatDoOdliczenia.Text = "Vat do odlicz."
    Me.LblWrVatDoOdliczenia.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'TxtWrVatDoOdliczenia
    '
    Me.TxtWrVatDoOdliczenia.Location = New System.Drawing.Point(254, 159)
    Me.TxtWrVatDoOdliczenia.MaxLength = 15
    Me.TxtWrVatDoOdliczenia.Name = "TxtWrVatDoOdliczenia"
    Me.TxtWrVatDoOdliczenia.Size = New System.Drawing.Size(112, 22)
    Me.TxtWrVatDoOdliczenia.TabIndex = 7
    Me.TxtWrVatDoOdliczenia.Tag = ""
    Me.TxtWrVatDoOdliczenia.Text = "0,00"
    Me.TxtWrVatDoOdliczenia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'LblOkres
    '
    Me.LblOkres.Location = New System.Drawing.Point(19, 28)
    Me.LblOkres.Name = "LblOkres"
    Me.LblOkres.Size = New System.Drawing.Size(96, 15)
    Me.LblOkres.TabIndex = 36
    Me.LblOkres.Text = "Okres"
    '
    'CboOkres
    '
    Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboOkres.Location = New System.Drawing.Point(19, 46)
    Me.CboOkres.Name = "CboOkres"
    Me.CboOkres.Size = New System.Drawing.Size(101, 24)
    Me.CboOkres.TabIndex = 8
    '
    'PicStatus
    '
    Me.PicStatus.Image = CType(resources.GetObject("PicStatus.Image"), System.Drawing.Image)
    Me.PicStatus.Location = New System.Drawing.Point(492, 102)
    Me.PicStatus.Name = "PicStatus"
    Me.PicStatus.Size = New System.Drawing.Size(16, 16)
    Me.PicStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.PicStatus.TabIndex = 34
    Me.PicStatus.TabStop = False
    '
    'Label3
    '
    Me.Label3.Location = New System.Drawing.Point(374, 83)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(112, 14)
    Me.Label3.TabIndex = 33
    Me.Label3.Text = "Wartość brutto"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'TxtWrBrutto
    '
    Me.TxtWrBrutto.Location = New System.Drawing.Point(374, 102)
    Me.TxtWrBrutto.MaxLength = 15
    Me.TxtWrBrutto.Name = "TxtWrBrutto"
    Me.TxtWrBrutto.Size = New System.Drawing.Size(112, 22)
    Me.TxtWrBrutto.TabIndex = 4
    Me.TxtWrBrutto.Tag = ""
    Me.TxtWrBrutto.Text = "0,00"
    Me.TxtWrBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label2
    '
    Me.Label2.Location = New System.Drawing.Point(254, 83)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(112, 14)
    Me.Label2.TabIndex = 31
    Me.Label2.Text = "Wartość vat"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'TxtWrVat
    '
    Me.TxtWrVat.Location = New System.Drawing.Point(254, 102)
    Me.TxtWrVat.MaxLength = 15
    Me.TxtWrVat.Name = "TxtWrVat"
    Me.TxtWrVat.Size = New System.Drawing.Size(112, 22)
    Me.TxtWrVat.TabIndex = 3
    Me.TxtWrVat.Tag = ""
    Me.TxtWrVat.Text = "0,00"
    Me.TxtWrVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'LblNrDokumentu
    '
    Me.LblNrDokumentu.Location = New System.Drawing.Point(134, 83)
    Me.LblNrDokumentu.Name = "LblNrDokumentu"
    Me.LblNrDokumentu.Size = New System.Drawing.Size(112, 14)
    Me.LblNrDokumentu.TabIndex = 29
    Me.LblNrDokumentu.Text = "Wartość netto"
    Me.LblNrDokumentu.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'TxtWrNetto
    '
    Me.TxtWrNetto.Location = New System.Drawing.Point(134, 102)
    Me.TxtWrNetto.MaxLength = 15
    Me.TxtWrNetto.Name = "TxtWrNetto"
    Me.TxtWrNetto.Size = New System.Drawing.Size(112, 22)
    Me.TxtWrNetto.TabIndex = 2
    Me.TxtWrNetto.Tag = "WRNETTO"
    Me.TxtWrNetto.Text = "0,00"
    Me.TxtWrNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(19, 83)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(88, 14)
    Me.Label1.TabIndex = 27
    Me.Label1.Text = "Stawka"
    '
    'CboStawkaVat
    '
    Me.CboStawkaVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboStawkaVat.Location = New System.Drawing.Point(19, 102)
    Me.CboStawkaVat.Name = "CboStawkaVat"
    Me.CboStawkaVat.Size = New System.Drawing.Size(101, 24)
    Me.CboStawkaVat.TabIndex = 1
    '
    'LblRejestr
    '
    Me.LblRejestr.Location = New System.Drawing.Point(134, 28)
    Me.LblRejestr.Name = "LblRejestr"
    Me.LblRejestr.Size = New System.Drawing.Size(212, 15)
    Me.LblRejestr.TabIndex = 25
    Me.LblRejestr.Text = "Rodzaj"
    Me.LblRejestr.TextAlign = System.Drawing.ContentAlignment.BottomLeft
    '
    'CboTypVat
    '
    Me.CboTypVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboTypVat.Location = New System.Drawing.Point(134, 46)
    Me.CboTypVat.Name = "CboTypVat"
    Me.CboTypVat.Size = New System.Drawing.Size(352, 24)
    Me.CboTypVat.TabIndex = 0
    Me.CboTypVat.Tag = "DEFAULT"
    '
    'LblData
    '
    Me.LblData.AutoSize = True
    Me.LblData.Location = New System.Drawing.Point(371, 136)
    Me.LblData.Name = "LblData"
    Me.LblData.Size = New System.Drawing.Size(38, 17)
    Me.LblData.TabIndex = 44
    Me.LblData.Text = "Data"
    '
    'DtDataTpDz
    '
    Me.DtDataTpDz.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
    Me.DtDataTpDz.Location = New System.Drawing.Point(374, 157)
    Me.DtDataTpDz.Name = "DtDataTpDz"
    Me.DtDataTpDz.Size = New System.Drawing.Size(112, 22)
    Me.DtDataTpDz.TabIndex = 43
    '
    'frmPozycjaDokumentuVat
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
    Me.Buttons = "OK;CLOSE"
    Me.ClientSize = New System.Drawing.Size(522, 238)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmPozycjaDokumentuVat"
    Me.Text = "Pozycja dokumentu vat"
    Me.PanelFill.ResumeLayout(False)
    Me.GBox.ResumeLayout(False)
    Me.GBox.PerformLayout()
    CType(Me.PicStatus, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
End Class
