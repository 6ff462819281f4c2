<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTxtImportFile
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTxtImportFile))
        Me.PnlTop = New System.Windows.Forms.Panel
        Me.GBoxTop = New System.Windows.Forms.GroupBox
        Me.BtOpenFile = New System.Windows.Forms.Button
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.CboFileType = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtFileName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CboOkres = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtLoadFile = New System.Windows.Forms.Button
        Me.PnlFill = New System.Windows.Forms.Panel
        Me.PnlListVDokumenty = New System.Windows.Forms.Panel
        Me.GBoxListVDokumenty = New System.Windows.Forms.GroupBox
        Me.ListVDokumenty = New System.Windows.Forms.ListView
        Me.CHStatus = New System.Windows.Forms.ColumnHeader
        Me.CHRejestr = New System.Windows.Forms.ColumnHeader
        Me.CHData = New System.Windows.Forms.ColumnHeader
        Me.CHNrDokumentu = New System.Windows.Forms.ColumnHeader
        Me.CHNazwaTresc = New System.Windows.Forms.ColumnHeader
        Me.ImageListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlListVPozycje = New System.Windows.Forms.Panel
        Me.GBoxPozycje = New System.Windows.Forms.GroupBox
        Me.ListVPozycje = New System.Windows.Forms.ListView
        Me.CHPozycjeNrKonta = New System.Windows.Forms.ColumnHeader
        Me.CHPozycjeNazwaKonta = New System.Windows.Forms.ColumnHeader
        Me.CHPozycjeKwotaWn = New System.Windows.Forms.ColumnHeader
        Me.CHPozycjeKwotaMa = New System.Windows.Forms.ColumnHeader
        Me.CHPozycjeOpis = New System.Windows.Forms.ColumnHeader
        Me.BtKsieguj = New System.Windows.Forms.Button
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.PnlListVDokumenty.SuspendLayout()
        Me.GBoxListVDokumenty.SuspendLayout()
        Me.PnlListVPozycje.SuspendLayout()
        Me.GBoxPozycje.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(722, 465)
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxTop)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(722, 132)
        Me.PnlTop.TabIndex = 0
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.BtKsieguj)
        Me.GBoxTop.Controls.Add(Me.BtOpenFile)
        Me.GBoxTop.Controls.Add(Me.CboFileType)
        Me.GBoxTop.Controls.Add(Me.Label3)
        Me.GBoxTop.Controls.Add(Me.TxtFileName)
        Me.GBoxTop.Controls.Add(Me.Label2)
        Me.GBoxTop.Controls.Add(Me.CboOkres)
        Me.GBoxTop.Controls.Add(Me.Label1)
        Me.GBoxTop.Controls.Add(Me.BtLoadFile)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(722, 132)
        Me.GBoxTop.TabIndex = 0
        Me.GBoxTop.TabStop = False
        '
        'BtOpenFile
        '
        Me.BtOpenFile.ImageIndex = 0
        Me.BtOpenFile.ImageList = Me.ImageList
        Me.BtOpenFile.Location = New System.Drawing.Point(558, 35)
        Me.BtOpenFile.Name = "BtOpenFile"
        Me.BtOpenFile.Size = New System.Drawing.Size(25, 25)
        Me.BtOpenFile.TabIndex = 7
        Me.BtOpenFile.UseVisualStyleBackColor = True
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "Open16.ico")
        '
        'CboFileType
        '
        Me.CboFileType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFileType.FormattingEnabled = True
        Me.CboFileType.Location = New System.Drawing.Point(12, 36)
        Me.CboFileType.Name = "CboFileType"
        Me.CboFileType.Size = New System.Drawing.Size(196, 24)
        Me.CboFileType.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Format pliku"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtFileName
        '
        Me.TxtFileName.Location = New System.Drawing.Point(223, 37)
        Me.TxtFileName.Name = "TxtFileName"
        Me.TxtFileName.Size = New System.Drawing.Size(329, 22)
        Me.TxtFileName.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(220, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(236, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Plik z dokumentami do importowania"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.FormattingEnabled = True
        Me.CboOkres.Location = New System.Drawing.Point(12, 90)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(104, 24)
        Me.CboOkres.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Okres księgowy"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'BtLoadFile
        '
        Me.BtLoadFile.Location = New System.Drawing.Point(606, 34)
        Me.BtLoadFile.Name = "BtLoadFile"
        Me.BtLoadFile.Size = New System.Drawing.Size(104, 27)
        Me.BtLoadFile.TabIndex = 0
        Me.BtLoadFile.Text = "Wczytaj"
        Me.BtLoadFile.UseVisualStyleBackColor = True
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.PnlListVDokumenty)
        Me.PnlFill.Controls.Add(Me.PnlListVPozycje)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 132)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(722, 333)
        Me.PnlFill.TabIndex = 1
        '
        'PnlListVDokumenty
        '
        Me.PnlListVDokumenty.Controls.Add(Me.GBoxListVDokumenty)
        Me.PnlListVDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListVDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.PnlListVDokumenty.Name = "PnlListVDokumenty"
        Me.PnlListVDokumenty.Size = New System.Drawing.Size(722, 218)
        Me.PnlListVDokumenty.TabIndex = 2
        '
        'GBoxListVDokumenty
        '
        Me.GBoxListVDokumenty.Controls.Add(Me.ListVDokumenty)
        Me.GBoxListVDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxListVDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.GBoxListVDokumenty.Name = "GBoxListVDokumenty"
        Me.GBoxListVDokumenty.Size = New System.Drawing.Size(722, 218)
        Me.GBoxListVDokumenty.TabIndex = 0
        Me.GBoxListVDokumenty.TabStop = False
        Me.GBoxListVDokumenty.Text = "Dokumenty"
        '
        'ListVDokumenty
        '
        Me.ListVDokumenty.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHStatus, Me.CHRejestr, Me.CHData, Me.CHNrDokumentu, Me.CHNazwaTresc})
        Me.ListVDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVDokumenty.FullRowSelect = True
        Me.ListVDokumenty.Location = New System.Drawing.Point(3, 18)
        Me.ListVDokumenty.Name = "ListVDokumenty"
        Me.ListVDokumenty.Size = New System.Drawing.Size(716, 197)
        Me.ListVDokumenty.SmallImageList = Me.ImageListV
        Me.ListVDokumenty.TabIndex = 0
        Me.ListVDokumenty.UseCompatibleStateImageBehavior = False
        Me.ListVDokumenty.View = System.Windows.Forms.View.Details
        '
        'CHStatus
        '
        Me.CHStatus.Text = "S"
        '
        'CHRejestr
        '
        Me.CHRejestr.Text = "Rejestr"
        Me.CHRejestr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHRejestr.Width = 70
        '
        'CHData
        '
        Me.CHData.Text = "Data dok."
        Me.CHData.Width = 90
        '
        'CHNrDokumentu
        '
        Me.CHNrDokumentu.Text = "Nr dok."
        Me.CHNrDokumentu.Width = 120
        '
        'CHNazwaTresc
        '
        Me.CHNazwaTresc.Text = "Nazwa / treść dokumentu"
        Me.CHNazwaTresc.Width = 300
        '
        'ImageListV
        '
        Me.ImageListV.ImageStream = CType(resources.GetObject("ImageListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListV.Images.SetKeyName(0, "Plus.ICO")
        Me.ImageListV.Images.SetKeyName(1, "Minus.ico")
        '
        'PnlListVPozycje
        '
        Me.PnlListVPozycje.Controls.Add(Me.GBoxPozycje)
        Me.PnlListVPozycje.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlListVPozycje.Location = New System.Drawing.Point(0, 218)
        Me.PnlListVPozycje.Name = "PnlListVPozycje"
        Me.PnlListVPozycje.Size = New System.Drawing.Size(722, 115)
        Me.PnlListVPozycje.TabIndex = 1
        '
        'GBoxPozycje
        '
        Me.GBoxPozycje.Controls.Add(Me.ListVPozycje)
        Me.GBoxPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxPozycje.Location = New System.Drawing.Point(0, 0)
        Me.GBoxPozycje.Name = "GBoxPozycje"
        Me.GBoxPozycje.Size = New System.Drawing.Size(722, 115)
        Me.GBoxPozycje.TabIndex = 0
        Me.GBoxPozycje.TabStop = False
        Me.GBoxPozycje.Text = "Pozycje dokumentu"
        '
        'ListVPozycje
        '
        Me.ListVPozycje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHPozycjeNrKonta, Me.CHPozycjeNazwaKonta, Me.CHPozycjeKwotaWn, Me.CHPozycjeKwotaMa, Me.CHPozycjeOpis})
        Me.ListVPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVPozycje.FullRowSelect = True
        Me.ListVPozycje.Location = New System.Drawing.Point(3, 18)
        Me.ListVPozycje.MultiSelect = False
        Me.ListVPozycje.Name = "ListVPozycje"
        Me.ListVPozycje.Size = New System.Drawing.Size(716, 94)
        Me.ListVPozycje.SmallImageList = Me.ImageListV
        Me.ListVPozycje.TabIndex = 0
        Me.ListVPozycje.UseCompatibleStateImageBehavior = False
        Me.ListVPozycje.View = System.Windows.Forms.View.Details
        '
        'CHPozycjeNrKonta
        '
        Me.CHPozycjeNrKonta.Text = "Nr konta"
        Me.CHPozycjeNrKonta.Width = 120
        '
        'CHPozycjeNazwaKonta
        '
        Me.CHPozycjeNazwaKonta.Text = "Nazwa konta"
        Me.CHPozycjeNazwaKonta.Width = 200
        '
        'CHPozycjeKwotaWn
        '
        Me.CHPozycjeKwotaWn.Text = "Kwota Wn"
        Me.CHPozycjeKwotaWn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHPozycjeKwotaWn.Width = 100
        '
        'CHPozycjeKwotaMa
        '
        Me.CHPozycjeKwotaMa.Text = "Kwota Ma"
        Me.CHPozycjeKwotaMa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHPozycjeKwotaMa.Width = 100
        '
        'CHPozycjeOpis
        '
        Me.CHPozycjeOpis.Text = "Opis"
        Me.CHPozycjeOpis.Width = 120
        '
        'BtKsieguj
        '
        Me.BtKsieguj.Location = New System.Drawing.Point(122, 88)
        Me.BtKsieguj.Name = "BtKsieguj"
        Me.BtKsieguj.Size = New System.Drawing.Size(86, 27)
        Me.BtKsieguj.TabIndex = 8
        Me.BtKsieguj.Text = "Księguj"
        Me.BtKsieguj.UseVisualStyleBackColor = True
        '
        'frmTxtImportFile
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(722, 502)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Name = "frmTxtImportFile"
        Me.Text = "Import dokumentów księgowych z pliku tekstowego"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.PnlFill.ResumeLayout(False)
        Me.PnlListVDokumenty.ResumeLayout(False)
        Me.GBoxListVDokumenty.ResumeLayout(False)
        Me.PnlListVPozycje.ResumeLayout(False)
        Me.GBoxPozycje.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents BtLoadFile As System.Windows.Forms.Button
    Friend WithEvents GBoxListVDokumenty As System.Windows.Forms.GroupBox
    Friend WithEvents ListVDokumenty As System.Windows.Forms.ListView
    Friend WithEvents CHData As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNrDokumentu As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNazwaTresc As System.Windows.Forms.ColumnHeader
    Friend WithEvents TxtFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtOpenFile As System.Windows.Forms.Button
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents CboFileType As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CHStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHRejestr As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageListV As System.Windows.Forms.ImageList
    Friend WithEvents PnlListVDokumenty As System.Windows.Forms.Panel
    Friend WithEvents PnlListVPozycje As System.Windows.Forms.Panel
    Friend WithEvents GBoxPozycje As System.Windows.Forms.GroupBox
    Friend WithEvents ListVPozycje As System.Windows.Forms.ListView
    Friend WithEvents CHPozycjeNrKonta As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPozycjeNazwaKonta As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPozycjeKwotaWn As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPozycjeKwotaMa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPozycjeOpis As System.Windows.Forms.ColumnHeader
    Friend WithEvents BtKsieguj As System.Windows.Forms.Button
End Class
