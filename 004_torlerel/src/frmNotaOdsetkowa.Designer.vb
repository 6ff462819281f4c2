Partial Public NotInheritable Class frmNotaOdsetkowa
    Inherits torlerel.frmBaseDbItem

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        '
        'Wywolanie wymagane przez Windows Form Designer
        '
        InitializeComponent()

        'W procedurze InitializeComponent mozna dodac dowolny kod inicjujacy
    End Sub

    'Procedura Dispose jest wymagana przez Windows Form Designer
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblNumerDokumentu As System.Windows.Forms.Label
    Friend WithEvents TxtNrDokumentu As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwaKonta As System.Windows.Forms.Label
    Friend WithEvents TxtNazwaKonta As System.Windows.Forms.TextBox
    Friend WithEvents LblDataDokumentu As System.Windows.Forms.Label
    Friend WithEvents DtDataDokumentu As torlerel.PVDtPicker
    Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
    Friend WithEvents LblTresc As System.Windows.Forms.Label
    Friend WithEvents LblKwota As System.Windows.Forms.Label
    Friend WithEvents TxtKwota As System.Windows.Forms.TextBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    'UWAGA: do modyfikowania procedury moga byc uzywane programy Windows Form Designer.  
    'Nie wolno modyfikowac edytorem kodu.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNotaOdsetkowa))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.LblOkres = New System.Windows.Forms.Label()
        Me.CboOkres = New System.Windows.Forms.ComboBox()
        Me.TxtKwota = New System.Windows.Forms.TextBox()
        Me.LblKwota = New System.Windows.Forms.Label()
        Me.TxtTresc = New System.Windows.Forms.TextBox()
        Me.LblTresc = New System.Windows.Forms.Label()
        Me.TxtNazwaKonta = New System.Windows.Forms.TextBox()
        Me.LblNazwaKonta = New System.Windows.Forms.Label()
        Me.DtDataDokumentu = New torlerel.PVDtPicker()
        Me.LblDataDokumentu = New System.Windows.Forms.Label()
        Me.TxtNrDokumentu = New System.Windows.Forms.TextBox()
        Me.LblNumerDokumentu = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(539, 266)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblOkres)
        Me.GBox.Controls.Add(Me.CboOkres)
        Me.GBox.Controls.Add(Me.TxtKwota)
        Me.GBox.Controls.Add(Me.LblKwota)
        Me.GBox.Controls.Add(Me.TxtTresc)
        Me.GBox.Controls.Add(Me.LblTresc)
        Me.GBox.Controls.Add(Me.TxtNazwaKonta)
        Me.GBox.Controls.Add(Me.LblNazwaKonta)
        Me.GBox.Controls.Add(Me.DtDataDokumentu)
        Me.GBox.Controls.Add(Me.LblDataDokumentu)
        Me.GBox.Controls.Add(Me.TxtNrDokumentu)
        Me.GBox.Controls.Add(Me.LblNumerDokumentu)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(539, 266)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(19, 83)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(96, 14)
        Me.LblOkres.TabIndex = 22
        Me.LblOkres.Text = "Okres"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(19, 102)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(101, 24)
        Me.CboOkres.TabIndex = 1
        '
        'TxtKwota
        '
        Me.TxtKwota.Location = New System.Drawing.Point(374, 102)
        Me.TxtKwota.MaxLength = 12
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.Size = New System.Drawing.Size(138, 22)
        Me.TxtKwota.TabIndex = 3
        Me.TxtKwota.Tag = "DEFAULT"
        Me.TxtKwota.Text = "0,00"
        Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblKwota
        '
        Me.LblKwota.Location = New System.Drawing.Point(382, 83)
        Me.LblKwota.Name = "LblKwota"
        Me.LblKwota.Size = New System.Drawing.Size(130, 19)
        Me.LblKwota.TabIndex = 10
        Me.LblKwota.Text = "Kwota"
        Me.LblKwota.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTresc
        '
        Me.TxtTresc.Location = New System.Drawing.Point(178, 166)
        Me.TxtTresc.MaxLength = 255
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(334, 22)
        Me.TxtTresc.TabIndex = 5
        '
        'LblTresc
        '
        Me.LblTresc.Location = New System.Drawing.Point(178, 148)
        Me.LblTresc.Name = "LblTresc"
        Me.LblTresc.Size = New System.Drawing.Size(144, 18)
        Me.LblTresc.TabIndex = 8
        Me.LblTresc.Text = "Treść"
        '
        'TxtNazwaKonta
        '
        Me.TxtNazwaKonta.Enabled = False
        Me.TxtNazwaKonta.Location = New System.Drawing.Point(19, 42)
        Me.TxtNazwaKonta.Name = "TxtNazwaKonta"
        Me.TxtNazwaKonta.Size = New System.Drawing.Size(493, 22)
        Me.TxtNazwaKonta.TabIndex = 0
        '
        'LblNazwaKonta
        '
        Me.LblNazwaKonta.Location = New System.Drawing.Point(19, 23)
        Me.LblNazwaKonta.Name = "LblNazwaKonta"
        Me.LblNazwaKonta.Size = New System.Drawing.Size(120, 19)
        Me.LblNazwaKonta.TabIndex = 6
        Me.LblNazwaKonta.Text = "Dłużnik"
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDokumentu.Location = New System.Drawing.Point(139, 102)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(115, 22)
        Me.DtDataDokumentu.TabIndex = 2
        Me.DtDataDokumentu.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDokumentu
        '
        Me.LblDataDokumentu.Location = New System.Drawing.Point(139, 83)
        Me.LblDataDokumentu.Name = "LblDataDokumentu"
        Me.LblDataDokumentu.Size = New System.Drawing.Size(120, 19)
        Me.LblDataDokumentu.TabIndex = 2
        Me.LblDataDokumentu.Text = "Data dokumentu"
        '
        'TxtNrDokumentu
        '
        Me.TxtNrDokumentu.Enabled = False
        Me.TxtNrDokumentu.Location = New System.Drawing.Point(19, 166)
        Me.TxtNrDokumentu.Name = "TxtNrDokumentu"
        Me.TxtNrDokumentu.Size = New System.Drawing.Size(139, 22)
        Me.TxtNrDokumentu.TabIndex = 4
        '
        'LblNumerDokumentu
        '
        Me.LblNumerDokumentu.Location = New System.Drawing.Point(19, 148)
        Me.LblNumerDokumentu.Name = "LblNumerDokumentu"
        Me.LblNumerDokumentu.Size = New System.Drawing.Size(149, 18)
        Me.LblNumerDokumentu.TabIndex = 0
        Me.LblNumerDokumentu.Text = "Nr noty"
        '
        'frmNotaOdsetkowa
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(539, 266)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNotaOdsetkowa"
        Me.Text = "Nota odsetkowa"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
