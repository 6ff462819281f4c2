Partial Class frmObrotySalda
    Inherits torlerel.frmBaseDataGrid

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
    Friend WithEvents TxtWn As System.Windows.Forms.Label
    Friend WithEvents TxtMa As System.Windows.Forms.Label
    Friend WithEvents StBar As System.Windows.Forms.StatusBar
    Friend WithEvents LblSaldo As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmObrotySalda))
        Me.TxtWn = New System.Windows.Forms.Label()
        Me.TxtMa = New System.Windows.Forms.Label()
        Me.StBar = New System.Windows.Forms.StatusBar()
        Me.LblSaldo = New System.Windows.Forms.Label()
        Me.PnlTBar.SuspendLayout()
        Me.PnlBottomControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlTopControls
        '
        Me.PnlTopControls.Location = New System.Drawing.Point(0, 32)
        Me.PnlTopControls.Size = New System.Drawing.Size(843, 0)
        '
        'PnlTBar
        '
        Me.PnlTBar.Size = New System.Drawing.Size(843, 32)
        '
        'PnlBottomControls
        '
        Me.PnlBottomControls.Controls.Add(Me.TxtWn)
        Me.PnlBottomControls.Controls.Add(Me.TxtMa)
        Me.PnlBottomControls.Controls.Add(Me.StBar)
        Me.PnlBottomControls.Controls.Add(Me.LblSaldo)
        Me.PnlBottomControls.Location = New System.Drawing.Point(0, 344)
        Me.PnlBottomControls.Size = New System.Drawing.Size(843, 56)
        '
        'TxtWn
        '
        Me.TxtWn.BackColor = System.Drawing.SystemColors.Window
        Me.TxtWn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtWn.Location = New System.Drawing.Point(576, 5)
        Me.TxtWn.Name = "TxtWn"
        Me.TxtWn.Size = New System.Drawing.Size(120, 20)
        Me.TxtWn.TabIndex = 9
        Me.TxtWn.Text = "0,00"
        Me.TxtWn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMa
        '
        Me.TxtMa.BackColor = System.Drawing.SystemColors.Window
        Me.TxtMa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtMa.Location = New System.Drawing.Point(706, 5)
        Me.TxtMa.Name = "TxtMa"
        Me.TxtMa.Size = New System.Drawing.Size(120, 20)
        Me.TxtMa.TabIndex = 8
        Me.TxtMa.Text = "0,00"
        Me.TxtMa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StBar
        '
        Me.StBar.Location = New System.Drawing.Point(0, 29)
        Me.StBar.Name = "StBar"
        Me.StBar.ShowPanels = True
        Me.StBar.Size = New System.Drawing.Size(843, 27)
        Me.StBar.TabIndex = 7
        '
        'LblSaldo
        '
        Me.LblSaldo.Location = New System.Drawing.Point(38, 9)
        Me.LblSaldo.Name = "LblSaldo"
        Me.LblSaldo.Size = New System.Drawing.Size(524, 14)
        Me.LblSaldo.TabIndex = 6
        Me.LblSaldo.Text = "Saldo:"
        Me.LblSaldo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmObrotySalda
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(843, 400)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmObrotySalda"
        Me.Text = "Obroty i salda kont"
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlBottomControls.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
