<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmDokumentySprzedazy
    Inherits frmBaseDataGrid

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
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows.  Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentySprzedazy))
        Me.PnlTBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlTopControls
        '
        Me.PnlTopControls.Location = New System.Drawing.Point(0, 30)
        Me.PnlTopControls.Size = New System.Drawing.Size(735, 35)
        '
        'PnlTBar
        '
        Me.PnlTBar.Size = New System.Drawing.Size(735, 30)
        '
        'PnlBottomControls
        '
        Me.PnlBottomControls.Location = New System.Drawing.Point(0, 441)
        Me.PnlBottomControls.Size = New System.Drawing.Size(735, 0)
        '
        'frmDokumentySprzedazy
        '
        Me.ClientSize = New System.Drawing.Size(735, 441)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsEditable = True
        Me.Name = "frmDokumentySprzedazy"
        Me.Text = "Dokumenty sprzedaży"
        Me.PnlTBar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
