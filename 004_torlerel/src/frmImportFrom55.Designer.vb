<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportFrom55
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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblFileName As System.Windows.Forms.Label
    Friend WithEvents TxtFileName As System.Windows.Forms.TextBox
    Friend WithEvents BtFileName As System.Windows.Forms.Button
    Friend WithEvents BtImport As System.Windows.Forms.Button
    Friend WithEvents DlgFileName As System.Windows.Forms.OpenFileDialog
    Friend WithEvents RbSlownikLBudynki As System.Windows.Forms.RadioButton
    Friend WithEvents RbSlownikL55 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RbRozrSaldo As System.Windows.Forms.RadioButton
    Friend WithEvents RbRozrRzcs As System.Windows.Forms.RadioButton
    Friend WithEvents ChkImportujDokKs As System.Windows.Forms.CheckBox
    Friend WithEvents TxtStatus As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportFrom55))
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ChkImportujDokKs = New System.Windows.Forms.CheckBox
        Me.RbRozrSaldo = New System.Windows.Forms.RadioButton
        Me.RbRozrRzcs = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RbSlownikL55 = New System.Windows.Forms.RadioButton
        Me.RbSlownikLBudynki = New System.Windows.Forms.RadioButton
        Me.TxtStatus = New System.Windows.Forms.Label
        Me.BtImport = New System.Windows.Forms.Button
        Me.BtFileName = New System.Windows.Forms.Button
        Me.TxtFileName = New System.Windows.Forms.TextBox
        Me.LblFileName = New System.Windows.Forms.Label
        Me.DlgFileName = New System.Windows.Forms.OpenFileDialog
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(586, 367)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.GroupBox2)
        Me.GBox.Controls.Add(Me.GroupBox1)
        Me.GBox.Controls.Add(Me.TxtStatus)
        Me.GBox.Controls.Add(Me.BtImport)
        Me.GBox.Controls.Add(Me.BtFileName)
        Me.GBox.Controls.Add(Me.TxtFileName)
        Me.GBox.Controls.Add(Me.LblFileName)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(586, 367)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ChkImportujDokKs)
        Me.GroupBox2.Controls.Add(Me.RbRozrSaldo)
        Me.GroupBox2.Controls.Add(Me.RbRozrRzcs)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 159)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(547, 91)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "BO kont rozrachunkowych"
        '
        'ChkImportujDokKs
        '
        Me.ChkImportujDokKs.AutoSize = True
        Me.ChkImportujDokKs.Checked = True
        Me.ChkImportujDokKs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkImportujDokKs.Location = New System.Drawing.Point(320, 40)
        Me.ChkImportujDokKs.Name = "ChkImportujDokKs"
        Me.ChkImportujDokKs.Size = New System.Drawing.Size(153, 21)
        Me.ChkImportujDokKs.TabIndex = 7
        Me.ChkImportujDokKs.Text = "Importuj dokumenty"
        Me.ChkImportujDokKs.UseVisualStyleBackColor = True
        '
        'RbRozrSaldo
        '
        Me.RbRozrSaldo.Location = New System.Drawing.Point(10, 57)
        Me.RbRozrSaldo.Name = "RbRozrSaldo"
        Me.RbRozrSaldo.Size = New System.Drawing.Size(223, 27)
        Me.RbRozrSaldo.TabIndex = 6
        Me.RbRozrSaldo.Text = "Importuj saldem"
        '
        'RbRozrRzcs
        '
        Me.RbRozrRzcs.Location = New System.Drawing.Point(10, 22)
        Me.RbRozrRzcs.Name = "RbRozrRzcs"
        Me.RbRozrRzcs.Size = New System.Drawing.Size(247, 28)
        Me.RbRozrRzcs.TabIndex = 5
        Me.RbRozrRzcs.Text = "Importuj nie rozliczone dokumenty"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbSlownikL55)
        Me.GroupBox1.Controls.Add(Me.RbSlownikLBudynki)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 68)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(547, 91)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Słownik lokatorów"
        '
        'RbSlownikL55
        '
        Me.RbSlownikL55.Location = New System.Drawing.Point(10, 57)
        Me.RbSlownikL55.Name = "RbSlownikL55"
        Me.RbSlownikL55.Size = New System.Drawing.Size(408, 27)
        Me.RbSlownikL55.TabIndex = 6
        Me.RbSlownikL55.Text = "Utwórz jeden słownik lokatorów (tak jak w wersji 5.5)"
        '
        'RbSlownikLBudynki
        '
        Me.RbSlownikLBudynki.Location = New System.Drawing.Point(10, 22)
        Me.RbSlownikLBudynki.Name = "RbSlownikLBudynki"
        Me.RbSlownikLBudynki.Size = New System.Drawing.Size(408, 28)
        Me.RbSlownikLBudynki.TabIndex = 5
        Me.RbSlownikLBudynki.Text = "Utwórz oddzielne słowniki lokatorów dla każdego budynku"
        '
        'TxtStatus
        '
        Me.TxtStatus.Location = New System.Drawing.Point(19, 299)
        Me.TxtStatus.Name = "TxtStatus"
        Me.TxtStatus.Size = New System.Drawing.Size(547, 47)
        Me.TxtStatus.TabIndex = 7
        Me.TxtStatus.Text = "Status"
        Me.TxtStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtImport
        '
        Me.BtImport.Location = New System.Drawing.Point(462, 254)
        Me.BtImport.Name = "BtImport"
        Me.BtImport.Size = New System.Drawing.Size(104, 28)
        Me.BtImport.TabIndex = 4
        Me.BtImport.Text = "Importuj !"
        '
        'BtFileName
        '
        Me.BtFileName.Location = New System.Drawing.Point(462, 33)
        Me.BtFileName.Name = "BtFileName"
        Me.BtFileName.Size = New System.Drawing.Size(104, 28)
        Me.BtFileName.TabIndex = 2
        Me.BtFileName.Text = "Wybierz"
        '
        'TxtFileName
        '
        Me.TxtFileName.Location = New System.Drawing.Point(19, 38)
        Me.TxtFileName.Name = "TxtFileName"
        Me.TxtFileName.Size = New System.Drawing.Size(439, 22)
        Me.TxtFileName.TabIndex = 1
        '
        'LblFileName
        '
        Me.LblFileName.Location = New System.Drawing.Point(19, 9)
        Me.LblFileName.Name = "LblFileName"
        Me.LblFileName.Size = New System.Drawing.Size(418, 24)
        Me.LblFileName.TabIndex = 0
        Me.LblFileName.Text = "Ścieżka do pliku programu Księgowość SM/WM 5.5"
        Me.LblFileName.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DlgFileName
        '
        Me.DlgFileName.DefaultExt = "*.mdb"
        Me.DlgFileName.Filter = "*.mdb|*.mdb"
        Me.DlgFileName.Title = "Plik bazy danych programu Księgowość S|M/WM 5.5"
        '
        'frmImportFrom55
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(586, 404)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImportFrom55"
        Me.Text = "Import danych z programu Księgowość SM/WM 5.5"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
