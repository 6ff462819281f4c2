<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmRaportKsParams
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRaportKsParams))
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.GBoxFill = New System.Windows.Forms.GroupBox()
        Me.ChkUkryjKryteria = New System.Windows.Forms.CheckBox()
        Me.ChkUkryjNrStrony = New System.Windows.Forms.CheckBox()
        Me.ChkUkryjDataWydruku = New System.Windows.Forms.CheckBox()
        Me.ChkTekstStopki = New System.Windows.Forms.CheckBox()
        Me.CboTekstStopki = New System.Windows.Forms.ComboBox()
        Me.ChkTekst = New System.Windows.Forms.CheckBox()
        Me.CboTekst = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Size = New System.Drawing.Size(554, 259)
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxFill)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(554, 259)
        Me.PnlFill.TabIndex = 1
        '
        'GBoxFill
        '
        Me.GBoxFill.Controls.Add(Me.ChkUkryjKryteria)
        Me.GBoxFill.Controls.Add(Me.ChkUkryjNrStrony)
        Me.GBoxFill.Controls.Add(Me.ChkUkryjDataWydruku)
        Me.GBoxFill.Controls.Add(Me.ChkTekstStopki)
        Me.GBoxFill.Controls.Add(Me.CboTekstStopki)
        Me.GBoxFill.Controls.Add(Me.ChkTekst)
        Me.GBoxFill.Controls.Add(Me.CboTekst)
        Me.GBoxFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxFill.Location = New System.Drawing.Point(0, 0)
        Me.GBoxFill.Name = "GBoxFill"
        Me.GBoxFill.Size = New System.Drawing.Size(554, 259)
        Me.GBoxFill.TabIndex = 0
        Me.GBoxFill.TabStop = False
        '
        'ChkUkryjKryteria
        '
        Me.ChkUkryjKryteria.AutoSize = True
        Me.ChkUkryjKryteria.Location = New System.Drawing.Point(428, 167)
        Me.ChkUkryjKryteria.Name = "ChkUkryjKryteria"
        Me.ChkUkryjKryteria.Size = New System.Drawing.Size(113, 21)
        Me.ChkUkryjKryteria.TabIndex = 11
        Me.ChkUkryjKryteria.Text = "Ukryj kryteria"
        Me.ChkUkryjKryteria.UseVisualStyleBackColor = True
        '
        'ChkUkryjNrStrony
        '
        Me.ChkUkryjNrStrony.AutoSize = True
        Me.ChkUkryjNrStrony.Location = New System.Drawing.Point(213, 167)
        Me.ChkUkryjNrStrony.Name = "ChkUkryjNrStrony"
        Me.ChkUkryjNrStrony.Size = New System.Drawing.Size(149, 21)
        Me.ChkUkryjNrStrony.TabIndex = 10
        Me.ChkUkryjNrStrony.Text = "Ukryj numer strony"
        Me.ChkUkryjNrStrony.UseVisualStyleBackColor = True
        '
        'ChkUkryjDataWydruku
        '
        Me.ChkUkryjDataWydruku.AutoSize = True
        Me.ChkUkryjDataWydruku.Location = New System.Drawing.Point(12, 167)
        Me.ChkUkryjDataWydruku.Name = "ChkUkryjDataWydruku"
        Me.ChkUkryjDataWydruku.Size = New System.Drawing.Size(150, 21)
        Me.ChkUkryjDataWydruku.TabIndex = 9
        Me.ChkUkryjDataWydruku.Text = "Ukryj datę wydruku"
        Me.ChkUkryjDataWydruku.UseVisualStyleBackColor = True
        '
        'ChkTekstStopki
        '
        Me.ChkTekstStopki.AutoSize = True
        Me.ChkTekstStopki.Location = New System.Drawing.Point(12, 93)
        Me.ChkTekstStopki.Name = "ChkTekstStopki"
        Me.ChkTekstStopki.Size = New System.Drawing.Size(119, 21)
        Me.ChkTekstStopki.TabIndex = 7
        Me.ChkTekstStopki.Text = "Dołącz stopkę"
        Me.ChkTekstStopki.UseVisualStyleBackColor = True
        '
        'CboTekstStopki
        '
        Me.CboTekstStopki.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTekstStopki.FormattingEnabled = True
        Me.CboTekstStopki.Location = New System.Drawing.Point(12, 120)
        Me.CboTekstStopki.Name = "CboTekstStopki"
        Me.CboTekstStopki.Size = New System.Drawing.Size(529, 24)
        Me.CboTekstStopki.TabIndex = 8
        '
        'ChkTekst
        '
        Me.ChkTekst.AutoSize = True
        Me.ChkTekst.Location = New System.Drawing.Point(12, 21)
        Me.ChkTekst.Name = "ChkTekst"
        Me.ChkTekst.Size = New System.Drawing.Size(107, 21)
        Me.ChkTekst.TabIndex = 5
        Me.ChkTekst.Text = "Dołącz tekst"
        Me.ChkTekst.UseVisualStyleBackColor = True
        '
        'CboTekst
        '
        Me.CboTekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTekst.FormattingEnabled = True
        Me.CboTekst.Location = New System.Drawing.Point(12, 47)
        Me.CboTekst.Name = "CboTekst"
        Me.CboTekst.Size = New System.Drawing.Size(529, 24)
        Me.CboTekst.TabIndex = 6
        '
        'FrmRaportKsParams
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(554, 296)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmRaportKsParams"
        Me.Text = "Parametry raportu"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxFill.ResumeLayout(False)
        Me.GBoxFill.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents GBoxFill As System.Windows.Forms.GroupBox
    Friend WithEvents ChkTekstStopki As System.Windows.Forms.CheckBox
    Friend WithEvents CboTekstStopki As System.Windows.Forms.ComboBox
    Friend WithEvents ChkTekst As System.Windows.Forms.CheckBox
    Friend WithEvents CboTekst As System.Windows.Forms.ComboBox
    Friend WithEvents ChkUkryjNrStrony As System.Windows.Forms.CheckBox
    Friend WithEvents ChkUkryjDataWydruku As System.Windows.Forms.CheckBox
    Friend WithEvents ChkUkryjKryteria As System.Windows.Forms.CheckBox
End Class
