<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmRodzajDokumentuST
    Inherits torlerel.frmBaseDbItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PnlFill As System.Windows.Forms.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRodzajDokumentuST))
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.GBoxOgolne = New System.Windows.Forms.GroupBox()
        Me.BtSchematKsST = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtSchematKsST = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.CboRola = New System.Windows.Forms.ComboBox()
        Me.LblTyp = New System.Windows.Forms.Label()
        Me.LblSymbol = New System.Windows.Forms.Label()
        Me.TxtSymbol = New System.Windows.Forms.TextBox()
        Me.CboRejestrDokumentow = New System.Windows.Forms.ComboBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.CboSposobKsiegowania = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxOgolne.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Size = New System.Drawing.Size(394, 357)
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxOgolne)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(394, 357)
        Me.PnlFill.TabIndex = 0
        '
        'GBoxOgolne
        '
        Me.GBoxOgolne.Controls.Add(Me.Label3)
        Me.GBoxOgolne.Controls.Add(Me.Label2)
        Me.GBoxOgolne.Controls.Add(Me.CboSposobKsiegowania)
        Me.GBoxOgolne.Controls.Add(Me.BtSchematKsST)
        Me.GBoxOgolne.Controls.Add(Me.TxtSchematKsST)
        Me.GBoxOgolne.Controls.Add(Me.Label1)
        Me.GBoxOgolne.Controls.Add(Me.Label4)
        Me.GBoxOgolne.Controls.Add(Me.TxtSort)
        Me.GBoxOgolne.Controls.Add(Me.CboRola)
        Me.GBoxOgolne.Controls.Add(Me.LblTyp)
        Me.GBoxOgolne.Controls.Add(Me.LblSymbol)
        Me.GBoxOgolne.Controls.Add(Me.TxtSymbol)
        Me.GBoxOgolne.Controls.Add(Me.CboRejestrDokumentow)
        Me.GBoxOgolne.Controls.Add(Me.LblNazwa)
        Me.GBoxOgolne.Controls.Add(Me.TxtNazwa)
        Me.GBoxOgolne.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxOgolne.Location = New System.Drawing.Point(0, 0)
        Me.GBoxOgolne.Name = "GBoxOgolne"
        Me.GBoxOgolne.Size = New System.Drawing.Size(394, 357)
        Me.GBoxOgolne.TabIndex = 2
        Me.GBoxOgolne.TabStop = False
        '
        'BtSchematKsST
        '
        Me.BtSchematKsST.ImageIndex = 0
        Me.BtSchematKsST.ImageList = Me.ImgListBt
        Me.BtSchematKsST.Location = New System.Drawing.Point(351, 296)
        Me.BtSchematKsST.Name = "BtSchematKsST"
        Me.BtSchematKsST.Size = New System.Drawing.Size(28, 26)
        Me.BtSchematKsST.TabIndex = 35
        Me.BtSchematKsST.Tag = "SCHEMATKS"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'TxtSchematKsST
        '
        Me.TxtSchematKsST.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSchematKsST.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtSchematKsST.Location = New System.Drawing.Point(16, 298)
        Me.TxtSchematKsST.Name = "TxtSchematKsST"
        Me.TxtSchematKsST.Size = New System.Drawing.Size(329, 23)
        Me.TxtSchematKsST.TabIndex = 34
        Me.TxtSchematKsST.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 273)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 16)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Schemat księgowania"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(322, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 16)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Kolejność"
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(321, 38)
        Me.TxtSort.MaxLength = 4
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(58, 22)
        Me.TxtSort.TabIndex = 2
        Me.TxtSort.Tag = ""
        Me.TxtSort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CboRola
        '
        Me.CboRola.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRola.Location = New System.Drawing.Point(12, 93)
        Me.CboRola.Name = "CboRola"
        Me.CboRola.Size = New System.Drawing.Size(367, 24)
        Me.CboRola.TabIndex = 2
        '
        'LblTyp
        '
        Me.LblTyp.AutoSize = True
        Me.LblTyp.Location = New System.Drawing.Point(12, 73)
        Me.LblTyp.Name = "LblTyp"
        Me.LblTyp.Size = New System.Drawing.Size(36, 16)
        Me.LblTyp.TabIndex = 23
        Me.LblTyp.Text = "Rola"
        Me.LblTyp.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblSymbol
        '
        Me.LblSymbol.AutoSize = True
        Me.LblSymbol.Location = New System.Drawing.Point(12, 16)
        Me.LblSymbol.Name = "LblSymbol"
        Me.LblSymbol.Size = New System.Drawing.Size(53, 16)
        Me.LblSymbol.TabIndex = 17
        Me.LblSymbol.Text = "Symbol"
        '
        'TxtSymbol
        '
        Me.TxtSymbol.Location = New System.Drawing.Point(12, 38)
        Me.TxtSymbol.MaxLength = 3
        Me.TxtSymbol.Name = "TxtSymbol"
        Me.TxtSymbol.Size = New System.Drawing.Size(48, 22)
        Me.TxtSymbol.TabIndex = 0
        Me.TxtSymbol.Tag = ""
        '
        'CboRejestrDokumentow
        '
        Me.CboRejestrDokumentow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRejestrDokumentow.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboRejestrDokumentow.Location = New System.Drawing.Point(12, 228)
        Me.CboRejestrDokumentow.Name = "CboRejestrDokumentow"
        Me.CboRejestrDokumentow.Size = New System.Drawing.Size(367, 24)
        Me.CboRejestrDokumentow.TabIndex = 5
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(68, 16)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(48, 16)
        Me.LblNazwa.TabIndex = 13
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(68, 38)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(248, 22)
        Me.TxtNazwa.TabIndex = 1
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'CboSposobKsiegowania
        '
        Me.CboSposobKsiegowania.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSposobKsiegowania.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboSposobKsiegowania.Location = New System.Drawing.Point(14, 158)
        Me.CboSposobKsiegowania.Name = "CboSposobKsiegowania"
        Me.CboSposobKsiegowania.Size = New System.Drawing.Size(367, 24)
        Me.CboSposobKsiegowania.TabIndex = 36
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 137)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 16)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Sposób księgowania"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 207)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(203, 16)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Rejestr dokumentów księgowych"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'FrmRodzajDokumentuST
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(394, 394)
        Me.Name = "FrmRodzajDokumentuST"
        Me.Text = "Rodzaj dokumentu ST"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxOgolne.ResumeLayout(False)
        Me.GBoxOgolne.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBoxOgolne As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtSort As System.Windows.Forms.TextBox
    Friend WithEvents CboRola As System.Windows.Forms.ComboBox
    Friend WithEvents LblTyp As System.Windows.Forms.Label
    Friend WithEvents LblSymbol As System.Windows.Forms.Label
    Friend WithEvents TxtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents CboRejestrDokumentow As System.Windows.Forms.ComboBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtSchematKsST As System.Windows.Forms.Button
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents TxtSchematKsST As System.Windows.Forms.Label
    Friend WithEvents Label2 As Label
    Friend WithEvents CboSposobKsiegowania As ComboBox
    Friend WithEvents Label3 As Label
End Class
