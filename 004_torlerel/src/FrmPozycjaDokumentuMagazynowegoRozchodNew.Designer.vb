Imports System.Windows.Forms
Imports PvXsdTools

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmPozycjaDokumentuMagazynowegoRozchod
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPozycjaDokumentuMagazynowegoRozchod))
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.ListVStany = New System.Windows.Forms.ListView()
        Me.CHDataDostawy = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHIlosc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHJm = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHCena = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHWartosc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHStawkaVat = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.TxtIlosc = New System.Windows.Forms.TextBox()
        Me.LblIlosc = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.Label()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlMain)
        Me.PanelFill.Size = New System.Drawing.Size(672, 362)
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.GBox)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 0)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(672, 362)
        Me.PnlMain.TabIndex = 0
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.ListVStany)
        Me.GBox.Controls.Add(Me.LblStatus)
        Me.GBox.Controls.Add(Me.TxtIlosc)
        Me.GBox.Controls.Add(Me.LblIlosc)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(672, 362)
        Me.GBox.TabIndex = 5
        Me.GBox.TabStop = False
        '
        'ListVStany
        '
        Me.ListVStany.CheckBoxes = True
        Me.ListVStany.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHDataDostawy, Me.CHIlosc, Me.CHJm, Me.CHCena, Me.CHWartosc, Me.CHStawkaVat})
        Me.ListVStany.FullRowSelect = True
        Me.ListVStany.Location = New System.Drawing.Point(24, 192)
        Me.ListVStany.MultiSelect = False
        Me.ListVStany.Name = "ListVStany"
        Me.ListVStany.Size = New System.Drawing.Size(622, 144)
        Me.ListVStany.TabIndex = 13
        Me.ListVStany.UseCompatibleStateImageBehavior = False
        Me.ListVStany.View = System.Windows.Forms.View.Details
        '
        'CHDataDostawy
        '
        Me.CHDataDostawy.Text = "Data dostawy"
        Me.CHDataDostawy.Width = 100
        '
        'CHIlosc
        '
        Me.CHIlosc.Text = "Ilość"
        Me.CHIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHIlosc.Width = 100
        '
        'CHJm
        '
        Me.CHJm.Text = "J.m."
        Me.CHJm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHJm.Width = 80
        '
        'CHCena
        '
        Me.CHCena.Text = "Cena"
        Me.CHCena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHCena.Width = 100
        '
        'CHWartosc
        '
        Me.CHWartosc.Text = "Wartość"
        Me.CHWartosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWartosc.Width = 100
        '
        'CHStawkaVat
        '
        Me.CHStawkaVat.Text = "St. vat"
        Me.CHStawkaVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHStawkaVat.Width = 80
        '
        'LblStatus
        '
        Me.LblStatus.Location = New System.Drawing.Point(21, 158)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(625, 17)
        Me.LblStatus.TabIndex = 12
        Me.LblStatus.Text = "Label1"
        Me.LblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtIlosc
        '
        Me.TxtIlosc.Location = New System.Drawing.Point(526, 108)
        Me.TxtIlosc.MaxLength = 12
        Me.TxtIlosc.Name = "TxtIlosc"
        Me.TxtIlosc.Size = New System.Drawing.Size(120, 22)
        Me.TxtIlosc.TabIndex = 3
        Me.TxtIlosc.Tag = "DEFAULT"
        Me.TxtIlosc.Text = "0,0000"
        Me.TxtIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblIlosc
        '
        Me.LblIlosc.Location = New System.Drawing.Point(526, 90)
        Me.LblIlosc.Name = "LblIlosc"
        Me.LblIlosc.Size = New System.Drawing.Size(120, 18)
        Me.LblIlosc.TabIndex = 2
        Me.LblIlosc.Text = "Ilość"
        Me.LblIlosc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtNazwa
        '
        Me.TxtNazwa.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNazwa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtNazwa.Location = New System.Drawing.Point(24, 46)
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(622, 23)
        Me.TxtNazwa.TabIndex = 1
        Me.TxtNazwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(24, 28)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 18)
        Me.LblNazwa.TabIndex = 0
        Me.LblNazwa.Text = "Towar / materiał"
        '
        'frmPozycjaDokumentuMagazynowegoRozchod
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(672, 399)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPozycjaDokumentuMagazynowegoRozchod"
        Me.Text = "Rozchód materiału / towaru"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlMain.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents ListVStany As System.Windows.Forms.ListView
    Friend WithEvents CHDataDostawy As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHIlosc As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHJm As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHCena As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWartosc As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHStawkaVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents TxtIlosc As System.Windows.Forms.TextBox
    Friend WithEvents LblIlosc As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.Label
    Friend WithEvents LblNazwa As System.Windows.Forms.Label

End Class
