<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmail))
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.TxtSubject = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtBCC = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCC = New System.Windows.Forms.TextBox()
        Me.BtCC = New System.Windows.Forms.Button()
        Me.TxtTo = New System.Windows.Forms.TextBox()
        Me.BtTo = New System.Windows.Forms.Button()
        Me.TxtFrom = New System.Windows.Forms.TextBox()
        Me.BtFrom = New System.Windows.Forms.Button()
        Me.PnlBottom = New System.Windows.Forms.Panel()
        Me.BtSend = New System.Windows.Forms.Button()
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtAttachment = New System.Windows.Forms.TextBox()
        Me.BtAttachment = New System.Windows.Forms.Button()
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.GBoxTresc = New System.Windows.Forms.GroupBox()
        Me.TxtBody = New System.Windows.Forms.TextBox()
        Me.GBoxZalacznik = New System.Windows.Forms.GroupBox()
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.PnlBottom.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxTresc.SuspendLayout()
        Me.GBoxZalacznik.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlBottom)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(772, 618)
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxTop)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(772, 205)
        Me.PnlTop.TabIndex = 0
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.TxtSubject)
        Me.GBoxTop.Controls.Add(Me.Label2)
        Me.GBoxTop.Controls.Add(Me.TxtBCC)
        Me.GBoxTop.Controls.Add(Me.Label1)
        Me.GBoxTop.Controls.Add(Me.TxtCC)
        Me.GBoxTop.Controls.Add(Me.BtCC)
        Me.GBoxTop.Controls.Add(Me.TxtTo)
        Me.GBoxTop.Controls.Add(Me.BtTo)
        Me.GBoxTop.Controls.Add(Me.TxtFrom)
        Me.GBoxTop.Controls.Add(Me.BtFrom)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(772, 205)
        Me.GBoxTop.TabIndex = 2
        Me.GBoxTop.TabStop = False
        '
        'TxtSubject
        '
        Me.TxtSubject.Location = New System.Drawing.Point(109, 158)
        Me.TxtSubject.MaxLength = 200
        Me.TxtSubject.Name = "TxtSubject"
        Me.TxtSubject.Size = New System.Drawing.Size(647, 22)
        Me.TxtSubject.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 161)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Temat:"
        '
        'TxtBCC
        '
        Me.TxtBCC.Enabled = False
        Me.TxtBCC.Location = New System.Drawing.Point(485, 111)
        Me.TxtBCC.Name = "TxtBCC"
        Me.TxtBCC.Size = New System.Drawing.Size(271, 22)
        Me.TxtBCC.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(434, 115)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "UDW:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtCC
        '
        Me.TxtCC.Location = New System.Drawing.Point(109, 112)
        Me.TxtCC.Name = "TxtCC"
        Me.TxtCC.Size = New System.Drawing.Size(319, 22)
        Me.TxtCC.TabIndex = 5
        '
        'BtCC
        '
        Me.BtCC.Location = New System.Drawing.Point(12, 111)
        Me.BtCC.Name = "BtCC"
        Me.BtCC.Size = New System.Drawing.Size(91, 26)
        Me.BtCC.TabIndex = 4
        Me.BtCC.Text = "DW:"
        Me.BtCC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtCC.UseVisualStyleBackColor = True
        '
        'TxtTo
        '
        Me.TxtTo.Location = New System.Drawing.Point(109, 67)
        Me.TxtTo.Name = "TxtTo"
        Me.TxtTo.Size = New System.Drawing.Size(647, 22)
        Me.TxtTo.TabIndex = 3
        '
        'BtTo
        '
        Me.BtTo.Location = New System.Drawing.Point(12, 66)
        Me.BtTo.Name = "BtTo"
        Me.BtTo.Size = New System.Drawing.Size(91, 26)
        Me.BtTo.TabIndex = 2
        Me.BtTo.Text = "Do:"
        Me.BtTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtTo.UseVisualStyleBackColor = True
        '
        'TxtFrom
        '
        Me.TxtFrom.Enabled = False
        Me.TxtFrom.Location = New System.Drawing.Point(109, 22)
        Me.TxtFrom.Name = "TxtFrom"
        Me.TxtFrom.Size = New System.Drawing.Size(647, 22)
        Me.TxtFrom.TabIndex = 1
        '
        'BtFrom
        '
        Me.BtFrom.Location = New System.Drawing.Point(12, 21)
        Me.BtFrom.Name = "BtFrom"
        Me.BtFrom.Size = New System.Drawing.Size(91, 26)
        Me.BtFrom.TabIndex = 0
        Me.BtFrom.Text = "Od:"
        Me.BtFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtFrom.UseVisualStyleBackColor = True
        '
        'PnlBottom
        '
        Me.PnlBottom.Controls.Add(Me.GBoxZalacznik)
        Me.PnlBottom.Controls.Add(Me.BtSend)
        Me.PnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlBottom.Location = New System.Drawing.Point(0, 488)
        Me.PnlBottom.Name = "PnlBottom"
        Me.PnlBottom.Size = New System.Drawing.Size(772, 130)
        Me.PnlBottom.TabIndex = 1
        '
        'BtSend
        '
        Me.BtSend.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtSend.ImageIndex = 0
        Me.BtSend.ImageList = Me.ImgList
        Me.BtSend.Location = New System.Drawing.Point(649, 80)
        Me.BtSend.Name = "BtSend"
        Me.BtSend.Size = New System.Drawing.Size(107, 30)
        Me.BtSend.TabIndex = 6
        Me.BtSend.Text = "Wyślij"
        Me.BtSend.UseVisualStyleBackColor = True
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "SendMail.ico")
        '
        'TxtAttachment
        '
        Me.TxtAttachment.Enabled = False
        Me.TxtAttachment.Location = New System.Drawing.Point(109, 23)
        Me.TxtAttachment.Name = "TxtAttachment"
        Me.TxtAttachment.Size = New System.Drawing.Size(647, 22)
        Me.TxtAttachment.TabIndex = 5
        '
        'BtAttachment
        '
        Me.BtAttachment.Location = New System.Drawing.Point(12, 23)
        Me.BtAttachment.Name = "BtAttachment"
        Me.BtAttachment.Size = New System.Drawing.Size(91, 26)
        Me.BtAttachment.TabIndex = 4
        Me.BtAttachment.Text = "Załącznik:"
        Me.BtAttachment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtAttachment.UseVisualStyleBackColor = True
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxTresc)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 205)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(772, 283)
        Me.PnlFill.TabIndex = 2
        '
        'GBoxTresc
        '
        Me.GBoxTresc.Controls.Add(Me.TxtBody)
        Me.GBoxTresc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTresc.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTresc.Name = "GBoxTresc"
        Me.GBoxTresc.Padding = New System.Windows.Forms.Padding(17, 5, 17, 10)
        Me.GBoxTresc.Size = New System.Drawing.Size(772, 283)
        Me.GBoxTresc.TabIndex = 1
        Me.GBoxTresc.TabStop = False
        Me.GBoxTresc.Text = "Treść"
        '
        'TxtBody
        '
        Me.TxtBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtBody.Location = New System.Drawing.Point(17, 20)
        Me.TxtBody.MaxLength = 1000
        Me.TxtBody.Multiline = True
        Me.TxtBody.Name = "TxtBody"
        Me.TxtBody.Size = New System.Drawing.Size(738, 253)
        Me.TxtBody.TabIndex = 0
        '
        'GBoxZalacznik
        '
        Me.GBoxZalacznik.Controls.Add(Me.BtAttachment)
        Me.GBoxZalacznik.Controls.Add(Me.TxtAttachment)
        Me.GBoxZalacznik.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxZalacznik.Location = New System.Drawing.Point(0, 0)
        Me.GBoxZalacznik.Name = "GBoxZalacznik"
        Me.GBoxZalacznik.Size = New System.Drawing.Size(772, 64)
        Me.GBoxZalacznik.TabIndex = 7
        Me.GBoxZalacznik.TabStop = False
        Me.GBoxZalacznik.Text = "Załącznik"
        '
        'frmEmail
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(772, 655)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEmail"
        Me.Text = "Wiadomość e-mail"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.PnlBottom.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxTresc.ResumeLayout(False)
        Me.GBoxTresc.PerformLayout()
        Me.GBoxZalacznik.ResumeLayout(False)
        Me.GBoxZalacznik.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents PnlBottom As System.Windows.Forms.Panel
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents TxtFrom As System.Windows.Forms.TextBox
    Friend WithEvents BtFrom As System.Windows.Forms.Button
    Friend WithEvents TxtCC As System.Windows.Forms.TextBox
    Friend WithEvents BtCC As System.Windows.Forms.Button
    Friend WithEvents TxtTo As System.Windows.Forms.TextBox
    Friend WithEvents BtTo As System.Windows.Forms.Button
    Friend WithEvents TxtBCC As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GBoxTresc As System.Windows.Forms.GroupBox
    Friend WithEvents TxtBody As System.Windows.Forms.TextBox
    Friend WithEvents BtSend As System.Windows.Forms.Button
    Friend WithEvents TxtAttachment As System.Windows.Forms.TextBox
    Friend WithEvents BtAttachment As System.Windows.Forms.Button
    Friend WithEvents ImgList As System.Windows.Forms.ImageList
    Friend WithEvents GBoxZalacznik As System.Windows.Forms.GroupBox
End Class
