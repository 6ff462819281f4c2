<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRaportKsImportEw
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRaportKsImportEw))
        Me.GBox01 = New System.Windows.Forms.GroupBox
        Me.BtImport = New System.Windows.Forms.Button
        Me.CboRaport = New System.Windows.Forms.ComboBox
        Me.LblRaport = New System.Windows.Forms.Label
        Me.CboOkres = New System.Windows.Forms.ComboBox
        Me.LblOkres = New System.Windows.Forms.Label
        Me.CboEwidencja = New System.Windows.Forms.ComboBox
        Me.LblDatabase = New System.Windows.Forms.Label
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(750, 305)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.BtImport)
        Me.GBox01.Controls.Add(Me.CboRaport)
        Me.GBox01.Controls.Add(Me.LblRaport)
        Me.GBox01.Controls.Add(Me.CboOkres)
        Me.GBox01.Controls.Add(Me.LblOkres)
        Me.GBox01.Controls.Add(Me.CboEwidencja)
        Me.GBox01.Controls.Add(Me.LblDatabase)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(750, 305)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'BtImport
        '
        Me.BtImport.Location = New System.Drawing.Point(27, 240)
        Me.BtImport.Name = "BtImport"
        Me.BtImport.Size = New System.Drawing.Size(111, 31)
        Me.BtImport.TabIndex = 14
        Me.BtImport.Text = "Importuj"
        Me.BtImport.UseVisualStyleBackColor = True
        '
        'CboRaport
        '
        Me.CboRaport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRaport.Location = New System.Drawing.Point(27, 168)
        Me.CboRaport.Name = "CboRaport"
        Me.CboRaport.Size = New System.Drawing.Size(398, 24)
        Me.CboRaport.TabIndex = 12
        '
        'LblRaport
        '
        Me.LblRaport.Location = New System.Drawing.Point(24, 140)
        Me.LblRaport.Name = "LblRaport"
        Me.LblRaport.Size = New System.Drawing.Size(120, 25)
        Me.LblRaport.TabIndex = 13
        Me.LblRaport.Text = "Raport"
        Me.LblRaport.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(27, 105)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(192, 24)
        Me.CboOkres.TabIndex = 10
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(25, 85)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(183, 17)
        Me.LblOkres.TabIndex = 11
        Me.LblOkres.Text = "Okres"
        Me.LblOkres.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboEwidencja
        '
        Me.CboEwidencja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEwidencja.Location = New System.Drawing.Point(28, 46)
        Me.CboEwidencja.Name = "CboEwidencja"
        Me.CboEwidencja.Size = New System.Drawing.Size(710, 24)
        Me.CboEwidencja.TabIndex = 8
        '
        'LblDatabase
        '
        Me.LblDatabase.Location = New System.Drawing.Point(25, 18)
        Me.LblDatabase.Name = "LblDatabase"
        Me.LblDatabase.Size = New System.Drawing.Size(120, 25)
        Me.LblDatabase.TabIndex = 9
        Me.LblDatabase.Text = "Ewidencja"
        Me.LblDatabase.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'frmRaportKsImportEw
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(750, 342)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRaportKsImportEw"
        Me.Text = "Import raportu księgowego"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboEwidencja As System.Windows.Forms.ComboBox
    Friend WithEvents LblDatabase As System.Windows.Forms.Label
    Friend WithEvents CboRaport As System.Windows.Forms.ComboBox
    Friend WithEvents LblRaport As System.Windows.Forms.Label
    Friend WithEvents BtImport As Button
End Class
