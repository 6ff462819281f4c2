<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrRozrachunkiKsPozSlAll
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrRozrachunkiKsPozSlAll))
        Me.PnlFill = New System.Windows.Forms.Panel
        Me.GBoxKonto = New System.Windows.Forms.GroupBox
        Me.ListVKonta = New System.Windows.Forms.ListView
        Me.CHNumerKonta = New System.Windows.Forms.ColumnHeader
        Me.CHNazwaKonta = New System.Windows.Forms.ColumnHeader
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.ChkKwotaDo = New System.Windows.Forms.CheckBox
        Me.ChkKwotaOd = New System.Windows.Forms.CheckBox
        Me.TxtKwotaDo = New System.Windows.Forms.TextBox
        Me.TxtKwotaOd = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CboTypSalda = New System.Windows.Forms.ComboBox
        Me.LblOkres = New System.Windows.Forms.Label
        Me.CboOkres = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RbEmailSendOplatyNie = New System.Windows.Forms.RadioButton
        Me.RbEmailSendOplatyTak = New System.Windows.Forms.RadioButton
        Me.ChkEmailSendOplaty = New System.Windows.Forms.CheckBox
        Me.PanelFill.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxKonto.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Size = New System.Drawing.Size(524, 512)
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GroupBox1)
        Me.PnlFill.Controls.Add(Me.GBoxKonto)
        Me.PnlFill.Controls.Add(Me.GBox)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(524, 512)
        Me.PnlFill.TabIndex = 0
        '
        'GBoxKonto
        '
        Me.GBoxKonto.Controls.Add(Me.ListVKonta)
        Me.GBoxKonto.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxKonto.Location = New System.Drawing.Point(0, 185)
        Me.GBoxKonto.Name = "GBoxKonto"
        Me.GBoxKonto.Size = New System.Drawing.Size(524, 253)
        Me.GBoxKonto.TabIndex = 8
        Me.GBoxKonto.TabStop = False
        Me.GBoxKonto.Text = "Konta księgowe"
        '
        'ListVKonta
        '
        Me.ListVKonta.CheckBoxes = True
        Me.ListVKonta.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNumerKonta, Me.CHNazwaKonta})
        Me.ListVKonta.FullRowSelect = True
        Me.ListVKonta.HideSelection = False
        Me.ListVKonta.Location = New System.Drawing.Point(24, 34)
        Me.ListVKonta.Name = "ListVKonta"
        Me.ListVKonta.Size = New System.Drawing.Size(475, 194)
        Me.ListVKonta.TabIndex = 0
        Me.ListVKonta.UseCompatibleStateImageBehavior = False
        Me.ListVKonta.View = System.Windows.Forms.View.Details
        '
        'CHNumerKonta
        '
        Me.CHNumerKonta.Text = "Numer konta"
        Me.CHNumerKonta.Width = 120
        '
        'CHNazwaKonta
        '
        Me.CHNazwaKonta.Text = "Nazwa konta"
        Me.CHNazwaKonta.Width = 300
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.ChkKwotaDo)
        Me.GBox.Controls.Add(Me.ChkKwotaOd)
        Me.GBox.Controls.Add(Me.TxtKwotaDo)
        Me.GBox.Controls.Add(Me.TxtKwotaOd)
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Controls.Add(Me.CboTypSalda)
        Me.GBox.Controls.Add(Me.LblOkres)
        Me.GBox.Controls.Add(Me.CboOkres)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(524, 185)
        Me.GBox.TabIndex = 7
        Me.GBox.TabStop = False
        '
        'ChkKwotaDo
        '
        Me.ChkKwotaDo.Location = New System.Drawing.Point(178, 134)
        Me.ChkKwotaDo.Name = "ChkKwotaDo"
        Me.ChkKwotaDo.Size = New System.Drawing.Size(91, 28)
        Me.ChkKwotaDo.TabIndex = 6
        Me.ChkKwotaDo.Text = "Do kwoty:"
        '
        'ChkKwotaOd
        '
        Me.ChkKwotaOd.Location = New System.Drawing.Point(178, 92)
        Me.ChkKwotaOd.Name = "ChkKwotaOd"
        Me.ChkKwotaOd.Size = New System.Drawing.Size(102, 28)
        Me.ChkKwotaOd.TabIndex = 4
        Me.ChkKwotaOd.Text = "Od kwoty:"
        '
        'TxtKwotaDo
        '
        Me.TxtKwotaDo.Location = New System.Drawing.Point(286, 134)
        Me.TxtKwotaDo.MaxLength = 10
        Me.TxtKwotaDo.Name = "TxtKwotaDo"
        Me.TxtKwotaDo.Size = New System.Drawing.Size(96, 22)
        Me.TxtKwotaDo.TabIndex = 7
        Me.TxtKwotaDo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKwotaOd
        '
        Me.TxtKwotaOd.Location = New System.Drawing.Point(286, 92)
        Me.TxtKwotaOd.MaxLength = 10
        Me.TxtKwotaOd.Name = "TxtKwotaOd"
        Me.TxtKwotaOd.Size = New System.Drawing.Size(96, 22)
        Me.TxtKwotaOd.TabIndex = 5
        Me.TxtKwotaOd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(178, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(244, 18)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Rodzaj sald"
        '
        'CboTypSalda
        '
        Me.CboTypSalda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypSalda.Location = New System.Drawing.Point(178, 46)
        Me.CboTypSalda.Name = "CboTypSalda"
        Me.CboTypSalda.Size = New System.Drawing.Size(321, 24)
        Me.CboTypSalda.TabIndex = 3
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(24, 28)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(120, 18)
        Me.LblOkres.TabIndex = 3
        Me.LblOkres.Text = "Okres księgowy"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(24, 46)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(110, 24)
        Me.CboOkres.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbEmailSendOplatyNie)
        Me.GroupBox1.Controls.Add(Me.RbEmailSendOplatyTak)
        Me.GroupBox1.Controls.Add(Me.ChkEmailSendOplaty)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 438)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(524, 74)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Odbiorcy: e-mail / wydruki"
        '
        'RbEmailSendOplatyNie
        '
        Me.RbEmailSendOplatyNie.AutoSize = True
        Me.RbEmailSendOplatyNie.Location = New System.Drawing.Point(379, 27)
        Me.RbEmailSendOplatyNie.Name = "RbEmailSendOplatyNie"
        Me.RbEmailSendOplatyNie.Size = New System.Drawing.Size(80, 21)
        Me.RbEmailSendOplatyNie.TabIndex = 2
        Me.RbEmailSendOplatyNie.Text = "Wydruki"
        '
        'RbEmailSendOplatyTak
        '
        Me.RbEmailSendOplatyTak.AutoSize = True
        Me.RbEmailSendOplatyTak.Checked = True
        Me.RbEmailSendOplatyTak.Location = New System.Drawing.Point(229, 28)
        Me.RbEmailSendOplatyTak.Name = "RbEmailSendOplatyTak"
        Me.RbEmailSendOplatyTak.Size = New System.Drawing.Size(68, 21)
        Me.RbEmailSendOplatyTak.TabIndex = 1
        Me.RbEmailSendOplatyTak.TabStop = True
        Me.RbEmailSendOplatyTak.Text = "E-mail"
        '
        'ChkEmailSendOplaty
        '
        Me.ChkEmailSendOplaty.AutoSize = True
        Me.ChkEmailSendOplaty.Location = New System.Drawing.Point(29, 28)
        Me.ChkEmailSendOplaty.Name = "ChkEmailSendOplaty"
        Me.ChkEmailSendOplaty.Size = New System.Drawing.Size(87, 21)
        Me.ChkEmailSendOplaty.TabIndex = 0
        Me.ChkEmailSendOplaty.Text = "Odbiorcy"
        '
        'frmFiltrRozrachunkiKsPozSlAll
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(524, 549)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrRozrachunkiKsPozSlAll"
        Me.Text = "Kryteria przeglądania - rozrachunki zbiorcze "
        Me.PanelFill.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxKonto.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents ChkKwotaDo As System.Windows.Forms.CheckBox
    Friend WithEvents ChkKwotaOd As System.Windows.Forms.CheckBox
    Friend WithEvents TxtKwotaDo As System.Windows.Forms.TextBox
    Friend WithEvents TxtKwotaOd As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CboTypSalda As System.Windows.Forms.ComboBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents GBoxKonto As System.Windows.Forms.GroupBox
    Friend WithEvents ListVKonta As System.Windows.Forms.ListView
    Friend WithEvents CHNumerKonta As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNazwaKonta As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RbEmailSendOplatyNie As System.Windows.Forms.RadioButton
    Friend WithEvents RbEmailSendOplatyTak As System.Windows.Forms.RadioButton
    Friend WithEvents ChkEmailSendOplaty As System.Windows.Forms.CheckBox
End Class
