<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmRejestrUmow
    Inherits torlerel.frmBaseDbItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRejestrUmow))
        Me.PnlForm = New System.Windows.Forms.Panel()
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.BtKatalog = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.ChkAutoNumer = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtKatalogPlikow = New System.Windows.Forms.TextBox()
        Me.LblKontekst = New System.Windows.Forms.Label()
        Me.CboKontekst = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtSymbol = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.PnlForm.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlForm)
        Me.PanelFill.Size = New System.Drawing.Size(535, 244)
        '
        'PnlForm
        '
        Me.PnlForm.Controls.Add(Me.GBox01)
        Me.PnlForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlForm.Location = New System.Drawing.Point(0, 0)
        Me.PnlForm.Name = "PnlForm"
        Me.PnlForm.Size = New System.Drawing.Size(535, 244)
        Me.PnlForm.TabIndex = 0
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.BtKatalog)
        Me.GBox01.Controls.Add(Me.ChkAutoNumer)
        Me.GBox01.Controls.Add(Me.Label4)
        Me.GBox01.Controls.Add(Me.TxtKatalogPlikow)
        Me.GBox01.Controls.Add(Me.LblKontekst)
        Me.GBox01.Controls.Add(Me.CboKontekst)
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.TxtNazwa)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.TxtSymbol)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(535, 244)
        Me.GBox01.TabIndex = 1
        Me.GBox01.TabStop = False
        '
        'BtKatalog
        '
        Me.BtKatalog.ImageIndex = 0
        Me.BtKatalog.ImageList = Me.ImgListBt
        Me.BtKatalog.Location = New System.Drawing.Point(492, 193)
        Me.BtKatalog.Name = "BtKatalog"
        Me.BtKatalog.Size = New System.Drawing.Size(29, 26)
        Me.BtKatalog.TabIndex = 9
        Me.BtKatalog.Tag = ""
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "Delete16.ico")
        '
        'ChkAutoNumer
        '
        Me.ChkAutoNumer.AutoSize = True
        Me.ChkAutoNumer.Location = New System.Drawing.Point(306, 127)
        Me.ChkAutoNumer.Name = "ChkAutoNumer"
        Me.ChkAutoNumer.Size = New System.Drawing.Size(189, 21)
        Me.ChkAutoNumer.TabIndex = 3
        Me.ChkAutoNumer.Text = "Automatyczna numeracja"
        Me.ChkAutoNumer.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 175)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(393, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Katalog plików  (dla każdego rejestru wskaż odrębny katalog)"
        '
        'TxtKatalogPlikow
        '
        Me.TxtKatalogPlikow.Enabled = False
        Me.TxtKatalogPlikow.Location = New System.Drawing.Point(12, 195)
        Me.TxtKatalogPlikow.Name = "TxtKatalogPlikow"
        Me.TxtKatalogPlikow.Size = New System.Drawing.Size(474, 22)
        Me.TxtKatalogPlikow.TabIndex = 4
        '
        'LblKontekst
        '
        Me.LblKontekst.AutoSize = True
        Me.LblKontekst.Location = New System.Drawing.Point(12, 104)
        Me.LblKontekst.Name = "LblKontekst"
        Me.LblKontekst.Size = New System.Drawing.Size(63, 17)
        Me.LblKontekst.TabIndex = 5
        Me.LblKontekst.Text = "Kontekst"
        '
        'CboKontekst
        '
        Me.CboKontekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKontekst.FormattingEnabled = True
        Me.CboKontekst.Location = New System.Drawing.Point(12, 124)
        Me.CboKontekst.Name = "CboKontekst"
        Me.CboKontekst.Size = New System.Drawing.Size(237, 24)
        Me.CboKontekst.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(115, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(118, 54)
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(403, 22)
        Me.TxtNazwa.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Symbol"
        '
        'TxtSymbol
        '
        Me.TxtSymbol.Location = New System.Drawing.Point(12, 54)
        Me.TxtSymbol.MaxLength = 4
        Me.TxtSymbol.Name = "TxtSymbol"
        Me.TxtSymbol.Size = New System.Drawing.Size(100, 22)
        Me.TxtSymbol.TabIndex = 0
        '
        'frmRejestrUmow
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(535, 281)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRejestrUmow"
        Me.Text = "Rejestr umów"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlForm.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlForm As System.Windows.Forms.Panel
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtKatalogPlikow As System.Windows.Forms.TextBox
    Friend WithEvents LblKontekst As System.Windows.Forms.Label
    Friend WithEvents CboKontekst As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents ChkAutoNumer As System.Windows.Forms.CheckBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents BtKatalog As System.Windows.Forms.Button
End Class
