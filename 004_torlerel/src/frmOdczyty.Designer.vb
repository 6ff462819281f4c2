<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOdczyty
	Inherits frmBaseDataGrid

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

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOdczyty))
		PnlTBar.SuspendLayout()
		SuspendLayout()
		' 
		' PnlTopControls
		' 
		PnlTopControls.Size = New System.Drawing.Size(1075, 0)
		' 
		' PnlTBar
		' 
		PnlTBar.Size = New System.Drawing.Size(1075, 32)
		' 
		' PnlBottomControls
		' 
		PnlBottomControls.Location = New System.Drawing.Point(0, 586)
		PnlBottomControls.Size = New System.Drawing.Size(1075, 0)
		' 
		' frmOdczyty
		' 
		ClientSize = New System.Drawing.Size(1075, 586)
		Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		IsEditable = True
		Name = "frmOdczyty"
		Text = "Notatnik odczytów"
		PnlTBar.ResumeLayout(False)
		ResumeLayout(False)
	End Sub

End Class
