<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddOsoby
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
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.LblOpis = New System.Windows.Forms.Label()
        Me.BtAddOsoby = New System.Windows.Forms.Button()
        Me.CboRodzajOsoby = New System.Windows.Forms.ComboBox()
        Me.LblRodzajOsoby = New System.Windows.Forms.Label()
        Me.CboBudynek = New System.Windows.Forms.ComboBox()
        Me.LblBudynek = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(340, 416)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.LblOpis)
        Me.GBox01.Controls.Add(Me.BtAddOsoby)
        Me.GBox01.Controls.Add(Me.CboRodzajOsoby)
        Me.GBox01.Controls.Add(Me.LblRodzajOsoby)
        Me.GBox01.Controls.Add(Me.CboBudynek)
        Me.GBox01.Controls.Add(Me.LblBudynek)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(340, 416)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'LblOpis
        '
        Me.LblOpis.Location = New System.Drawing.Point(18, 283)
        Me.LblOpis.Name = "LblOpis"
        Me.LblOpis.Size = New System.Drawing.Size(294, 114)
        Me.LblOpis.TabIndex = 5
        Me.LblOpis.Text = "Funkcja przypisuje płatników lokali do listy osób w lokalu"
        '
        'BtAddOsoby
        '
        Me.BtAddOsoby.Location = New System.Drawing.Point(209, 221)
        Me.BtAddOsoby.Name = "BtAddOsoby"
        Me.BtAddOsoby.Size = New System.Drawing.Size(103, 32)
        Me.BtAddOsoby.TabIndex = 4
        Me.BtAddOsoby.Tag = "ADDOSOBY"
        Me.BtAddOsoby.Text = "Przypisz"
        Me.BtAddOsoby.UseVisualStyleBackColor = True
        '
        'CboRodzajOsoby
        '
        Me.CboRodzajOsoby.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajOsoby.FormattingEnabled = True
        Me.CboRodzajOsoby.Location = New System.Drawing.Point(21, 146)
        Me.CboRodzajOsoby.Name = "CboRodzajOsoby"
        Me.CboRodzajOsoby.Size = New System.Drawing.Size(291, 24)
        Me.CboRodzajOsoby.TabIndex = 3
        '
        'LblRodzajOsoby
        '
        Me.LblRodzajOsoby.AutoSize = True
        Me.LblRodzajOsoby.Location = New System.Drawing.Point(18, 125)
        Me.LblRodzajOsoby.Name = "LblRodzajOsoby"
        Me.LblRodzajOsoby.Size = New System.Drawing.Size(130, 17)
        Me.LblRodzajOsoby.TabIndex = 2
        Me.LblRodzajOsoby.Text = "Rodzaj / rola osoby"
        '
        'CboBudynek
        '
        Me.CboBudynek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBudynek.FormattingEnabled = True
        Me.CboBudynek.Location = New System.Drawing.Point(21, 56)
        Me.CboBudynek.Name = "CboBudynek"
        Me.CboBudynek.Size = New System.Drawing.Size(291, 24)
        Me.CboBudynek.TabIndex = 1
        '
        'LblBudynek
        '
        Me.LblBudynek.AutoSize = True
        Me.LblBudynek.Location = New System.Drawing.Point(18, 35)
        Me.LblBudynek.Name = "LblBudynek"
        Me.LblBudynek.Size = New System.Drawing.Size(63, 17)
        Me.LblBudynek.TabIndex = 0
        Me.LblBudynek.Text = "Budynek"
        '
        'frmAddOsoby
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(340, 453)
        Me.Name = "frmAddOsoby"
        Me.Text = "Automatyczne dodawanie osób do lokali"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents BtAddOsoby As System.Windows.Forms.Button
    Friend WithEvents CboRodzajOsoby As System.Windows.Forms.ComboBox
    Friend WithEvents LblRodzajOsoby As System.Windows.Forms.Label
    Friend WithEvents CboBudynek As System.Windows.Forms.ComboBox
    Friend WithEvents LblBudynek As System.Windows.Forms.Label
    Friend WithEvents LblOpis As System.Windows.Forms.Label

End Class
