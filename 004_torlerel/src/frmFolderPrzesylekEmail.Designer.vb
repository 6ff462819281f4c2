<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFolderPrzesylekEmail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFolderPrzesylekEmail))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.LblSort = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.LblTyp = New System.Windows.Forms.Label()
        Me.CboKontekst = New System.Windows.Forms.ComboBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(533, 170)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblSort)
        Me.GBox.Controls.Add(Me.TxtSort)
        Me.GBox.Controls.Add(Me.LblTyp)
        Me.GBox.Controls.Add(Me.CboKontekst)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(533, 170)
        Me.GBox.TabIndex = 1
        Me.GBox.TabStop = False
        '
        'LblSort
        '
        Me.LblSort.AutoSize = True
        Me.LblSort.Location = New System.Drawing.Point(424, 16)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(69, 17)
        Me.LblSort.TabIndex = 21
        Me.LblSort.Text = "Kolejność"
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(427, 37)
        Me.TxtSort.MaxLength = 5
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(82, 22)
        Me.TxtSort.TabIndex = 1
        '
        'LblTyp
        '
        Me.LblTyp.AutoSize = True
        Me.LblTyp.Location = New System.Drawing.Point(10, 89)
        Me.LblTyp.Name = "LblTyp"
        Me.LblTyp.Size = New System.Drawing.Size(63, 17)
        Me.LblTyp.TabIndex = 19
        Me.LblTyp.Text = "Kontekst"
        '
        'CboKontekst
        '
        Me.CboKontekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKontekst.Location = New System.Drawing.Point(10, 110)
        Me.CboKontekst.Name = "CboKontekst"
        Me.CboKontekst.Size = New System.Drawing.Size(405, 24)
        Me.CboKontekst.TabIndex = 2
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(10, 16)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(50, 17)
        Me.LblNazwa.TabIndex = 17
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(10, 37)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(405, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'frmFolderPrzesylkiEmail
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(533, 207)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFolderPrzesylkiEmail"
        Me.Text = "Folder e-mail"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblSort As System.Windows.Forms.Label
    Friend WithEvents TxtSort As System.Windows.Forms.TextBox
    Friend WithEvents LblTyp As System.Windows.Forms.Label
    Friend WithEvents CboKontekst As System.Windows.Forms.ComboBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox

End Class
