<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PVCtlPozycjaRozrachunku
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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

    Friend WithEvents Txt As TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
      Me.Txt = New System.Windows.Forms.TextBox()
      Me.SuspendLayout()
      '
      'Txt
      '
      Me.Txt.Location = New System.Drawing.Point(0, 0)
      Me.Txt.MaxLength = 15
      Me.Txt.Name = "Txt"
      Me.Txt.Size = New System.Drawing.Size(84, 22)
      Me.Txt.TabIndex = 1
      Me.Txt.Text = "0,00"
      Me.Txt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'PVCtlPozycjaRozrachunku
      '
      Me.Controls.Add(Me.Txt)
      Me.Name = "PVCtlPozycjaRozrachunku"
      Me.Size = New System.Drawing.Size(84, 20)
      Me.ResumeLayout(False)
      Me.PerformLayout()

    End Sub

End Class
