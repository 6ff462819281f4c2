<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSposobZaplaty
    Inherits torlerel.frmBaseDbItem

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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPlatnoscInnaOpis = New System.Windows.Forms.TextBox()
        Me.CboFormaPlatnosci = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(523, 164)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.Label3)
        Me.GBox.Controls.Add(Me.TxtSort)
        Me.GBox.Controls.Add(Me.Label2)
        Me.GBox.Controls.Add(Me.TxtPlatnoscInnaOpis)
        Me.GBox.Controls.Add(Me.CboFormaPlatnosci)
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(523, 164)
        Me.GBox.TabIndex = 2
        Me.GBox.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(169, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 16)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Opis płatności innej"
        '
        'TxtPlatnoscInnaOpis
        '
        Me.TxtPlatnoscInnaOpis.Location = New System.Drawing.Point(169, 102)
        Me.TxtPlatnoscInnaOpis.MaxLength = 100
        Me.TxtPlatnoscInnaOpis.Name = "TxtPlatnoscInnaOpis"
        Me.TxtPlatnoscInnaOpis.Size = New System.Drawing.Size(339, 22)
        Me.TxtPlatnoscInnaOpis.TabIndex = 3
        Me.TxtPlatnoscInnaOpis.Tag = ""
        '
        'CboFormaPlatnosci
        '
        Me.CboFormaPlatnosci.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFormaPlatnosci.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboFormaPlatnosci.Location = New System.Drawing.Point(14, 101)
        Me.CboFormaPlatnosci.Name = "CboFormaPlatnosci"
        Me.CboFormaPlatnosci.Size = New System.Drawing.Size(149, 24)
        Me.CboFormaPlatnosci.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 16)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Forma płatności Ksef"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(14, 18)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(48, 16)
        Me.LblNazwa.TabIndex = 7
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(14, 39)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(422, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(442, 39)
        Me.TxtSort.MaxLength = 5
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(66, 22)
        Me.TxtSort.TabIndex = 1
        Me.TxtSort.Tag = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(439, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 16)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Kolejność"
        '
        'frmSposobZaplaty
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(523, 201)
        Me.Name = "frmSposobZaplaty"
        Me.Text = "Sposób zapłaty"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents CboFormaPlatnosci As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtPlatnoscInnaOpis As TextBox
    Friend WithEvents TxtSort As TextBox
    Friend WithEvents Label3 As Label
End Class
