<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOdczytyWybor
	Inherits frmBaseListV

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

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
	Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOdczytyWybor))
		CHNazwa = New System.Windows.Forms.ColumnHeader()
		ImgListV = New System.Windows.Forms.ImageList(components)
		PanelTop.SuspendLayout()
		SuspendLayout()
		' 
		' PanelTop
		' 
		PanelTop.Size = New System.Drawing.Size(791, 32)
		' 
		' PanelLstVAddIn
		' 
		PanelLstVAddIn.Size = New System.Drawing.Size(685, 37)
		' 
		' lblTitle
		' 
		lblTitle.Location = New System.Drawing.Point(376, 0)
		lblTitle.Text = "Odczyty"
		' 
		' ListV
		' 
		ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {CHNazwa})
		ListV.Size = New System.Drawing.Size(685, 346)
		ListV.StateImageList = ImgListV
		' 
		' CHNazwa
		' 
		CHNazwa.Text = "Nazwa"
		CHNazwa.Width = 500
		' 
		' ImgListV
		' 
		ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
		ImgListV.TransparentColor = System.Drawing.Color.Transparent
		ImgListV.Images.SetKeyName(0, "Instalacje16.ico")
		' 
		' frmOdczytyWybor
		' 
		ClientSize = New System.Drawing.Size(791, 415)
		Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Name = "frmOdczytyWybor"
		Text = "Wybierz odczyt"
		PanelTop.ResumeLayout(False)
		ResumeLayout(False)
	End Sub
	Friend WithEvents ImgListV As System.Windows.Forms.ImageList

End Class
