<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmSrodkiTrwale
	Inherits frmBaseDataGrid

	'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
	<System.Diagnostics.DebuggerNonUserCode()>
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
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.SuspendLayout()
		'
		'PnlTopControls
		'
		Me.PnlTopControls.Location = New System.Drawing.Point(0, 28)
		Me.PnlTopControls.Size = New System.Drawing.Size(964, 0)
		'
		'PnlBottomControls
		'
		Me.PnlBottomControls.Location = New System.Drawing.Point(0, 525)
		Me.PnlBottomControls.Size = New System.Drawing.Size(964, 0)
		'
		'FrmSrodkiTrwale
		'
		Me.ClientSize = New System.Drawing.Size(964, 525)
		Me.Name = "FrmSrodkiTrwale"
		Me.Text = "Środki trwałe"
		Me.ResumeLayout(False)

	End Sub
End Class
