<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBaseItem
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PanelBottom As System.Windows.Forms.Panel
    Friend WithEvents ILst As System.Windows.Forms.ImageList
    Friend WithEvents PanelSave As System.Windows.Forms.Panel
    Friend WithEvents BtSave As System.Windows.Forms.Button
    Friend WithEvents PanelClose As System.Windows.Forms.Panel
    Friend WithEvents BtClose As System.Windows.Forms.Button
    Friend WithEvents PanelOk As System.Windows.Forms.Panel
    Friend WithEvents BtOk As System.Windows.Forms.Button


    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBaseItem))
        Me.PanelBottom = New System.Windows.Forms.Panel()
        Me.PanelOk = New System.Windows.Forms.Panel()
        Me.BtOk = New System.Windows.Forms.Button()
        Me.ILst = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelClose = New System.Windows.Forms.Panel()
        Me.BtClose = New System.Windows.Forms.Button()
        Me.PanelSave = New System.Windows.Forms.Panel()
        Me.BtSave = New System.Windows.Forms.Button()
        Me.PanelFill = New System.Windows.Forms.Panel()
        Me.PanelBottom.SuspendLayout()
        Me.PanelOk.SuspendLayout()
        Me.PanelClose.SuspendLayout()
        Me.PanelSave.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelBottom
        '
        Me.PanelBottom.Controls.Add(Me.PanelOk)
        Me.PanelBottom.Controls.Add(Me.PanelClose)
        Me.PanelBottom.Controls.Add(Me.PanelSave)
        Me.PanelBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBottom.Location = New System.Drawing.Point(0, 344)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Size = New System.Drawing.Size(537, 37)
        Me.PanelBottom.TabIndex = 501
        '
        'PanelOk
        '
        Me.PanelOk.Controls.Add(Me.BtOk)
        Me.PanelOk.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelOk.Location = New System.Drawing.Point(244, 0)
        Me.PanelOk.Name = "PanelOk"
        Me.PanelOk.Size = New System.Drawing.Size(96, 37)
        Me.PanelOk.TabIndex = 502
        '
        'BtOk
        '
        Me.BtOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtOk.ImageIndex = 0
        Me.BtOk.ImageList = Me.ILst
        Me.BtOk.Location = New System.Drawing.Point(5, 5)
        Me.BtOk.Name = "BtOk"
        Me.BtOk.Size = New System.Drawing.Size(90, 27)
        Me.BtOk.TabIndex = 100
        Me.BtOk.Tag = "OK"
        Me.BtOk.Text = "&Ok"
        '
        'ILst
        '
        Me.ILst.ImageStream = CType(resources.GetObject("ILst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ILst.TransparentColor = System.Drawing.Color.Transparent
        Me.ILst.Images.SetKeyName(0, "")
        Me.ILst.Images.SetKeyName(1, "")
        Me.ILst.Images.SetKeyName(2, "")
        '
        'PanelClose
        '
        Me.PanelClose.Controls.Add(Me.BtClose)
        Me.PanelClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelClose.Location = New System.Drawing.Point(340, 0)
        Me.PanelClose.Name = "PanelClose"
        Me.PanelClose.Size = New System.Drawing.Size(96, 37)
        Me.PanelClose.TabIndex = 503
        '
        'BtClose
        '
        Me.BtClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtClose.ImageIndex = 1
        Me.BtClose.ImageList = Me.ILst
        Me.BtClose.Location = New System.Drawing.Point(5, 5)
        Me.BtClose.Name = "BtClose"
        Me.BtClose.Size = New System.Drawing.Size(90, 27)
        Me.BtClose.TabIndex = 101
        Me.BtClose.Tag = "CLOSE"
        Me.BtClose.Text = "Z&amknij"
        Me.BtClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelSave
        '
        Me.PanelSave.Controls.Add(Me.BtSave)
        Me.PanelSave.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelSave.Location = New System.Drawing.Point(436, 0)
        Me.PanelSave.Name = "PanelSave"
        Me.PanelSave.Size = New System.Drawing.Size(101, 37)
        Me.PanelSave.TabIndex = 504
        '
        'BtSave
        '
        Me.BtSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtSave.ImageIndex = 2
        Me.BtSave.ImageList = Me.ILst
        Me.BtSave.Location = New System.Drawing.Point(5, 5)
        Me.BtSave.Name = "BtSave"
        Me.BtSave.Size = New System.Drawing.Size(90, 27)
        Me.BtSave.TabIndex = 102
        Me.BtSave.Tag = "SAVE"
        Me.BtSave.Text = "&Zastosuj"
        Me.BtSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelFill
        '
        Me.PanelFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelFill.Location = New System.Drawing.Point(0, 0)
        Me.PanelFill.Name = "PanelFill"
        Me.PanelFill.Size = New System.Drawing.Size(537, 344)
        Me.PanelFill.TabIndex = 500
        '
        'frmBaseItem
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(537, 381)
        Me.Controls.Add(Me.PanelFill)
        Me.Controls.Add(Me.PanelBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBaseItem"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Item"
        Me.PanelBottom.ResumeLayout(False)
        Me.PanelOk.ResumeLayout(False)
        Me.PanelClose.ResumeLayout(False)
        Me.PanelSave.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents PanelFill As System.Windows.Forms.Panel
End Class
