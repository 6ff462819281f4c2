<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZaplata
    Inherits torlerel.frmBaseItem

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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents DtGrd As torlerel.PVReadOnlyDataGrid
    Friend WithEvents DtDataZaplaty As torlerel.PVDtPicker
    Friend WithEvents ChkLiczOdsetki As System.Windows.Forms.CheckBox
    Friend WithEvents TxtKwota As System.Windows.Forms.TextBox
    Friend WithEvents LblKwota As System.Windows.Forms.Label
    Friend WithEvents LblDataZaplaty As System.Windows.Forms.Label
    Friend WithEvents TxtNrDokumentu As System.Windows.Forms.TextBox
    Friend WithEvents LblNrDokumentu As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZaplata))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.DtGrd = New torlerel.PVReadOnlyDataGrid()
        Me.DtDataZaplaty = New torlerel.PVDtPicker()
        Me.ChkLiczOdsetki = New System.Windows.Forms.CheckBox()
        Me.TxtKwota = New System.Windows.Forms.TextBox()
        Me.LblKwota = New System.Windows.Forms.Label()
        Me.LblDataZaplaty = New System.Windows.Forms.Label()
        Me.TxtNrDokumentu = New System.Windows.Forms.TextBox()
        Me.LblNrDokumentu = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        CType(Me.DtGrd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(565, 330)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.DtGrd)
        Me.GBox.Controls.Add(Me.DtDataZaplaty)
        Me.GBox.Controls.Add(Me.ChkLiczOdsetki)
        Me.GBox.Controls.Add(Me.TxtKwota)
        Me.GBox.Controls.Add(Me.LblKwota)
        Me.GBox.Controls.Add(Me.LblDataZaplaty)
        Me.GBox.Controls.Add(Me.TxtNrDokumentu)
        Me.GBox.Controls.Add(Me.LblNrDokumentu)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(565, 330)
        Me.GBox.TabIndex = 100
        Me.GBox.TabStop = False
        '
        'DtGrd
        '
        Me.DtGrd.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DtGrd.CaptionVisible = False
        Me.DtGrd.DataMember = ""
        Me.DtGrd.FullRowSelect = True
        Me.DtGrd.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DtGrd.IsEditable = True
        Me.DtGrd.Location = New System.Drawing.Point(10, 92)
        Me.DtGrd.Name = "DtGrd"
        Me.DtGrd.Size = New System.Drawing.Size(537, 176)
        Me.DtGrd.TabIndex = 10
        '
        'DtDataZaplaty
        '
        Me.DtDataZaplaty.CustomFormat = "yyyy-MM-dd"
        Me.DtDataZaplaty.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataZaplaty.Location = New System.Drawing.Point(144, 37)
        Me.DtDataZaplaty.Name = "DtDataZaplaty"
        Me.DtDataZaplaty.Size = New System.Drawing.Size(120, 22)
        Me.DtDataZaplaty.TabIndex = 9
        Me.DtDataZaplaty.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'ChkLiczOdsetki
        '
        Me.ChkLiczOdsetki.Location = New System.Drawing.Point(418, 42)
        Me.ChkLiczOdsetki.Name = "ChkLiczOdsetki"
        Me.ChkLiczOdsetki.Size = New System.Drawing.Size(105, 18)
        Me.ChkLiczOdsetki.TabIndex = 8
        Me.ChkLiczOdsetki.Text = "Licz odsetki"
        '
        'TxtKwota
        '
        Me.TxtKwota.Enabled = False
        Me.TxtKwota.Location = New System.Drawing.Point(278, 37)
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.Size = New System.Drawing.Size(120, 22)
        Me.TxtKwota.TabIndex = 5
        '
        'LblKwota
        '
        Me.LblKwota.Location = New System.Drawing.Point(278, 18)
        Me.LblKwota.Name = "LblKwota"
        Me.LblKwota.Size = New System.Drawing.Size(120, 14)
        Me.LblKwota.TabIndex = 4
        Me.LblKwota.Text = "Kwota"
        Me.LblKwota.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblDataZaplaty
        '
        Me.LblDataZaplaty.Location = New System.Drawing.Point(144, 18)
        Me.LblDataZaplaty.Name = "LblDataZaplaty"
        Me.LblDataZaplaty.Size = New System.Drawing.Size(120, 14)
        Me.LblDataZaplaty.TabIndex = 2
        Me.LblDataZaplaty.Text = "Data zapłaty"
        '
        'TxtNrDokumentu
        '
        Me.TxtNrDokumentu.Enabled = False
        Me.TxtNrDokumentu.Location = New System.Drawing.Point(10, 37)
        Me.TxtNrDokumentu.Name = "TxtNrDokumentu"
        Me.TxtNrDokumentu.Size = New System.Drawing.Size(120, 22)
        Me.TxtNrDokumentu.TabIndex = 1
        '
        'LblNrDokumentu
        '
        Me.LblNrDokumentu.Location = New System.Drawing.Point(10, 18)
        Me.LblNrDokumentu.Name = "LblNrDokumentu"
        Me.LblNrDokumentu.Size = New System.Drawing.Size(120, 14)
        Me.LblNrDokumentu.TabIndex = 0
        Me.LblNrDokumentu.Text = "Nr dokumentu"
        '
        'frmZaplata
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(565, 330)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmZaplata"
        Me.Text = "Rozliczenie zapłaty"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        CType(Me.DtGrd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
