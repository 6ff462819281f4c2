<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmRaportKsFormatTools
    Inherits frmBaseItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRaportKsFormatTools))
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.GBoxFill = New System.Windows.Forms.GroupBox()
        Me.ChkDefaultColors = New System.Windows.Forms.CheckBox()
        Me.ChkDefaultSections = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Size = New System.Drawing.Size(447, 291)
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxFill)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(447, 291)
        Me.PnlFill.TabIndex = 0
        '
        'GBoxFill
        '
        Me.GBoxFill.Controls.Add(Me.ChkDefaultSections)
        Me.GBoxFill.Controls.Add(Me.ChkDefaultColors)
        Me.GBoxFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxFill.Location = New System.Drawing.Point(0, 0)
        Me.GBoxFill.Name = "GBoxFill"
        Me.GBoxFill.Size = New System.Drawing.Size(447, 291)
        Me.GBoxFill.TabIndex = 0
        Me.GBoxFill.TabStop = False
        '
        'ChkDefaultColors
        '
        Me.ChkDefaultColors.AutoSize = True
        Me.ChkDefaultColors.Location = New System.Drawing.Point(12, 21)
        Me.ChkDefaultColors.Name = "ChkDefaultColors"
        Me.ChkDefaultColors.Size = New System.Drawing.Size(223, 21)
        Me.ChkDefaultColors.TabIndex = 0
        Me.ChkDefaultColors.Text = "Zastosuj domyślną kolorystykę"
        Me.ChkDefaultColors.UseVisualStyleBackColor = True
        '
        'ChkDefaultSections
        '
        Me.ChkDefaultSections.AutoSize = True
        Me.ChkDefaultSections.Location = New System.Drawing.Point(12, 62)
        Me.ChkDefaultSections.Name = "ChkDefaultSections"
        Me.ChkDefaultSections.Size = New System.Drawing.Size(140, 21)
        Me.ChkDefaultSections.TabIndex = 1
        Me.ChkDefaultSections.Text = "Podziel na sekcje"
        Me.ChkDefaultSections.UseVisualStyleBackColor = True
        '
        'FrmRaportKsTools
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(447, 328)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmRaportKsTools"
        Me.Text = "Narzędzia"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxFill.ResumeLayout(False)
        Me.GBoxFill.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents GBoxFill As System.Windows.Forms.GroupBox
    Friend WithEvents ChkDefaultSections As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDefaultColors As System.Windows.Forms.CheckBox
End Class
