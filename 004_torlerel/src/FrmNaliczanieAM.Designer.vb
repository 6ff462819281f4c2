<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNaliczanieAM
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
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.DtDataDokumentu = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CboOkres = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CboRodzajDokumentuST = New System.Windows.Forms.ComboBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LblProgressBar = New System.Windows.Forms.Label()
        Me.BtGeneruj = New System.Windows.Forms.Button()
        Me.PanelFill.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxTop)
        Me.PanelFill.Size = New System.Drawing.Size(493, 261)
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.BtGeneruj)
        Me.GBoxTop.Controls.Add(Me.LblProgressBar)
        Me.GBoxTop.Controls.Add(Me.ProgressBar1)
        Me.GBoxTop.Controls.Add(Me.Label23)
        Me.GBoxTop.Controls.Add(Me.CboRodzajDokumentuST)
        Me.GBoxTop.Controls.Add(Me.DtDataDokumentu)
        Me.GBoxTop.Controls.Add(Me.Label1)
        Me.GBoxTop.Controls.Add(Me.Label2)
        Me.GBoxTop.Controls.Add(Me.CboOkres)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(493, 261)
        Me.GBoxTop.TabIndex = 1
        Me.GBoxTop.TabStop = False
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataDokumentu.Location = New System.Drawing.Point(92, 46)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(102, 22)
        Me.DtDataDokumentu.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(89, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Data dokumentu"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Okres"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboOkres.Location = New System.Drawing.Point(12, 44)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(74, 24)
        Me.CboOkres.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(200, 26)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(119, 16)
        Me.Label23.TabIndex = 69
        Me.Label23.Text = "Rodzaj dokumentu"
        '
        'CboRodzajDokumentuST
        '
        Me.CboRodzajDokumentuST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajDokumentuST.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboRodzajDokumentuST.Location = New System.Drawing.Point(200, 46)
        Me.CboRodzajDokumentuST.Name = "CboRodzajDokumentuST"
        Me.CboRodzajDokumentuST.Size = New System.Drawing.Size(277, 24)
        Me.CboRodzajDokumentuST.TabIndex = 68
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 134)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(465, 23)
        Me.ProgressBar1.TabIndex = 70
        '
        'LblProgressBar
        '
        Me.LblProgressBar.Location = New System.Drawing.Point(12, 101)
        Me.LblProgressBar.Name = "LblProgressBar"
        Me.LblProgressBar.Size = New System.Drawing.Size(465, 23)
        Me.LblProgressBar.TabIndex = 71
        Me.LblProgressBar.Text = "Postęp"
        Me.LblProgressBar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtGeneruj
        '
        Me.BtGeneruj.Location = New System.Drawing.Point(167, 190)
        Me.BtGeneruj.Name = "BtGeneruj"
        Me.BtGeneruj.Size = New System.Drawing.Size(155, 29)
        Me.BtGeneruj.TabIndex = 72
        Me.BtGeneruj.Tag = "GENERUJ"
        Me.BtGeneruj.Text = "Generuj dokumenty"
        Me.BtGeneruj.UseVisualStyleBackColor = True
        '
        'FrmNaliczanieAM
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(493, 298)
        Me.Name = "FrmNaliczanieAM"
        Me.Text = "Naliczanie amortyzacji"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents DtDataDokumentu As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents CboRodzajDokumentuST As System.Windows.Forms.ComboBox
    Friend WithEvents BtGeneruj As System.Windows.Forms.Button
    Friend WithEvents LblProgressBar As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
End Class
