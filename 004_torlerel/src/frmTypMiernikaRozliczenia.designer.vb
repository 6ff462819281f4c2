<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTypMiernikaRozliczenia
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
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.GBoxFill = New System.Windows.Forms.GroupBox()
        Me.TxtNazwa = New System.Windows.Forms.Label()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtDataDo = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtDataOd = New System.Windows.Forms.DateTimePicker()
        Me.ChkInnaDataOdDo = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Size = New System.Drawing.Size(534, 174)
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxFill)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(534, 174)
        Me.PnlFill.TabIndex = 0
        '
        'GBoxFill
        '
        Me.GBoxFill.Controls.Add(Me.TxtNazwa)
        Me.GBoxFill.Controls.Add(Me.LblNazwa)
        Me.GBoxFill.Controls.Add(Me.Label2)
        Me.GBoxFill.Controls.Add(Me.DtDataDo)
        Me.GBoxFill.Controls.Add(Me.Label1)
        Me.GBoxFill.Controls.Add(Me.DtDataOd)
        Me.GBoxFill.Controls.Add(Me.ChkInnaDataOdDo)
        Me.GBoxFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxFill.Location = New System.Drawing.Point(0, 0)
        Me.GBoxFill.Name = "GBoxFill"
        Me.GBoxFill.Size = New System.Drawing.Size(534, 174)
        Me.GBoxFill.TabIndex = 0
        Me.GBoxFill.TabStop = False
        '
        'TxtNazwa
        '
        Me.TxtNazwa.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNazwa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 43)
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(510, 23)
        Me.TxtNazwa.TabIndex = 64
        Me.TxtNazwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(12, 21)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(53, 17)
        Me.LblNazwa.TabIndex = 65
        Me.LblNazwa.Text = "Miernik"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(416, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "Do dnia"
        '
        'DtDataDo
        '
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataDo.Location = New System.Drawing.Point(419, 108)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(103, 22)
        Me.DtDataDo.TabIndex = 62
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(302, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 17)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Od dnia"
        '
        'DtDataOd
        '
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataOd.Location = New System.Drawing.Point(305, 109)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(103, 22)
        Me.DtDataOd.TabIndex = 60
        '
        'ChkInnaDataOdDo
        '
        Me.ChkInnaDataOdDo.AutoSize = True
        Me.ChkInnaDataOdDo.Location = New System.Drawing.Point(12, 110)
        Me.ChkInnaDataOdDo.Name = "ChkInnaDataOdDo"
        Me.ChkInnaDataOdDo.Size = New System.Drawing.Size(166, 21)
        Me.ChkInnaDataOdDo.TabIndex = 59
        Me.ChkInnaDataOdDo.Text = "Inny okres rozliczenia"
        Me.ChkInnaDataOdDo.UseVisualStyleBackColor = True
        '
        'frmTypMiernikaRozliczenia
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(534, 211)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "frmTypMiernikaRozliczenia"
        Me.Text = "Rodzaj miernika"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxFill.ResumeLayout(False)
        Me.GBoxFill.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents GBoxFill As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DtDataDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtDataOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents ChkInnaDataOdDo As System.Windows.Forms.CheckBox
    Friend WithEvents TxtNazwa As System.Windows.Forms.Label
    Friend WithEvents LblNazwa As System.Windows.Forms.Label

End Class
