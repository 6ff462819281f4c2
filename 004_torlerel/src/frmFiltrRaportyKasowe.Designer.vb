<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrRaportyKasowe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrRaportyKasowe))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.CboKasa = New System.Windows.Forms.ComboBox()
        Me.ChkKasa = New System.Windows.Forms.CheckBox()
        Me.LblOkres = New System.Windows.Forms.Label()
        Me.CboOkres = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(513, 109)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.CboKasa)
        Me.GBox.Controls.Add(Me.ChkKasa)
        Me.GBox.Controls.Add(Me.LblOkres)
        Me.GBox.Controls.Add(Me.CboOkres)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(513, 109)
        Me.GBox.TabIndex = 2
        Me.GBox.TabStop = False
        '
        'CboKasa
        '
        Me.CboKasa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKasa.Location = New System.Drawing.Point(136, 52)
        Me.CboKasa.Name = "CboKasa"
        Me.CboKasa.Size = New System.Drawing.Size(352, 21)
        Me.CboKasa.TabIndex = 7
        '
        'ChkKasa
        '
        Me.ChkKasa.Enabled = False
        Me.ChkKasa.Location = New System.Drawing.Point(136, 36)
        Me.ChkKasa.Name = "ChkKasa"
        Me.ChkKasa.Size = New System.Drawing.Size(192, 16)
        Me.ChkKasa.TabIndex = 6
        Me.ChkKasa.Text = "Kasa"
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(24, 36)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(100, 16)
        Me.LblOkres.TabIndex = 5
        Me.LblOkres.Text = "Okres księgowy"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(24, 52)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(92, 21)
        Me.CboOkres.TabIndex = 4
        '
        'frmFiltrRaportyKasowe
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(513, 141)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrRaportyKasowe"
        Me.Text = "Kryteria przeglądania - Raporty kasowe"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents CboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents ChkKasa As System.Windows.Forms.CheckBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
End Class
