<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintPrzelew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintPrzelew))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.LblRachunekBankowy = New System.Windows.Forms.Label()
        Me.CboRachunekBankowy = New System.Windows.Forms.ComboBox()
        Me.LblNrRachunku = New System.Windows.Forms.Label()
        Me.TxtNrRachunku = New System.Windows.Forms.TextBox()
        Me.LblPozycja = New System.Windows.Forms.Label()
        Me.CboPozycja = New System.Windows.Forms.ComboBox()
        Me.BtPrint = New System.Windows.Forms.Button()
        Me.LblTytulem = New System.Windows.Forms.Label()
        Me.TxtTytulem = New System.Windows.Forms.TextBox()
        Me.LblKwota = New System.Windows.Forms.Label()
        Me.TxtKwota = New System.Windows.Forms.TextBox()
        Me.DtData = New torlerel.PVDtPicker()
        Me.ChkData = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtKontrahent = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtKontrahent = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(508, 471)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.LblRachunekBankowy)
        Me.GBox01.Controls.Add(Me.CboRachunekBankowy)
        Me.GBox01.Controls.Add(Me.LblNrRachunku)
        Me.GBox01.Controls.Add(Me.TxtNrRachunku)
        Me.GBox01.Controls.Add(Me.LblPozycja)
        Me.GBox01.Controls.Add(Me.CboPozycja)
        Me.GBox01.Controls.Add(Me.BtPrint)
        Me.GBox01.Controls.Add(Me.LblTytulem)
        Me.GBox01.Controls.Add(Me.TxtTytulem)
        Me.GBox01.Controls.Add(Me.LblKwota)
        Me.GBox01.Controls.Add(Me.TxtKwota)
        Me.GBox01.Controls.Add(Me.DtData)
        Me.GBox01.Controls.Add(Me.ChkData)
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.BtKontrahent)
        Me.GBox01.Controls.Add(Me.TxtKontrahent)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(508, 471)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'LblRachunekBankowy
        '
        Me.LblRachunekBankowy.AutoSize = True
        Me.LblRachunekBankowy.Location = New System.Drawing.Point(12, 18)
        Me.LblRachunekBankowy.Name = "LblRachunekBankowy"
        Me.LblRachunekBankowy.Size = New System.Drawing.Size(80, 17)
        Me.LblRachunekBankowy.TabIndex = 18
        Me.LblRachunekBankowy.Text = "Z rachunku"
        '
        'CboRachunekBankowy
        '
        Me.CboRachunekBankowy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRachunekBankowy.FormattingEnabled = True
        Me.CboRachunekBankowy.Location = New System.Drawing.Point(12, 38)
        Me.CboRachunekBankowy.Name = "CboRachunekBankowy"
        Me.CboRachunekBankowy.Size = New System.Drawing.Size(480, 24)
        Me.CboRachunekBankowy.TabIndex = 0
        '
        'LblNrRachunku
        '
        Me.LblNrRachunku.AutoSize = True
        Me.LblNrRachunku.Location = New System.Drawing.Point(12, 146)
        Me.LblNrRachunku.Name = "LblNrRachunku"
        Me.LblNrRachunku.Size = New System.Drawing.Size(274, 17)
        Me.LblNrRachunku.TabIndex = 16
        Me.LblNrRachunku.Text = "Nurmer rachunku bankowego kontrahenta"
        '
        'TxtNrRachunku
        '
        Me.TxtNrRachunku.Location = New System.Drawing.Point(12, 166)
        Me.TxtNrRachunku.MaxLength = 26
        Me.TxtNrRachunku.Name = "TxtNrRachunku"
        Me.TxtNrRachunku.Size = New System.Drawing.Size(480, 22)
        Me.TxtNrRachunku.TabIndex = 3
        '
        'LblPozycja
        '
        Me.LblPozycja.AutoSize = True
        Me.LblPozycja.Location = New System.Drawing.Point(387, 299)
        Me.LblPozycja.Name = "LblPozycja"
        Me.LblPozycja.Size = New System.Drawing.Size(101, 17)
        Me.LblPozycja.TabIndex = 14
        Me.LblPozycja.Text = "Pozycja na str."
        '
        'CboPozycja
        '
        Me.CboPozycja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPozycja.FormattingEnabled = True
        Me.CboPozycja.Items.AddRange(New Object() {"1-2", "3-4", "1", "2", "3", "4"})
        Me.CboPozycja.Location = New System.Drawing.Point(387, 319)
        Me.CboPozycja.Name = "CboPozycja"
        Me.CboPozycja.Size = New System.Drawing.Size(105, 24)
        Me.CboPozycja.TabIndex = 8
        '
        'BtPrint
        '
        Me.BtPrint.Location = New System.Drawing.Point(394, 388)
        Me.BtPrint.Name = "BtPrint"
        Me.BtPrint.Size = New System.Drawing.Size(98, 28)
        Me.BtPrint.TabIndex = 9
        Me.BtPrint.Text = "Drukuj"
        Me.BtPrint.UseVisualStyleBackColor = True
        '
        'LblTytulem
        '
        Me.LblTytulem.AutoSize = True
        Me.LblTytulem.Location = New System.Drawing.Point(12, 217)
        Me.LblTytulem.Name = "LblTytulem"
        Me.LblTytulem.Size = New System.Drawing.Size(58, 17)
        Me.LblTytulem.TabIndex = 9
        Me.LblTytulem.Text = "Tytułem"
        '
        'TxtTytulem
        '
        Me.TxtTytulem.Location = New System.Drawing.Point(12, 237)
        Me.TxtTytulem.MaxLength = 80
        Me.TxtTytulem.Name = "TxtTytulem"
        Me.TxtTytulem.Size = New System.Drawing.Size(480, 22)
        Me.TxtTytulem.TabIndex = 4
        '
        'LblKwota
        '
        Me.LblKwota.AutoSize = True
        Me.LblKwota.Location = New System.Drawing.Point(266, 300)
        Me.LblKwota.Name = "LblKwota"
        Me.LblKwota.Size = New System.Drawing.Size(46, 17)
        Me.LblKwota.TabIndex = 7
        Me.LblKwota.Text = "Kwota"
        Me.LblKwota.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtKwota
        '
        Me.TxtKwota.Location = New System.Drawing.Point(186, 319)
        Me.TxtKwota.MaxLength = 12
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.Size = New System.Drawing.Size(126, 22)
        Me.TxtKwota.TabIndex = 7
        Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DtData
        '
        Me.DtData.CustomFormat = "yyyy-MM-dd"
        Me.DtData.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtData.Location = New System.Drawing.Point(12, 319)
        Me.DtData.Name = "DtData"
        Me.DtData.Size = New System.Drawing.Size(105, 22)
        Me.DtData.TabIndex = 6
        Me.DtData.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'ChkData
        '
        Me.ChkData.AutoSize = True
        Me.ChkData.Location = New System.Drawing.Point(12, 296)
        Me.ChkData.Name = "ChkData"
        Me.ChkData.Size = New System.Drawing.Size(103, 21)
        Me.ChkData.TabIndex = 5
        Me.ChkData.Text = "Drukuj datę"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(169, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Na rachunek kontrahenta"
        '
        'BtKontrahent
        '
        Me.BtKontrahent.ImageIndex = 0
        Me.BtKontrahent.ImageList = Me.ImgListBt
        Me.BtKontrahent.Location = New System.Drawing.Point(465, 97)
        Me.BtKontrahent.Name = "BtKontrahent"
        Me.BtKontrahent.Size = New System.Drawing.Size(27, 27)
        Me.BtKontrahent.TabIndex = 2
        Me.BtKontrahent.UseVisualStyleBackColor = True
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "Open16.ico")
        '
        'TxtKontrahent
        '
        Me.TxtKontrahent.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontrahent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKontrahent.Location = New System.Drawing.Point(12, 99)
        Me.TxtKontrahent.Name = "TxtKontrahent"
        Me.TxtKontrahent.Size = New System.Drawing.Size(447, 22)
        Me.TxtKontrahent.TabIndex = 1
        Me.TxtKontrahent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPrintPrzelew
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(508, 508)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrintPrzelew"
        Me.Text = "Przelew ""wychodzący"""
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtKontrahent As System.Windows.Forms.Label
    Friend WithEvents BtKontrahent As System.Windows.Forms.Button
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DtData As PVDtPicker
    Friend WithEvents ChkData As System.Windows.Forms.CheckBox
    Friend WithEvents TxtKwota As System.Windows.Forms.TextBox
    Friend WithEvents LblKwota As System.Windows.Forms.Label
    Friend WithEvents BtPrint As System.Windows.Forms.Button
    Friend WithEvents LblTytulem As System.Windows.Forms.Label
    Friend WithEvents TxtTytulem As System.Windows.Forms.TextBox
    Friend WithEvents LblPozycja As System.Windows.Forms.Label
    Friend WithEvents CboPozycja As System.Windows.Forms.ComboBox
    Friend WithEvents LblNrRachunku As System.Windows.Forms.Label
    Friend WithEvents TxtNrRachunku As System.Windows.Forms.TextBox
    Friend WithEvents LblRachunekBankowy As System.Windows.Forms.Label
    Friend WithEvents CboRachunekBankowy As System.Windows.Forms.ComboBox
End Class
