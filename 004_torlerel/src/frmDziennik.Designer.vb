Imports torlerel.CSecurityRoles

Partial Public NotInheritable Class frmDziennik
    Inherits frmBaseDataGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub


    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDziennik))
        Me.PnlTBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlTopControls
        '
        Me.PnlTopControls.Location = New System.Drawing.Point(0, 32)
        Me.PnlTopControls.Size = New System.Drawing.Size(684, 0)
        '
        'PnlTBar
        '
        Me.PnlTBar.Size = New System.Drawing.Size(684, 32)
        '
        'PnlBottomControls
        '
        Me.PnlBottomControls.Location = New System.Drawing.Point(0, 329)
        Me.PnlBottomControls.Size = New System.Drawing.Size(684, 0)
        '
        'frmDziennik
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(684, 329)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDziennik"
        Me.Text = "Dziennik"
        Me.PnlTBar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
