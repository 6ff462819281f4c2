<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PVCtlRozrachunekMaData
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

    Friend WithEvents DtData As torlerel.PVDtPicker

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
      Me.DtData = New torlerel.PVDtPicker()
      Me.SuspendLayout()
      '
      'DtData
      '
      Me.DtData.CustomFormat = "yyyy-MM-dd"
      Me.DtData.Format = System.Windows.Forms.DateTimePickerFormat.Custom
      Me.DtData.Location = New System.Drawing.Point(0, 0)
      Me.DtData.Name = "DtData"
      Me.DtData.Size = New System.Drawing.Size(100, 22)
      Me.DtData.TabIndex = 0
      Me.DtData.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
      '
      'PVCtlRozrachunekMaData
      '
      Me.Controls.Add(Me.DtData)
      Me.Name = "PVCtlRozrachunekMaData"
      Me.Size = New System.Drawing.Size(103, 28)
      Me.ResumeLayout(False)

    End Sub

End Class
