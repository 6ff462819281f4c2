<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmSendSmsGroup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSendSmsGroup))
        Me.PnlForm = New System.Windows.Forms.Panel()
        Me.GBoxSms = New System.Windows.Forms.GroupBox()
        Me.PrBar = New System.Windows.Forms.ProgressBar()
        Me.TxtTrescSms = New System.Windows.Forms.TextBox()
        Me.BtSend = New System.Windows.Forms.Button()
        Me.CboTrescSms = New System.Windows.Forms.ComboBox()
        Me.GBoxTo = New System.Windows.Forms.GroupBox()
        Me.ListVAdresaci = New System.Windows.Forms.ListView()
        Me.CHAdresaciTelefon = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHAdresaciNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHAdresaciSuffix = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.lblIloscZnaków = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.PnlForm.SuspendLayout()
        Me.GBoxSms.SuspendLayout()
        Me.GBoxTo.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlForm)
        Me.PanelFill.Size = New System.Drawing.Size(927, 589)
        '
        'PnlForm
        '
        Me.PnlForm.Controls.Add(Me.GBoxSms)
        Me.PnlForm.Controls.Add(Me.GBoxTo)
        Me.PnlForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlForm.Location = New System.Drawing.Point(0, 0)
        Me.PnlForm.Name = "PnlForm"
        Me.PnlForm.Size = New System.Drawing.Size(927, 589)
        Me.PnlForm.TabIndex = 1
        '
        'GBoxSms
        '
        Me.GBoxSms.Controls.Add(Me.lblIloscZnaków)
        Me.GBoxSms.Controls.Add(Me.PrBar)
        Me.GBoxSms.Controls.Add(Me.TxtTrescSms)
        Me.GBoxSms.Controls.Add(Me.BtSend)
        Me.GBoxSms.Controls.Add(Me.CboTrescSms)
        Me.GBoxSms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxSms.Location = New System.Drawing.Point(0, 293)
        Me.GBoxSms.Name = "GBoxSms"
        Me.GBoxSms.Size = New System.Drawing.Size(927, 296)
        Me.GBoxSms.TabIndex = 1
        Me.GBoxSms.TabStop = False
        Me.GBoxSms.Text = "Treść SMS"
        '
        'PrBar
        '
        Me.PrBar.Location = New System.Drawing.Point(12, 220)
        Me.PrBar.Name = "PrBar"
        Me.PrBar.Size = New System.Drawing.Size(903, 23)
        Me.PrBar.TabIndex = 8
        Me.PrBar.Visible = False
        '
        'TxtTrescSms
        '
        Me.TxtTrescSms.Location = New System.Drawing.Point(12, 72)
        Me.TxtTrescSms.MaxLength = 160
        Me.TxtTrescSms.Name = "TxtTrescSms"
        Me.TxtTrescSms.Size = New System.Drawing.Size(903, 22)
        Me.TxtTrescSms.TabIndex = 7
        '
        'BtSend
        '
        Me.BtSend.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtSend.ImageIndex = 1
        Me.BtSend.Location = New System.Drawing.Point(12, 141)
        Me.BtSend.Name = "BtSend"
        Me.BtSend.Size = New System.Drawing.Size(126, 30)
        Me.BtSend.TabIndex = 6
        Me.BtSend.Text = "Wyślij"
        Me.BtSend.UseVisualStyleBackColor = True
        '
        'CboTrescSms
        '
        Me.CboTrescSms.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTrescSms.Location = New System.Drawing.Point(575, 21)
        Me.CboTrescSms.Name = "CboTrescSms"
        Me.CboTrescSms.Size = New System.Drawing.Size(340, 24)
        Me.CboTrescSms.TabIndex = 5
        '
        'GBoxTo
        '
        Me.GBoxTo.Controls.Add(Me.ListVAdresaci)
        Me.GBoxTo.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxTo.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTo.Name = "GBoxTo"
        Me.GBoxTo.Size = New System.Drawing.Size(927, 293)
        Me.GBoxTo.TabIndex = 0
        Me.GBoxTo.TabStop = False
        Me.GBoxTo.Text = "Adresaci"
        '
        'ListVAdresaci
        '
        Me.ListVAdresaci.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHAdresaciTelefon, Me.CHAdresaciNazwa, Me.CHAdresaciSuffix})
        Me.ListVAdresaci.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVAdresaci.Location = New System.Drawing.Point(3, 18)
        Me.ListVAdresaci.Name = "ListVAdresaci"
        Me.ListVAdresaci.Size = New System.Drawing.Size(921, 272)
        Me.ListVAdresaci.SmallImageList = Me.ImgListV
        Me.ListVAdresaci.TabIndex = 0
        Me.ListVAdresaci.UseCompatibleStateImageBehavior = False
        Me.ListVAdresaci.View = System.Windows.Forms.View.Details
        '
        'CHAdresaciTelefon
        '
        Me.CHAdresaciTelefon.Text = "Numer telefonu"
        Me.CHAdresaciTelefon.Width = 220
        '
        'CHAdresaciNazwa
        '
        Me.CHAdresaciNazwa.Text = "Nazwa"
        Me.CHAdresaciNazwa.Width = 450
        '
        'CHAdresaciSuffix
        '
        Me.CHAdresaciSuffix.Text = "Sufiks wiadomości"
        Me.CHAdresaciSuffix.Width = 220
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "Face.ico")
        '
        'lblIloscZnaków
        '
        Me.lblIloscZnaków.AutoSize = True
        Me.lblIloscZnaków.Location = New System.Drawing.Point(12, 49)
        Me.lblIloscZnaków.Name = "lblIloscZnaków"
        Me.lblIloscZnaków.Size = New System.Drawing.Size(67, 17)
        Me.lblIloscZnaków.TabIndex = 9
        Me.lblIloscZnaków.Text = "0 znaków"
        '
        'frmSendSmsGroup
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(927, 626)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSendSmsGroup"
        Me.Text = "Wysyłanie SMS"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlForm.ResumeLayout(False)
        Me.GBoxSms.ResumeLayout(False)
        Me.GBoxSms.PerformLayout()
        Me.GBoxTo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlForm As System.Windows.Forms.Panel
    Friend WithEvents GBoxSms As System.Windows.Forms.GroupBox
    Friend WithEvents TxtTrescSms As System.Windows.Forms.TextBox
    Friend WithEvents BtSend As System.Windows.Forms.Button
    Friend WithEvents CboTrescSms As System.Windows.Forms.ComboBox
    Friend WithEvents GBoxTo As System.Windows.Forms.GroupBox
    Friend WithEvents ListVAdresaci As System.Windows.Forms.ListView
    Friend WithEvents CHAdresaciTelefon As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHAdresaciNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents PrBar As System.Windows.Forms.ProgressBar
    Friend WithEvents CHAdresaciSuffix As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblIloscZnaków As System.Windows.Forms.Label
End Class
