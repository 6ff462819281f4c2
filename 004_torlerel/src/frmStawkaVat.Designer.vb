<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStawkaVat
    Inherits frmBaseDbItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents LblStawka As System.Windows.Forms.Label
    Friend WithEvents TxtStawka As System.Windows.Forms.TextBox
    Friend WithEvents BtKontoVatNalezny As System.Windows.Forms.Button
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents TxtKontoVatNalezny As System.Windows.Forms.Label
    Friend WithEvents LblKontoVatNalezny As System.Windows.Forms.Label
    Friend WithEvents TxtKontoVatNaliczony As System.Windows.Forms.Label
    Friend WithEvents LblKontoVatNaliczony As System.Windows.Forms.Label
    Friend WithEvents TxtVatTerminPlatnosci As System.Windows.Forms.Label
    Friend WithEvents LblVatTerminPlatnosci As System.Windows.Forms.Label
    Friend WithEvents BtVatTerminPlatnosci As System.Windows.Forms.Button
    Friend WithEvents CboTypPtu As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtSymbolKsef As System.Windows.Forms.Button
    Friend WithEvents TxtSymbolKsef As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtKontoVatNaliczony As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStawkaVat))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.CboTypPtu = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtVatTerminPlatnosci = New System.Windows.Forms.Label()
        Me.LblVatTerminPlatnosci = New System.Windows.Forms.Label()
        Me.BtVatTerminPlatnosci = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtKontoVatNaliczony = New System.Windows.Forms.Label()
        Me.LblKontoVatNaliczony = New System.Windows.Forms.Label()
        Me.BtKontoVatNaliczony = New System.Windows.Forms.Button()
        Me.TxtKontoVatNalezny = New System.Windows.Forms.Label()
        Me.LblKontoVatNalezny = New System.Windows.Forms.Label()
        Me.TxtStawka = New System.Windows.Forms.TextBox()
        Me.LblStawka = New System.Windows.Forms.Label()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.BtKontoVatNalezny = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtSymbolKsef = New System.Windows.Forms.Label()
        Me.BtSymbolKsef = New System.Windows.Forms.Button()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(419, 338)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.BtSymbolKsef)
        Me.GBox.Controls.Add(Me.TxtSymbolKsef)
        Me.GBox.Controls.Add(Me.Label2)
        Me.GBox.Controls.Add(Me.CboTypPtu)
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Controls.Add(Me.TxtVatTerminPlatnosci)
        Me.GBox.Controls.Add(Me.LblVatTerminPlatnosci)
        Me.GBox.Controls.Add(Me.BtVatTerminPlatnosci)
        Me.GBox.Controls.Add(Me.TxtKontoVatNaliczony)
        Me.GBox.Controls.Add(Me.LblKontoVatNaliczony)
        Me.GBox.Controls.Add(Me.BtKontoVatNaliczony)
        Me.GBox.Controls.Add(Me.TxtKontoVatNalezny)
        Me.GBox.Controls.Add(Me.LblKontoVatNalezny)
        Me.GBox.Controls.Add(Me.TxtStawka)
        Me.GBox.Controls.Add(Me.LblStawka)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Controls.Add(Me.BtKontoVatNalezny)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(419, 338)
        Me.GBox.TabIndex = 2
        Me.GBox.TabStop = False
        '
        'CboTypPtu
        '
        Me.CboTypPtu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypPtu.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboTypPtu.Location = New System.Drawing.Point(14, 95)
        Me.CboTypPtu.Name = "CboTypPtu"
        Me.CboTypPtu.Size = New System.Drawing.Size(149, 24)
        Me.CboTypPtu.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 16)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Rodzaj stawki"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtVatTerminPlatnosci
        '
        Me.TxtVatTerminPlatnosci.BackColor = System.Drawing.SystemColors.Window
        Me.TxtVatTerminPlatnosci.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtVatTerminPlatnosci.Location = New System.Drawing.Point(14, 208)
        Me.TxtVatTerminPlatnosci.Name = "TxtVatTerminPlatnosci"
        Me.TxtVatTerminPlatnosci.Size = New System.Drawing.Size(356, 21)
        Me.TxtVatTerminPlatnosci.TabIndex = 13
        Me.TxtVatTerminPlatnosci.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblVatTerminPlatnosci
        '
        Me.LblVatTerminPlatnosci.AutoSize = True
        Me.LblVatTerminPlatnosci.Location = New System.Drawing.Point(14, 188)
        Me.LblVatTerminPlatnosci.Name = "LblVatTerminPlatnosci"
        Me.LblVatTerminPlatnosci.Size = New System.Drawing.Size(220, 16)
        Me.LblVatTerminPlatnosci.TabIndex = 15
        Me.LblVatTerminPlatnosci.Text = "Konto - vat należny do przeniesienia"
        '
        'BtVatTerminPlatnosci
        '
        Me.BtVatTerminPlatnosci.ImageIndex = 0
        Me.BtVatTerminPlatnosci.ImageList = Me.ImgListBt
        Me.BtVatTerminPlatnosci.Location = New System.Drawing.Point(374, 208)
        Me.BtVatTerminPlatnosci.Name = "BtVatTerminPlatnosci"
        Me.BtVatTerminPlatnosci.Size = New System.Drawing.Size(24, 23)
        Me.BtVatTerminPlatnosci.TabIndex = 14
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'TxtKontoVatNaliczony
        '
        Me.TxtKontoVatNaliczony.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontoVatNaliczony.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKontoVatNaliczony.Location = New System.Drawing.Point(14, 278)
        Me.TxtKontoVatNaliczony.Name = "TxtKontoVatNaliczony"
        Me.TxtKontoVatNaliczony.Size = New System.Drawing.Size(356, 20)
        Me.TxtKontoVatNaliczony.TabIndex = 4
        Me.TxtKontoVatNaliczony.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblKontoVatNaliczony
        '
        Me.LblKontoVatNaliczony.AutoSize = True
        Me.LblKontoVatNaliczony.Location = New System.Drawing.Point(14, 257)
        Me.LblKontoVatNaliczony.Name = "LblKontoVatNaliczony"
        Me.LblKontoVatNaliczony.Size = New System.Drawing.Size(128, 16)
        Me.LblKontoVatNaliczony.TabIndex = 12
        Me.LblKontoVatNaliczony.Text = "Konto - vat naliczony"
        '
        'BtKontoVatNaliczony
        '
        Me.BtKontoVatNaliczony.ImageIndex = 0
        Me.BtKontoVatNaliczony.ImageList = Me.ImgListBt
        Me.BtKontoVatNaliczony.Location = New System.Drawing.Point(374, 278)
        Me.BtKontoVatNaliczony.Name = "BtKontoVatNaliczony"
        Me.BtKontoVatNaliczony.Size = New System.Drawing.Size(24, 23)
        Me.BtKontoVatNaliczony.TabIndex = 5
        '
        'TxtKontoVatNalezny
        '
        Me.TxtKontoVatNalezny.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontoVatNalezny.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKontoVatNalezny.Location = New System.Drawing.Point(14, 154)
        Me.TxtKontoVatNalezny.Name = "TxtKontoVatNalezny"
        Me.TxtKontoVatNalezny.Size = New System.Drawing.Size(356, 21)
        Me.TxtKontoVatNalezny.TabIndex = 2
        Me.TxtKontoVatNalezny.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblKontoVatNalezny
        '
        Me.LblKontoVatNalezny.AutoSize = True
        Me.LblKontoVatNalezny.Location = New System.Drawing.Point(14, 132)
        Me.LblKontoVatNalezny.Name = "LblKontoVatNalezny"
        Me.LblKontoVatNalezny.Size = New System.Drawing.Size(118, 16)
        Me.LblKontoVatNalezny.TabIndex = 9
        Me.LblKontoVatNalezny.Text = "Konto - vat należny"
        '
        'TxtStawka
        '
        Me.TxtStawka.Location = New System.Drawing.Point(278, 95)
        Me.TxtStawka.MaxLength = 10
        Me.TxtStawka.Name = "TxtStawka"
        Me.TxtStawka.Size = New System.Drawing.Size(120, 22)
        Me.TxtStawka.TabIndex = 1
        Me.TxtStawka.Text = "0,00"
        Me.TxtStawka.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblStawka
        '
        Me.LblStawka.Location = New System.Drawing.Point(282, 74)
        Me.LblStawka.Name = "LblStawka"
        Me.LblStawka.Size = New System.Drawing.Size(116, 14)
        Me.LblStawka.TabIndex = 1
        Me.LblStawka.Text = "Stawka [%]"
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(14, 23)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 14)
        Me.LblNazwa.TabIndex = 5
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(14, 42)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(384, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'BtKontoVatNalezny
        '
        Me.BtKontoVatNalezny.ImageIndex = 0
        Me.BtKontoVatNalezny.ImageList = Me.ImgListBt
        Me.BtKontoVatNalezny.Location = New System.Drawing.Point(374, 154)
        Me.BtKontoVatNalezny.Name = "BtKontoVatNalezny"
        Me.BtKontoVatNalezny.Size = New System.Drawing.Size(24, 23)
        Me.BtKontoVatNalezny.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(170, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 16)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Symbol Ksef"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtSymbolKsef
        '
        Me.TxtSymbolKsef.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSymbolKsef.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtSymbolKsef.Location = New System.Drawing.Point(169, 96)
        Me.TxtSymbolKsef.Name = "TxtSymbolKsef"
        Me.TxtSymbolKsef.Size = New System.Drawing.Size(70, 21)
        Me.TxtSymbolKsef.TabIndex = 19
        Me.TxtSymbolKsef.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtSymbolKsef
        '
        Me.BtSymbolKsef.ImageIndex = 0
        Me.BtSymbolKsef.ImageList = Me.ImgListBt
        Me.BtSymbolKsef.Location = New System.Drawing.Point(245, 96)
        Me.BtSymbolKsef.Name = "BtSymbolKsef"
        Me.BtSymbolKsef.Size = New System.Drawing.Size(24, 23)
        Me.BtSymbolKsef.TabIndex = 20
        Me.BtSymbolKsef.Tag = "SYMBOLKSEF"
        '
        'frmStawkaVat
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(419, 375)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStawkaVat"
        Me.Text = "Stawka podatku vat"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
