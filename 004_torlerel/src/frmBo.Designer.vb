Partial Class frmBo
    Inherits torlerel.frmBaseDataGrid

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents LblSuma As System.Windows.Forms.Label
    Friend WithEvents StBar As System.Windows.Forms.StatusBar

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBo))
        Me.LblSuma = New System.Windows.Forms.Label
        Me.StBar = New System.Windows.Forms.StatusBar
        Me.LblSumaBoMa = New System.Windows.Forms.Label
        Me.LblSumaBoWn = New System.Windows.Forms.Label
        Me.PnlTBar.SuspendLayout()
        Me.PnlBottomControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlTopControls
        '
        Me.PnlTopControls.Location = New System.Drawing.Point(0, 32)
        Me.PnlTopControls.Size = New System.Drawing.Size(785, 46)
        '
        'PnlTBar
        '
        Me.PnlTBar.Size = New System.Drawing.Size(785, 32)
        '
        'PnlBottomControls
        '
        Me.PnlBottomControls.Controls.Add(Me.LblSumaBoWn)
        Me.PnlBottomControls.Controls.Add(Me.LblSumaBoMa)
        Me.PnlBottomControls.Controls.Add(Me.StBar)
        Me.PnlBottomControls.Controls.Add(Me.LblSuma)
        Me.PnlBottomControls.Location = New System.Drawing.Point(0, 348)
        Me.PnlBottomControls.Size = New System.Drawing.Size(785, 60)
        '
        'LblSuma
        '
        Me.LblSuma.Location = New System.Drawing.Point(322, 9)
        Me.LblSuma.Name = "LblSuma"
        Me.LblSuma.Size = New System.Drawing.Size(182, 14)
        Me.LblSuma.TabIndex = 0
        Me.LblSuma.Text = "Razem bilans otwarcia:"
        '
        'StBar
        '
        Me.StBar.Location = New System.Drawing.Point(0, 32)
        Me.StBar.Name = "StBar"
        Me.StBar.ShowPanels = True
        Me.StBar.Size = New System.Drawing.Size(785, 28)
        Me.StBar.TabIndex = 3
        '
        'LblSumaBoMa
        '
        Me.LblSumaBoMa.BackColor = System.Drawing.SystemColors.Window
        Me.LblSumaBoMa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSumaBoMa.Location = New System.Drawing.Point(648, 7)
        Me.LblSumaBoMa.Name = "LblSumaBoMa"
        Me.LblSumaBoMa.Size = New System.Drawing.Size(120, 21)
        Me.LblSumaBoMa.TabIndex = 4
        Me.LblSumaBoMa.Text = "0,00"
        Me.LblSumaBoMa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSumaBoWn
        '
        Me.LblSumaBoWn.BackColor = System.Drawing.SystemColors.Window
        Me.LblSumaBoWn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSumaBoWn.Location = New System.Drawing.Point(518, 7)
        Me.LblSumaBoWn.Name = "LblSumaBoWn"
        Me.LblSumaBoWn.Size = New System.Drawing.Size(120, 21)
        Me.LblSumaBoWn.TabIndex = 5
        Me.LblSumaBoWn.Text = "0,00"
        Me.LblSumaBoWn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmBo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(785, 408)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsEditable = True
        Me.Name = "frmBo"
        Me.Text = "Bilans otwarcia"
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlBottomControls.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblSumaBoMa As System.Windows.Forms.Label
    Friend WithEvents LblSumaBoWn As System.Windows.Forms.Label

End Class
