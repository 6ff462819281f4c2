<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmFiltrDokumentyKsef
    Inherits torlerel.frmBaseItem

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
        PnlFill = New System.Windows.Forms.Panel()
        GroupBox1 = New System.Windows.Forms.GroupBox()
        CboStatusWew = New System.Windows.Forms.ComboBox()
        ChkStatusWew = New System.Windows.Forms.CheckBox()
        GBoxTypDokumentow = New System.Windows.Forms.GroupBox()
        ChkKontekst = New System.Windows.Forms.CheckBox()
        CboKontekst = New System.Windows.Forms.ComboBox()
        GBoxDataDokumentu = New System.Windows.Forms.GroupBox()
        DtDataDo = New PVDtPicker()
        DtDataOd = New PVDtPicker()
        LblDataDo = New System.Windows.Forms.Label()
        ChkDataDokumentu = New System.Windows.Forms.CheckBox()
        GroupBox2 = New System.Windows.Forms.GroupBox()
        ChkKsiegi = New System.Windows.Forms.CheckBox()
        RbKsiegiTak = New System.Windows.Forms.RadioButton()
        RbKsiegiNie = New System.Windows.Forms.RadioButton()
        PanelFill.SuspendLayout()
        PnlFill.SuspendLayout()
        GroupBox1.SuspendLayout()
        GBoxTypDokumentow.SuspendLayout()
        GBoxDataDokumentu.SuspendLayout()
        GroupBox2.SuspendLayout()
        SuspendLayout()
        ' 
        ' PanelFill
        ' 
        PanelFill.Controls.Add(PnlFill)
        PanelFill.Size = New Size(369, 465)
        ' 
        ' PnlFill
        ' 
        PnlFill.Controls.Add(GroupBox2)
        PnlFill.Controls.Add(GroupBox1)
        PnlFill.Controls.Add(GBoxTypDokumentow)
        PnlFill.Controls.Add(GBoxDataDokumentu)
        PnlFill.Dock = DockStyle.Fill
        PnlFill.Location = New Point(0, 0)
        PnlFill.Name = "PnlFill"
        PnlFill.Size = New Size(369, 465)
        PnlFill.TabIndex = 0
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(CboStatusWew)
        GroupBox1.Controls.Add(ChkStatusWew)
        GroupBox1.Location = New Point(12, 231)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New Size(341, 102)
        GroupBox1.TabIndex = 11
        GroupBox1.TabStop = False
        GroupBox1.Text = "Status"
        ' 
        ' CboStatusWew
        ' 
        CboStatusWew.DropDownStyle = ComboBoxStyle.DropDownList
        CboStatusWew.Location = New Point(29, 51)
        CboStatusWew.Name = "CboStatusWew"
        CboStatusWew.Size = New Size(278, 24)
        CboStatusWew.TabIndex = 1
        ' 
        ' ChkStatusWew
        ' 
        ChkStatusWew.AutoSize = True
        ChkStatusWew.Location = New Point(29, 28)
        ChkStatusWew.Name = "ChkStatusWew"
        ChkStatusWew.Size = New Size(63, 19)
        ChkStatusWew.TabIndex = 0
        ChkStatusWew.Text = "Status"
        ' 
        ' GBoxTypDokumentow
        ' 
        GBoxTypDokumentow.Controls.Add(ChkKontekst)
        GBoxTypDokumentow.Controls.Add(CboKontekst)
        GBoxTypDokumentow.Location = New Point(12, 123)
        GBoxTypDokumentow.Name = "GBoxTypDokumentow"
        GBoxTypDokumentow.Size = New Size(341, 102)
        GBoxTypDokumentow.TabIndex = 10
        GBoxTypDokumentow.TabStop = False
        GBoxTypDokumentow.Text = "Kontekst (Sprzedawca / Nabycie / Podmiot3)"
        ' 
        ' ChkKontekst
        ' 
        ChkKontekst.AutoSize = True
        ChkKontekst.Location = New Point(29, 31)
        ChkKontekst.Name = "ChkKontekst"
        ChkKontekst.Size = New Size(76, 19)
        ChkKontekst.TabIndex = 2
        ChkKontekst.Text = "Kontekst"
        ' 
        ' CboKontekst
        ' 
        CboKontekst.DropDownStyle = ComboBoxStyle.DropDownList
        CboKontekst.Location = New Point(29, 57)
        CboKontekst.Name = "CboKontekst"
        CboKontekst.Size = New Size(278, 24)
        CboKontekst.TabIndex = 1
        ' 
        ' GBoxDataDokumentu
        ' 
        GBoxDataDokumentu.Controls.Add(DtDataDo)
        GBoxDataDokumentu.Controls.Add(DtDataOd)
        GBoxDataDokumentu.Controls.Add(LblDataDo)
        GBoxDataDokumentu.Controls.Add(ChkDataDokumentu)
        GBoxDataDokumentu.Location = New Point(12, 12)
        GBoxDataDokumentu.Name = "GBoxDataDokumentu"
        GBoxDataDokumentu.Size = New Size(341, 105)
        GBoxDataDokumentu.TabIndex = 9
        GBoxDataDokumentu.TabStop = False
        GBoxDataDokumentu.Text = "Data dokumentu"
        ' 
        ' DtDataDo
        ' 
        DtDataDo.CustomFormat = "yyyy-MM-dd"
        DtDataDo.Format = DateTimePickerFormat.Custom
        DtDataDo.Location = New Point(202, 51)
        DtDataDo.Name = "DtDataDo"
        DtDataDo.Size = New Size(105, 20)
        DtDataDo.TabIndex = 4
        DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        ' 
        ' DtDataOd
        ' 
        DtDataOd.CustomFormat = "yyyy-MM-dd"
        DtDataOd.Format = DateTimePickerFormat.Custom
        DtDataOd.Location = New Point(29, 51)
        DtDataOd.Name = "DtDataOd"
        DtDataOd.Size = New Size(105, 20)
        DtDataOd.TabIndex = 3
        DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        ' 
        ' LblDataDo
        ' 
        LblDataDo.Location = New Point(202, 28)
        LblDataDo.Name = "LblDataDo"
        LblDataDo.Size = New Size(120, 18)
        LblDataDo.TabIndex = 2
        LblDataDo.Text = "Do:"
        LblDataDo.TextAlign = ContentAlignment.BottomLeft
        ' 
        ' ChkDataDokumentu
        ' 
        ChkDataDokumentu.AutoSize = True
        ChkDataDokumentu.Location = New Point(29, 28)
        ChkDataDokumentu.Name = "ChkDataDokumentu"
        ChkDataDokumentu.Size = New Size(48, 19)
        ChkDataDokumentu.TabIndex = 0
        ChkDataDokumentu.Text = "Od:"
        ' 
        ' GroupBox2
        ' 
        GroupBox2.Controls.Add(RbKsiegiNie)
        GroupBox2.Controls.Add(RbKsiegiTak)
        GroupBox2.Controls.Add(ChkKsiegi)
        GroupBox2.Location = New Point(12, 339)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New Size(341, 102)
        GroupBox2.TabIndex = 12
        GroupBox2.TabStop = False
        GroupBox2.Text = "Status księgowy"
        ' 
        ' ChkKsiegi
        ' 
        ChkKsiegi.AutoSize = True
        ChkKsiegi.Location = New Point(29, 28)
        ChkKsiegi.Name = "ChkKsiegi"
        ChkKsiegi.Size = New Size(139, 19)
        ChkKsiegi.TabIndex = 0
        ChkKsiegi.Text = "Dokument księgowy"
        ' 
        ' RbKsiegiTak
        ' 
        RbKsiegiTak.AutoSize = True
        RbKsiegiTak.Location = New Point(52, 54)
        RbKsiegiTak.Name = "RbKsiegiTak"
        RbKsiegiTak.Size = New Size(48, 19)
        RbKsiegiTak.TabIndex = 1
        RbKsiegiTak.TabStop = True
        RbKsiegiTak.Text = "Tak"
        RbKsiegiTak.UseVisualStyleBackColor = True
        ' 
        ' RbKsiegiNie
        ' 
        RbKsiegiNie.AutoSize = True
        RbKsiegiNie.Location = New Point(165, 54)
        RbKsiegiNie.Name = "RbKsiegiNie"
        RbKsiegiNie.Size = New Size(47, 19)
        RbKsiegiNie.TabIndex = 2
        RbKsiegiNie.TabStop = True
        RbKsiegiNie.Text = "Nie"
        RbKsiegiNie.UseVisualStyleBackColor = True
        ' 
        ' FrmFiltrDokumentyKsef
        ' 
        Buttons = "OK;CLOSE"
        ClientSize = New Size(369, 502)
        Name = "FrmFiltrDokumentyKsef"
        Text = "Kryteria przeglądania - dokumenty Ksef"
        PanelFill.ResumeLayout(False)
        PnlFill.ResumeLayout(False)
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        GBoxTypDokumentow.ResumeLayout(False)
        GBoxTypDokumentow.PerformLayout()
        GBoxDataDokumentu.ResumeLayout(False)
        GBoxDataDokumentu.PerformLayout()
        GroupBox2.ResumeLayout(False)
        GroupBox2.PerformLayout()
        ResumeLayout(False)
    End Sub

    Friend WithEvents PnlFill As Panel
    Friend WithEvents GBoxTypDokumentow As GroupBox
    Friend WithEvents CboKontekst As ComboBox
    Friend WithEvents GBoxDataDokumentu As GroupBox
    Friend WithEvents DtDataDo As PVDtPicker
    Friend WithEvents DtDataOd As PVDtPicker
    Friend WithEvents LblDataDo As Label
    Friend WithEvents ChkDataDokumentu As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents CboStatusWew As ComboBox
    Friend WithEvents ChkStatusWew As CheckBox
    Friend WithEvents ChkKontekst As CheckBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents RbKsiegiTak As RadioButton
    Friend WithEvents ChkKsiegi As CheckBox
    Friend WithEvents RbKsiegiNie As RadioButton
End Class
