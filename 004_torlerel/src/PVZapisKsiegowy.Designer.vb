<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PVZapisKsiegowy
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents CboOpis As System.Windows.Forms.ComboBox
    Friend WithEvents TxtKwotaWn As System.Windows.Forms.TextBox
    Friend WithEvents TxtKwotaMa As System.Windows.Forms.TextBox
    Friend WithEvents TxtKonto As System.Windows.Forms.TextBox
    Friend WithEvents BtDropDown As System.Windows.Forms.Button
    Friend WithEvents PnlBtDropDown As System.Windows.Forms.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PVZapisKsiegowy))
        Me.CboOpis = New System.Windows.Forms.ComboBox
        Me.TxtKwotaWn = New System.Windows.Forms.TextBox
        Me.TxtKwotaMa = New System.Windows.Forms.TextBox
        Me.TxtKonto = New System.Windows.Forms.TextBox
        Me.BtDropDown = New System.Windows.Forms.Button
        Me.PnlBtDropDown = New System.Windows.Forms.Panel
        Me.PnlBtDropDown.SuspendLayout()
        Me.SuspendLayout()
        '
        'CboOpis
        '
        Me.CboOpis.MaxLength = 150
        Me.CboOpis.Name = "CboOpis"
        Me.CboOpis.Size = New System.Drawing.Size(238, 21)
        Me.CboOpis.TabIndex = 0
        '
        'TxtKwotaWn
        '
        Me.TxtKwotaWn.Location = New System.Drawing.Point(354, 0)
        Me.TxtKwotaWn.Name = "TxtKwotaWn"
        Me.TxtKwotaWn.TabIndex = 3
        Me.TxtKwotaWn.Text = "0,00"
        Me.TxtKwotaWn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKwotaMa
        '
        Me.TxtKwotaMa.Location = New System.Drawing.Point(454, 0)
        Me.TxtKwotaMa.Name = "TxtKwotaMa"
        Me.TxtKwotaMa.TabIndex = 4
        Me.TxtKwotaMa.Text = "0,00"
        Me.TxtKwotaMa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKonto
        '
        Me.TxtKonto.Location = New System.Drawing.Point(236, 0)
        Me.TxtKonto.MaxLength = 50
        Me.TxtKonto.Name = "TxtKonto"
        Me.TxtKonto.Size = New System.Drawing.Size(104, 20)
        Me.TxtKonto.TabIndex = 1
        Me.TxtKonto.Text = ""
        '
        'BtDropDown
        '
        Me.BtDropDown.BackColor = System.Drawing.SystemColors.Control
        Me.BtDropDown.Image = CType(resources.GetObject("BtDropDown.Image"), System.Drawing.Image)
        Me.BtDropDown.Name = "BtDropDown"
        Me.BtDropDown.Size = New System.Drawing.Size(15, 16)
        Me.BtDropDown.TabIndex = 2
        Me.BtDropDown.TabStop = False
        '
        'PnlBtDropDown
        '
        Me.PnlBtDropDown.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlBtDropDown.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtDropDown})
        Me.PnlBtDropDown.Location = New System.Drawing.Point(336, 0)
        Me.PnlBtDropDown.Name = "PnlBtDropDown"
        Me.PnlBtDropDown.Size = New System.Drawing.Size(19, 20)
        Me.PnlBtDropDown.TabIndex = 5
        '
        'PVZapisKsiegowy
        '
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PnlBtDropDown, Me.TxtKonto, Me.TxtKwotaMa, Me.TxtKwotaWn, Me.CboOpis})
        Me.Name = "PVZapisKsiegowy"
        Me.Size = New System.Drawing.Size(553, 48)
        Me.PnlBtDropDown.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
