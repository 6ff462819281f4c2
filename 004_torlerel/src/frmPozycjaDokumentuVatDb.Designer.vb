Partial Class frmPozycjaDokumentuVatDb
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
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents PicStatus As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtWrBrutto As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtWrVat As System.Windows.Forms.TextBox
    Friend WithEvents LblNrDokumentu As System.Windows.Forms.Label
    Friend WithEvents TxtWrNetto As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CboStawkaVat As System.Windows.Forms.ComboBox
    Friend WithEvents LblRejestr As System.Windows.Forms.Label
    Friend WithEvents CboTypVat As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPozycjaDokumentuVatDb))
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.LblOkres = New System.Windows.Forms.Label
        Me.CboOkres = New System.Windows.Forms.ComboBox
        Me.PicStatus = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtWrBrutto = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtWrVat = New System.Windows.Forms.TextBox
        Me.LblNrDokumentu = New System.Windows.Forms.Label
        Me.TxtWrNetto = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CboStawkaVat = New System.Windows.Forms.ComboBox
        Me.LblRejestr = New System.Windows.Forms.Label
        Me.CboTypVat = New System.Windows.Forms.ComboBox
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        CType(Me.PicStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(507, 171)
        '
        'GBox
        '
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
        Me.GBox.Size = New System.Drawing.Size(507, 171)
        Me.GBox.TabIndex = 1
        Me.GBox.TabStop = False
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(19, 28)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(96, 14)
        Me.LblOkres.TabIndex = 36
        Me.LblOkres.Text = "Okres"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(19, 46)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(101, 24)
        Me.CboOkres.TabIndex = 0
        Me.CboOkres.Tag = "DEFAULT"
        '
        'PicStatus
        '
        Me.PicStatus.Image = CType(resources.GetObject("PicStatus.Image"), System.Drawing.Image)
        Me.PicStatus.Location = New System.Drawing.Point(468, 130)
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
        Me.Label3.Size = New System.Drawing.Size(110, 14)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Wartość brutto"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtWrBrutto
        '
        Me.TxtWrBrutto.Enabled = False
        Me.TxtWrBrutto.Location = New System.Drawing.Point(374, 102)
        Me.TxtWrBrutto.MaxLength = 15
        Me.TxtWrBrutto.Name = "TxtWrBrutto"
        Me.TxtWrBrutto.Size = New System.Drawing.Size(110, 22)
        Me.TxtWrBrutto.TabIndex = 4
        Me.TxtWrBrutto.Tag = ""
        Me.TxtWrBrutto.Text = "0,00"
        Me.TxtWrBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(254, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 14)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Wartość vat"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtWrVat
        '
        Me.TxtWrVat.Enabled = False
        Me.TxtWrVat.Location = New System.Drawing.Point(254, 102)
        Me.TxtWrVat.MaxLength = 15
        Me.TxtWrVat.Name = "TxtWrVat"
        Me.TxtWrVat.Size = New System.Drawing.Size(110, 22)
        Me.TxtWrVat.TabIndex = 3
        Me.TxtWrVat.Tag = ""
        Me.TxtWrVat.Text = "0,00"
        Me.TxtWrVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblNrDokumentu
        '
        Me.LblNrDokumentu.Location = New System.Drawing.Point(134, 83)
        Me.LblNrDokumentu.Name = "LblNrDokumentu"
        Me.LblNrDokumentu.Size = New System.Drawing.Size(110, 14)
        Me.LblNrDokumentu.TabIndex = 29
        Me.LblNrDokumentu.Text = "Wartość netto"
        Me.LblNrDokumentu.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtWrNetto
        '
        Me.TxtWrNetto.Enabled = False
        Me.TxtWrNetto.Location = New System.Drawing.Point(134, 102)
        Me.TxtWrNetto.MaxLength = 15
        Me.TxtWrNetto.Name = "TxtWrNetto"
        Me.TxtWrNetto.Size = New System.Drawing.Size(110, 22)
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
        Me.CboStawkaVat.Enabled = False
        Me.CboStawkaVat.Location = New System.Drawing.Point(19, 102)
        Me.CboStawkaVat.Name = "CboStawkaVat"
        Me.CboStawkaVat.Size = New System.Drawing.Size(101, 24)
        Me.CboStawkaVat.TabIndex = 1
        '
        'LblRejestr
        '
        Me.LblRejestr.Location = New System.Drawing.Point(134, 28)
        Me.LblRejestr.Name = "LblRejestr"
        Me.LblRejestr.Size = New System.Drawing.Size(216, 14)
        Me.LblRejestr.TabIndex = 25
        Me.LblRejestr.Text = "Rodzaj"
        '
        'CboTypVat
        '
        Me.CboTypVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypVat.Enabled = False
        Me.CboTypVat.Location = New System.Drawing.Point(134, 46)
        Me.CboTypVat.Name = "CboTypVat"
        Me.CboTypVat.Size = New System.Drawing.Size(350, 24)
        Me.CboTypVat.TabIndex = 1
        Me.CboTypVat.Tag = ""
        '
        'frmPozycjaDokumentuVatDb
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(507, 208)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPozycjaDokumentuVatDb"
        Me.Text = "Pozycja dokumentu vat"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        CType(Me.PicStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
