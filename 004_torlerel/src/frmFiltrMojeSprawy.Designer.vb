<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial class frmFiltrMojeSprawy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrMojeSprawy))
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.GBoxWlasciciel = New System.Windows.Forms.GroupBox()
        Me.BtKontrahent = New System.Windows.Forms.Button()
        Me.TxtKontrahent = New System.Windows.Forms.Label()
        Me.ChkKontrahent = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ChkZalatwiona = New System.Windows.Forms.CheckBox()
        Me.GBoxDataDokumentu = New System.Windows.Forms.GroupBox()
        Me.DtDataDo = New torlerel.PVDtPicker()
        Me.DtDataOd = New torlerel.PVDtPicker()
        Me.LblDataDo = New System.Windows.Forms.Label()
        Me.ChkData = New System.Windows.Forms.CheckBox()
        Me.RbZalatwionaTak = New System.Windows.Forms.RadioButton()
        Me.RbZalatwionaNie = New System.Windows.Forms.RadioButton()
        Me.PanelFill.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxWlasciciel.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GBoxDataDokumentu.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Size = New System.Drawing.Size(701, 223)
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxWlasciciel)
        Me.PnlFill.Controls.Add(Me.GroupBox2)
        Me.PnlFill.Controls.Add(Me.GBoxDataDokumentu)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(701, 223)
        Me.PnlFill.TabIndex = 0
        '
        'GBoxWlasciciel
        '
        Me.GBoxWlasciciel.Controls.Add(Me.BtKontrahent)
        Me.GBoxWlasciciel.Controls.Add(Me.TxtKontrahent)
        Me.GBoxWlasciciel.Controls.Add(Me.ChkKontrahent)
        Me.GBoxWlasciciel.Location = New System.Drawing.Point(3, 111)
        Me.GBoxWlasciciel.Name = "GBoxWlasciciel"
        Me.GBoxWlasciciel.Size = New System.Drawing.Size(689, 102)
        Me.GBoxWlasciciel.TabIndex = 17
        Me.GBoxWlasciciel.TabStop = False
        Me.GBoxWlasciciel.Text = "Kontrahent"
        '
        'BtKontrahent
        '
        Me.BtKontrahent.Image = My.Resources.Resources.OpenBt
        Me.BtKontrahent.Location = New System.Drawing.Point(637, 51)
        Me.BtKontrahent.Name = "BtKontrahent"
        Me.BtKontrahent.Size = New System.Drawing.Size(28, 26)
        Me.BtKontrahent.TabIndex = 2
        Me.BtKontrahent.Tag = "KONTRAHENT"
        '
        'TxtKontrahent
        '
        Me.TxtKontrahent.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontrahent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKontrahent.Location = New System.Drawing.Point(29, 51)
        Me.TxtKontrahent.Name = "TxtKontrahent"
        Me.TxtKontrahent.Size = New System.Drawing.Size(602, 23)
        Me.TxtKontrahent.TabIndex = 1
        Me.TxtKontrahent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkKontrahent
        '
        Me.ChkKontrahent.AutoSize = True
        Me.ChkKontrahent.Location = New System.Drawing.Point(29, 28)
        Me.ChkKontrahent.Name = "ChkKontrahent"
        Me.ChkKontrahent.Size = New System.Drawing.Size(100, 21)
        Me.ChkKontrahent.TabIndex = 0
        Me.ChkKontrahent.Text = "Kontrahent"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RbZalatwionaNie)
        Me.GroupBox2.Controls.Add(Me.RbZalatwionaTak)
        Me.GroupBox2.Controls.Add(Me.ChkZalatwiona)
        Me.GroupBox2.Location = New System.Drawing.Point(311, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(381, 102)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Status"
        '
        'ChkZalatwiona
        '
        Me.ChkZalatwiona.Location = New System.Drawing.Point(30, 41)
        Me.ChkZalatwiona.Name = "ChkZalatwiona"
        Me.ChkZalatwiona.Size = New System.Drawing.Size(230, 25)
        Me.ChkZalatwiona.TabIndex = 0
        Me.ChkZalatwiona.Text = "Załatwiona"
        '
        'GBoxDataDokumentu
        '
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataOd)
        Me.GBoxDataDokumentu.Controls.Add(Me.LblDataDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.ChkData)
        Me.GBoxDataDokumentu.Location = New System.Drawing.Point(3, 3)
        Me.GBoxDataDokumentu.Name = "GBoxDataDokumentu"
        Me.GBoxDataDokumentu.Size = New System.Drawing.Size(302, 102)
        Me.GBoxDataDokumentu.TabIndex = 15
        Me.GBoxDataDokumentu.TabStop = False
        Me.GBoxDataDokumentu.Text = "Data sprawy"
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(156, 51)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(105, 22)
        Me.DtDataDo.TabIndex = 4
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(29, 51)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(105, 22)
        Me.DtDataOd.TabIndex = 3
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDo
        '
        Me.LblDataDo.Location = New System.Drawing.Point(156, 28)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(120, 18)
        Me.LblDataDo.TabIndex = 2
        Me.LblDataDo.Text = "Do:"
        Me.LblDataDo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ChkData
        '
        Me.ChkData.Location = New System.Drawing.Point(29, 28)
        Me.ChkData.Name = "ChkData"
        Me.ChkData.Size = New System.Drawing.Size(105, 18)
        Me.ChkData.TabIndex = 0
        Me.ChkData.Text = "Od:"
        '
        'RbZalatwionaTak
        '
        Me.RbZalatwionaTak.AutoSize = True
        Me.RbZalatwionaTak.Location = New System.Drawing.Point(162, 42)
        Me.RbZalatwionaTak.Name = "RbZalatwionaTak"
        Me.RbZalatwionaTak.Size = New System.Drawing.Size(53, 21)
        Me.RbZalatwionaTak.TabIndex = 1
        Me.RbZalatwionaTak.TabStop = True
        Me.RbZalatwionaTak.Text = "Tak"
        Me.RbZalatwionaTak.UseVisualStyleBackColor = True
        '
        'RbZalatwionaNie
        '
        Me.RbZalatwionaNie.AutoSize = True
        Me.RbZalatwionaNie.Checked = True
        Me.RbZalatwionaNie.Location = New System.Drawing.Point(274, 42)
        Me.RbZalatwionaNie.Name = "RbZalatwionaNie"
        Me.RbZalatwionaNie.Size = New System.Drawing.Size(50, 21)
        Me.RbZalatwionaNie.TabIndex = 2
        Me.RbZalatwionaNie.TabStop = True
        Me.RbZalatwionaNie.Text = "Nie"
        Me.RbZalatwionaNie.UseVisualStyleBackColor = True
        '
        'frmFiltrMojeSprawy
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(701, 260)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrMojeSprawy"
        Me.Text = "Kryteria przeglądania  - Moje sprawy"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxWlasciciel.ResumeLayout(False)
        Me.GBoxWlasciciel.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GBoxDataDokumentu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents GBoxWlasciciel As System.Windows.Forms.GroupBox
    Friend WithEvents BtKontrahent As System.Windows.Forms.Button
    Friend WithEvents TxtKontrahent As System.Windows.Forms.Label
    Friend WithEvents ChkKontrahent As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkZalatwiona As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxDataDokumentu As System.Windows.Forms.GroupBox
    Friend WithEvents DtDataDo As PVDtPicker
    Friend WithEvents DtDataOd As PVDtPicker
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents ChkData As System.Windows.Forms.CheckBox
    Friend WithEvents RbZalatwionaNie As System.Windows.Forms.RadioButton
    Friend WithEvents RbZalatwionaTak As System.Windows.Forms.RadioButton
End Class
