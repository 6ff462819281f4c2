<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDokumentKsef
    Inherits frmBaseDbItem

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
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.LblDokument = New System.Windows.Forms.Label()
        Me.LblStatusWew = New System.Windows.Forms.Label()
        Me.CboStatusWew = New System.Windows.Forms.ComboBox()
        Me.LblWzorzec = New System.Windows.Forms.Label()
        Me.CboWzorzec = New System.Windows.Forms.ComboBox()
        Me.LblOpis = New System.Windows.Forms.Label()
        Me.TxtOpis = New System.Windows.Forms.TextBox()
        Me.WBPreview = New System.Windows.Forms.WebBrowser()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.WBPreview)
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(884, 640)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TxtOpis)
        Me.GBox.Controls.Add(Me.LblOpis)
        Me.GBox.Controls.Add(Me.CboWzorzec)
        Me.GBox.Controls.Add(Me.LblWzorzec)
        Me.GBox.Controls.Add(Me.CboStatusWew)
        Me.GBox.Controls.Add(Me.LblStatusWew)
        Me.GBox.Controls.Add(Me.LblDokument)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(884, 190)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'LblDokument
        '
        Me.LblDokument.Location = New System.Drawing.Point(15, 20)
        Me.LblDokument.Name = "LblDokument"
        Me.LblDokument.Size = New System.Drawing.Size(850, 70)
        Me.LblDokument.TabIndex = 0
        '
        'LblStatusWew
        '
        Me.LblStatusWew.AutoSize = True
        Me.LblStatusWew.Location = New System.Drawing.Point(15, 98)
        Me.LblStatusWew.Name = "LblStatusWew"
        Me.LblStatusWew.Size = New System.Drawing.Size(48, 17)
        Me.LblStatusWew.TabIndex = 1
        Me.LblStatusWew.Text = "Status"
        '
        'CboStatusWew
        '
        Me.CboStatusWew.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStatusWew.Location = New System.Drawing.Point(15, 118)
        Me.CboStatusWew.Name = "CboStatusWew"
        Me.CboStatusWew.Size = New System.Drawing.Size(200, 24)
        Me.CboStatusWew.TabIndex = 2
        Me.CboStatusWew.Tag = "DEFAULT"
        '
        'LblWzorzec
        '
        Me.LblWzorzec.AutoSize = True
        Me.LblWzorzec.Location = New System.Drawing.Point(230, 98)
        Me.LblWzorzec.Name = "LblWzorzec"
        Me.LblWzorzec.Size = New System.Drawing.Size(130, 17)
        Me.LblWzorzec.TabIndex = 3
        Me.LblWzorzec.Text = "Wzorzec księgowania"
        '
        'CboWzorzec
        '
        Me.CboWzorzec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboWzorzec.Location = New System.Drawing.Point(230, 118)
        Me.CboWzorzec.Name = "CboWzorzec"
        Me.CboWzorzec.Size = New System.Drawing.Size(300, 24)
        Me.CboWzorzec.TabIndex = 4
        '
        'LblOpis
        '
        Me.LblOpis.AutoSize = True
        Me.LblOpis.Location = New System.Drawing.Point(15, 155)
        Me.LblOpis.Name = "LblOpis"
        Me.LblOpis.Size = New System.Drawing.Size(36, 17)
        Me.LblOpis.TabIndex = 5
        Me.LblOpis.Text = "Opis"
        '
        'TxtOpis
        '
        Me.TxtOpis.Location = New System.Drawing.Point(60, 152)
        Me.TxtOpis.MaxLength = 500
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(805, 22)
        Me.TxtOpis.TabIndex = 6
        '
        'WBPreview
        '
        Me.WBPreview.AllowWebBrowserDrop = False
        Me.WBPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WBPreview.IsWebBrowserContextMenuEnabled = False
        Me.WBPreview.Name = "WBPreview"
        Me.WBPreview.TabIndex = 1
        Me.WBPreview.WebBrowserShortcutsEnabled = False
        '
        'FrmDokumentKsef
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(884, 677)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Name = "FrmDokumentKsef"
        Me.Text = "Dokument Ksef"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblDokument As System.Windows.Forms.Label
    Friend WithEvents LblStatusWew As System.Windows.Forms.Label
    Friend WithEvents CboStatusWew As System.Windows.Forms.ComboBox
    Friend WithEvents LblWzorzec As System.Windows.Forms.Label
    Friend WithEvents CboWzorzec As System.Windows.Forms.ComboBox
    Friend WithEvents LblOpis As System.Windows.Forms.Label
    Friend WithEvents TxtOpis As System.Windows.Forms.TextBox
    Friend WithEvents WBPreview As System.Windows.Forms.WebBrowser
End Class
