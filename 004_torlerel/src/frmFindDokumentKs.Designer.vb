<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFindDokumentKs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFindDokumentKs))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.ChkAllEw = New System.Windows.Forms.CheckBox()
        Me.ChkTekst = New System.Windows.Forms.CheckBox()
        Me.TxtTekst = New System.Windows.Forms.TextBox()
        Me.ChkKwota = New System.Windows.Forms.CheckBox()
        Me.TxtKwota = New System.Windows.Forms.TextBox()
        Me.ChkOkres = New System.Windows.Forms.CheckBox()
        Me.CboOkres = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(487, 269)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.ChkAllEw)
        Me.GBox.Controls.Add(Me.ChkTekst)
        Me.GBox.Controls.Add(Me.TxtTekst)
        Me.GBox.Controls.Add(Me.ChkKwota)
        Me.GBox.Controls.Add(Me.TxtKwota)
        Me.GBox.Controls.Add(Me.ChkOkres)
        Me.GBox.Controls.Add(Me.CboOkres)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(487, 269)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        Me.GBox.Text = "Kryteria wyszukiwania"
        '
        'ChkAllEw
        '
        Me.ChkAllEw.AutoSize = True
        Me.ChkAllEw.Location = New System.Drawing.Point(31, 216)
        Me.ChkAllEw.Name = "ChkAllEw"
        Me.ChkAllEw.Size = New System.Drawing.Size(244, 21)
        Me.ChkAllEw.TabIndex = 11
        Me.ChkAllEw.Text = "Szukaj we wszystkich ewidencjach"
        Me.ChkAllEw.UseVisualStyleBackColor = True
        '
        'ChkTekst
        '
        Me.ChkTekst.AutoSize = True
        Me.ChkTekst.Location = New System.Drawing.Point(31, 138)
        Me.ChkTekst.Name = "ChkTekst"
        Me.ChkTekst.Size = New System.Drawing.Size(285, 21)
        Me.ChkTekst.TabIndex = 10
        Me.ChkTekst.Text = "Numer, treść dokumentu lub opis pozycji"
        Me.ChkTekst.UseVisualStyleBackColor = True
        '
        'TxtTekst
        '
        Me.TxtTekst.Location = New System.Drawing.Point(31, 165)
        Me.TxtTekst.MaxLength = 50
        Me.TxtTekst.Name = "TxtTekst"
        Me.TxtTekst.Size = New System.Drawing.Size(427, 22)
        Me.TxtTekst.TabIndex = 9
        '
        'ChkKwota
        '
        Me.ChkKwota.AutoSize = True
        Me.ChkKwota.Location = New System.Drawing.Point(345, 60)
        Me.ChkKwota.Name = "ChkKwota"
        Me.ChkKwota.Size = New System.Drawing.Size(113, 21)
        Me.ChkKwota.TabIndex = 8
        Me.ChkKwota.Text = "Kwota zapisu"
        Me.ChkKwota.UseVisualStyleBackColor = True
        '
        'TxtKwota
        '
        Me.TxtKwota.Location = New System.Drawing.Point(345, 87)
        Me.TxtKwota.MaxLength = 12
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.Size = New System.Drawing.Size(113, 22)
        Me.TxtKwota.TabIndex = 7
        Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkOkres
        '
        Me.ChkOkres.AutoSize = True
        Me.ChkOkres.Location = New System.Drawing.Point(31, 58)
        Me.ChkOkres.Name = "ChkOkres"
        Me.ChkOkres.Size = New System.Drawing.Size(129, 21)
        Me.ChkOkres.TabIndex = 6
        Me.ChkOkres.Text = "Okres księgowy"
        Me.ChkOkres.UseVisualStyleBackColor = True
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(31, 85)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(129, 24)
        Me.CboOkres.TabIndex = 5
        '
        'Buttons
        '
        Me.Buttons = "OK;CLOSE"
        '
        'frmFindDokumentKs
        '
        Me.ClientSize = New System.Drawing.Size(487, 306)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFindDokumentKs"
        Me.Text = "Szukaj w dokumentach księgowych"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As GroupBox
    Friend WithEvents ChkOkres As CheckBox
    Friend WithEvents CboOkres As ComboBox
    Friend WithEvents ChkTekst As CheckBox
    Friend WithEvents TxtTekst As TextBox
    Friend WithEvents ChkKwota As CheckBox
    Friend WithEvents TxtKwota As TextBox
    Friend WithEvents ChkAllEw As CheckBox
End Class
