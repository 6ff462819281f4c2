<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRozrachunkiNotyAuto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRozrachunkiNotyAuto))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.TxtKwota = New System.Windows.Forms.TextBox()
        Me.ChkKwota = New System.Windows.Forms.CheckBox()
        Me.lblData = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(603, 200)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.TxtKwota)
        Me.GBox01.Controls.Add(Me.ChkKwota)
        Me.GBox01.Controls.Add(Me.lblData)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(603, 200)
        Me.GBox01.TabIndex = 1
        Me.GBox01.TabStop = False
        '
        'TxtKwota
        '
        Me.TxtKwota.Location = New System.Drawing.Point(57, 140)
        Me.TxtKwota.MaxLength = 10
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.Size = New System.Drawing.Size(120, 22)
        Me.TxtKwota.TabIndex = 3
        Me.TxtKwota.Text = "0,00"
        Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkKwota
        '
        Me.ChkKwota.AutoSize = True
        Me.ChkKwota.Location = New System.Drawing.Point(37, 103)
        Me.ChkKwota.Name = "ChkKwota"
        Me.ChkKwota.Size = New System.Drawing.Size(481, 21)
        Me.ChkKwota.TabIndex = 2
        Me.ChkKwota.Text = "Anuluj odsetki (nie generuj not), których wartość jest mniejsza od kwoty:"
        Me.ChkKwota.UseVisualStyleBackColor = True
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.Location = New System.Drawing.Point(489, 38)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(38, 17)
        Me.lblData.TabIndex = 1
        Me.lblData.Text = "Data"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(449, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Wygenerować i zaksięgować automatycznie noty odsetkowe pod datą:"
        '
        'frmRozrachunkiNotyAuto
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(603, 237)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRozrachunkiNotyAuto"
        Me.Text = "Automatyczne generowanie i księgowanie not odsetkowych"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtKwota As System.Windows.Forms.TextBox
    Friend WithEvents ChkKwota As System.Windows.Forms.CheckBox
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
