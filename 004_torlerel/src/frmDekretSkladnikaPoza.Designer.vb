<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDekretSkladnikaPoza
    Inherits torlerel.frmBaseItem

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNazwa As System.Windows.Forms.Label
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents CboKontoPozaksiegoweNetto As System.Windows.Forms.ComboBox
    Friend WithEvents LblKontoPozaNetto As System.Windows.Forms.Label
    Friend WithEvents CboKontoPozaksiegoweWn As System.Windows.Forms.ComboBox
    Friend WithEvents LblKontoWn As System.Windows.Forms.Label
    Friend WithEvents CboKontoPozaksiegoweVat As System.Windows.Forms.ComboBox
    Friend WithEvents LblKontoVat As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDekretSkladnikaPoza))
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.CboKontoPozaksiegoweVat = New System.Windows.Forms.ComboBox
        Me.LblKontoVat = New System.Windows.Forms.Label
        Me.CboKontoPozaksiegoweNetto = New System.Windows.Forms.ComboBox
        Me.LblKontoPozaNetto = New System.Windows.Forms.Label
        Me.CboKontoPozaksiegoweWn = New System.Windows.Forms.ComboBox
        Me.LblKontoWn = New System.Windows.Forms.Label
        Me.TxtNazwa = New System.Windows.Forms.Label
        Me.LblNazwa = New System.Windows.Forms.Label
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(483, 297)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.CboKontoPozaksiegoweVat)
        Me.GBox.Controls.Add(Me.LblKontoVat)
        Me.GBox.Controls.Add(Me.CboKontoPozaksiegoweNetto)
        Me.GBox.Controls.Add(Me.LblKontoPozaNetto)
        Me.GBox.Controls.Add(Me.CboKontoPozaksiegoweWn)
        Me.GBox.Controls.Add(Me.LblKontoWn)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(483, 297)
        Me.GBox.TabIndex = 1
        Me.GBox.TabStop = False
        '
        'CboKontoPozaksiegoweVat
        '
        Me.CboKontoPozaksiegoweVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKontoPozaksiegoweVat.ItemHeight = 16
        Me.CboKontoPozaksiegoweVat.Location = New System.Drawing.Point(14, 231)
        Me.CboKontoPozaksiegoweVat.Name = "CboKontoPozaksiegoweVat"
        Me.CboKontoPozaksiegoweVat.Size = New System.Drawing.Size(447, 24)
        Me.CboKontoPozaksiegoweVat.TabIndex = 20
        '
        'LblKontoVat
        '
        Me.LblKontoVat.Location = New System.Drawing.Point(14, 212)
        Me.LblKontoVat.Name = "LblKontoVat"
        Me.LblKontoVat.Size = New System.Drawing.Size(327, 19)
        Me.LblKontoVat.TabIndex = 21
        Me.LblKontoVat.Text = "Konto (vat)"
        '
        'CboKontoPozaksiegoweNetto
        '
        Me.CboKontoPozaksiegoweNetto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKontoPozaksiegoweNetto.ItemHeight = 16
        Me.CboKontoPozaksiegoweNetto.Location = New System.Drawing.Point(14, 166)
        Me.CboKontoPozaksiegoweNetto.Name = "CboKontoPozaksiegoweNetto"
        Me.CboKontoPozaksiegoweNetto.Size = New System.Drawing.Size(447, 24)
        Me.CboKontoPozaksiegoweNetto.TabIndex = 17
        '
        'LblKontoPozaNetto
        '
        Me.LblKontoPozaNetto.Location = New System.Drawing.Point(14, 148)
        Me.LblKontoPozaNetto.Name = "LblKontoPozaNetto"
        Me.LblKontoPozaNetto.Size = New System.Drawing.Size(327, 18)
        Me.LblKontoPozaNetto.TabIndex = 19
        Me.LblKontoPozaNetto.Text = "Konto (netto)"
        '
        'CboKontoPozaksiegoweWn
        '
        Me.CboKontoPozaksiegoweWn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKontoPozaksiegoweWn.Location = New System.Drawing.Point(14, 106)
        Me.CboKontoPozaksiegoweWn.Name = "CboKontoPozaksiegoweWn"
        Me.CboKontoPozaksiegoweWn.Size = New System.Drawing.Size(447, 24)
        Me.CboKontoPozaksiegoweWn.TabIndex = 16
        '
        'LblKontoWn
        '
        Me.LblKontoWn.Location = New System.Drawing.Point(14, 88)
        Me.LblKontoWn.Name = "LblKontoWn"
        Me.LblKontoWn.Size = New System.Drawing.Size(327, 18)
        Me.LblKontoWn.TabIndex = 18
        Me.LblKontoWn.Text = "Konto rozrachunków z tyt. opłat"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNazwa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtNazwa.Location = New System.Drawing.Point(14, 42)
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(442, 20)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(14, 23)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 14)
        Me.LblNazwa.TabIndex = 0
        Me.LblNazwa.Text = "Nazwa składnika"
        '
        'frmDekretSkladnikaPoza
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(483, 334)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDekretSkladnikaPoza"
        Me.Text = "Sposób księgowania składnika"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
