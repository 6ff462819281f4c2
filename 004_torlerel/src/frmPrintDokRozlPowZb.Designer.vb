<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintDokRozlPowZb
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintDokRozlPowZb))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.CboBudynek = New System.Windows.Forms.ComboBox()
        Me.ChkBudynek = New System.Windows.Forms.CheckBox()
        Me.LblTekst = New System.Windows.Forms.Label()
        Me.CboTekst = New System.Windows.Forms.ComboBox()
        Me.DtDataSalda = New torlerel.PVDtPicker()
        Me.ChkSalda = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(401, 217)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.CboBudynek)
        Me.GBox01.Controls.Add(Me.ChkBudynek)
        Me.GBox01.Controls.Add(Me.LblTekst)
        Me.GBox01.Controls.Add(Me.CboTekst)
        Me.GBox01.Controls.Add(Me.DtDataSalda)
        Me.GBox01.Controls.Add(Me.ChkSalda)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(401, 217)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'CboBudynek
        '
        Me.CboBudynek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBudynek.FormattingEnabled = True
        Me.CboBudynek.Location = New System.Drawing.Point(12, 165)
        Me.CboBudynek.Name = "CboBudynek"
        Me.CboBudynek.Size = New System.Drawing.Size(373, 24)
        Me.CboBudynek.TabIndex = 7
        '
        'ChkBudynek
        '
        Me.ChkBudynek.AutoSize = True
        Me.ChkBudynek.Location = New System.Drawing.Point(12, 138)
        Me.ChkBudynek.Name = "ChkBudynek"
        Me.ChkBudynek.Size = New System.Drawing.Size(182, 21)
        Me.ChkBudynek.TabIndex = 6
        Me.ChkBudynek.Text = "Dla wybranego budynku"
        Me.ChkBudynek.UseVisualStyleBackColor = True
        '
        'LblTekst
        '
        Me.LblTekst.AutoSize = True
        Me.LblTekst.Location = New System.Drawing.Point(9, 67)
        Me.LblTekst.Name = "LblTekst"
        Me.LblTekst.Size = New System.Drawing.Size(89, 17)
        Me.LblTekst.TabIndex = 5
        Me.LblTekst.Text = "Dołącz tekst:"
        '
        'CboTekst
        '
        Me.CboTekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTekst.FormattingEnabled = True
        Me.CboTekst.Location = New System.Drawing.Point(12, 87)
        Me.CboTekst.Name = "CboTekst"
        Me.CboTekst.Size = New System.Drawing.Size(373, 24)
        Me.CboTekst.TabIndex = 4
        '
        'DtDataSalda
        '
        Me.DtDataSalda.CustomFormat = "yyyy-MM-dd"
        Me.DtDataSalda.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataSalda.Location = New System.Drawing.Point(282, 21)
        Me.DtDataSalda.Name = "DtDataSalda"
        Me.DtDataSalda.Size = New System.Drawing.Size(103, 22)
        Me.DtDataSalda.TabIndex = 1
        Me.DtDataSalda.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'ChkSalda
        '
        Me.ChkSalda.AutoSize = True
        Me.ChkSalda.Location = New System.Drawing.Point(12, 21)
        Me.ChkSalda.Name = "ChkSalda"
        Me.ChkSalda.Size = New System.Drawing.Size(264, 21)
        Me.ChkSalda.TabIndex = 0
        Me.ChkSalda.Text = "Dołącz informację o saldzie na dzień:"
        Me.ChkSalda.UseVisualStyleBackColor = True
        '
        'frmPrintDokRozlPowZb
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(401, 254)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrintDokRozlPowZb"
        Me.Text = "Wydruk zbiorczych powiadomień o rozliczeniach"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents DtDataSalda As PVDtPicker
    Friend WithEvents ChkSalda As System.Windows.Forms.CheckBox
    Friend WithEvents LblTekst As System.Windows.Forms.Label
    Friend WithEvents CboTekst As System.Windows.Forms.ComboBox
    Friend WithEvents CboBudynek As System.Windows.Forms.ComboBox
    Friend WithEvents ChkBudynek As System.Windows.Forms.CheckBox
End Class
