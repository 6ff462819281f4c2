<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUniList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUniList))
        Me.ListV = New System.Windows.Forms.ListView()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GBoxFind = New System.Windows.Forms.GroupBox()
        Me.TxtFind = New System.Windows.Forms.TextBox()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.PnlTopLeft = New System.Windows.Forms.Panel()
        Me.PnlTopFill = New System.Windows.Forms.Panel()
        Me.GBoxRok = New System.Windows.Forms.GroupBox()
        Me.CboRok = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxFind.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.PnlTopLeft.SuspendLayout()
        Me.PnlTopFill.SuspendLayout()
        Me.GBoxRok.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlListV)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(946, 552)
        '
        'ListV
        '
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.FullRowSelect = True
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(0, 0)
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(946, 493)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 0
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "blank.ico")
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.PnlTopFill)
        Me.PnlTop.Controls.Add(Me.PnlTopLeft)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(946, 59)
        Me.PnlTop.TabIndex = 1
        '
        'GBoxFind
        '
        Me.GBoxFind.Controls.Add(Me.TxtFind)
        Me.GBoxFind.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxFind.Location = New System.Drawing.Point(0, 0)
        Me.GBoxFind.Name = "GBoxFind"
        Me.GBoxFind.Size = New System.Drawing.Size(829, 59)
        Me.GBoxFind.TabIndex = 0
        Me.GBoxFind.TabStop = False
        Me.GBoxFind.Text = "Filtr - wpisz szukaną frazę i naciśnij Enter"
        '
        'TxtFind
        '
        Me.TxtFind.Location = New System.Drawing.Point(18, 25)
        Me.TxtFind.MaxLength = 100
        Me.TxtFind.Name = "TxtFind"
        Me.TxtFind.Size = New System.Drawing.Size(799, 22)
        Me.TxtFind.TabIndex = 0
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListV)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(0, 59)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Size = New System.Drawing.Size(946, 493)
        Me.PnlListV.TabIndex = 2
        '
        'PnlTopLeft
        '
        Me.PnlTopLeft.Controls.Add(Me.GBoxRok)
        Me.PnlTopLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PnlTopLeft.Location = New System.Drawing.Point(0, 0)
        Me.PnlTopLeft.Name = "PnlTopLeft"
        Me.PnlTopLeft.Size = New System.Drawing.Size(117, 59)
        Me.PnlTopLeft.TabIndex = 1
        '
        'PnlTopFill
        '
        Me.PnlTopFill.Controls.Add(Me.GBoxFind)
        Me.PnlTopFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlTopFill.Location = New System.Drawing.Point(117, 0)
        Me.PnlTopFill.Name = "PnlTopFill"
        Me.PnlTopFill.Size = New System.Drawing.Size(829, 59)
        Me.PnlTopFill.TabIndex = 2
        '
        'GBoxRok
        '
        Me.GBoxRok.Controls.Add(Me.CboRok)
        Me.GBoxRok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxRok.Location = New System.Drawing.Point(0, 0)
        Me.GBoxRok.Name = "GBoxRok"
        Me.GBoxRok.Size = New System.Drawing.Size(117, 59)
        Me.GBoxRok.TabIndex = 0
        Me.GBoxRok.TabStop = False
        Me.GBoxRok.Text = "Rok"
        '
        'CboRok
        '
        Me.CboRok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRok.FormattingEnabled = True
        Me.CboRok.Location = New System.Drawing.Point(12, 25)
        Me.CboRok.Name = "CboRok"
        Me.CboRok.Size = New System.Drawing.Size(86, 24)
        Me.CboRok.TabIndex = 0
        '
        'frmUniList
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(946, 589)
        Me.Name = "frmUniList"
        Me.Text = "Wybierz"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxFind.ResumeLayout(False)
        Me.GBoxFind.PerformLayout()
        Me.PnlListV.ResumeLayout(False)
        Me.PnlTopLeft.ResumeLayout(False)
        Me.PnlTopFill.ResumeLayout(False)
        Me.GBoxRok.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents GBoxFind As System.Windows.Forms.GroupBox
    Friend WithEvents TxtFind As System.Windows.Forms.TextBox
    Friend WithEvents PnlTopFill As System.Windows.Forms.Panel
    Friend WithEvents PnlTopLeft As System.Windows.Forms.Panel
    Friend WithEvents GBoxRok As System.Windows.Forms.GroupBox
    Friend WithEvents CboRok As System.Windows.Forms.ComboBox

End Class
