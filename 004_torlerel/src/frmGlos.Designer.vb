<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGlos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGlos))
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabOgolne = New System.Windows.Forms.TabPage()
        Me.GBoxOgolne = New System.Windows.Forms.GroupBox()
        Me.TxtUdzial = New System.Windows.Forms.TextBox()
        Me.RbGlosPrzeciw = New System.Windows.Forms.RadioButton()
        Me.RbGlosZa = New System.Windows.Forms.RadioButton()
        Me.RbGlosBrak = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtWlasciciel = New System.Windows.Forms.Label()
        Me.Głosujący = New System.Windows.Forms.Label()
        Me.TabElvonix = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblDataGodzina = New System.Windows.Forms.Label()
        Me.TxtINetIp = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtINetKlient = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DtDataGodzina = New System.Windows.Forms.DateTimePicker()
        Me.ChkINet = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabOgolne.SuspendLayout()
        Me.GBoxOgolne.SuspendLayout()
        Me.TabElvonix.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Tab)
        Me.PanelFill.Size = New System.Drawing.Size(815, 297)
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabOgolne)
        Me.Tab.Controls.Add(Me.TabElvonix)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(815, 297)
        Me.Tab.TabIndex = 2
        '
        'TabOgolne
        '
        Me.TabOgolne.Controls.Add(Me.GBoxOgolne)
        Me.TabOgolne.Location = New System.Drawing.Point(4, 25)
        Me.TabOgolne.Name = "TabOgolne"
        Me.TabOgolne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOgolne.Size = New System.Drawing.Size(807, 268)
        Me.TabOgolne.TabIndex = 0
        Me.TabOgolne.Text = "Ogólne"
        Me.TabOgolne.UseVisualStyleBackColor = True
        '
        'GBoxOgolne
        '
        Me.GBoxOgolne.Controls.Add(Me.ChkINet)
        Me.GBoxOgolne.Controls.Add(Me.TxtUdzial)
        Me.GBoxOgolne.Controls.Add(Me.RbGlosPrzeciw)
        Me.GBoxOgolne.Controls.Add(Me.RbGlosZa)
        Me.GBoxOgolne.Controls.Add(Me.RbGlosBrak)
        Me.GBoxOgolne.Controls.Add(Me.Label8)
        Me.GBoxOgolne.Controls.Add(Me.TxtNazwa)
        Me.GBoxOgolne.Controls.Add(Me.Label4)
        Me.GBoxOgolne.Controls.Add(Me.TxtWlasciciel)
        Me.GBoxOgolne.Controls.Add(Me.Głosujący)
        Me.GBoxOgolne.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxOgolne.Location = New System.Drawing.Point(3, 3)
        Me.GBoxOgolne.Name = "GBoxOgolne"
        Me.GBoxOgolne.Size = New System.Drawing.Size(801, 262)
        Me.GBoxOgolne.TabIndex = 0
        Me.GBoxOgolne.TabStop = False
        '
        'TxtUdzial
        '
        Me.TxtUdzial.Location = New System.Drawing.Point(693, 43)
        Me.TxtUdzial.MaxLength = 8
        Me.TxtUdzial.Name = "TxtUdzial"
        Me.TxtUdzial.Size = New System.Drawing.Size(89, 22)
        Me.TxtUdzial.TabIndex = 11
        Me.TxtUdzial.Text = "0,0000"
        Me.TxtUdzial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RbGlosPrzeciw
        '
        Me.RbGlosPrzeciw.AutoSize = True
        Me.RbGlosPrzeciw.ForeColor = System.Drawing.Color.Red
        Me.RbGlosPrzeciw.Location = New System.Drawing.Point(351, 209)
        Me.RbGlosPrzeciw.Name = "RbGlosPrzeciw"
        Me.RbGlosPrzeciw.Size = New System.Drawing.Size(109, 21)
        Me.RbGlosPrzeciw.TabIndex = 1
        Me.RbGlosPrzeciw.Text = "Głos przeciw"
        Me.RbGlosPrzeciw.UseVisualStyleBackColor = True
        '
        'RbGlosZa
        '
        Me.RbGlosZa.AutoSize = True
        Me.RbGlosZa.ForeColor = System.Drawing.Color.Green
        Me.RbGlosZa.Location = New System.Drawing.Point(15, 209)
        Me.RbGlosZa.Name = "RbGlosZa"
        Me.RbGlosZa.Size = New System.Drawing.Size(77, 21)
        Me.RbGlosZa.TabIndex = 0
        Me.RbGlosZa.Text = "Głos za"
        Me.RbGlosZa.UseVisualStyleBackColor = True
        '
        'RbGlosBrak
        '
        Me.RbGlosBrak.AutoSize = True
        Me.RbGlosBrak.Checked = True
        Me.RbGlosBrak.Location = New System.Drawing.Point(686, 209)
        Me.RbGlosBrak.Name = "RbGlosBrak"
        Me.RbGlosBrak.Size = New System.Drawing.Size(96, 21)
        Me.RbGlosBrak.TabIndex = 2
        Me.RbGlosBrak.TabStop = True
        Me.RbGlosBrak.Text = "Brak głosu"
        Me.RbGlosBrak.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(714, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 17)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Udział [%]"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNazwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNazwa.Location = New System.Drawing.Point(15, 109)
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(767, 24)
        Me.TxtNazwa.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Tytuł głosowania"
        '
        'TxtWlasciciel
        '
        Me.TxtWlasciciel.BackColor = System.Drawing.SystemColors.Window
        Me.TxtWlasciciel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtWlasciciel.Location = New System.Drawing.Point(15, 41)
        Me.TxtWlasciciel.Name = "TxtWlasciciel"
        Me.TxtWlasciciel.Size = New System.Drawing.Size(672, 24)
        Me.TxtWlasciciel.TabIndex = 1
        '
        'Głosujący
        '
        Me.Głosujący.AutoSize = True
        Me.Głosujący.Location = New System.Drawing.Point(12, 18)
        Me.Głosujący.Name = "Głosujący"
        Me.Głosujący.Size = New System.Drawing.Size(70, 17)
        Me.Głosujący.TabIndex = 0
        Me.Głosujący.Text = "Głosujący"
        '
        'TabElvonix
        '
        Me.TabElvonix.Controls.Add(Me.GroupBox1)
        Me.TabElvonix.Location = New System.Drawing.Point(4, 25)
        Me.TabElvonix.Name = "TabElvonix"
        Me.TabElvonix.Padding = New System.Windows.Forms.Padding(3)
        Me.TabElvonix.Size = New System.Drawing.Size(807, 268)
        Me.TabElvonix.TabIndex = 1
        Me.TabElvonix.Text = "ELVONIX"
        Me.TabElvonix.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblDataGodzina)
        Me.GroupBox1.Controls.Add(Me.TxtINetIp)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TxtINetKlient)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.DtDataGodzina)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(801, 262)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'LblDataGodzina
        '
        Me.LblDataGodzina.AutoSize = True
        Me.LblDataGodzina.Location = New System.Drawing.Point(238, 20)
        Me.LblDataGodzina.Name = "LblDataGodzina"
        Me.LblDataGodzina.Size = New System.Drawing.Size(171, 17)
        Me.LblDataGodzina.TabIndex = 24
        Me.LblDataGodzina.Text = "Data i czas oddania głosu"
        '
        'TxtINetIp
        '
        Me.TxtINetIp.BackColor = System.Drawing.SystemColors.Window
        Me.TxtINetIp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtINetIp.Location = New System.Drawing.Point(586, 42)
        Me.TxtINetIp.Name = "TxtINetIp"
        Me.TxtINetIp.Size = New System.Drawing.Size(197, 24)
        Me.TxtINetIp.TabIndex = 22
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(583, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(137, 17)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Numer IP komputera"
        '
        'TxtINetKlient
        '
        Me.TxtINetKlient.BackColor = System.Drawing.SystemColors.Window
        Me.TxtINetKlient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtINetKlient.Location = New System.Drawing.Point(16, 101)
        Me.TxtINetKlient.Name = "TxtINetKlient"
        Me.TxtINetKlient.Size = New System.Drawing.Size(767, 142)
        Me.TxtINetKlient.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(145, 17)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Informacje dodatkowe"
        '
        'DtDataGodzina
        '
        Me.DtDataGodzina.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DtDataGodzina.Enabled = False
        Me.DtDataGodzina.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataGodzina.Location = New System.Drawing.Point(241, 40)
        Me.DtDataGodzina.Name = "DtDataGodzina"
        Me.DtDataGodzina.Size = New System.Drawing.Size(159, 22)
        Me.DtDataGodzina.TabIndex = 17
        '
        'ChkINet
        '
        Me.ChkINet.AutoSize = True
        Me.ChkINet.Location = New System.Drawing.Point(15, 159)
        Me.ChkINet.Name = "ChkINet"
        Me.ChkINet.Size = New System.Drawing.Size(176, 21)
        Me.ChkINet.TabIndex = 24
        Me.ChkINet.Text = "Głos oddany przez ELVONIX"
        Me.ChkINet.UseVisualStyleBackColor = True
        '
        'frmGlos
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(815, 334)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGlos"
        Me.Text = "Głos"
        Me.PanelFill.ResumeLayout(False)
        Me.Tab.ResumeLayout(False)
        Me.TabOgolne.ResumeLayout(False)
        Me.GBoxOgolne.ResumeLayout(False)
        Me.GBoxOgolne.PerformLayout()
        Me.TabElvonix.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabOgolne As System.Windows.Forms.TabPage
    Friend WithEvents GBoxOgolne As System.Windows.Forms.GroupBox
    Friend WithEvents RbGlosPrzeciw As System.Windows.Forms.RadioButton
    Friend WithEvents RbGlosZa As System.Windows.Forms.RadioButton
    Friend WithEvents RbGlosBrak As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtWlasciciel As System.Windows.Forms.Label
    Friend WithEvents Głosujący As System.Windows.Forms.Label
    Friend WithEvents TabElvonix As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblDataGodzina As System.Windows.Forms.Label
    Friend WithEvents TxtINetIp As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtINetKlient As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DtDataGodzina As System.Windows.Forms.DateTimePicker
    Friend WithEvents TxtUdzial As System.Windows.Forms.TextBox
    Friend WithEvents ChkINet As System.Windows.Forms.CheckBox
End Class
