<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInstalacja
    Inherits frmBaseDbItem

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInstalacja))
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.LblDataPrzegladu = New System.Windows.Forms.Label
        Me.DtDataPrzegladu = New torlerel.PVDtPicker
        Me.LblStatus = New System.Windows.Forms.Label
        Me.CboStatus = New System.Windows.Forms.ComboBox
        Me.LblNrInstalacji = New System.Windows.Forms.Label
        Me.TxtNrInstalacji = New System.Windows.Forms.TextBox
        Me.LblOpis = New System.Windows.Forms.Label
        Me.TxtOpis = New System.Windows.Forms.TextBox
        Me.LblNazwa = New System.Windows.Forms.Label
        Me.TxtNazwa = New System.Windows.Forms.TextBox
        Me.LblDataOddania = New System.Windows.Forms.Label
        Me.DtDataOddania = New torlerel.PVDtPicker
        Me.BtZasoby = New System.Windows.Forms.Button
        Me.LblTypInstalacji = New System.Windows.Forms.Label
        Me.CboTypInstalacji = New System.Windows.Forms.ComboBox
        Me.LblLokalizacja = New System.Windows.Forms.Label
        Me.TxtLokalizacja = New System.Windows.Forms.TextBox
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(577, 272)
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblDataPrzegladu)
        Me.GBox.Controls.Add(Me.DtDataPrzegladu)
        Me.GBox.Controls.Add(Me.LblStatus)
        Me.GBox.Controls.Add(Me.CboStatus)
        Me.GBox.Controls.Add(Me.LblNrInstalacji)
        Me.GBox.Controls.Add(Me.TxtNrInstalacji)
        Me.GBox.Controls.Add(Me.LblOpis)
        Me.GBox.Controls.Add(Me.TxtOpis)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Controls.Add(Me.LblDataOddania)
        Me.GBox.Controls.Add(Me.DtDataOddania)
        Me.GBox.Controls.Add(Me.BtZasoby)
        Me.GBox.Controls.Add(Me.LblTypInstalacji)
        Me.GBox.Controls.Add(Me.CboTypInstalacji)
        Me.GBox.Controls.Add(Me.LblLokalizacja)
        Me.GBox.Controls.Add(Me.TxtLokalizacja)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(577, 272)
        Me.GBox.TabIndex = 1
        Me.GBox.TabStop = False
        '
        'LblDataPrzegladu
        '
        Me.LblDataPrzegladu.Location = New System.Drawing.Point(409, 122)
        Me.LblDataPrzegladu.Name = "LblDataPrzegladu"
        Me.LblDataPrzegladu.Size = New System.Drawing.Size(152, 19)
        Me.LblDataPrzegladu.TabIndex = 40
        Me.LblDataPrzegladu.Text = "Data nast. przeglądu"
        Me.LblDataPrzegladu.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'DtDataPrzegladu
        '
        Me.DtDataPrzegladu.CustomFormat = "yyyy-MM-dd"
        Me.DtDataPrzegladu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataPrzegladu.Location = New System.Drawing.Point(452, 145)
        Me.DtDataPrzegladu.Name = "DtDataPrzegladu"
        Me.DtDataPrzegladu.Size = New System.Drawing.Size(109, 22)
        Me.DtDataPrzegladu.TabIndex = 7
        Me.DtDataPrzegladu.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblStatus
        '
        Me.LblStatus.Location = New System.Drawing.Point(187, 119)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(92, 20)
        Me.LblStatus.TabIndex = 38
        Me.LblStatus.Text = "Status"
        Me.LblStatus.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboStatus
        '
        Me.CboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStatus.Location = New System.Drawing.Point(187, 144)
        Me.CboStatus.Name = "CboStatus"
        Me.CboStatus.Size = New System.Drawing.Size(213, 24)
        Me.CboStatus.TabIndex = 6
        '
        'LblNrInstalacji
        '
        Me.LblNrInstalacji.Location = New System.Drawing.Point(9, 69)
        Me.LblNrInstalacji.Name = "LblNrInstalacji"
        Me.LblNrInstalacji.Size = New System.Drawing.Size(120, 19)
        Me.LblNrInstalacji.TabIndex = 31
        Me.LblNrInstalacji.Text = "Nr instalacji"
        Me.LblNrInstalacji.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNrInstalacji
        '
        Me.TxtNrInstalacji.Location = New System.Drawing.Point(12, 91)
        Me.TxtNrInstalacji.MaxLength = 50
        Me.TxtNrInstalacji.Name = "TxtNrInstalacji"
        Me.TxtNrInstalacji.Size = New System.Drawing.Size(169, 22)
        Me.TxtNrInstalacji.TabIndex = 3
        Me.TxtNrInstalacji.Tag = ""
        '
        'LblOpis
        '
        Me.LblOpis.Location = New System.Drawing.Point(9, 171)
        Me.LblOpis.Name = "LblOpis"
        Me.LblOpis.Size = New System.Drawing.Size(242, 22)
        Me.LblOpis.TabIndex = 27
        Me.LblOpis.Text = "Opis"
        Me.LblOpis.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtOpis
        '
        Me.TxtOpis.Location = New System.Drawing.Point(12, 196)
        Me.TxtOpis.MaxLength = 200
        Me.TxtOpis.Multiline = True
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(549, 60)
        Me.TxtOpis.TabIndex = 8
        Me.TxtOpis.Tag = ""
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(184, 68)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(372, 19)
        Me.LblNazwa.TabIndex = 25
        Me.LblNazwa.Text = "Nazwa"
        Me.LblNazwa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(187, 91)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(374, 22)
        Me.TxtNazwa.TabIndex = 4
        Me.TxtNazwa.Tag = ""
        '
        'LblDataOddania
        '
        Me.LblDataOddania.Location = New System.Drawing.Point(9, 122)
        Me.LblDataOddania.Name = "LblDataOddania"
        Me.LblDataOddania.Size = New System.Drawing.Size(89, 19)
        Me.LblDataOddania.TabIndex = 23
        Me.LblDataOddania.Text = "Data oddania"
        Me.LblDataOddania.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DtDataOddania
        '
        Me.DtDataOddania.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOddania.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOddania.Location = New System.Drawing.Point(12, 145)
        Me.DtDataOddania.Name = "DtDataOddania"
        Me.DtDataOddania.Size = New System.Drawing.Size(105, 22)
        Me.DtDataOddania.TabIndex = 5
        Me.DtDataOddania.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'BtZasoby
        '
        Me.BtZasoby.ImageIndex = 0
        Me.BtZasoby.ImageList = Me.ImgListBt
        Me.BtZasoby.Location = New System.Drawing.Point(537, 39)
        Me.BtZasoby.Name = "BtZasoby"
        Me.BtZasoby.Size = New System.Drawing.Size(24, 21)
        Me.BtZasoby.TabIndex = 2
        '
        'LblTypInstalacji
        '
        Me.LblTypInstalacji.Location = New System.Drawing.Point(9, 18)
        Me.LblTypInstalacji.Name = "LblTypInstalacji"
        Me.LblTypInstalacji.Size = New System.Drawing.Size(108, 19)
        Me.LblTypInstalacji.TabIndex = 17
        Me.LblTypInstalacji.Text = "Rodzaj instalacji"
        Me.LblTypInstalacji.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboTypInstalacji
        '
        Me.CboTypInstalacji.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypInstalacji.Location = New System.Drawing.Point(12, 40)
        Me.CboTypInstalacji.Name = "CboTypInstalacji"
        Me.CboTypInstalacji.Size = New System.Drawing.Size(169, 24)
        Me.CboTypInstalacji.TabIndex = 0
        '
        'LblLokalizacja
        '
        Me.LblLokalizacja.Location = New System.Drawing.Point(184, 16)
        Me.LblLokalizacja.Name = "LblLokalizacja"
        Me.LblLokalizacja.Size = New System.Drawing.Size(123, 19)
        Me.LblLokalizacja.TabIndex = 16
        Me.LblLokalizacja.Text = "Lokalizacja"
        Me.LblLokalizacja.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtLokalizacja
        '
        Me.TxtLokalizacja.Enabled = False
        Me.TxtLokalizacja.Location = New System.Drawing.Point(187, 40)
        Me.TxtLokalizacja.MaxLength = 200
        Me.TxtLokalizacja.Name = "TxtLokalizacja"
        Me.TxtLokalizacja.Size = New System.Drawing.Size(344, 22)
        Me.TxtLokalizacja.TabIndex = 1
        Me.TxtLokalizacja.Tag = ""
        '
        'frmInstalacja
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(577, 309)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmInstalacja"
        Me.Text = "Instalacja"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents CboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents LblNrInstalacji As System.Windows.Forms.Label
    Friend WithEvents TxtNrInstalacji As System.Windows.Forms.TextBox
    Friend WithEvents LblOpis As System.Windows.Forms.Label
    Friend WithEvents TxtOpis As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents LblDataOddania As System.Windows.Forms.Label
    Friend WithEvents DtDataOddania As torlerel.PVDtPicker
    Friend WithEvents BtZasoby As System.Windows.Forms.Button
    Friend WithEvents LblTypInstalacji As System.Windows.Forms.Label
    Friend WithEvents CboTypInstalacji As System.Windows.Forms.ComboBox
    Friend WithEvents LblLokalizacja As System.Windows.Forms.Label
    Friend WithEvents TxtLokalizacja As System.Windows.Forms.TextBox
    Friend WithEvents LblDataPrzegladu As System.Windows.Forms.Label
    Friend WithEvents DtDataPrzegladu As torlerel.PVDtPicker
End Class
