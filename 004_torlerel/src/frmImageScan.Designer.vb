<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImageScan
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImageScan))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ImgListTBarLeft = New System.Windows.Forms.ImageList(Me.components)
        Me.PicBox = New System.Windows.Forms.PictureBox()
        Me.BtOk = New System.Windows.Forms.Button()
        Me.BtScan = New System.Windows.Forms.Button()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtScan)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtOk)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.PicBox)
        Me.SplitContainer1.Size = New System.Drawing.Size(1068, 732)
        Me.SplitContainer1.SplitterDistance = 77
        Me.SplitContainer1.TabIndex = 1
        '
        'ImgListTBarLeft
        '
        Me.ImgListTBarLeft.ImageStream = CType(resources.GetObject("ImgListTBarLeft.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTBarLeft.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTBarLeft.Images.SetKeyName(0, "LABELS.ICO")
        Me.ImgListTBarLeft.Images.SetKeyName(1, "Ok.ico")
        '
        'PicBox
        '
        Me.PicBox.Location = New System.Drawing.Point(0, 0)
        Me.PicBox.Name = "PicBox"
        Me.PicBox.Size = New System.Drawing.Size(951, 549)
        Me.PicBox.TabIndex = 0
        Me.PicBox.TabStop = False
        '
        'BtOk
        '
        Me.BtOk.ImageIndex = 1
        Me.BtOk.ImageList = Me.ImgListTBarLeft
        Me.BtOk.Location = New System.Drawing.Point(3, 3)
        Me.BtOk.Name = "BtOk"
        Me.BtOk.Size = New System.Drawing.Size(71, 59)
        Me.BtOk.TabIndex = 1
        Me.BtOk.Text = "Ok"
        Me.BtOk.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtOk.UseVisualStyleBackColor = True
        '
        'BtScan
        '
        Me.BtScan.ImageIndex = 0
        Me.BtScan.ImageList = Me.ImgListTBarLeft
        Me.BtScan.Location = New System.Drawing.Point(2, 68)
        Me.BtScan.Name = "BtScan"
        Me.BtScan.Size = New System.Drawing.Size(72, 59)
        Me.BtScan.TabIndex = 2
        Me.BtScan.Text = "Skanuj"
        Me.BtScan.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtScan.UseVisualStyleBackColor = True
        '
        'frmImageScan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1068, 732)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmImageScan"
        Me.Text = "Obraz"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents PicBox As System.Windows.Forms.PictureBox
    Friend WithEvents ImgListTBarLeft As System.Windows.Forms.ImageList
    Friend WithEvents BtScan As System.Windows.Forms.Button
    Friend WithEvents BtOk As System.Windows.Forms.Button
End Class
