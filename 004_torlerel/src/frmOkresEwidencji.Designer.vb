Partial Class frmOkresEwidencji
    Inherits frmBaseItem

    Private components As System.ComponentModel.IContainer
    Friend WithEvents GBox01 As GroupBox
    Friend WithEvents CboRok As ComboBox

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOkresEwidencji))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.CboRok = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(413, 204)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.CboRok)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(413, 204)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'CboRok
        '
        Me.CboRok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRok.Location = New System.Drawing.Point(134, 74)
        Me.CboRok.Name = "CboRok"
        Me.CboRok.Size = New System.Drawing.Size(146, 24)
        Me.CboRok.TabIndex = 0
        '
        'frmOkresEwidencji
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(413, 204)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOkresEwidencji"
        Me.Text = "Okres ewidencji"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
