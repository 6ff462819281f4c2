<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmailTemplate
    Inherits frmBaseItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmailTemplate))
        Me.PnlBottom = New System.Windows.Forms.Panel()
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabMessage = New System.Windows.Forms.TabPage()
        Me.GBoxTresc = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TxtBody = New System.Windows.Forms.TextBox()
        Me.CtxMnuStripTresc = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuStripTrescCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStripTrescCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStripTrescPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStripTrescSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuStripTrescInsertTekst = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStripTrescInsertVar = New System.Windows.Forms.ToolStripMenuItem()
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ListVAttachments = New System.Windows.Forms.ListView()
        Me.CtxMnuStripListVAttachments = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMnuItemAttachmentsAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMnuItemAttachmentsSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMnuItemAttachmentsDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtSubject = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtFrom = New System.Windows.Forms.TextBox()
        Me.TabRecipients = New System.Windows.Forms.TabPage()
        Me.ListVRecipients = New System.Windows.Forms.ListView()
        Me.CHAdresaciNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHAdresaciEmail = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.TSAdresaci = New System.Windows.Forms.ToolStrip()
        Me.TSAdresaciNew = New System.Windows.Forms.ToolStripButton()
        Me.TSAdresaciDelete = New System.Windows.Forms.ToolStripButton()
        Me.ImgLstBt = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelFill.SuspendLayout
        Me.PnlFill.SuspendLayout
        Me.Tab.SuspendLayout
        Me.TabMessage.SuspendLayout
        Me.GBoxTresc.SuspendLayout
        Me.Panel2.SuspendLayout
        Me.CtxMnuStripTresc.SuspendLayout
        Me.GBoxTop.SuspendLayout
        Me.CtxMnuStripListVAttachments.SuspendLayout
        Me.TabRecipients.SuspendLayout
        Me.TSAdresaci.SuspendLayout
        Me.SuspendLayout
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlBottom)
        Me.PanelFill.Size = New System.Drawing.Size(800, 641)
        '
        'PnlBottom
        '
        Me.PnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlBottom.Location = New System.Drawing.Point(0, 631)
        Me.PnlBottom.Name = "PnlBottom"
        Me.PnlBottom.Size = New System.Drawing.Size(800, 10)
        Me.PnlBottom.TabIndex = 1
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.Tab)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(800, 631)
        Me.PnlFill.TabIndex = 2
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabMessage)
        Me.Tab.Controls.Add(Me.TabRecipients)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(800, 631)
        Me.Tab.TabIndex = 1
        '
        'TabMessage
        '
        Me.TabMessage.Controls.Add(Me.GBoxTresc)
        Me.TabMessage.Controls.Add(Me.GBoxTop)
        Me.TabMessage.Location = New System.Drawing.Point(4, 25)
        Me.TabMessage.Name = "TabMessage"
        Me.TabMessage.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMessage.Size = New System.Drawing.Size(792, 602)
        Me.TabMessage.TabIndex = 0
        Me.TabMessage.Text = "Wiadomość"
        Me.TabMessage.UseVisualStyleBackColor = true
        '
        'GBoxTresc
        '
        Me.GBoxTresc.Controls.Add(Me.Panel2)
        Me.GBoxTresc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTresc.Location = New System.Drawing.Point(3, 173)
        Me.GBoxTresc.Name = "GBoxTresc"
        Me.GBoxTresc.Padding = New System.Windows.Forms.Padding(17, 5, 17, 10)
        Me.GBoxTresc.Size = New System.Drawing.Size(786, 426)
        Me.GBoxTresc.TabIndex = 4
        Me.GBoxTresc.TabStop = false
        Me.GBoxTresc.Text = "Treść"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TxtBody)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(17, 20)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(752, 396)
        Me.Panel2.TabIndex = 2
        '
        'TxtBody
        '
        Me.TxtBody.AcceptsReturn = true
        Me.TxtBody.ContextMenuStrip = Me.CtxMnuStripTresc
        Me.TxtBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtBody.Location = New System.Drawing.Point(0, 0)
        Me.TxtBody.MaxLength = 5000
        Me.TxtBody.Multiline = true
        Me.TxtBody.Name = "TxtBody"
        Me.TxtBody.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtBody.Size = New System.Drawing.Size(752, 396)
        Me.TxtBody.TabIndex = 0
        '
        'CtxMnuStripTresc
        '
        Me.CtxMnuStripTresc.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuStripTresc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStripTrescCopy, Me.CtxMnuStripTrescCut, Me.CtxMnuStripTrescPaste, Me.CtxMnuStripTrescSep01, Me.CtxMnuStripTrescInsertTekst, Me.CtxMnuStripTrescInsertVar})
        Me.CtxMnuStripTresc.Name = "CtxMnuStripTresc"
        Me.CtxMnuStripTresc.Size = New System.Drawing.Size(211, 158)
        '
        'CtxMnuStripTrescCopy
        '
        Me.CtxMnuStripTrescCopy.Name = "CtxMnuStripTrescCopy"
        Me.CtxMnuStripTrescCopy.Size = New System.Drawing.Size(210, 24)
        Me.CtxMnuStripTrescCopy.Tag = "TRESCCOPY"
        Me.CtxMnuStripTrescCopy.Text = "Kopiuj"
        '
        'CtxMnuStripTrescCut
        '
        Me.CtxMnuStripTrescCut.Name = "CtxMnuStripTrescCut"
        Me.CtxMnuStripTrescCut.Size = New System.Drawing.Size(210, 24)
        Me.CtxMnuStripTrescCut.Tag = "TRESCCUT"
        Me.CtxMnuStripTrescCut.Text = "Wytnij"
        '
        'CtxMnuStripTrescPaste
        '
        Me.CtxMnuStripTrescPaste.Name = "CtxMnuStripTrescPaste"
        Me.CtxMnuStripTrescPaste.Size = New System.Drawing.Size(210, 24)
        Me.CtxMnuStripTrescPaste.Tag = "TRESCPASTE"
        Me.CtxMnuStripTrescPaste.Text = "Wklej"
        '
        'CtxMnuStripTrescSep01
        '
        Me.CtxMnuStripTrescSep01.Name = "CtxMnuStripTrescSep01"
        Me.CtxMnuStripTrescSep01.Size = New System.Drawing.Size(207, 6)
        '
        'CtxMnuStripTrescInsertTekst
        '
        Me.CtxMnuStripTrescInsertTekst.Name = "CtxMnuStripTrescInsertTekst"
        Me.CtxMnuStripTrescInsertTekst.Size = New System.Drawing.Size(210, 24)
        Me.CtxMnuStripTrescInsertTekst.Tag = "TRESCINSERTTEKST"
        Me.CtxMnuStripTrescInsertTekst.Text = "Wstaw treść"
        '
        'CtxMnuStripTrescInsertVar
        '
        Me.CtxMnuStripTrescInsertVar.Name = "CtxMnuStripTrescInsertVar"
        Me.CtxMnuStripTrescInsertVar.Size = New System.Drawing.Size(210, 24)
        Me.CtxMnuStripTrescInsertVar.Tag = "TRESCINSERTVAR"
        Me.CtxMnuStripTrescInsertVar.Text = "Wstaw zmienną"
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.Label3)
        Me.GBoxTop.Controls.Add(Me.ListVAttachments)
        Me.GBoxTop.Controls.Add(Me.Label1)
        Me.GBoxTop.Controls.Add(Me.TxtSubject)
        Me.GBoxTop.Controls.Add(Me.Label2)
        Me.GBoxTop.Controls.Add(Me.TxtFrom)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxTop.Location = New System.Drawing.Point(3, 3)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(786, 170)
        Me.GBoxTop.TabIndex = 3
        Me.GBoxTop.TabStop = false
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(12, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Od:"
        '
        'ListVAttachments
        '
        Me.ListVAttachments.ContextMenuStrip = Me.CtxMnuStripListVAttachments
        Me.ListVAttachments.HideSelection = false
        Me.ListVAttachments.Location = New System.Drawing.Point(109, 100)
        Me.ListVAttachments.Name = "ListVAttachments"
        Me.ListVAttachments.Size = New System.Drawing.Size(660, 50)
        Me.ListVAttachments.TabIndex = 11
        Me.ListVAttachments.UseCompatibleStateImageBehavior = false
        Me.ListVAttachments.View = System.Windows.Forms.View.SmallIcon
        '
        'CtxMnuStripListVAttachments
        '
        Me.CtxMnuStripListVAttachments.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuStripListVAttachments.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMnuItemAttachmentsAdd, Me.TSMnuItemAttachmentsSep01, Me.TSMnuItemAttachmentsDelete})
        Me.CtxMnuStripListVAttachments.Name = "CtxMnuStripListVAttachments"
        Me.CtxMnuStripListVAttachments.Size = New System.Drawing.Size(201, 62)
        '
        'TSMnuItemAttachmentsAdd
        '
        Me.TSMnuItemAttachmentsAdd.Image = My.Resources.Resources._New
        Me.TSMnuItemAttachmentsAdd.Name = "TSMnuItemAttachmentsAdd"
        Me.TSMnuItemAttachmentsAdd.Size = New System.Drawing.Size(200, 26)
        Me.TSMnuItemAttachmentsAdd.Tag = "ATTACHMENTADD"
        Me.TSMnuItemAttachmentsAdd.Text = "Dodaj załącznik ..."
        '
        'TSMnuItemAttachmentsSep01
        '
        Me.TSMnuItemAttachmentsSep01.Name = "TSMnuItemAttachmentsSep01"
        Me.TSMnuItemAttachmentsSep01.Size = New System.Drawing.Size(197, 6)
        '
        'TSMnuItemAttachmentsDelete
        '
        Me.TSMnuItemAttachmentsDelete.Image = My.Resources.Resources.Delete
        Me.TSMnuItemAttachmentsDelete.Name = "TSMnuItemAttachmentsDelete"
        Me.TSMnuItemAttachmentsDelete.Size = New System.Drawing.Size(200, 26)
        Me.TSMnuItemAttachmentsDelete.Tag = "ATTACHMENTDELETE"
        Me.TSMnuItemAttachmentsDelete.Text = "Usuń załącznik ..."
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(14, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Załączniki:"
        '
        'TxtSubject
        '
        Me.TxtSubject.Location = New System.Drawing.Point(109, 61)
        Me.TxtSubject.MaxLength = 200
        Me.TxtSubject.Name = "TxtSubject"
        Me.TxtSubject.Size = New System.Drawing.Size(660, 22)
        Me.TxtSubject.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(12, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Temat:"
        '
        'TxtFrom
        '
        Me.TxtFrom.Enabled = false
        Me.TxtFrom.Location = New System.Drawing.Point(109, 21)
        Me.TxtFrom.Name = "TxtFrom"
        Me.TxtFrom.Size = New System.Drawing.Size(660, 22)
        Me.TxtFrom.TabIndex = 1
        '
        'TabRecipients
        '
        Me.TabRecipients.Controls.Add(Me.ListVRecipients)
        Me.TabRecipients.Controls.Add(Me.TSAdresaci)
        Me.TabRecipients.Location = New System.Drawing.Point(4, 25)
        Me.TabRecipients.Name = "TabRecipients"
        Me.TabRecipients.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRecipients.Size = New System.Drawing.Size(792, 602)
        Me.TabRecipients.TabIndex = 1
        Me.TabRecipients.Text = "Adresaci"
        Me.TabRecipients.UseVisualStyleBackColor = true
        '
        'ListVRecipients
        '
        Me.ListVRecipients.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHAdresaciNazwa, Me.CHAdresaciEmail})
        Me.ListVRecipients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVRecipients.FullRowSelect = true
        Me.ListVRecipients.HideSelection = false
        Me.ListVRecipients.Location = New System.Drawing.Point(3, 30)
        Me.ListVRecipients.MultiSelect = false
        Me.ListVRecipients.Name = "ListVRecipients"
        Me.ListVRecipients.Size = New System.Drawing.Size(786, 569)
        Me.ListVRecipients.SmallImageList = Me.ImgListV
        Me.ListVRecipients.TabIndex = 2
        Me.ListVRecipients.UseCompatibleStateImageBehavior = false
        Me.ListVRecipients.View = System.Windows.Forms.View.Details
        '
        'CHAdresaciNazwa
        '
        Me.CHAdresaciNazwa.Text = "Nazwa"
        Me.CHAdresaciNazwa.Width = 400
        '
        'CHAdresaciEmail
        '
        Me.CHAdresaciEmail.Text = "Adres E-mail"
        Me.CHAdresaciEmail.Width = 300
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "Face16.ico")
        Me.ImgListV.Images.SetKeyName(1, "CLIP08.ICO")
        '
        'TSAdresaci
        '
        Me.TSAdresaci.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.TSAdresaci.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSAdresaciNew, Me.TSAdresaciDelete})
        Me.TSAdresaci.Location = New System.Drawing.Point(3, 3)
        Me.TSAdresaci.Name = "TSAdresaci"
        Me.TSAdresaci.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.TSAdresaci.Size = New System.Drawing.Size(786, 27)
        Me.TSAdresaci.TabIndex = 1
        '
        'TSAdresaciNew
        '
        Me.TSAdresaciNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSAdresaciNew.Image = My.Resources.Resources._New
        Me.TSAdresaciNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSAdresaciNew.Name = "TSAdresaciNew"
        Me.TSAdresaciNew.Size = New System.Drawing.Size(29, 24)
        Me.TSAdresaciNew.Tag = "RECIPIENTNEW"
        Me.TSAdresaciNew.ToolTipText = "Dodaj"
        '
        'TSAdresaciDelete
        '
        Me.TSAdresaciDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSAdresaciDelete.Image = My.Resources.Resources.Delete
        Me.TSAdresaciDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSAdresaciDelete.Name = "TSAdresaciDelete"
        Me.TSAdresaciDelete.Size = New System.Drawing.Size(29, 24)
        Me.TSAdresaciDelete.Tag = "RECIPIENTDELETE"
        Me.TSAdresaciDelete.ToolTipText = "Usuń"
        '
        'ImgLstBt
        '
        Me.ImgLstBt.ImageStream = CType(resources.GetObject("ImgLstBt.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImgLstBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstBt.Images.SetKeyName(0, "New.ico")
        Me.ImgLstBt.Images.SetKeyName(1, "OPENFOLD.ICO")
        Me.ImgLstBt.Images.SetKeyName(2, "Delete.ico")
        '
        'frmEmailTemplate
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(800, 678)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "frmEmailTemplate"
        Me.Text = "Wiadomość E-mail"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(false)
        Me.PnlFill.ResumeLayout(false)
        Me.Tab.ResumeLayout(false)
        Me.TabMessage.ResumeLayout(false)
        Me.GBoxTresc.ResumeLayout(false)
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        Me.CtxMnuStripTresc.ResumeLayout(false)
        Me.GBoxTop.ResumeLayout(false)
        Me.GBoxTop.PerformLayout
        Me.CtxMnuStripListVAttachments.ResumeLayout(false)
        Me.TabRecipients.ResumeLayout(false)
        Me.TabRecipients.PerformLayout
        Me.TSAdresaci.ResumeLayout(false)
        Me.TSAdresaci.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabMessage As System.Windows.Forms.TabPage
    Friend WithEvents TabRecipients As System.Windows.Forms.TabPage
    Friend WithEvents PnlBottom As System.Windows.Forms.Panel
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents TxtSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtFrom As System.Windows.Forms.TextBox
    Friend WithEvents GBoxTresc As System.Windows.Forms.GroupBox
    Friend WithEvents TxtBody As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListVAttachments As System.Windows.Forms.ListView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TSAdresaci As System.Windows.Forms.ToolStrip
    Friend WithEvents TSAdresaciNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSAdresaciDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImgLstBt As System.Windows.Forms.ImageList
    Friend WithEvents ListVRecipients As System.Windows.Forms.ListView
    Friend WithEvents CHAdresaciNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHAdresaciEmail As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents CtxMnuStripListVAttachments As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMnuItemAttachmentsAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMnuItemAttachmentsSep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSMnuItemAttachmentsDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CtxMnuStripTresc As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuStripTrescCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuStripTrescPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuStripTrescSep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuStripTrescInsertTekst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuStripTrescInsertVar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuStripTrescCut As System.Windows.Forms.ToolStripMenuItem
End Class
