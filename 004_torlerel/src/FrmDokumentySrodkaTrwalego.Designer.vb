<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmDokumentySrodkaTrwalego
    Inherits frmBaseDataGrid

    'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows.  Nie należy modyfikować 
    'za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'PnlTopControls
        '
        Me.PnlTopControls.Location = New System.Drawing.Point(0, 28)
        Me.PnlTopControls.Size = New System.Drawing.Size(1169, 0)
        '
        'PnlBottomControls
        '
        Me.PnlBottomControls.Location = New System.Drawing.Point(0, 575)
        Me.PnlBottomControls.Size = New System.Drawing.Size(1169, 0)
        '
        'FrmDokumentySrodkaTrwalego
        '
        Me.ClientSize = New System.Drawing.Size(1169, 575)
        Me.Name = "FrmDokumentySrodkaTrwalego"
        Me.Text = "Dokumenty środka trwałego  -"
        Me.ResumeLayout(False)

    End Sub

End Class
