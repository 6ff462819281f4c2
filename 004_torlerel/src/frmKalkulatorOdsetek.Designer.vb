<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmKalkulatorOdsetek
    Inherits torlerel.frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKalkulatorOdsetek))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LstV = New System.Windows.Forms.ListView()
        Me.CHDataOd = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHDataDo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHLiczbaDni = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHStawka = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHKwota = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BtOblicz = New System.Windows.Forms.Button()
        Me.TxtKwotaOdsetek = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DtDataZaplaty = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DtTerminPlatnosci = New System.Windows.Forms.DateTimePicker()
        Me.TxtKwota = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CboRodzajOdsetek = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(430, 471)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LstV)
        Me.GroupBox1.Controls.Add(Me.BtOblicz)
        Me.GroupBox1.Controls.Add(Me.TxtKwotaOdsetek)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.DtDataZaplaty)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.DtTerminPlatnosci)
        Me.GroupBox1.Controls.Add(Me.TxtKwota)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CboRodzajOdsetek)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(430, 471)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'LstV
        '
        Me.LstV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHDataOd, Me.CHDataDo, Me.CHLiczbaDni, Me.CHStawka, Me.CHKwota})
        Me.LstV.FullRowSelect = True
        Me.LstV.Location = New System.Drawing.Point(13, 291)
        Me.LstV.MultiSelect = False
        Me.LstV.Name = "LstV"
        Me.LstV.Size = New System.Drawing.Size(404, 166)
        Me.LstV.TabIndex = 11
        Me.LstV.UseCompatibleStateImageBehavior = False
        Me.LstV.View = System.Windows.Forms.View.Details
        '
        'CHDataOd
        '
        Me.CHDataOd.Text = "Od dnia"
        Me.CHDataOd.Width = 80
        '
        'CHDataDo
        '
        Me.CHDataDo.Text = "Do dnia"
        Me.CHDataDo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHDataDo.Width = 80
        '
        'CHLiczbaDni
        '
        Me.CHLiczbaDni.Text = "Dni"
        Me.CHLiczbaDni.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHLiczbaDni.Width = 50
        '
        'CHStawka
        '
        Me.CHStawka.Text = "[%]"
        Me.CHStawka.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CHKwota
        '
        Me.CHKwota.Text = "Kwota"
        Me.CHKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHKwota.Width = 100
        '
        'BtOblicz
        '
        Me.BtOblicz.Location = New System.Drawing.Point(291, 168)
        Me.BtOblicz.Name = "BtOblicz"
        Me.BtOblicz.Size = New System.Drawing.Size(126, 32)
        Me.BtOblicz.TabIndex = 10
        Me.BtOblicz.Text = "Oblicz"
        Me.BtOblicz.UseVisualStyleBackColor = True
        '
        'TxtKwotaOdsetek
        '
        Me.TxtKwotaOdsetek.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKwotaOdsetek.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtKwotaOdsetek.Location = New System.Drawing.Point(291, 242)
        Me.TxtKwotaOdsetek.Name = "TxtKwotaOdsetek"
        Me.TxtKwotaOdsetek.Size = New System.Drawing.Size(126, 22)
        Me.TxtKwotaOdsetek.TabIndex = 9
        Me.TxtKwotaOdsetek.Text = "0,00"
        Me.TxtKwotaOdsetek.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(317, 220)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 17)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Kwota odsetek"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(288, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Data zapłaty"
        '
        'DtDataZaplaty
        '
        Me.DtDataZaplaty.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataZaplaty.Location = New System.Drawing.Point(291, 112)
        Me.DtDataZaplaty.Name = "DtDataZaplaty"
        Me.DtDataZaplaty.Size = New System.Drawing.Size(126, 22)
        Me.DtDataZaplaty.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(156, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Termin płatności"
        '
        'DtTerminPlatnosci
        '
        Me.DtTerminPlatnosci.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtTerminPlatnosci.Location = New System.Drawing.Point(159, 112)
        Me.DtTerminPlatnosci.Name = "DtTerminPlatnosci"
        Me.DtTerminPlatnosci.Size = New System.Drawing.Size(126, 22)
        Me.DtTerminPlatnosci.TabIndex = 4
        '
        'TxtKwota
        '
        Me.TxtKwota.Location = New System.Drawing.Point(12, 113)
        Me.TxtKwota.MaxLength = 16
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.Size = New System.Drawing.Size(141, 22)
        Me.TxtKwota.TabIndex = 3
        Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Kwota zaległości"
        '
        'CboRodzajOdsetek
        '
        Me.CboRodzajOdsetek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajOdsetek.FormattingEnabled = True
        Me.CboRodzajOdsetek.Location = New System.Drawing.Point(12, 39)
        Me.CboRodzajOdsetek.Name = "CboRodzajOdsetek"
        Me.CboRodzajOdsetek.Size = New System.Drawing.Size(405, 24)
        Me.CboRodzajOdsetek.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Odsetki"
        '
        'frmKalkulatorOdsetek
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(430, 508)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmKalkulatorOdsetek"
        Me.Text = "Kalkulator odsetek"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents CboRodzajOdsetek As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents DtDataZaplaty As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents DtTerminPlatnosci As DateTimePicker
    Friend WithEvents TxtKwota As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtKwotaOdsetek As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents BtOblicz As Button
    Friend WithEvents LstV As ListView
    Friend WithEvents CHDataOd As ColumnHeader
    Friend WithEvents CHDataDo As ColumnHeader
    Friend WithEvents CHLiczbaDni As ColumnHeader
    Friend WithEvents CHStawka As ColumnHeader
    Friend WithEvents CHKwota As ColumnHeader
End Class
