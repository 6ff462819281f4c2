<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPoleceniePrzelewu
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
        Me.PnlParams = New System.Windows.Forms.Panel()
        Me.GBoxParams = New System.Windows.Forms.GroupBox()
        Me.LblDataPrzelewu = New System.Windows.Forms.Label()
        Me.DtDataPrzelewu = New System.Windows.Forms.DateTimePicker()
        Me.CboTyp = New System.Windows.Forms.ComboBox()
        Me.LblTyp = New System.Windows.Forms.Label()
        Me.PnlZlec = New System.Windows.Forms.Panel()
        Me.GBoxZlec = New System.Windows.Forms.GroupBox()
        Me.TxtNrRachunkuZlec = New System.Windows.Forms.TextBox()
        Me.BtZlec = New System.Windows.Forms.Button()
        Me.LblNrRachunkuZlec = New System.Windows.Forms.Label()
        Me.TxtAdresZlec = New System.Windows.Forms.Label()
        Me.LblAdresZlec = New System.Windows.Forms.Label()
        Me.TxtNazwaZlec = New System.Windows.Forms.Label()
        Me.LblNazwaZlec = New System.Windows.Forms.Label()
        Me.PnlBenef = New System.Windows.Forms.Panel()
        Me.GBoxBenef = New System.Windows.Forms.GroupBox()
        Me.TxtNrRachunkuBenef = New System.Windows.Forms.TextBox()
        Me.BtBenef = New System.Windows.Forms.Button()
        Me.LblNrRachunkuBenef = New System.Windows.Forms.Label()
        Me.TxtAdresBenef = New System.Windows.Forms.Label()
        Me.LblAdresBenef = New System.Windows.Forms.Label()
        Me.TxtNazwaBenef = New System.Windows.Forms.Label()
        Me.LblNazwaBenef = New System.Windows.Forms.Label()
        Me.PnlTresc = New System.Windows.Forms.Panel()
        Me.GBoxTresc = New System.Windows.Forms.GroupBox()
        Me.LblTytulPlatnosci = New System.Windows.Forms.Label()
        Me.TxtTytulPlatnosci = New System.Windows.Forms.TextBox()
        Me.TxtKwotaVat = New System.Windows.Forms.TextBox()
        Me.LblKwotaVat = New System.Windows.Forms.Label()
        Me.TxtKwota = New System.Windows.Forms.TextBox()
        Me.LblKwota = New System.Windows.Forms.Label()
        Me.TxtNumerZlec = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNumerBenef = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtNrDokumentu = New System.Windows.Forms.TextBox()
        Me.LblNrDokumentu = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.PnlParams.SuspendLayout()
        Me.GBoxParams.SuspendLayout()
        Me.PnlZlec.SuspendLayout()
        Me.GBoxZlec.SuspendLayout()
        Me.PnlBenef.SuspendLayout()
        Me.GBoxBenef.SuspendLayout()
        Me.PnlTresc.SuspendLayout()
        Me.GBoxTresc.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlTresc)
        Me.PanelFill.Controls.Add(Me.PnlBenef)
        Me.PanelFill.Controls.Add(Me.PnlZlec)
        Me.PanelFill.Controls.Add(Me.PnlParams)
        Me.PanelFill.Size = New System.Drawing.Size(607, 688)
        '
        'PnlParams
        '
        Me.PnlParams.Controls.Add(Me.GBoxParams)
        Me.PnlParams.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlParams.Location = New System.Drawing.Point(0, 0)
        Me.PnlParams.Name = "PnlParams"
        Me.PnlParams.Size = New System.Drawing.Size(607, 94)
        Me.PnlParams.TabIndex = 1
        '
        'GBoxParams
        '
        Me.GBoxParams.Controls.Add(Me.LblDataPrzelewu)
        Me.GBoxParams.Controls.Add(Me.DtDataPrzelewu)
        Me.GBoxParams.Controls.Add(Me.CboTyp)
        Me.GBoxParams.Controls.Add(Me.LblTyp)
        Me.GBoxParams.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxParams.Location = New System.Drawing.Point(0, 0)
        Me.GBoxParams.Name = "GBoxParams"
        Me.GBoxParams.Size = New System.Drawing.Size(607, 94)
        Me.GBoxParams.TabIndex = 0
        Me.GBoxParams.TabStop = False
        '
        'LblDataPrzelewu
        '
        Me.LblDataPrzelewu.AutoSize = True
        Me.LblDataPrzelewu.Location = New System.Drawing.Point(484, 20)
        Me.LblDataPrzelewu.Name = "LblDataPrzelewu"
        Me.LblDataPrzelewu.Size = New System.Drawing.Size(98, 17)
        Me.LblDataPrzelewu.TabIndex = 3
        Me.LblDataPrzelewu.Text = "Data przelewu"
        '
        'DtDataPrzelewu
        '
        Me.DtDataPrzelewu.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataPrzelewu.Location = New System.Drawing.Point(484, 40)
        Me.DtDataPrzelewu.Name = "DtDataPrzelewu"
        Me.DtDataPrzelewu.Size = New System.Drawing.Size(106, 22)
        Me.DtDataPrzelewu.TabIndex = 2
        '
        'CboTyp
        '
        Me.CboTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTyp.Location = New System.Drawing.Point(15, 39)
        Me.CboTyp.Name = "CboTyp"
        Me.CboTyp.Size = New System.Drawing.Size(463, 24)
        Me.CboTyp.TabIndex = 1
        '
        'LblTyp
        '
        Me.LblTyp.AutoSize = True
        Me.LblTyp.Location = New System.Drawing.Point(12, 18)
        Me.LblTyp.Name = "LblTyp"
        Me.LblTyp.Size = New System.Drawing.Size(32, 17)
        Me.LblTyp.TabIndex = 0
        Me.LblTyp.Text = "Typ"
        '
        'PnlZlec
        '
        Me.PnlZlec.Controls.Add(Me.GBoxZlec)
        Me.PnlZlec.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlZlec.Location = New System.Drawing.Point(0, 94)
        Me.PnlZlec.Name = "PnlZlec"
        Me.PnlZlec.Size = New System.Drawing.Size(607, 219)
        Me.PnlZlec.TabIndex = 2
        '
        'GBoxZlec
        '
        Me.GBoxZlec.Controls.Add(Me.Label2)
        Me.GBoxZlec.Controls.Add(Me.TxtNumerZlec)
        Me.GBoxZlec.Controls.Add(Me.TxtNrRachunkuZlec)
        Me.GBoxZlec.Controls.Add(Me.BtZlec)
        Me.GBoxZlec.Controls.Add(Me.LblNrRachunkuZlec)
        Me.GBoxZlec.Controls.Add(Me.TxtAdresZlec)
        Me.GBoxZlec.Controls.Add(Me.LblAdresZlec)
        Me.GBoxZlec.Controls.Add(Me.TxtNazwaZlec)
        Me.GBoxZlec.Controls.Add(Me.LblNazwaZlec)
        Me.GBoxZlec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxZlec.Location = New System.Drawing.Point(0, 0)
        Me.GBoxZlec.Name = "GBoxZlec"
        Me.GBoxZlec.Size = New System.Drawing.Size(607, 219)
        Me.GBoxZlec.TabIndex = 1
        Me.GBoxZlec.TabStop = False
        Me.GBoxZlec.Text = "Zleceniodawca"
        '
        'TxtNrRachunkuZlec
        '
        Me.TxtNrRachunkuZlec.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtNrRachunkuZlec.Location = New System.Drawing.Point(12, 172)
        Me.TxtNrRachunkuZlec.MaxLength = 32
        Me.TxtNrRachunkuZlec.Name = "TxtNrRachunkuZlec"
        Me.TxtNrRachunkuZlec.Size = New System.Drawing.Size(542, 22)
        Me.TxtNrRachunkuZlec.TabIndex = 8
        '
        'BtZlec
        '
        Me.BtZlec.Image = My.Resources.Resources.OpenBt
        Me.BtZlec.Location = New System.Drawing.Point(561, 169)
        Me.BtZlec.Name = "BtZlec"
        Me.BtZlec.Size = New System.Drawing.Size(29, 29)
        Me.BtZlec.TabIndex = 7
        Me.BtZlec.UseVisualStyleBackColor = True
        '
        'LblNrRachunkuZlec
        '
        Me.LblNrRachunkuZlec.AutoSize = True
        Me.LblNrRachunkuZlec.Location = New System.Drawing.Point(12, 151)
        Me.LblNrRachunkuZlec.Name = "LblNrRachunkuZlec"
        Me.LblNrRachunkuZlec.Size = New System.Drawing.Size(80, 17)
        Me.LblNrRachunkuZlec.TabIndex = 4
        Me.LblNrRachunkuZlec.Text = "Z rachunku"
        '
        'TxtAdresZlec
        '
        Me.TxtAdresZlec.BackColor = System.Drawing.SystemColors.Window
        Me.TxtAdresZlec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAdresZlec.Location = New System.Drawing.Point(12, 112)
        Me.TxtAdresZlec.Name = "TxtAdresZlec"
        Me.TxtAdresZlec.Size = New System.Drawing.Size(466, 23)
        Me.TxtAdresZlec.TabIndex = 3
        Me.TxtAdresZlec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblAdresZlec
        '
        Me.LblAdresZlec.AutoSize = True
        Me.LblAdresZlec.Location = New System.Drawing.Point(12, 91)
        Me.LblAdresZlec.Name = "LblAdresZlec"
        Me.LblAdresZlec.Size = New System.Drawing.Size(45, 17)
        Me.LblAdresZlec.TabIndex = 2
        Me.LblAdresZlec.Text = "Adres"
        '
        'TxtNazwaZlec
        '
        Me.TxtNazwaZlec.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNazwaZlec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNazwaZlec.Location = New System.Drawing.Point(12, 52)
        Me.TxtNazwaZlec.Name = "TxtNazwaZlec"
        Me.TxtNazwaZlec.Size = New System.Drawing.Size(578, 23)
        Me.TxtNazwaZlec.TabIndex = 1
        Me.TxtNazwaZlec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNazwaZlec
        '
        Me.LblNazwaZlec.AutoSize = True
        Me.LblNazwaZlec.Location = New System.Drawing.Point(12, 31)
        Me.LblNazwaZlec.Name = "LblNazwaZlec"
        Me.LblNazwaZlec.Size = New System.Drawing.Size(50, 17)
        Me.LblNazwaZlec.TabIndex = 0
        Me.LblNazwaZlec.Text = "Nazwa"
        '
        'PnlBenef
        '
        Me.PnlBenef.Controls.Add(Me.GBoxBenef)
        Me.PnlBenef.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlBenef.Location = New System.Drawing.Point(0, 313)
        Me.PnlBenef.Name = "PnlBenef"
        Me.PnlBenef.Size = New System.Drawing.Size(607, 218)
        Me.PnlBenef.TabIndex = 3
        '
        'GBoxBenef
        '
        Me.GBoxBenef.Controls.Add(Me.Label3)
        Me.GBoxBenef.Controls.Add(Me.TxtNumerBenef)
        Me.GBoxBenef.Controls.Add(Me.TxtNrRachunkuBenef)
        Me.GBoxBenef.Controls.Add(Me.BtBenef)
        Me.GBoxBenef.Controls.Add(Me.LblNrRachunkuBenef)
        Me.GBoxBenef.Controls.Add(Me.TxtAdresBenef)
        Me.GBoxBenef.Controls.Add(Me.LblAdresBenef)
        Me.GBoxBenef.Controls.Add(Me.TxtNazwaBenef)
        Me.GBoxBenef.Controls.Add(Me.LblNazwaBenef)
        Me.GBoxBenef.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxBenef.Location = New System.Drawing.Point(0, 0)
        Me.GBoxBenef.Name = "GBoxBenef"
        Me.GBoxBenef.Size = New System.Drawing.Size(607, 218)
        Me.GBoxBenef.TabIndex = 1
        Me.GBoxBenef.TabStop = False
        Me.GBoxBenef.Text = "Beneficjent"
        '
        'TxtNrRachunkuBenef
        '
        Me.TxtNrRachunkuBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtNrRachunkuBenef.Location = New System.Drawing.Point(12, 170)
        Me.TxtNrRachunkuBenef.MaxLength = 32
        Me.TxtNrRachunkuBenef.Name = "TxtNrRachunkuBenef"
        Me.TxtNrRachunkuBenef.Size = New System.Drawing.Size(578, 22)
        Me.TxtNrRachunkuBenef.TabIndex = 11
        '
        'BtBenef
        '
        Me.BtBenef.Image = My.Resources.Resources.OpenBt
        Me.BtBenef.Location = New System.Drawing.Point(561, 48)
        Me.BtBenef.Name = "BtBenef"
        Me.BtBenef.Size = New System.Drawing.Size(29, 29)
        Me.BtBenef.TabIndex = 6
        Me.BtBenef.UseVisualStyleBackColor = True
        '
        'LblNrRachunkuBenef
        '
        Me.LblNrRachunkuBenef.AutoSize = True
        Me.LblNrRachunkuBenef.Location = New System.Drawing.Point(12, 150)
        Me.LblNrRachunkuBenef.Name = "LblNrRachunkuBenef"
        Me.LblNrRachunkuBenef.Size = New System.Drawing.Size(89, 17)
        Me.LblNrRachunkuBenef.TabIndex = 10
        Me.LblNrRachunkuBenef.Text = "Na rachunek"
        '
        'TxtAdresBenef
        '
        Me.TxtAdresBenef.BackColor = System.Drawing.SystemColors.Window
        Me.TxtAdresBenef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAdresBenef.Location = New System.Drawing.Point(12, 111)
        Me.TxtAdresBenef.Name = "TxtAdresBenef"
        Me.TxtAdresBenef.Size = New System.Drawing.Size(466, 23)
        Me.TxtAdresBenef.TabIndex = 9
        Me.TxtAdresBenef.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblAdresBenef
        '
        Me.LblAdresBenef.AutoSize = True
        Me.LblAdresBenef.Location = New System.Drawing.Point(12, 90)
        Me.LblAdresBenef.Name = "LblAdresBenef"
        Me.LblAdresBenef.Size = New System.Drawing.Size(45, 17)
        Me.LblAdresBenef.TabIndex = 8
        Me.LblAdresBenef.Text = "Adres"
        '
        'TxtNazwaBenef
        '
        Me.TxtNazwaBenef.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNazwaBenef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNazwaBenef.Location = New System.Drawing.Point(12, 51)
        Me.TxtNazwaBenef.Name = "TxtNazwaBenef"
        Me.TxtNazwaBenef.Size = New System.Drawing.Size(542, 23)
        Me.TxtNazwaBenef.TabIndex = 7
        Me.TxtNazwaBenef.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNazwaBenef
        '
        Me.LblNazwaBenef.AutoSize = True
        Me.LblNazwaBenef.Location = New System.Drawing.Point(12, 30)
        Me.LblNazwaBenef.Name = "LblNazwaBenef"
        Me.LblNazwaBenef.Size = New System.Drawing.Size(50, 17)
        Me.LblNazwaBenef.TabIndex = 6
        Me.LblNazwaBenef.Text = "Nazwa"
        '
        'PnlTresc
        '
        Me.PnlTresc.Controls.Add(Me.GBoxTresc)
        Me.PnlTresc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlTresc.Location = New System.Drawing.Point(0, 531)
        Me.PnlTresc.Name = "PnlTresc"
        Me.PnlTresc.Size = New System.Drawing.Size(607, 157)
        Me.PnlTresc.TabIndex = 4
        '
        'GBoxTresc
        '
        Me.GBoxTresc.Controls.Add(Me.LblNrDokumentu)
        Me.GBoxTresc.Controls.Add(Me.TxtNrDokumentu)
        Me.GBoxTresc.Controls.Add(Me.LblTytulPlatnosci)
        Me.GBoxTresc.Controls.Add(Me.TxtTytulPlatnosci)
        Me.GBoxTresc.Controls.Add(Me.TxtKwotaVat)
        Me.GBoxTresc.Controls.Add(Me.LblKwotaVat)
        Me.GBoxTresc.Controls.Add(Me.TxtKwota)
        Me.GBoxTresc.Controls.Add(Me.LblKwota)
        Me.GBoxTresc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTresc.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTresc.Name = "GBoxTresc"
        Me.GBoxTresc.Size = New System.Drawing.Size(607, 157)
        Me.GBoxTresc.TabIndex = 1
        Me.GBoxTresc.TabStop = False
        Me.GBoxTresc.Text = "Treść"
        '
        'LblTytulPlatnosci
        '
        Me.LblTytulPlatnosci.AutoSize = True
        Me.LblTytulPlatnosci.Location = New System.Drawing.Point(12, 92)
        Me.LblTytulPlatnosci.Name = "LblTytulPlatnosci"
        Me.LblTytulPlatnosci.Size = New System.Drawing.Size(99, 17)
        Me.LblTytulPlatnosci.TabIndex = 12
        Me.LblTytulPlatnosci.Text = "Tytuł płatności"
        '
        'TxtTytulPlatnosci
        '
        Me.TxtTytulPlatnosci.Location = New System.Drawing.Point(12, 116)
        Me.TxtTytulPlatnosci.MaxLength = 140
        Me.TxtTytulPlatnosci.Name = "TxtTytulPlatnosci"
        Me.TxtTytulPlatnosci.Size = New System.Drawing.Size(578, 22)
        Me.TxtTytulPlatnosci.TabIndex = 11
        '
        'TxtKwotaVat
        '
        Me.TxtKwotaVat.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtKwotaVat.Location = New System.Drawing.Point(150, 52)
        Me.TxtKwotaVat.MaxLength = 12
        Me.TxtKwotaVat.Name = "TxtKwotaVat"
        Me.TxtKwotaVat.Size = New System.Drawing.Size(132, 22)
        Me.TxtKwotaVat.TabIndex = 9
        Me.TxtKwotaVat.Text = "0,00"
        Me.TxtKwotaVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtKwotaVat.Visible = False
        '
        'LblKwotaVat
        '
        Me.LblKwotaVat.Location = New System.Drawing.Point(147, 30)
        Me.LblKwotaVat.Name = "LblKwotaVat"
        Me.LblKwotaVat.Size = New System.Drawing.Size(135, 17)
        Me.LblKwotaVat.TabIndex = 9
        Me.LblKwotaVat.Text = "Kwota vat"
        Me.LblKwotaVat.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LblKwotaVat.Visible = False
        '
        'TxtKwota
        '
        Me.TxtKwota.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtKwota.Location = New System.Drawing.Point(12, 52)
        Me.TxtKwota.MaxLength = 12
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.Size = New System.Drawing.Size(132, 22)
        Me.TxtKwota.TabIndex = 8
        Me.TxtKwota.Text = "0,00"
        Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblKwota
        '
        Me.LblKwota.Location = New System.Drawing.Point(9, 30)
        Me.LblKwota.Name = "LblKwota"
        Me.LblKwota.Size = New System.Drawing.Size(135, 17)
        Me.LblKwota.TabIndex = 7
        Me.LblKwota.Text = "Kwota"
        Me.LblKwota.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtNumerZlec
        '
        Me.TxtNumerZlec.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNumerZlec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNumerZlec.Location = New System.Drawing.Point(484, 112)
        Me.TxtNumerZlec.Name = "TxtNumerZlec"
        Me.TxtNumerZlec.Size = New System.Drawing.Size(106, 23)
        Me.TxtNumerZlec.TabIndex = 9
        Me.TxtNumerZlec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(481, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "NIP"
        '
        'TxtNumerBenef
        '
        Me.TxtNumerBenef.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNumerBenef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNumerBenef.Location = New System.Drawing.Point(484, 111)
        Me.TxtNumerBenef.Name = "TxtNumerBenef"
        Me.TxtNumerBenef.Size = New System.Drawing.Size(106, 23)
        Me.TxtNumerBenef.TabIndex = 12
        Me.TxtNumerBenef.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(481, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 17)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "NIP"
        '
        'TxtNrDokumentu
        '
        Me.TxtNrDokumentu.Location = New System.Drawing.Point(288, 52)
        Me.TxtNrDokumentu.MaxLength = 50
        Me.TxtNrDokumentu.Name = "TxtNrDokumentu"
        Me.TxtNrDokumentu.Size = New System.Drawing.Size(190, 22)
        Me.TxtNrDokumentu.TabIndex = 10
        '
        'LblNrDokumentu
        '
        Me.LblNrDokumentu.AutoSize = True
        Me.LblNrDokumentu.Location = New System.Drawing.Point(288, 30)
        Me.LblNrDokumentu.Name = "LblNrDokumentu"
        Me.LblNrDokumentu.Size = New System.Drawing.Size(97, 17)
        Me.LblNrDokumentu.TabIndex = 14
        Me.LblNrDokumentu.Text = "Numer faktury"
        '
        'frmPoleceniePrzelewu
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(607, 725)
        Me.Name = "frmPoleceniePrzelewu"
        Me.Text = "Polecenie przelewu"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlParams.ResumeLayout(False)
        Me.GBoxParams.ResumeLayout(False)
        Me.GBoxParams.PerformLayout()
        Me.PnlZlec.ResumeLayout(False)
        Me.GBoxZlec.ResumeLayout(False)
        Me.GBoxZlec.PerformLayout()
        Me.PnlBenef.ResumeLayout(False)
        Me.GBoxBenef.ResumeLayout(False)
        Me.GBoxBenef.PerformLayout()
        Me.PnlTresc.ResumeLayout(False)
        Me.GBoxTresc.ResumeLayout(False)
        Me.GBoxTresc.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlParams As System.Windows.Forms.Panel
    Friend WithEvents GBoxParams As System.Windows.Forms.GroupBox
    Friend WithEvents CboTyp As System.Windows.Forms.ComboBox
    Friend WithEvents LblTyp As System.Windows.Forms.Label
    Friend WithEvents PnlZlec As System.Windows.Forms.Panel
    Friend WithEvents GBoxZlec As System.Windows.Forms.GroupBox
    Friend WithEvents LblNrRachunkuZlec As System.Windows.Forms.Label
    Friend WithEvents TxtAdresZlec As System.Windows.Forms.Label
    Friend WithEvents LblAdresZlec As System.Windows.Forms.Label
    Friend WithEvents TxtNazwaZlec As System.Windows.Forms.Label
    Friend WithEvents LblNazwaZlec As System.Windows.Forms.Label
    Friend WithEvents PnlBenef As System.Windows.Forms.Panel
    Friend WithEvents GBoxBenef As System.Windows.Forms.GroupBox
    Friend WithEvents BtBenef As System.Windows.Forms.Button
    Friend WithEvents LblNrRachunkuBenef As System.Windows.Forms.Label
    Friend WithEvents TxtAdresBenef As System.Windows.Forms.Label
    Friend WithEvents LblAdresBenef As System.Windows.Forms.Label
    Friend WithEvents TxtNazwaBenef As System.Windows.Forms.Label
    Friend WithEvents LblNazwaBenef As System.Windows.Forms.Label
    Friend WithEvents PnlTresc As System.Windows.Forms.Panel
    Friend WithEvents GBoxTresc As System.Windows.Forms.GroupBox
    Friend WithEvents LblTytulPlatnosci As System.Windows.Forms.Label
    Friend WithEvents TxtTytulPlatnosci As System.Windows.Forms.TextBox
    Friend WithEvents TxtKwotaVat As System.Windows.Forms.TextBox
    Friend WithEvents LblKwotaVat As System.Windows.Forms.Label
    Friend WithEvents TxtKwota As System.Windows.Forms.TextBox
    Friend WithEvents LblKwota As System.Windows.Forms.Label
    Friend WithEvents DtDataPrzelewu As System.Windows.Forms.DateTimePicker
    Friend WithEvents LblDataPrzelewu As System.Windows.Forms.Label
    Friend WithEvents BtZlec As System.Windows.Forms.Button
    Friend WithEvents TxtNrRachunkuZlec As System.Windows.Forms.TextBox
    Friend WithEvents TxtNrRachunkuBenef As System.Windows.Forms.TextBox
    Friend WithEvents TxtNumerBenef As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNumerZlec As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblNrDokumentu As System.Windows.Forms.Label
    Friend WithEvents TxtNrDokumentu As System.Windows.Forms.TextBox
End Class
