<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintDokRozlPow
    Inherits frmBaseItem

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintDokRozlPow))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.DtDataSalda = New PVDtPicker()
        Me.ChkZakresOdbiorcowWydruki = New System.Windows.Forms.CheckBox()
        Me.LblTekst = New System.Windows.Forms.Label()
        Me.CboTekst = New System.Windows.Forms.ComboBox()
        Me.ListVRaporty = New System.Windows.Forms.ListView()
        Me.CHListVRaportyNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ChkRaporty = New System.Windows.Forms.CheckBox()
        Me.ChkRozrachunki = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(387, 366)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.DtDataSalda)
        Me.GBox01.Controls.Add(Me.ChkZakresOdbiorcowWydruki)
        Me.GBox01.Controls.Add(Me.LblTekst)
        Me.GBox01.Controls.Add(Me.CboTekst)
        Me.GBox01.Controls.Add(Me.ListVRaporty)
        Me.GBox01.Controls.Add(Me.ChkRaporty)
        Me.GBox01.Controls.Add(Me.ChkRozrachunki)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(387, 366)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'DtDataSalda
        '
        Me.DtDataSalda.CustomFormat = "yyyy-MM-dd"
        Me.DtDataSalda.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataSalda.Location = New System.Drawing.Point(278, 21)
        Me.DtDataSalda.Name = "DtDataSalda"
        Me.DtDataSalda.Size = New System.Drawing.Size(93, 20)
        Me.DtDataSalda.TabIndex = 9
        Me.DtDataSalda.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'ChkZakresOdbiorcowWydruki
        '
        Me.ChkZakresOdbiorcowWydruki.AutoSize = True
        Me.ChkZakresOdbiorcowWydruki.Enabled = False
        Me.ChkZakresOdbiorcowWydruki.Location = New System.Drawing.Point(12, 324)
        Me.ChkZakresOdbiorcowWydruki.Name = "ChkZakresOdbiorcowWydruki"
        Me.ChkZakresOdbiorcowWydruki.Size = New System.Drawing.Size(263, 19)
        Me.ChkZakresOdbiorcowWydruki.TabIndex = 8
        Me.ChkZakresOdbiorcowWydruki.Text = "Uwzględnij wyłącznie odbiorców wydruków"
        Me.ChkZakresOdbiorcowWydruki.UseVisualStyleBackColor = True
        '
        'LblTekst
        '
        Me.LblTekst.AutoSize = True
        Me.LblTekst.Location = New System.Drawing.Point(9, 66)
        Me.LblTekst.Name = "LblTekst"
        Me.LblTekst.Size = New System.Drawing.Size(76, 15)
        Me.LblTekst.TabIndex = 7
        Me.LblTekst.Text = "Dołącz tekst:"
        '
        'CboTekst
        '
        Me.CboTekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTekst.FormattingEnabled = True
        Me.CboTekst.Location = New System.Drawing.Point(12, 86)
        Me.CboTekst.Name = "CboTekst"
        Me.CboTekst.Size = New System.Drawing.Size(359, 21)
        Me.CboTekst.TabIndex = 6
        '
        'ListVRaporty
        '
        Me.ListVRaporty.CheckBoxes = True
        Me.ListVRaporty.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHListVRaportyNazwa})
        Me.ListVRaporty.HideSelection = False
        Me.ListVRaporty.Location = New System.Drawing.Point(12, 163)
        Me.ListVRaporty.MultiSelect = False
        Me.ListVRaporty.Name = "ListVRaporty"
        Me.ListVRaporty.Size = New System.Drawing.Size(359, 136)
        Me.ListVRaporty.TabIndex = 4
        Me.ListVRaporty.UseCompatibleStateImageBehavior = False
        Me.ListVRaporty.View = System.Windows.Forms.View.Details
        '
        'CHListVRaportyNazwa
        '
        Me.CHListVRaportyNazwa.Text = "Nazwa raportu"
        Me.CHListVRaportyNazwa.Width = 300
        '
        'ChkRaporty
        '
        Me.ChkRaporty.AutoSize = True
        Me.ChkRaporty.Location = New System.Drawing.Point(12, 136)
        Me.ChkRaporty.Name = "ChkRaporty"
        Me.ChkRaporty.Size = New System.Drawing.Size(223, 19)
        Me.ChkRaporty.TabIndex = 3
        Me.ChkRaporty.Text = "Dołącz dodatkowy raport lub raporty"
        Me.ChkRaporty.UseVisualStyleBackColor = True
        '
        'ChkRozrachunki
        '
        Me.ChkRozrachunki.AutoSize = True
        Me.ChkRozrachunki.Location = New System.Drawing.Point(12, 21)
        Me.ChkRozrachunki.Name = "ChkRozrachunki"
        Me.ChkRozrachunki.Size = New System.Drawing.Size(230, 19)
        Me.ChkRozrachunki.TabIndex = 2
        Me.ChkRozrachunki.Text = "Dołącz informację o saldzie na dzień"
        Me.ChkRozrachunki.UseVisualStyleBackColor = True
        '
        'frmPrintDokRozlPow
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(387, 403)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrintDokRozlPow"
        Me.Text = "Drukuj powiadomienia"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkRozrachunki As System.Windows.Forms.CheckBox
    Friend WithEvents ListVRaporty As System.Windows.Forms.ListView
    Friend WithEvents CHListVRaportyNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents ChkRaporty As System.Windows.Forms.CheckBox
    Friend WithEvents LblTekst As System.Windows.Forms.Label
    Friend WithEvents CboTekst As System.Windows.Forms.ComboBox
    Friend WithEvents ChkZakresOdbiorcowWydruki As System.Windows.Forms.CheckBox
    Friend WithEvents DtDataSalda As PVDtPicker
End Class
