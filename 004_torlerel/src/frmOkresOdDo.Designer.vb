Partial Class frmOkresOdDo
    Inherits frmBaseItem

    Private components As System.ComponentModel.IContainer
    Friend WithEvents GBoxOkresKsiegowy As System.Windows.Forms.GroupBox
    Friend WithEvents CboOkresDo As System.Windows.Forms.ComboBox
    Friend WithEvents LblOkresDo As System.Windows.Forms.Label
    Friend WithEvents CboOkresOd As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOkresOdDo))
        Me.GBoxOkresKsiegowy = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboOkresDo = New System.Windows.Forms.ComboBox()
        Me.LblOkresDo = New System.Windows.Forms.Label()
        Me.CboOkresOd = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.GBoxOkresKsiegowy.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxOkresKsiegowy)
        Me.PanelFill.Size = New System.Drawing.Size(358, 131)
        '
        'GBoxOkresKsiegowy
        '
        Me.GBoxOkresKsiegowy.Controls.Add(Me.Label1)
        Me.GBoxOkresKsiegowy.Controls.Add(Me.CboOkresDo)
        Me.GBoxOkresKsiegowy.Controls.Add(Me.LblOkresDo)
        Me.GBoxOkresKsiegowy.Controls.Add(Me.CboOkresOd)
        Me.GBoxOkresKsiegowy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxOkresKsiegowy.Location = New System.Drawing.Point(0, 0)
        Me.GBoxOkresKsiegowy.Name = "GBoxOkresKsiegowy"
        Me.GBoxOkresKsiegowy.Size = New System.Drawing.Size(358, 131)
        Me.GBoxOkresKsiegowy.TabIndex = 1
        Me.GBoxOkresKsiegowy.TabStop = False
        Me.GBoxOkresKsiegowy.Text = "Okres księgowy"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(43, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Od:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboOkresDo
        '
        Me.CboOkresDo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkresDo.Location = New System.Drawing.Point(192, 60)
        Me.CboOkresDo.Name = "CboOkresDo"
        Me.CboOkresDo.Size = New System.Drawing.Size(128, 24)
        Me.CboOkresDo.TabIndex = 3
        '
        'LblOkresDo
        '
        Me.LblOkresDo.Location = New System.Drawing.Point(192, 39)
        Me.LblOkresDo.Name = "LblOkresDo"
        Me.LblOkresDo.Size = New System.Drawing.Size(124, 16)
        Me.LblOkresDo.TabIndex = 2
        Me.LblOkresDo.Text = "Do:"
        Me.LblOkresDo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboOkresOd
        '
        Me.CboOkresOd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkresOd.Location = New System.Drawing.Point(43, 60)
        Me.CboOkresOd.Name = "CboOkresOd"
        Me.CboOkresOd.Size = New System.Drawing.Size(129, 24)
        Me.CboOkresOd.TabIndex = 1
        '
        'frmOkresOdDo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(358, 168)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOkresOdDo"
        Me.Text = "Wybierz zakres"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxOkresKsiegowy.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
