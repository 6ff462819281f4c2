<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmSprawyUser
    Inherits frmBaseDataGrid

    'Wymagane przez Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        MyBase.New()

        'Ta wywołanie jest wymagane przez Windows Form Designer.
        InitializeComponent()

        'Dodaj wszelkie inicjalizacje po wywołaniu InitializeComponent()

    End Sub

    'Zwolnić wszelkie używane zasoby.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Windows Form Designer
    'Możesz to modyfikować za pomocą Windows Form Designer.  
    'Nie należy tego zmieniać za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSprawyUser))
        PnlTBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlTopControls
        '
        PnlTopControls.Size = New System.Drawing.Size(946, 0)
        '
        'PnlTBar
        '
        PnlTBar.Size = New System.Drawing.Size(946, 32)
        '
        'PnlBottomControls
        '
        PnlBottomControls.Location = New System.Drawing.Point(0, 457)
        PnlBottomControls.Size = New System.Drawing.Size(946, 0)
        '
        'frmSprawyUser
        '
        Me.ClientSize = New System.Drawing.Size(946, 457)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSprawyUser"
        Me.Text = "Moje sprawy"
        PnlTBar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
