<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGrupaST
   Inherits frmDbItemSort

   'Do usunięcia śmieci dla procedury Dispose
   <System.Diagnostics.DebuggerNonUserCode()> _
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      If disposing AndAlso components IsNot Nothing Then
         components.Dispose()
      End If
      MyBase.Dispose(disposing)
   End Sub

   'Wymagane dla Projektanta formularzy systemu Windows
   Private components As System.ComponentModel.IContainer

   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Me.SuspendLayout()
      '
      'FrmGrupaST
      '
      Me.Buttons = "OK;CLOSE"
      Me.ClientSize = New System.Drawing.Size(538, 291)
      Me.Name = "FrmGrupaST"
      Me.Text = "Grupa ST"
      Me.ResumeLayout(False)

   End Sub

End Class
