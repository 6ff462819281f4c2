<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKsefReadAllParams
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboKontekst = New System.Windows.Forms.ComboBox()
        Me.DtDataDo = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtDataOd = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(281, 222)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CboKontekst)
        Me.GroupBox1.Controls.Add(Me.DtDataDo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.DtDataOd)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(281, 222)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 15)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Kontekst podmiotu"
        '
        'CboKontekst
        '
        Me.CboKontekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKontekst.Location = New System.Drawing.Point(12, 44)
        Me.CboKontekst.Name = "CboKontekst"
        Me.CboKontekst.Size = New System.Drawing.Size(253, 24)
        Me.CboKontekst.TabIndex = 37
        Me.CboKontekst.Tag = "DEFAULT"
        '
        'DtDataDo
        '
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataDo.Location = New System.Drawing.Point(135, 124)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(117, 20)
        Me.DtDataDo.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(132, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Do dnia"
        '
        'DtDataOd
        '
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataOd.Location = New System.Drawing.Point(12, 124)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(117, 20)
        Me.DtDataOd.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Od dnia"
        '
        'Buttons
        '
        Me.Buttons = "OK;CLOSE"
        '
        'FrmKsefReadAllParams
        '
        Me.ClientSize = New System.Drawing.Size(281, 259)
        Me.Name = "FrmKsefReadAllParams"
        Me.Text = "Pobieranie dokumentów Ksef"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents CboKontekst As ComboBox
    Friend WithEvents DtDataDo As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents DtDataOd As DateTimePicker
    Friend WithEvents Label1 As Label
End Class
