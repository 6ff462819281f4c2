<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPozycjaOdczytu
	Inherits frmBaseItem

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPozycjaOdczytu))
		Me.GBox01 = New System.Windows.Forms.GroupBox()
		Me.TxtStanAkt = New System.Windows.Forms.TextBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.TxtStanPop = New System.Windows.Forms.TextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.LblDataOdczytu = New System.Windows.Forms.Label()
		Me.DtDataOdczytu = New System.Windows.Forms.DateTimePicker()
		Me.TxtMiernik = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.TxtPlatnik = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.TxtLokal = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.PanelFill.SuspendLayout()
		Me.GBox01.SuspendLayout()
		Me.SuspendLayout()
		'
		'PanelFill
		'
		Me.PanelFill.Controls.Add(Me.GBox01)
		Me.PanelFill.Size = New System.Drawing.Size(537, 306)
		'
		'GBox01
		'
		Me.GBox01.Controls.Add(Me.TxtStanAkt)
		Me.GBox01.Controls.Add(Me.Label9)
		Me.GBox01.Controls.Add(Me.TxtStanPop)
		Me.GBox01.Controls.Add(Me.Label8)
		Me.GBox01.Controls.Add(Me.LblDataOdczytu)
		Me.GBox01.Controls.Add(Me.DtDataOdczytu)
		Me.GBox01.Controls.Add(Me.TxtMiernik)
		Me.GBox01.Controls.Add(Me.Label6)
		Me.GBox01.Controls.Add(Me.TxtPlatnik)
		Me.GBox01.Controls.Add(Me.Label4)
		Me.GBox01.Controls.Add(Me.TxtLokal)
		Me.GBox01.Controls.Add(Me.Label1)
		Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
		Me.GBox01.Location = New System.Drawing.Point(0, 0)
		Me.GBox01.Name = "GBox01"
		Me.GBox01.Size = New System.Drawing.Size(537, 306)
		Me.GBox01.TabIndex = 0
		Me.GBox01.TabStop = False
		'
		'TxtStanAkt
		'
		Me.TxtStanAkt.Location = New System.Drawing.Point(425, 247)
		Me.TxtStanAkt.MaxLength = 14
		Me.TxtStanAkt.Name = "TxtStanAkt"
		Me.TxtStanAkt.Size = New System.Drawing.Size(100, 22)
		Me.TxtStanAkt.TabIndex = 15
		Me.TxtStanAkt.Tag = "DEFAULT"
		Me.TxtStanAkt.Text = "0,0000"
		Me.TxtStanAkt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Location = New System.Drawing.Point(431, 226)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(94, 17)
		Me.Label9.TabIndex = 14
		Me.Label9.Text = "Stan aktualny"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'TxtStanPop
		'
		Me.TxtStanPop.Location = New System.Drawing.Point(13, 247)
		Me.TxtStanPop.MaxLength = 14
		Me.TxtStanPop.Name = "TxtStanPop"
		Me.TxtStanPop.Size = New System.Drawing.Size(100, 22)
		Me.TxtStanPop.TabIndex = 13
		Me.TxtStanPop.TabStop = False
		Me.TxtStanPop.Text = "0,0000"
		Me.TxtStanPop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(10, 226)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(104, 17)
		Me.Label8.TabIndex = 12
		Me.Label8.Text = "Stan poprzedni"
		'
		'LblDataOdczytu
		'
		Me.LblDataOdczytu.AutoSize = True
		Me.LblDataOdczytu.Location = New System.Drawing.Point(312, 226)
		Me.LblDataOdczytu.Name = "LblDataOdczytu"
		Me.LblDataOdczytu.Size = New System.Drawing.Size(91, 17)
		Me.LblDataOdczytu.TabIndex = 11
		Me.LblDataOdczytu.Text = "Data odczytu"
		Me.LblDataOdczytu.Visible = False
		'
		'DtDataOdczytu
		'
		Me.DtDataOdczytu.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.DtDataOdczytu.Location = New System.Drawing.Point(312, 247)
		Me.DtDataOdczytu.Name = "DtDataOdczytu"
		Me.DtDataOdczytu.Size = New System.Drawing.Size(107, 22)
		Me.DtDataOdczytu.TabIndex = 10
		Me.DtDataOdczytu.Visible = False
		'
		'TxtMiernik
		'
		Me.TxtMiernik.BackColor = System.Drawing.SystemColors.Window
		Me.TxtMiernik.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TxtMiernik.Location = New System.Drawing.Point(13, 171)
		Me.TxtMiernik.Name = "TxtMiernik"
		Me.TxtMiernik.Size = New System.Drawing.Size(513, 23)
		Me.TxtMiernik.TabIndex = 5
		Me.TxtMiernik.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(10, 150)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(53, 17)
		Me.Label6.TabIndex = 4
		Me.Label6.Text = "Miernik"
		'
		'TxtPlatnik
		'
		Me.TxtPlatnik.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPlatnik.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TxtPlatnik.Location = New System.Drawing.Point(12, 104)
		Me.TxtPlatnik.Name = "TxtPlatnik"
		Me.TxtPlatnik.Size = New System.Drawing.Size(513, 23)
		Me.TxtPlatnik.TabIndex = 3
		Me.TxtPlatnik.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(9, 83)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(50, 17)
		Me.Label4.TabIndex = 2
		Me.Label4.Text = "Płatnik"
		'
		'TxtLokal
		'
		Me.TxtLokal.BackColor = System.Drawing.SystemColors.Window
		Me.TxtLokal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TxtLokal.Location = New System.Drawing.Point(12, 39)
		Me.TxtLokal.Name = "TxtLokal"
		Me.TxtLokal.Size = New System.Drawing.Size(513, 23)
		Me.TxtLokal.TabIndex = 1
		Me.TxtLokal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(9, 18)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(42, 17)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Lokal"
		'
		'frmPozycjaOdczytu
		'
		Me.Buttons = "OK;CLOSE"
		Me.ClientSize = New System.Drawing.Size(537, 343)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmPozycjaOdczytu"
		Me.Text = "Pozycja odczytu"
		Me.PanelFill.ResumeLayout(False)
		Me.GBox01.ResumeLayout(False)
		Me.GBox01.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
	Friend WithEvents TxtMiernik As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents TxtPlatnik As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents TxtLokal As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents TxtStanPop As System.Windows.Forms.TextBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents LblDataOdczytu As System.Windows.Forms.Label
	Friend WithEvents DtDataOdczytu As System.Windows.Forms.DateTimePicker
	Friend WithEvents TxtStanAkt As System.Windows.Forms.TextBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
