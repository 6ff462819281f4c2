<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBaseListV
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelFill As System.Windows.Forms.Panel
    Friend WithEvents PanelLstV As System.Windows.Forms.Panel
    Friend WithEvents BtClose As System.Windows.Forms.Button
    Friend WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents lblFind As System.Windows.Forms.Label
    Protected WithEvents PanelTop As System.Windows.Forms.Panel
    Protected WithEvents PanelLstVAddIn As System.Windows.Forms.Panel
    Friend WithEvents BtOk As System.Windows.Forms.Button
    Friend WithEvents BtNew As System.Windows.Forms.Button
    Friend WithEvents BtOpen As System.Windows.Forms.Button
    Friend WithEvents BtDelete As System.Windows.Forms.Button
    Private WithEvents PanelClose As System.Windows.Forms.Panel
    Private WithEvents PanelOK As System.Windows.Forms.Panel
    Private WithEvents PanelNew As System.Windows.Forms.Panel
    Private WithEvents PanelOpen As System.Windows.Forms.Panel
    Private WithEvents PanelDelete As System.Windows.Forms.Panel
    Private WithEvents PanelRight As System.Windows.Forms.Panel
    Protected WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents ListV As System.Windows.Forms.ListView
    Private WithEvents ILstCtxV As System.Windows.Forms.ImageList
    Private WithEvents ILstTb As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelPrint As System.Windows.Forms.Panel
    Friend WithEvents BtPrint As System.Windows.Forms.Button
    Friend WithEvents BaseCtxMnuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuStripNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuStripOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuStripSep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuStripDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtFiltr As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBaseListV))
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.ILstTb = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelRight = New System.Windows.Forms.Panel()
        Me.PanelPrint = New System.Windows.Forms.Panel()
        Me.BtPrint = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtFiltr = New System.Windows.Forms.Button()
        Me.PanelDelete = New System.Windows.Forms.Panel()
        Me.BtDelete = New System.Windows.Forms.Button()
        Me.PanelOpen = New System.Windows.Forms.Panel()
        Me.BtOpen = New System.Windows.Forms.Button()
        Me.PanelNew = New System.Windows.Forms.Panel()
        Me.BtNew = New System.Windows.Forms.Button()
        Me.PanelOK = New System.Windows.Forms.Panel()
        Me.BtOk = New System.Windows.Forms.Button()
        Me.PanelClose = New System.Windows.Forms.Panel()
        Me.BtClose = New System.Windows.Forms.Button()
        Me.PanelFill = New System.Windows.Forms.Panel()
        Me.PanelLstV = New System.Windows.Forms.Panel()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.ILstCtxV = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelLstVAddIn = New System.Windows.Forms.Panel()
        Me.lblFind = New System.Windows.Forms.Label()
        Me.txtFind = New System.Windows.Forms.TextBox()
        Me.BaseCtxMnuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuStripNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStripOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStripSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuStripDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelTop.SuspendLayout()
        Me.PanelRight.SuspendLayout()
        Me.PanelPrint.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelDelete.SuspendLayout()
        Me.PanelOpen.SuspendLayout()
        Me.PanelNew.SuspendLayout()
        Me.PanelOK.SuspendLayout()
        Me.PanelClose.SuspendLayout()
        Me.PanelFill.SuspendLayout()
        Me.PanelLstV.SuspendLayout()
        Me.PanelLstVAddIn.SuspendLayout()
        Me.BaseCtxMnuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.BackColor = System.Drawing.Color.Ivory
        Me.PanelTop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTop.Controls.Add(Me.lblTitle)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.PanelTop.Size = New System.Drawing.Size(622, 32)
        Me.PanelTop.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblTitle.Location = New System.Drawing.Point(207, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(403, 28)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Lista"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ILstTb
        '
        Me.ILstTb.ImageStream = CType(resources.GetObject("ILstTb.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ILstTb.TransparentColor = System.Drawing.Color.Transparent
        Me.ILstTb.Images.SetKeyName(0, "")
        Me.ILstTb.Images.SetKeyName(1, "")
        Me.ILstTb.Images.SetKeyName(2, "")
        Me.ILstTb.Images.SetKeyName(3, "")
        Me.ILstTb.Images.SetKeyName(4, "")
        Me.ILstTb.Images.SetKeyName(5, "")
        Me.ILstTb.Images.SetKeyName(6, "")
        Me.ILstTb.Images.SetKeyName(7, "")
        Me.ILstTb.Images.SetKeyName(8, "")
        Me.ILstTb.Images.SetKeyName(9, "")
        Me.ILstTb.Images.SetKeyName(10, "")
        Me.ILstTb.Images.SetKeyName(11, "")
        '
        'PanelRight
        '
        Me.PanelRight.Controls.Add(Me.PanelPrint)
        Me.PanelRight.Controls.Add(Me.Panel1)
        Me.PanelRight.Controls.Add(Me.PanelDelete)
        Me.PanelRight.Controls.Add(Me.PanelOpen)
        Me.PanelRight.Controls.Add(Me.PanelNew)
        Me.PanelRight.Controls.Add(Me.PanelOK)
        Me.PanelRight.Controls.Add(Me.PanelClose)
        Me.PanelRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelRight.Location = New System.Drawing.Point(516, 32)
        Me.PanelRight.Name = "PanelRight"
        Me.PanelRight.Size = New System.Drawing.Size(106, 353)
        Me.PanelRight.TabIndex = 2
        '
        'PanelPrint
        '
        Me.PanelPrint.Controls.Add(Me.BtPrint)
        Me.PanelPrint.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelPrint.Location = New System.Drawing.Point(0, 238)
        Me.PanelPrint.Name = "PanelPrint"
        Me.PanelPrint.Size = New System.Drawing.Size(106, 37)
        Me.PanelPrint.TabIndex = 11
        '
        'BtPrint
        '
        Me.BtPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtPrint.ImageIndex = 7
        Me.BtPrint.ImageList = Me.ILstTb
        Me.BtPrint.Location = New System.Drawing.Point(8, 5)
        Me.BtPrint.Name = "BtPrint"
        Me.BtPrint.Size = New System.Drawing.Size(90, 27)
        Me.BtPrint.TabIndex = 5
        Me.BtPrint.Tag = "PRINT"
        Me.BtPrint.Text = "   D&rukuj"
        Me.BtPrint.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtFiltr)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 275)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(106, 37)
        Me.Panel1.TabIndex = 10
        Me.Panel1.Tag = "DELETE"
        '
        'BtFiltr
        '
        Me.BtFiltr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtFiltr.ImageIndex = 9
        Me.BtFiltr.ImageList = Me.ILstTb
        Me.BtFiltr.Location = New System.Drawing.Point(8, 5)
        Me.BtFiltr.Name = "BtFiltr"
        Me.BtFiltr.Size = New System.Drawing.Size(90, 27)
        Me.BtFiltr.TabIndex = 4
        Me.BtFiltr.Tag = "FILTR"
        Me.BtFiltr.Text = "   &Filtr"
        '
        'PanelDelete
        '
        Me.PanelDelete.Controls.Add(Me.BtDelete)
        Me.PanelDelete.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelDelete.Location = New System.Drawing.Point(0, 111)
        Me.PanelDelete.Name = "PanelDelete"
        Me.PanelDelete.Size = New System.Drawing.Size(106, 37)
        Me.PanelDelete.TabIndex = 9
        Me.PanelDelete.Tag = "DELETE"
        '
        'BtDelete
        '
        Me.BtDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtDelete.ImageIndex = 5
        Me.BtDelete.ImageList = Me.ILstTb
        Me.BtDelete.Location = New System.Drawing.Point(8, 5)
        Me.BtDelete.Name = "BtDelete"
        Me.BtDelete.Size = New System.Drawing.Size(90, 27)
        Me.BtDelete.TabIndex = 4
        Me.BtDelete.Tag = "DELETE"
        Me.BtDelete.Text = "   &Usuń"
        '
        'PanelOpen
        '
        Me.PanelOpen.Controls.Add(Me.BtOpen)
        Me.PanelOpen.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelOpen.Location = New System.Drawing.Point(0, 74)
        Me.PanelOpen.Name = "PanelOpen"
        Me.PanelOpen.Size = New System.Drawing.Size(106, 37)
        Me.PanelOpen.TabIndex = 8
        Me.PanelOpen.Tag = "OPEN"
        '
        'BtOpen
        '
        Me.BtOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtOpen.ImageIndex = 4
        Me.BtOpen.ImageList = Me.ILstTb
        Me.BtOpen.Location = New System.Drawing.Point(8, 5)
        Me.BtOpen.Name = "BtOpen"
        Me.BtOpen.Size = New System.Drawing.Size(90, 27)
        Me.BtOpen.TabIndex = 3
        Me.BtOpen.Tag = "OPEN"
        Me.BtOpen.Text = "      &Edycja"
        '
        'PanelNew
        '
        Me.PanelNew.Controls.Add(Me.BtNew)
        Me.PanelNew.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelNew.Location = New System.Drawing.Point(0, 37)
        Me.PanelNew.Name = "PanelNew"
        Me.PanelNew.Size = New System.Drawing.Size(106, 37)
        Me.PanelNew.TabIndex = 7
        Me.PanelNew.Tag = "NEW"
        '
        'BtNew
        '
        Me.BtNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtNew.ImageIndex = 2
        Me.BtNew.ImageList = Me.ILstTb
        Me.BtNew.Location = New System.Drawing.Point(8, 5)
        Me.BtNew.Name = "BtNew"
        Me.BtNew.Size = New System.Drawing.Size(90, 27)
        Me.BtNew.TabIndex = 2
        Me.BtNew.Tag = "NEW"
        Me.BtNew.Text = "    &Dodaj"
        '
        'PanelOK
        '
        Me.PanelOK.Controls.Add(Me.BtOk)
        Me.PanelOK.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelOK.Location = New System.Drawing.Point(0, 0)
        Me.PanelOK.Name = "PanelOK"
        Me.PanelOK.Size = New System.Drawing.Size(106, 37)
        Me.PanelOK.TabIndex = 6
        Me.PanelOK.Tag = "OK"
        '
        'BtOk
        '
        Me.BtOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtOk.ImageIndex = 0
        Me.BtOk.ImageList = Me.ILstTb
        Me.BtOk.Location = New System.Drawing.Point(8, 5)
        Me.BtOk.Name = "BtOk"
        Me.BtOk.Size = New System.Drawing.Size(90, 27)
        Me.BtOk.TabIndex = 1
        Me.BtOk.Tag = "OK"
        Me.BtOk.Text = "&Ok"
        '
        'PanelClose
        '
        Me.PanelClose.Controls.Add(Me.BtClose)
        Me.PanelClose.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelClose.Location = New System.Drawing.Point(0, 312)
        Me.PanelClose.Name = "PanelClose"
        Me.PanelClose.Size = New System.Drawing.Size(106, 41)
        Me.PanelClose.TabIndex = 5
        Me.PanelClose.Tag = "CLOSE"
        '
        'BtClose
        '
        Me.BtClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtClose.ImageIndex = 1
        Me.BtClose.ImageList = Me.ILstTb
        Me.BtClose.Location = New System.Drawing.Point(10, 7)
        Me.BtClose.Name = "BtClose"
        Me.BtClose.Size = New System.Drawing.Size(90, 28)
        Me.BtClose.TabIndex = 4
        Me.BtClose.Tag = "CLOSE"
        Me.BtClose.Text = "&Zamknij"
        Me.BtClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PanelLstV)
        Me.PanelFill.Controls.Add(Me.PanelLstVAddIn)
        Me.PanelFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelFill.Location = New System.Drawing.Point(0, 32)
        Me.PanelFill.Name = "PanelFill"
        Me.PanelFill.Size = New System.Drawing.Size(516, 353)
        Me.PanelFill.TabIndex = 3
        '
        'PanelLstV
        '
        Me.PanelLstV.Controls.Add(Me.ListV)
        Me.PanelLstV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelLstV.Location = New System.Drawing.Point(0, 37)
        Me.PanelLstV.Name = "PanelLstV"
        Me.PanelLstV.Size = New System.Drawing.Size(516, 316)
        Me.PanelLstV.TabIndex = 2
        '
        'ListV
        '
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(0, 0)
        Me.ListV.MultiSelect = False
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(516, 316)
        Me.ListV.TabIndex = 0
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'ILstCtxV
        '
        Me.ILstCtxV.ImageStream = CType(resources.GetObject("ILstCtxV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ILstCtxV.TransparentColor = System.Drawing.Color.Transparent
        Me.ILstCtxV.Images.SetKeyName(0, "")
        Me.ILstCtxV.Images.SetKeyName(1, "")
        Me.ILstCtxV.Images.SetKeyName(2, "")
        Me.ILstCtxV.Images.SetKeyName(3, "")
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelLstVAddIn.Controls.Add(Me.lblFind)
        Me.PanelLstVAddIn.Controls.Add(Me.txtFind)
        Me.PanelLstVAddIn.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelLstVAddIn.Location = New System.Drawing.Point(0, 0)
        Me.PanelLstVAddIn.Name = "PanelLstVAddIn"
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(516, 37)
        Me.PanelLstVAddIn.TabIndex = 1
        Me.PanelLstVAddIn.Visible = False
        '
        'lblFind
        '
        Me.lblFind.Location = New System.Drawing.Point(10, 9)
        Me.lblFind.Name = "lblFind"
        Me.lblFind.Size = New System.Drawing.Size(80, 18)
        Me.lblFind.TabIndex = 1
        Me.lblFind.Text = "Szukaj:"
        '
        'txtFind
        '
        Me.txtFind.AcceptsReturn = True
        Me.txtFind.Location = New System.Drawing.Point(96, 5)
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(249, 22)
        Me.txtFind.TabIndex = 0
        '
        'BaseCtxMnuStrip
        '
        Me.BaseCtxMnuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStripNew, Me.CtxMnuStripOpen, Me.CtxMnuStripSep01, Me.CtxMnuStripDelete})
        Me.BaseCtxMnuStrip.Name = "BaseCtxMnuStrip"
        Me.BaseCtxMnuStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.BaseCtxMnuStrip.Size = New System.Drawing.Size(135, 76)
        '
        'CtxMnuStripNew
        '
        Me.CtxMnuStripNew.Image = My.Resources.Resources._New
        Me.CtxMnuStripNew.Name = "CtxMnuStripNew"
        Me.CtxMnuStripNew.Size = New System.Drawing.Size(134, 22)
        Me.CtxMnuStripNew.Tag = "NEW"
        Me.CtxMnuStripNew.Text = "Dodaj"
        '
        'CtxMnuStripOpen
        '
        Me.CtxMnuStripOpen.Image = My.Resources.Resources.Open16
        Me.CtxMnuStripOpen.Name = "CtxMnuStripOpen"
        Me.CtxMnuStripOpen.Size = New System.Drawing.Size(134, 22)
        Me.CtxMnuStripOpen.Tag = "OPEN"
        Me.CtxMnuStripOpen.Text = "Edycja"
        '
        'CtxMnuStripSep01
        '
        Me.CtxMnuStripSep01.Name = "CtxMnuStripSep01"
        Me.CtxMnuStripSep01.Size = New System.Drawing.Size(131, 6)
        '
        'CtxMnuStripDelete
        '
        Me.CtxMnuStripDelete.Image = My.Resources.Resources.Delete16
        Me.CtxMnuStripDelete.Name = "CtxMnuStripDelete"
        Me.CtxMnuStripDelete.Size = New System.Drawing.Size(134, 22)
        Me.CtxMnuStripDelete.Tag = "DELETE"
        Me.CtxMnuStripDelete.Text = "Usuń"
        '
        'frmBaseListV
        '
        Me.AcceptButton = Me.BtOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.CancelButton = Me.BtClose
        Me.ClientSize = New System.Drawing.Size(622, 385)
        Me.Controls.Add(Me.PanelFill)
        Me.Controls.Add(Me.PanelRight)
        Me.Controls.Add(Me.PanelTop)
        Me.KeyPreview = True
        Me.Name = "frmBaseListV"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lista"
        Me.PanelTop.ResumeLayout(False)
        Me.PanelRight.ResumeLayout(False)
        Me.PanelPrint.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelDelete.ResumeLayout(False)
        Me.PanelOpen.ResumeLayout(False)
        Me.PanelNew.ResumeLayout(False)
        Me.PanelOK.ResumeLayout(False)
        Me.PanelClose.ResumeLayout(False)
        Me.PanelFill.ResumeLayout(False)
        Me.PanelLstV.ResumeLayout(False)
        Me.PanelLstVAddIn.ResumeLayout(False)
        Me.PanelLstVAddIn.PerformLayout()
        Me.BaseCtxMnuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
