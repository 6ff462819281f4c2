<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public NotInheritable Class FrmKwotaZapisuWzorcaDokKsef
    Inherits frmBaseItem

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmKwotaZapisuWzorcaDokKsef))
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboTypKwoty = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtMnoznik2 = New System.Windows.Forms.TextBox()
        Me.LblWskaznik = New System.Windows.Forms.Label()
        Me.TxtMnoznik1 = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(431, 121)
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CboTypKwoty)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtMnoznik2)
        Me.GroupBox1.Controls.Add(Me.LblWskaznik)
        Me.GroupBox1.Controls.Add(Me.TxtMnoznik1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(431, 121)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 17)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Kwota"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboTypKwoty
        '
        Me.CboTypKwoty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypKwoty.Location = New System.Drawing.Point(12, 52)
        Me.CboTypKwoty.Name = "CboTypKwoty"
        Me.CboTypKwoty.Size = New System.Drawing.Size(168, 24)
        Me.CboTypKwoty.TabIndex = 50
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(302, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 17)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "Mnożnik 2"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtMnoznik2
        '
        Me.TxtMnoznik2.Location = New System.Drawing.Point(306, 52)
        Me.TxtMnoznik2.MaxLength = 10
        Me.TxtMnoznik2.Name = "TxtMnoznik2"
        Me.TxtMnoznik2.Size = New System.Drawing.Size(111, 22)
        Me.TxtMnoznik2.TabIndex = 48
        Me.TxtMnoznik2.Tag = ""
        Me.TxtMnoznik2.Text = "0,00"
        Me.TxtMnoznik2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblWskaznik
        '
        Me.LblWskaznik.Location = New System.Drawing.Point(185, 30)
        Me.LblWskaznik.Name = "LblWskaznik"
        Me.LblWskaznik.Size = New System.Drawing.Size(115, 17)
        Me.LblWskaznik.TabIndex = 47
        Me.LblWskaznik.Text = "Mnożnik 1"
        Me.LblWskaznik.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtMnoznik1
        '
        Me.TxtMnoznik1.Location = New System.Drawing.Point(189, 52)
        Me.TxtMnoznik1.MaxLength = 10
        Me.TxtMnoznik1.Name = "TxtMnoznik1"
        Me.TxtMnoznik1.Size = New System.Drawing.Size(111, 22)
        Me.TxtMnoznik1.TabIndex = 46
        Me.TxtMnoznik1.Tag = ""
        Me.TxtMnoznik1.Text = "0,00"
        Me.TxtMnoznik1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FrmKwotaZapisuWzorcaDokKsef
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(431, 158)
        Me.Name = "FrmKwotaZapisuWzorcaDokKsef"
        Me.Text = "Kwota wzorca"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImgListBt As ImageList
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents CboTypKwoty As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtMnoznik2 As TextBox
    Friend WithEvents LblWskaznik As Label
    Friend WithEvents TxtMnoznik1 As TextBox
End Class
