<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTypVat
    Inherits torlerel.frmBaseDbItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents CboRodzaj As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents CboTypPod As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtProcentOdliczenia As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTypVat))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.CboRodzaj = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.CboTypPod = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtProcentOdliczenia = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(531, 252)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TxtProcentOdliczenia)
        Me.GBox.Controls.Add(Me.Label19)
        Me.GBox.Controls.Add(Me.CboTypPod)
        Me.GBox.Controls.Add(Me.Label2)
        Me.GBox.Controls.Add(Me.CboRodzaj)
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(531, 252)
        Me.GBox.TabIndex = 1
        Me.GBox.TabStop = False
        '
        'CboRodzaj
        '
        Me.CboRodzaj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzaj.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboRodzaj.Location = New System.Drawing.Point(14, 106)
        Me.CboRodzaj.Name = "CboRodzaj"
        Me.CboRodzaj.Size = New System.Drawing.Size(149, 24)
        Me.CboRodzaj.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(14, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 21)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Rodzaj rejestru"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(14, 18)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 19)
        Me.LblNazwa.TabIndex = 5
        Me.LblNazwa.Text = "Nazwa"
        Me.LblNazwa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(14, 42)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(500, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'CboTypPod
        '
        Me.CboTypPod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypPod.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboTypPod.Location = New System.Drawing.Point(169, 106)
        Me.CboTypPod.Name = "CboTypPod"
        Me.CboTypPod.Size = New System.Drawing.Size(345, 24)
        Me.CboTypPod.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(169, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 21)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Rodzaj sprzedaży / zakupu"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtProcentOdliczenia
        '
        Me.TxtProcentOdliczenia.Location = New System.Drawing.Point(169, 166)
        Me.TxtProcentOdliczenia.MaxLength = 6
        Me.TxtProcentOdliczenia.Name = "TxtProcentOdliczenia"
        Me.TxtProcentOdliczenia.Size = New System.Drawing.Size(119, 22)
        Me.TxtProcentOdliczenia.TabIndex = 22
        Me.TxtProcentOdliczenia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(166, 146)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(98, 17)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "Odliczenie [%]"
        '
        'frmTypVat
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(531, 289)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTypVat"
        Me.Text = "Typ vat"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
