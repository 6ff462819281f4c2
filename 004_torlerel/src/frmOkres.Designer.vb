Partial Class frmOkres
    Inherits frmBaseDbItem

    Private components As System.ComponentModel.IContainer
    Friend WithEvents GBox As GroupBox
    Friend WithEvents LblMiesiac As Label
    Friend WithEvents TxtMiesiac As TextBox
    Friend WithEvents LblRok As Label
    Friend WithEvents TxtRok As TextBox
    Friend WithEvents CboStatus As ComboBox
    Friend WithEvents LblStatus As Label

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOkres))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.CboStatus = New System.Windows.Forms.ComboBox()
        Me.LblMiesiac = New System.Windows.Forms.Label()
        Me.TxtMiesiac = New System.Windows.Forms.TextBox()
        Me.LblRok = New System.Windows.Forms.Label()
        Me.TxtRok = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(493, 107)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblStatus)
        Me.GBox.Controls.Add(Me.CboStatus)
        Me.GBox.Controls.Add(Me.LblMiesiac)
        Me.GBox.Controls.Add(Me.TxtMiesiac)
        Me.GBox.Controls.Add(Me.LblRok)
        Me.GBox.Controls.Add(Me.TxtRok)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(493, 107)
        Me.GBox.TabIndex = 100
        Me.GBox.TabStop = False
        '
        'LblStatus
        '
        Me.LblStatus.Location = New System.Drawing.Point(173, 28)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(153, 14)
        Me.LblStatus.TabIndex = 5
        Me.LblStatus.Text = "Status"
        '
        'CboStatus
        '
        Me.CboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStatus.Location = New System.Drawing.Point(173, 46)
        Me.CboStatus.Name = "CboStatus"
        Me.CboStatus.Size = New System.Drawing.Size(298, 24)
        Me.CboStatus.TabIndex = 4
        Me.CboStatus.Tag = "DEFAULT"
        '
        'LblMiesiac
        '
        Me.LblMiesiac.Location = New System.Drawing.Point(96, 28)
        Me.LblMiesiac.Name = "LblMiesiac"
        Me.LblMiesiac.Size = New System.Drawing.Size(58, 14)
        Me.LblMiesiac.TabIndex = 3
        Me.LblMiesiac.Text = "Miesiąc"
        '
        'TxtMiesiac
        '
        Me.TxtMiesiac.Location = New System.Drawing.Point(96, 46)
        Me.TxtMiesiac.MaxLength = 2
        Me.TxtMiesiac.Name = "TxtMiesiac"
        Me.TxtMiesiac.Size = New System.Drawing.Size(58, 22)
        Me.TxtMiesiac.TabIndex = 2
        '
        'LblRok
        '
        Me.LblRok.Location = New System.Drawing.Point(19, 28)
        Me.LblRok.Name = "LblRok"
        Me.LblRok.Size = New System.Drawing.Size(53, 14)
        Me.LblRok.TabIndex = 1
        Me.LblRok.Text = "Rok"
        '
        'TxtRok
        '
        Me.TxtRok.Location = New System.Drawing.Point(19, 46)
        Me.TxtRok.MaxLength = 4
        Me.TxtRok.Name = "TxtRok"
        Me.TxtRok.Size = New System.Drawing.Size(58, 22)
        Me.TxtRok.TabIndex = 0
        '
        'frmOkres
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(493, 144)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOkres"
        Me.Text = "Okres księgowy"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
