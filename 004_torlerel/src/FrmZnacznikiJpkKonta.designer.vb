<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmZnacznikiJpkKonta
    Inherits frmBaseItem

    'FORM overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmZnacznikiJpkKonta))
        Me.GBoxJpk = New System.Windows.Forms.GroupBox()
        Me.BtJpk_Kr_Pd_S_12_3 = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.BtJpk_Kr_Pd_S_12_2 = New System.Windows.Forms.Button()
        Me.BTJpk_Kr_Pd_S_12_1 = New System.Windows.Forms.Button()
        Me.TxtJpk_Kr_Pd_S_12_3 = New System.Windows.Forms.Label()
        Me.LblOpisJpk_Kr_Pd_S_12_3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtJpk_Kr_Pd_S_12_2 = New System.Windows.Forms.Label()
        Me.LblOpisJpk_Kr_Pd_S_12_2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtJpk_Kr_Pd_S_12_1 = New System.Windows.Forms.Label()
        Me.LblOpisJpk_Kr_Pd_S_12_1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PanelFill.SuspendLayout()
        Me.GBoxJpk.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxJpk)
        Me.PanelFill.Size = New System.Drawing.Size(588, 396)
        '
        'GBoxJpk
        '
        Me.GBoxJpk.Controls.Add(Me.Button1)
        Me.GBoxJpk.Controls.Add(Me.Button2)
        Me.GBoxJpk.Controls.Add(Me.Button3)
        Me.GBoxJpk.Controls.Add(Me.BtJpk_Kr_Pd_S_12_3)
        Me.GBoxJpk.Controls.Add(Me.BtJpk_Kr_Pd_S_12_2)
        Me.GBoxJpk.Controls.Add(Me.BTJpk_Kr_Pd_S_12_1)
        Me.GBoxJpk.Controls.Add(Me.TxtJpk_Kr_Pd_S_12_3)
        Me.GBoxJpk.Controls.Add(Me.LblOpisJpk_Kr_Pd_S_12_3)
        Me.GBoxJpk.Controls.Add(Me.Label9)
        Me.GBoxJpk.Controls.Add(Me.TxtJpk_Kr_Pd_S_12_2)
        Me.GBoxJpk.Controls.Add(Me.LblOpisJpk_Kr_Pd_S_12_2)
        Me.GBoxJpk.Controls.Add(Me.Label6)
        Me.GBoxJpk.Controls.Add(Me.TxtJpk_Kr_Pd_S_12_1)
        Me.GBoxJpk.Controls.Add(Me.LblOpisJpk_Kr_Pd_S_12_1)
        Me.GBoxJpk.Controls.Add(Me.Label1)
        Me.GBoxJpk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxJpk.Location = New System.Drawing.Point(0, 0)
        Me.GBoxJpk.Name = "GBoxJpk"
        Me.GBoxJpk.Size = New System.Drawing.Size(588, 396)
        Me.GBoxJpk.TabIndex = 1
        Me.GBoxJpk.TabStop = False
        '
        'BtJpk_Kr_Pd_S_12_3
        '
        Me.BtJpk_Kr_Pd_S_12_3.ImageIndex = 0
        Me.BtJpk_Kr_Pd_S_12_3.ImageList = Me.ImgListBt
        Me.BtJpk_Kr_Pd_S_12_3.Location = New System.Drawing.Point(512, 286)
        Me.BtJpk_Kr_Pd_S_12_3.Name = "BtJpk_Kr_Pd_S_12_3"
        Me.BtJpk_Kr_Pd_S_12_3.Size = New System.Drawing.Size(29, 24)
        Me.BtJpk_Kr_Pd_S_12_3.TabIndex = 57
        Me.BtJpk_Kr_Pd_S_12_3.Tag = "S_12_3"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "Delete16.ico")
        '
        'BtJpk_Kr_Pd_S_12_2
        '
        Me.BtJpk_Kr_Pd_S_12_2.ImageIndex = 0
        Me.BtJpk_Kr_Pd_S_12_2.ImageList = Me.ImgListBt
        Me.BtJpk_Kr_Pd_S_12_2.Location = New System.Drawing.Point(512, 163)
        Me.BtJpk_Kr_Pd_S_12_2.Name = "BtJpk_Kr_Pd_S_12_2"
        Me.BtJpk_Kr_Pd_S_12_2.Size = New System.Drawing.Size(29, 24)
        Me.BtJpk_Kr_Pd_S_12_2.TabIndex = 56
        Me.BtJpk_Kr_Pd_S_12_2.Tag = "S_12_2"
        '
        'BTJpk_Kr_Pd_S_12_1
        '
        Me.BTJpk_Kr_Pd_S_12_1.ImageIndex = 0
        Me.BTJpk_Kr_Pd_S_12_1.ImageList = Me.ImgListBt
        Me.BTJpk_Kr_Pd_S_12_1.Location = New System.Drawing.Point(512, 43)
        Me.BTJpk_Kr_Pd_S_12_1.Name = "BTJpk_Kr_Pd_S_12_1"
        Me.BTJpk_Kr_Pd_S_12_1.Size = New System.Drawing.Size(29, 24)
        Me.BTJpk_Kr_Pd_S_12_1.TabIndex = 55
        Me.BTJpk_Kr_Pd_S_12_1.Tag = "S_12_1"
        '
        'TxtJpk_Kr_Pd_S_12_3
        '
        Me.TxtJpk_Kr_Pd_S_12_3.BackColor = System.Drawing.SystemColors.Window
        Me.TxtJpk_Kr_Pd_S_12_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtJpk_Kr_Pd_S_12_3.Location = New System.Drawing.Point(8, 287)
        Me.TxtJpk_Kr_Pd_S_12_3.Name = "TxtJpk_Kr_Pd_S_12_3"
        Me.TxtJpk_Kr_Pd_S_12_3.Size = New System.Drawing.Size(498, 23)
        Me.TxtJpk_Kr_Pd_S_12_3.TabIndex = 54
        Me.TxtJpk_Kr_Pd_S_12_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblOpisJpk_Kr_Pd_S_12_3
        '
        Me.LblOpisJpk_Kr_Pd_S_12_3.Location = New System.Drawing.Point(8, 322)
        Me.LblOpisJpk_Kr_Pd_S_12_3.Name = "LblOpisJpk_Kr_Pd_S_12_3"
        Me.LblOpisJpk_Kr_Pd_S_12_3.Size = New System.Drawing.Size(498, 47)
        Me.LblOpisJpk_Kr_Pd_S_12_3.TabIndex = 53
        Me.LblOpisJpk_Kr_Pd_S_12_3.Text = "-"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 265)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(346, 17)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "Dodatkowy znacznik konta PD (S_12_3)  - opcjonalny"
        '
        'TxtJpk_Kr_Pd_S_12_2
        '
        Me.TxtJpk_Kr_Pd_S_12_2.BackColor = System.Drawing.SystemColors.Window
        Me.TxtJpk_Kr_Pd_S_12_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtJpk_Kr_Pd_S_12_2.Location = New System.Drawing.Point(8, 164)
        Me.TxtJpk_Kr_Pd_S_12_2.Name = "TxtJpk_Kr_Pd_S_12_2"
        Me.TxtJpk_Kr_Pd_S_12_2.Size = New System.Drawing.Size(498, 23)
        Me.TxtJpk_Kr_Pd_S_12_2.TabIndex = 50
        Me.TxtJpk_Kr_Pd_S_12_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblOpisJpk_Kr_Pd_S_12_2
        '
        Me.LblOpisJpk_Kr_Pd_S_12_2.Location = New System.Drawing.Point(8, 199)
        Me.LblOpisJpk_Kr_Pd_S_12_2.Name = "LblOpisJpk_Kr_Pd_S_12_2"
        Me.LblOpisJpk_Kr_Pd_S_12_2.Size = New System.Drawing.Size(498, 47)
        Me.LblOpisJpk_Kr_Pd_S_12_2.TabIndex = 49
        Me.LblOpisJpk_Kr_Pd_S_12_2.Text = "-"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(319, 17)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "Dodatkowy znacznik konta (S_12_2) - opcjonalny"
        '
        'TxtJpk_Kr_Pd_S_12_1
        '
        Me.TxtJpk_Kr_Pd_S_12_1.BackColor = System.Drawing.SystemColors.Window
        Me.TxtJpk_Kr_Pd_S_12_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtJpk_Kr_Pd_S_12_1.Location = New System.Drawing.Point(8, 44)
        Me.TxtJpk_Kr_Pd_S_12_1.Name = "TxtJpk_Kr_Pd_S_12_1"
        Me.TxtJpk_Kr_Pd_S_12_1.Size = New System.Drawing.Size(498, 23)
        Me.TxtJpk_Kr_Pd_S_12_1.TabIndex = 46
        Me.TxtJpk_Kr_Pd_S_12_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblOpisJpk_Kr_Pd_S_12_1
        '
        Me.LblOpisJpk_Kr_Pd_S_12_1.Location = New System.Drawing.Point(8, 79)
        Me.LblOpisJpk_Kr_Pd_S_12_1.Name = "LblOpisJpk_Kr_Pd_S_12_1"
        Me.LblOpisJpk_Kr_Pd_S_12_1.Size = New System.Drawing.Size(498, 47)
        Me.LblOpisJpk_Kr_Pd_S_12_1.TabIndex = 45
        Me.LblOpisJpk_Kr_Pd_S_12_1.Text = "-"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 17)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Znacznik konta (S_12_1)"
        '
        'Button1
        '
        Me.Button1.ImageIndex = 1
        Me.Button1.ImageList = Me.ImgListBt
        Me.Button1.Location = New System.Drawing.Point(547, 287)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(29, 24)
        Me.Button1.TabIndex = 60
        Me.Button1.Tag = "S_12_3_DELETE"
        '
        'Button2
        '
        Me.Button2.ImageIndex = 1
        Me.Button2.ImageList = Me.ImgListBt
        Me.Button2.Location = New System.Drawing.Point(547, 164)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(29, 24)
        Me.Button2.TabIndex = 59
        Me.Button2.Tag = "S_12_2_DELETE"
        '
        'Button3
        '
        Me.Button3.ImageIndex = 1
        Me.Button3.ImageList = Me.ImgListBt
        Me.Button3.Location = New System.Drawing.Point(547, 44)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(29, 24)
        Me.Button3.TabIndex = 58
        Me.Button3.Tag = "S_12_1_DELETE"
        '
        'FrmZnacznikiJpkKonta
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(588, 433)
        Me.Name = "FrmZnacznikiJpkKonta"
        Me.Text = "Znaczniki JPK KR PD"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxJpk.ResumeLayout(False)
        Me.GBoxJpk.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBoxJpk As GroupBox
    Friend WithEvents TxtJpk_Kr_Pd_S_12_3 As Label
    Friend WithEvents LblOpisJpk_Kr_Pd_S_12_3 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents TxtJpk_Kr_Pd_S_12_2 As Label
    Friend WithEvents LblOpisJpk_Kr_Pd_S_12_2 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtJpk_Kr_Pd_S_12_1 As Label
    Friend WithEvents LblOpisJpk_Kr_Pd_S_12_1 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ImgListBt As ImageList
    Friend WithEvents BtJpk_Kr_Pd_S_12_3 As Button
    Friend WithEvents BtJpk_Kr_Pd_S_12_2 As Button
    Friend WithEvents BTJpk_Kr_Pd_S_12_1 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
End Class
