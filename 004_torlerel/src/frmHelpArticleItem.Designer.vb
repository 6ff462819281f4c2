Partial Class frmHelpArticleItem
    Inherits frmBaseDbItem

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtTytul As System.Windows.Forms.TextBox
    Friend WithEvents LblTytul As System.Windows.Forms.Label
    Friend WithEvents TxtItemName As System.Windows.Forms.TextBox
    Friend WithEvents LblItemName As System.Windows.Forms.Label
    Friend WithEvents TxtSort As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtTekst As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtTekst = New System.Windows.Forms.TextBox()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtTytul = New System.Windows.Forms.TextBox()
        Me.LblTytul = New System.Windows.Forms.Label()
        Me.TxtItemName = New System.Windows.Forms.TextBox()
        Me.LblItemName = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(788, 428)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtTekst)
        Me.GroupBox1.Controls.Add(Me.TxtSort)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtTytul)
        Me.GroupBox1.Controls.Add(Me.LblTytul)
        Me.GroupBox1.Controls.Add(Me.TxtItemName)
        Me.GroupBox1.Controls.Add(Me.LblItemName)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(788, 428)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'TxtTekst
        '
        Me.TxtTekst.AcceptsReturn = True
        Me.TxtTekst.Location = New System.Drawing.Point(24, 88)
        Me.TxtTekst.Multiline = True
        Me.TxtTekst.Name = "TxtTekst"
        Me.TxtTekst.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtTekst.Size = New System.Drawing.Size(749, 286)
        Me.TxtTekst.TabIndex = 3
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(24, 42)
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(82, 22)
        Me.TxtSort.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 19)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Sort"
        '
        'TxtTytul
        '
        Me.TxtTytul.Location = New System.Drawing.Point(293, 42)
        Me.TxtTytul.Name = "TxtTytul"
        Me.TxtTytul.Size = New System.Drawing.Size(480, 22)
        Me.TxtTytul.TabIndex = 2
        '
        'LblTytul
        '
        Me.LblTytul.Location = New System.Drawing.Point(293, 23)
        Me.LblTytul.Name = "LblTytul"
        Me.LblTytul.Size = New System.Drawing.Size(470, 19)
        Me.LblTytul.TabIndex = 6
        Me.LblTytul.Text = "Tytuł"
        '
        'TxtItemName
        '
        Me.TxtItemName.Location = New System.Drawing.Point(125, 42)
        Me.TxtItemName.Name = "TxtItemName"
        Me.TxtItemName.Size = New System.Drawing.Size(144, 22)
        Me.TxtItemName.TabIndex = 1
        Me.TxtItemName.Tag = "DEFAULT"
        '
        'LblItemName
        '
        Me.LblItemName.Location = New System.Drawing.Point(125, 23)
        Me.LblItemName.Name = "LblItemName"
        Me.LblItemName.Size = New System.Drawing.Size(120, 19)
        Me.LblItemName.TabIndex = 4
        Me.LblItemName.Text = "ItemName"
        '
        'frmHelpArticleItem
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(788, 428)
        Me.Name = "frmHelpArticleItem"
        Me.Text = "Akapit"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
