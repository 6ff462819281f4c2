<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintObotySalda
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintObotySalda))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.ChkObrNarBo = New System.Windows.Forms.CheckBox()
        Me.ChkTylkoZZapisami = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(427, 145)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.ChkObrNarBo)
        Me.GBox.Controls.Add(Me.ChkTylkoZZapisami)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(427, 145)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'ChkObrNarBo
        '
        Me.ChkObrNarBo.AutoSize = True
        Me.ChkObrNarBo.Location = New System.Drawing.Point(39, 35)
        Me.ChkObrNarBo.Name = "ChkObrNarBo"
        Me.ChkObrNarBo.Size = New System.Drawing.Size(212, 21)
        Me.ChkObrNarBo.TabIndex = 2
        Me.ChkObrNarBo.Text = """Obroty narastająco"" bez BO"
        Me.ChkObrNarBo.UseVisualStyleBackColor = True
        '
        'ChkTylkoZZapisami
        '
        Me.ChkTylkoZZapisami.AutoSize = True
        Me.ChkTylkoZZapisami.Location = New System.Drawing.Point(39, 87)
        Me.ChkTylkoZZapisami.Name = "ChkTylkoZZapisami"
        Me.ChkTylkoZZapisami.Size = New System.Drawing.Size(348, 21)
        Me.ChkTylkoZZapisami.TabIndex = 1
        Me.ChkTylkoZZapisami.Text = "Drukuj wyłącznie konta na których wystąpiły zapisy"
        Me.ChkTylkoZZapisami.UseVisualStyleBackColor = True
        '
        'frmPrintObotySalda
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(427, 182)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrintObotySalda"
        Me.Text = "Drukuj"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents ChkTylkoZZapisami As System.Windows.Forms.CheckBox
    Friend WithEvents ChkObrNarBo As System.Windows.Forms.CheckBox
End Class
