<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintKartKontAll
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
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.RbSposobAnal = New System.Windows.Forms.RadioButton()
        Me.RbSposobSynt = New System.Windows.Forms.RadioButton()
        Me.BtKontoDo = New System.Windows.Forms.Button()
        Me.TxtKontoDo = New System.Windows.Forms.Label()
        Me.LblKontoDo = New System.Windows.Forms.Label()
        Me.BtKontoOd = New System.Windows.Forms.Button()
        Me.TxtKontoOd = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(329, 222)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.RbSposobAnal)
        Me.GBox01.Controls.Add(Me.RbSposobSynt)
        Me.GBox01.Controls.Add(Me.BtKontoDo)
        Me.GBox01.Controls.Add(Me.TxtKontoDo)
        Me.GBox01.Controls.Add(Me.LblKontoDo)
        Me.GBox01.Controls.Add(Me.BtKontoOd)
        Me.GBox01.Controls.Add(Me.TxtKontoOd)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(329, 222)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'RbSposobAnal
        '
        Me.RbSposobAnal.AutoSize = True
        Me.RbSposobAnal.Location = New System.Drawing.Point(163, 167)
        Me.RbSposobAnal.Name = "RbSposobAnal"
        Me.RbSposobAnal.Size = New System.Drawing.Size(104, 21)
        Me.RbSposobAnal.TabIndex = 7
        Me.RbSposobAnal.TabStop = True
        Me.RbSposobAnal.Text = "Analitycznie"
        Me.RbSposobAnal.UseVisualStyleBackColor = True
        '
        'RbSposobSynt
        '
        Me.RbSposobSynt.AutoSize = True
        Me.RbSposobSynt.Location = New System.Drawing.Point(28, 167)
        Me.RbSposobSynt.Name = "RbSposobSynt"
        Me.RbSposobSynt.Size = New System.Drawing.Size(109, 21)
        Me.RbSposobSynt.TabIndex = 6
        Me.RbSposobSynt.TabStop = True
        Me.RbSposobSynt.Text = "Syntetycznie"
        Me.RbSposobSynt.UseVisualStyleBackColor = True
        '
        'BtKontoDo
        '
        Me.BtKontoDo.Image = My.Resources.Resources.OpenBt
        Me.BtKontoDo.Location = New System.Drawing.Point(275, 107)
        Me.BtKontoDo.Name = "BtKontoDo"
        Me.BtKontoDo.Size = New System.Drawing.Size(28, 27)
        Me.BtKontoDo.TabIndex = 5
        Me.BtKontoDo.UseVisualStyleBackColor = True
        '
        'TxtKontoDo
        '
        Me.TxtKontoDo.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontoDo.Location = New System.Drawing.Point(28, 109)
        Me.TxtKontoDo.Name = "TxtKontoDo"
        Me.TxtKontoDo.Size = New System.Drawing.Size(241, 22)
        Me.TxtKontoDo.TabIndex = 4
        Me.TxtKontoDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblKontoDo
        '
        Me.LblKontoDo.AutoSize = True
        Me.LblKontoDo.Location = New System.Drawing.Point(25, 88)
        Me.LblKontoDo.Name = "LblKontoDo"
        Me.LblKontoDo.Size = New System.Drawing.Size(70, 17)
        Me.LblKontoDo.TabIndex = 3
        Me.LblKontoDo.Text = "Do konta:"
        '
        'BtKontoOd
        '
        Me.BtKontoOd.Image = My.Resources.Resources.OpenBt
        Me.BtKontoOd.Location = New System.Drawing.Point(275, 45)
        Me.BtKontoOd.Name = "BtKontoOd"
        Me.BtKontoOd.Size = New System.Drawing.Size(28, 27)
        Me.BtKontoOd.TabIndex = 2
        Me.BtKontoOd.UseVisualStyleBackColor = True
        '
        'TxtKontoOd
        '
        Me.TxtKontoOd.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontoOd.Location = New System.Drawing.Point(28, 47)
        Me.TxtKontoOd.Name = "TxtKontoOd"
        Me.TxtKontoOd.Size = New System.Drawing.Size(241, 22)
        Me.TxtKontoOd.TabIndex = 1
        Me.TxtKontoOd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Od konta:"
        '
        'frmPrintKartKontAll
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(329, 259)
        Me.Name = "frmPrintKartKontAll"
        Me.Text = "Zapisy kont"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox01 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents BtKontoOd As Button
    Friend WithEvents TxtKontoOd As Label
    Friend WithEvents BtKontoDo As Button
    Friend WithEvents TxtKontoDo As Label
    Friend WithEvents LblKontoDo As Label
    Friend WithEvents RbSposobAnal As RadioButton
    Friend WithEvents RbSposobSynt As RadioButton
End Class
