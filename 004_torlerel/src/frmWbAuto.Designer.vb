<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmWbAuto
    Inherits torlerel.frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWbAuto))
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.BtKsieguj = New System.Windows.Forms.Button()
        Me.BtOpenFile = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BaseSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.TreeV = New System.Windows.Forms.TreeView()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.BtPrint = New System.Windows.Forms.Button()
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.BaseSplitContainer.Panel1.SuspendLayout()
        Me.BaseSplitContainer.Panel2.SuspendLayout()
        Me.BaseSplitContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Panel1)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(1082, 629)
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.BtPrint)
        Me.PnlTop.Controls.Add(Me.BtKsieguj)
        Me.PnlTop.Controls.Add(Me.BtOpenFile)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(1082, 53)
        Me.PnlTop.TabIndex = 2
        '
        'BtKsieguj
        '
        Me.BtKsieguj.Location = New System.Drawing.Point(933, 11)
        Me.BtKsieguj.Name = "BtKsieguj"
        Me.BtKsieguj.Size = New System.Drawing.Size(137, 31)
        Me.BtKsieguj.TabIndex = 1
        Me.BtKsieguj.Text = "Księguj"
        Me.BtKsieguj.UseVisualStyleBackColor = True
        '
        'BtOpenFile
        '
        Me.BtOpenFile.Location = New System.Drawing.Point(12, 11)
        Me.BtOpenFile.Name = "BtOpenFile"
        Me.BtOpenFile.Size = New System.Drawing.Size(137, 31)
        Me.BtOpenFile.TabIndex = 0
        Me.BtOpenFile.Text = "Otwórz plik ..."
        Me.BtOpenFile.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BaseSplitContainer)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1082, 576)
        Me.Panel1.TabIndex = 3
        '
        'BaseSplitContainer
        '
        Me.BaseSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BaseSplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.BaseSplitContainer.Name = "BaseSplitContainer"
        '
        'BaseSplitContainer.Panel1
        '
        Me.BaseSplitContainer.Panel1.Controls.Add(Me.TreeV)
        '
        'BaseSplitContainer.Panel2
        '
        Me.BaseSplitContainer.Panel2.Controls.Add(Me.ListV)
        Me.BaseSplitContainer.Size = New System.Drawing.Size(1082, 576)
        Me.BaseSplitContainer.SplitterDistance = 358
        Me.BaseSplitContainer.TabIndex = 2
        '
        'TreeV
        '
        Me.TreeV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeV.HideSelection = False
        Me.TreeV.ItemHeight = 22
        Me.TreeV.Location = New System.Drawing.Point(0, 0)
        Me.TreeV.Name = "TreeV"
        Me.TreeV.Size = New System.Drawing.Size(358, 576)
        Me.TreeV.TabIndex = 0
        '
        'ListV
        '
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.FullRowSelect = True
        Me.ListV.Location = New System.Drawing.Point(0, 0)
        Me.ListV.MultiSelect = False
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(720, 576)
        Me.ListV.TabIndex = 0
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'BtPrint
        '
        Me.BtPrint.Location = New System.Drawing.Point(166, 11)
        Me.BtPrint.Name = "BtPrint"
        Me.BtPrint.Size = New System.Drawing.Size(137, 31)
        Me.BtPrint.TabIndex = 2
        Me.BtPrint.Text = "Drukuj"
        Me.BtPrint.UseVisualStyleBackColor = True
        '
        'frmWbAuto
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(1082, 666)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWbAuto"
        Me.Text = "Import wyciągów bankowych"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.BaseSplitContainer.Panel1.ResumeLayout(False)
        Me.BaseSplitContainer.Panel2.ResumeLayout(False)
        Me.BaseSplitContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents BaseSplitContainer As SplitContainer
    Friend WithEvents TreeV As TreeView
    Friend WithEvents ListV As ListView
    Friend WithEvents PnlTop As Panel
    Friend WithEvents BtOpenFile As Button
    Friend WithEvents BtKsieguj As Button
    Friend WithEvents BtPrint As Button
End Class
