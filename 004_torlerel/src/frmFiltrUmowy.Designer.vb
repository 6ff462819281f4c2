<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrUmowy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrUmowy))
        Me.GBoxWlasciciel = New System.Windows.Forms.GroupBox()
        Me.TxtKontrahent = New System.Windows.Forms.Label()
        Me.ChkKontrahent = New System.Windows.Forms.CheckBox()
        Me.GBoxRejestrUmow = New System.Windows.Forms.GroupBox()
        Me.CboRejestrUmow = New System.Windows.Forms.ComboBox()
        Me.ChkRejestrUmow = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DtDataUmowyDo = New torlerel.PVDtPicker()
        Me.DtDataUmowyOd = New torlerel.PVDtPicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkDataUmowy = New System.Windows.Forms.CheckBox()
        Me.GBoxDataDokumentu = New System.Windows.Forms.GroupBox()
        Me.DtDataDo = New torlerel.PVDtPicker()
        Me.DtDataOd = New torlerel.PVDtPicker()
        Me.LblDataDo = New System.Windows.Forms.Label()
        Me.ChkData = New System.Windows.Forms.CheckBox()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.BtKontrahent = New System.Windows.Forms.Button()
        Me.PanelFill.SuspendLayout()
        Me.GBoxWlasciciel.SuspendLayout()
        Me.GBoxRejestrUmow.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GBoxDataDokumentu.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxWlasciciel)
        Me.PanelFill.Controls.Add(Me.GBoxRejestrUmow)
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Controls.Add(Me.GBoxDataDokumentu)
        Me.PanelFill.Size = New System.Drawing.Size(698, 274)
        '
        'GBoxWlasciciel
        '
        Me.GBoxWlasciciel.Controls.Add(Me.BtKontrahent)
        Me.GBoxWlasciciel.Controls.Add(Me.TxtKontrahent)
        Me.GBoxWlasciciel.Controls.Add(Me.ChkKontrahent)
        Me.GBoxWlasciciel.Location = New System.Drawing.Point(3, 165)
        Me.GBoxWlasciciel.Name = "GBoxWlasciciel"
        Me.GBoxWlasciciel.Size = New System.Drawing.Size(689, 102)
        Me.GBoxWlasciciel.TabIndex = 20
        Me.GBoxWlasciciel.TabStop = False
        Me.GBoxWlasciciel.Text = "Kontrahent"
        '
        'TxtKontrahent
        '
        Me.TxtKontrahent.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontrahent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKontrahent.Location = New System.Drawing.Point(29, 51)
        Me.TxtKontrahent.Name = "TxtKontrahent"
        Me.TxtKontrahent.Size = New System.Drawing.Size(602, 23)
        Me.TxtKontrahent.TabIndex = 1
        Me.TxtKontrahent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkKontrahent
        '
        Me.ChkKontrahent.AutoSize = True
        Me.ChkKontrahent.Location = New System.Drawing.Point(29, 28)
        Me.ChkKontrahent.Name = "ChkKontrahent"
        Me.ChkKontrahent.Size = New System.Drawing.Size(100, 21)
        Me.ChkKontrahent.TabIndex = 0
        Me.ChkKontrahent.Text = "Kontrahent"
        '
        'GBoxRejestrUmow
        '
        Me.GBoxRejestrUmow.Controls.Add(Me.CboRejestrUmow)
        Me.GBoxRejestrUmow.Controls.Add(Me.ChkRejestrUmow)
        Me.GBoxRejestrUmow.Location = New System.Drawing.Point(351, 3)
        Me.GBoxRejestrUmow.Name = "GBoxRejestrUmow"
        Me.GBoxRejestrUmow.Size = New System.Drawing.Size(341, 156)
        Me.GBoxRejestrUmow.TabIndex = 18
        Me.GBoxRejestrUmow.TabStop = False
        Me.GBoxRejestrUmow.Text = "Rejestr umów"
        '
        'CboRejestrUmow
        '
        Me.CboRejestrUmow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRejestrUmow.Location = New System.Drawing.Point(29, 51)
        Me.CboRejestrUmow.Name = "CboRejestrUmow"
        Me.CboRejestrUmow.Size = New System.Drawing.Size(288, 24)
        Me.CboRejestrUmow.TabIndex = 1
        '
        'ChkRejestrUmow
        '
        Me.ChkRejestrUmow.Location = New System.Drawing.Point(29, 24)
        Me.ChkRejestrUmow.Name = "ChkRejestrUmow"
        Me.ChkRejestrUmow.Size = New System.Drawing.Size(230, 27)
        Me.ChkRejestrUmow.TabIndex = 0
        Me.ChkRejestrUmow.Text = "Rejestr umów"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DtDataUmowyDo)
        Me.GroupBox1.Controls.Add(Me.DtDataUmowyOd)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ChkDataUmowy)
        Me.GroupBox1.Location = New System.Drawing.Point(177, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 156)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Data umowy"
        '
        'DtDataUmowyDo
        '
        Me.DtDataUmowyDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataUmowyDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataUmowyDo.Location = New System.Drawing.Point(29, 109)
        Me.DtDataUmowyDo.Name = "DtDataUmowyDo"
        Me.DtDataUmowyDo.Size = New System.Drawing.Size(105, 22)
        Me.DtDataUmowyDo.TabIndex = 4
        Me.DtDataUmowyDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataUmowyOd
        '
        Me.DtDataUmowyOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataUmowyOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataUmowyOd.Location = New System.Drawing.Point(29, 51)
        Me.DtDataUmowyOd.Name = "DtDataUmowyOd"
        Me.DtDataUmowyOd.Size = New System.Drawing.Size(105, 22)
        Me.DtDataUmowyOd.TabIndex = 3
        Me.DtDataUmowyOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(29, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Do:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ChkDataUmowy
        '
        Me.ChkDataUmowy.Location = New System.Drawing.Point(29, 28)
        Me.ChkDataUmowy.Name = "ChkDataUmowy"
        Me.ChkDataUmowy.Size = New System.Drawing.Size(105, 18)
        Me.ChkDataUmowy.TabIndex = 0
        Me.ChkDataUmowy.Text = "Od:"
        '
        'GBoxDataDokumentu
        '
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataOd)
        Me.GBoxDataDokumentu.Controls.Add(Me.LblDataDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.ChkData)
        Me.GBoxDataDokumentu.Location = New System.Drawing.Point(3, 3)
        Me.GBoxDataDokumentu.Name = "GBoxDataDokumentu"
        Me.GBoxDataDokumentu.Size = New System.Drawing.Size(168, 156)
        Me.GBoxDataDokumentu.TabIndex = 16
        Me.GBoxDataDokumentu.TabStop = False
        Me.GBoxDataDokumentu.Text = "Data sprawy"
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(29, 109)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(105, 22)
        Me.DtDataDo.TabIndex = 4
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(29, 51)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(105, 22)
        Me.DtDataOd.TabIndex = 3
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDo
        '
        Me.LblDataDo.Location = New System.Drawing.Point(29, 86)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(120, 18)
        Me.LblDataDo.TabIndex = 2
        Me.LblDataDo.Text = "Do:"
        Me.LblDataDo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ChkData
        '
        Me.ChkData.Location = New System.Drawing.Point(29, 28)
        Me.ChkData.Name = "ChkData"
        Me.ChkData.Size = New System.Drawing.Size(105, 18)
        Me.ChkData.TabIndex = 0
        Me.ChkData.Text = "Od:"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'BtKontrahent
        '
        Me.BtKontrahent.ImageIndex = 0
        Me.BtKontrahent.ImageList = Me.ImgListBt
        Me.BtKontrahent.Location = New System.Drawing.Point(637, 49)
        Me.BtKontrahent.Name = "BtKontrahent"
        Me.BtKontrahent.Size = New System.Drawing.Size(28, 26)
        Me.BtKontrahent.TabIndex = 3
        Me.BtKontrahent.Tag = "KONTRAHENT"
        '
        'frmFiltrUmowy
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(698, 311)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrUmowy"
        Me.Text = "Kryteria przeglądania - umowy"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxWlasciciel.ResumeLayout(False)
        Me.GBoxWlasciciel.PerformLayout()
        Me.GBoxRejestrUmow.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GBoxDataDokumentu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBoxWlasciciel As GroupBox
    Friend WithEvents TxtKontrahent As Label
    Friend WithEvents ChkKontrahent As CheckBox
    Friend WithEvents GBoxRejestrUmow As GroupBox
    Friend WithEvents CboRejestrUmow As ComboBox
    Friend WithEvents ChkRejestrUmow As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DtDataUmowyDo As PVDtPicker
    Friend WithEvents DtDataUmowyOd As PVDtPicker
    Friend WithEvents Label1 As Label
    Friend WithEvents ChkDataUmowy As CheckBox
    Friend WithEvents GBoxDataDokumentu As GroupBox
    Friend WithEvents DtDataDo As PVDtPicker
    Friend WithEvents DtDataOd As PVDtPicker
    Friend WithEvents LblDataDo As Label
    Friend WithEvents ChkData As CheckBox
    Friend WithEvents ImgListBt As ImageList
    Friend WithEvents BtKontrahent As Button
End Class
