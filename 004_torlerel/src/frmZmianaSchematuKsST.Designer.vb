<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmZmianaSchematuKsST
    Inherits torlerel.frmBaseItem

    'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows. 
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.BtRun = New System.Windows.Forms.Button()
        Me.LblProgressBar = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CboSchematKs = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxTop)
        Me.PanelFill.Size = New System.Drawing.Size(492, 259)
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.BtRun)
        Me.GBoxTop.Controls.Add(Me.LblProgressBar)
        Me.GBoxTop.Controls.Add(Me.ProgressBar1)
        Me.GBoxTop.Controls.Add(Me.Label23)
        Me.GBoxTop.Controls.Add(Me.CboSchematKs)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(492, 259)
        Me.GBoxTop.TabIndex = 2
        Me.GBoxTop.TabStop = False
        '
        'BtRun
        '
        Me.BtRun.Location = New System.Drawing.Point(59, 196)
        Me.BtRun.Name = "BtRun"
        Me.BtRun.Size = New System.Drawing.Size(366, 29)
        Me.BtRun.TabIndex = 72
        Me.BtRun.Tag = "GENERUJ"
        Me.BtRun.Text = "Zmień schemat księgowania dla 0 środków trwałych"
        Me.BtRun.UseVisualStyleBackColor = True
        '
        'LblProgressBar
        '
        Me.LblProgressBar.Location = New System.Drawing.Point(12, 107)
        Me.LblProgressBar.Name = "LblProgressBar"
        Me.LblProgressBar.Size = New System.Drawing.Size(465, 23)
        Me.LblProgressBar.TabIndex = 71
        Me.LblProgressBar.Text = "Postęp"
        Me.LblProgressBar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 140)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(465, 23)
        Me.ProgressBar1.TabIndex = 70
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(12, 35)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(139, 16)
        Me.Label23.TabIndex = 69
        Me.Label23.Text = "Schemat księgowania"
        '
        'CboSchematKs
        '
        Me.CboSchematKs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSchematKs.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboSchematKs.Location = New System.Drawing.Point(12, 56)
        Me.CboSchematKs.Name = "CboSchematKs"
        Me.CboSchematKs.Size = New System.Drawing.Size(465, 24)
        Me.CboSchematKs.TabIndex = 68
        '
        'FrmZmianaSchematuKsST
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(492, 296)
        Me.Name = "FrmZmianaSchematuKsST"
        Me.Text = "Zmiana schematu księgowania"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents BtRun As System.Windows.Forms.Button
    Friend WithEvents LblProgressBar As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents CboSchematKs As System.Windows.Forms.ComboBox
End Class
