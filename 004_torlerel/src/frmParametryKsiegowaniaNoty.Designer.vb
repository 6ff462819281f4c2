<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParametryKsiegowaniaNoty
    Inherits torlerel.frmBaseItem

    'Description: Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblTresc As System.Windows.Forms.Label
    Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
    Friend WithEvents LblTerminPlatnosci As System.Windows.Forms.Label
    Friend WithEvents DtTerminPlatnosci As torlerel.PVDtPicker
    Friend WithEvents LblDataZdarzenia As System.Windows.Forms.Label
    Friend WithEvents DtDataZdarzenia As torlerel.PVDtPicker
    Friend WithEvents LblDataDokumentu As System.Windows.Forms.Label
    Friend WithEvents DtDataDokumentu As torlerel.PVDtPicker
    Friend WithEvents LblNrDokumentu As System.Windows.Forms.Label
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents LblKwota As System.Windows.Forms.Label
    Friend WithEvents TxtNrDokumentu As System.Windows.Forms.TextBox
    Friend WithEvents LblNrKonta As System.Windows.Forms.Label
    Friend WithEvents TxtNrKonta As System.Windows.Forms.TextBox
    Friend WithEvents TxtKwota As System.Windows.Forms.TextBox

    'Requierd by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParametryKsiegowaniaNoty))
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.LblNrKonta = New System.Windows.Forms.Label
        Me.TxtNrKonta = New System.Windows.Forms.TextBox
        Me.LblKwota = New System.Windows.Forms.Label
        Me.TxtKwota = New System.Windows.Forms.TextBox
        Me.LblTresc = New System.Windows.Forms.Label
        Me.TxtTresc = New System.Windows.Forms.TextBox
        Me.LblTerminPlatnosci = New System.Windows.Forms.Label
        Me.DtTerminPlatnosci = New torlerel.PVDtPicker
        Me.LblDataZdarzenia = New System.Windows.Forms.Label
        Me.DtDataZdarzenia = New torlerel.PVDtPicker
        Me.LblDataDokumentu = New System.Windows.Forms.Label
        Me.DtDataDokumentu = New torlerel.PVDtPicker
        Me.LblNrDokumentu = New System.Windows.Forms.Label
        Me.TxtNrDokumentu = New System.Windows.Forms.TextBox
        Me.LblOkres = New System.Windows.Forms.Label
        Me.CboOkres = New System.Windows.Forms.ComboBox
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(424, 282)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblNrKonta)
        Me.GBox.Controls.Add(Me.TxtNrKonta)
        Me.GBox.Controls.Add(Me.LblKwota)
        Me.GBox.Controls.Add(Me.TxtKwota)
        Me.GBox.Controls.Add(Me.LblTresc)
        Me.GBox.Controls.Add(Me.TxtTresc)
        Me.GBox.Controls.Add(Me.LblTerminPlatnosci)
        Me.GBox.Controls.Add(Me.DtTerminPlatnosci)
        Me.GBox.Controls.Add(Me.LblDataZdarzenia)
        Me.GBox.Controls.Add(Me.DtDataZdarzenia)
        Me.GBox.Controls.Add(Me.LblDataDokumentu)
        Me.GBox.Controls.Add(Me.DtDataDokumentu)
        Me.GBox.Controls.Add(Me.LblNrDokumentu)
        Me.GBox.Controls.Add(Me.TxtNrDokumentu)
        Me.GBox.Controls.Add(Me.LblOkres)
        Me.GBox.Controls.Add(Me.CboOkres)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(424, 282)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'LblNrKonta
        '
        Me.LblNrKonta.Location = New System.Drawing.Point(154, 208)
        Me.LblNrKonta.Name = "LblNrKonta"
        Me.LblNrKonta.Size = New System.Drawing.Size(110, 14)
        Me.LblNrKonta.TabIndex = 35
        Me.LblNrKonta.Text = "Nr konta"
        '
        'TxtNrKonta
        '
        Me.TxtNrKonta.Location = New System.Drawing.Point(154, 226)
        Me.TxtNrKonta.MaxLength = 10
        Me.TxtNrKonta.Name = "TxtNrKonta"
        Me.TxtNrKonta.Size = New System.Drawing.Size(113, 22)
        Me.TxtNrKonta.TabIndex = 7
        Me.TxtNrKonta.Tag = ""
        '
        'LblKwota
        '
        Me.LblKwota.Location = New System.Drawing.Point(14, 208)
        Me.LblKwota.Name = "LblKwota"
        Me.LblKwota.Size = New System.Drawing.Size(82, 14)
        Me.LblKwota.TabIndex = 33
        Me.LblKwota.Text = "Kwota"
        '
        'TxtKwota
        '
        Me.TxtKwota.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKwota.Enabled = False
        Me.TxtKwota.Location = New System.Drawing.Point(14, 226)
        Me.TxtKwota.MaxLength = 12
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.Size = New System.Drawing.Size(118, 22)
        Me.TxtKwota.TabIndex = 6
        Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblTresc
        '
        Me.LblTresc.Location = New System.Drawing.Point(14, 148)
        Me.LblTresc.Name = "LblTresc"
        Me.LblTresc.Size = New System.Drawing.Size(82, 14)
        Me.LblTresc.TabIndex = 29
        Me.LblTresc.Text = "Treść"
        '
        'TxtTresc
        '
        Me.TxtTresc.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTresc.Location = New System.Drawing.Point(14, 166)
        Me.TxtTresc.MaxLength = 100
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(388, 22)
        Me.TxtTresc.TabIndex = 5
        '
        'LblTerminPlatnosci
        '
        Me.LblTerminPlatnosci.Location = New System.Drawing.Point(288, 88)
        Me.LblTerminPlatnosci.Name = "LblTerminPlatnosci"
        Me.LblTerminPlatnosci.Size = New System.Drawing.Size(101, 14)
        Me.LblTerminPlatnosci.TabIndex = 27
        Me.LblTerminPlatnosci.Text = "Termin płatn."
        '
        'DtTerminPlatnosci
        '
        Me.DtTerminPlatnosci.CustomFormat = "yyyy-MM-dd"
        Me.DtTerminPlatnosci.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtTerminPlatnosci.Location = New System.Drawing.Point(288, 106)
        Me.DtTerminPlatnosci.Name = "DtTerminPlatnosci"
        Me.DtTerminPlatnosci.Size = New System.Drawing.Size(114, 22)
        Me.DtTerminPlatnosci.TabIndex = 4
        Me.DtTerminPlatnosci.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataZdarzenia
        '
        Me.LblDataZdarzenia.Location = New System.Drawing.Point(154, 88)
        Me.LblDataZdarzenia.Name = "LblDataZdarzenia"
        Me.LblDataZdarzenia.Size = New System.Drawing.Size(96, 14)
        Me.LblDataZdarzenia.TabIndex = 26
        Me.LblDataZdarzenia.Text = "Data zdarzenia"
        '
        'DtDataZdarzenia
        '
        Me.DtDataZdarzenia.CustomFormat = "yyyy-MM-dd"
        Me.DtDataZdarzenia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataZdarzenia.Location = New System.Drawing.Point(154, 106)
        Me.DtDataZdarzenia.Name = "DtDataZdarzenia"
        Me.DtDataZdarzenia.Size = New System.Drawing.Size(113, 22)
        Me.DtDataZdarzenia.TabIndex = 3
        Me.DtDataZdarzenia.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDokumentu
        '
        Me.LblDataDokumentu.Location = New System.Drawing.Point(14, 88)
        Me.LblDataDokumentu.Name = "LblDataDokumentu"
        Me.LblDataDokumentu.Size = New System.Drawing.Size(106, 14)
        Me.LblDataDokumentu.TabIndex = 25
        Me.LblDataDokumentu.Text = "Data dokumentu"
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDokumentu.Location = New System.Drawing.Point(14, 106)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(114, 22)
        Me.DtDataDokumentu.TabIndex = 2
        Me.DtDataDokumentu.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblNrDokumentu
        '
        Me.LblNrDokumentu.Location = New System.Drawing.Point(154, 23)
        Me.LblNrDokumentu.Name = "LblNrDokumentu"
        Me.LblNrDokumentu.Size = New System.Drawing.Size(110, 14)
        Me.LblNrDokumentu.TabIndex = 22
        Me.LblNrDokumentu.Text = "Nr dokumentu"
        '
        'TxtNrDokumentu
        '
        Me.TxtNrDokumentu.Location = New System.Drawing.Point(154, 42)
        Me.TxtNrDokumentu.MaxLength = 100
        Me.TxtNrDokumentu.Name = "TxtNrDokumentu"
        Me.TxtNrDokumentu.Size = New System.Drawing.Size(248, 22)
        Me.TxtNrDokumentu.TabIndex = 1
        Me.TxtNrDokumentu.Tag = "DEFAULT"
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(14, 23)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(96, 14)
        Me.LblOkres.TabIndex = 17
        Me.LblOkres.Text = "Okres"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(14, 42)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(114, 24)
        Me.CboOkres.TabIndex = 0
        '
        'frmParametryKsiegowaniaNoty
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(424, 319)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmParametryKsiegowaniaNoty"
        Me.Text = "Księgowanie noty odsetkowej"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
