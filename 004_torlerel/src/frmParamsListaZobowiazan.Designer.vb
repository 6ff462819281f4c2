<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParamsListaZobowiazan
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParamsListaZobowiazan))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.DtDataDo = New System.Windows.Forms.DateTimePicker
        Me.DtDataOd = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtKonto = New System.Windows.Forms.Button
        Me.TxtKonto = New System.Windows.Forms.Label
        Me.LblNazwaBenef = New System.Windows.Forms.Label
        Me.CboBank = New System.Windows.Forms.ComboBox
        Me.LblBank = New System.Windows.Forms.Label
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(441, 254)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.DtDataDo)
        Me.GroupBox1.Controls.Add(Me.DtDataOd)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.BtKonto)
        Me.GroupBox1.Controls.Add(Me.TxtKonto)
        Me.GroupBox1.Controls.Add(Me.LblNazwaBenef)
        Me.GroupBox1.Controls.Add(Me.CboBank)
        Me.GroupBox1.Controls.Add(Me.LblBank)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(441, 254)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(130, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 17)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Do"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 17)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Od"
        '
        'DtDataDo
        '
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataDo.Location = New System.Drawing.Point(133, 129)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(103, 22)
        Me.DtDataDo.TabIndex = 23
        '
        'DtDataOd
        '
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataOd.Location = New System.Drawing.Point(15, 129)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(103, 22)
        Me.DtDataOd.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 17)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Termin płatności"
        '
        'BtKonto
        '
        Me.BtKonto.Image = My.Resources.Resources.OpenBt
        Me.BtKonto.Location = New System.Drawing.Point(394, 37)
        Me.BtKonto.Name = "BtKonto"
        Me.BtKonto.Size = New System.Drawing.Size(30, 29)
        Me.BtKonto.TabIndex = 19
        Me.BtKonto.UseVisualStyleBackColor = True
        '
        'TxtKonto
        '
        Me.TxtKonto.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKonto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtKonto.Location = New System.Drawing.Point(12, 40)
        Me.TxtKonto.Name = "TxtKonto"
        Me.TxtKonto.Size = New System.Drawing.Size(376, 23)
        Me.TxtKonto.TabIndex = 20
        Me.TxtKonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNazwaBenef
        '
        Me.LblNazwaBenef.AutoSize = True
        Me.LblNazwaBenef.Location = New System.Drawing.Point(12, 19)
        Me.LblNazwaBenef.Name = "LblNazwaBenef"
        Me.LblNazwaBenef.Size = New System.Drawing.Size(45, 17)
        Me.LblNazwaBenef.TabIndex = 18
        Me.LblNazwaBenef.Text = "Konto"
        '
        'CboBank
        '
        Me.CboBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBank.FormattingEnabled = True
        Me.CboBank.Location = New System.Drawing.Point(12, 201)
        Me.CboBank.Name = "CboBank"
        Me.CboBank.Size = New System.Drawing.Size(412, 24)
        Me.CboBank.TabIndex = 17
        '
        'LblBank
        '
        Me.LblBank.AutoSize = True
        Me.LblBank.Location = New System.Drawing.Point(9, 179)
        Me.LblBank.Name = "LblBank"
        Me.LblBank.Size = New System.Drawing.Size(99, 17)
        Me.LblBank.TabIndex = 16
        Me.LblBank.Text = "Bank realizacji"
        '
        'frmParamsListaZobowiazan
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(441, 291)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmParamsListaZobowiazan"
        Me.Text = "Filtr - lista zobowiązań"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DtDataDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtDataOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtKonto As System.Windows.Forms.Button
    Friend WithEvents TxtKonto As System.Windows.Forms.Label
    Friend WithEvents LblNazwaBenef As System.Windows.Forms.Label
    Friend WithEvents CboBank As System.Windows.Forms.ComboBox
    Friend WithEvents LblBank As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
