<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmUniListAllEw
    Inherits torlerel.frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUniListAllEw))
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GBoxFind = New System.Windows.Forms.GroupBox()
        Me.BtPrint = New System.Windows.Forms.Button()
        Me.TxtFind = New System.Windows.Forms.TextBox()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxFind.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlListV)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(950, 505)
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxFind)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(950, 59)
        Me.PnlTop.TabIndex = 2
        '
        'GBoxFind
        '
        Me.GBoxFind.Controls.Add(Me.BtPrint)
        Me.GBoxFind.Controls.Add(Me.TxtFind)
        Me.GBoxFind.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxFind.Location = New System.Drawing.Point(0, 0)
        Me.GBoxFind.Name = "GBoxFind"
        Me.GBoxFind.Size = New System.Drawing.Size(950, 59)
        Me.GBoxFind.TabIndex = 0
        Me.GBoxFind.TabStop = False
        Me.GBoxFind.Text = "Filtr - wpisz szukaną frazę i naciśnij Enter"
        '
        'BtPrint
        '
        Me.BtPrint.Image = My.Resources.Resources.Print
        Me.BtPrint.Location = New System.Drawing.Point(909, 22)
        Me.BtPrint.Name = "BtPrint"
        Me.BtPrint.Size = New System.Drawing.Size(29, 26)
        Me.BtPrint.TabIndex = 1
        Me.BtPrint.Tag = "PRINT"
        Me.BtPrint.UseVisualStyleBackColor = True
        '
        'TxtFind
        '
        Me.TxtFind.Location = New System.Drawing.Point(6, 25)
        Me.TxtFind.MaxLength = 100
        Me.TxtFind.Name = "TxtFind"
        Me.TxtFind.Size = New System.Drawing.Size(897, 20)
        Me.TxtFind.TabIndex = 0
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListV)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(0, 59)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Size = New System.Drawing.Size(950, 446)
        Me.PnlListV.TabIndex = 3
        '
        'ListV
        '
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.FullRowSelect = True
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(0, 0)
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(950, 446)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 0
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "CLIP08.ICO")
        '
        'frmUniListAllEw
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(950, 542)
        Me.Name = "frmUniListAllEw"
        Me.Text = "Wybierz"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxFind.ResumeLayout(False)
        Me.GBoxFind.PerformLayout()
        Me.PnlListV.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents GBoxFind As System.Windows.Forms.GroupBox
    Friend WithEvents TxtFind As System.Windows.Forms.TextBox
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents BtPrint As System.Windows.Forms.Button

End Class
