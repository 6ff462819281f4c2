<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmINetExport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmINetExport))
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.Split01 = New System.Windows.Forms.SplitContainer()
        Me.PnlLeftFill = New System.Windows.Forms.Panel()
        Me.ListVEwidencje = New System.Windows.Forms.ListView()
        Me.ListVCHNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListVCHAdres = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PnlLeftTop = New System.Windows.Forms.Panel()
        Me.CboRok = New System.Windows.Forms.ComboBox()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabUpdate = New System.Windows.Forms.TabPage()
        Me.GBoxOpcje01 = New System.Windows.Forms.GroupBox()
        Me.ChkAktPisma = New System.Windows.Forms.CheckBox()
        Me.ChkAktInformacjeFinansowe = New System.Windows.Forms.CheckBox()
        Me.CboAktOkres = New System.Windows.Forms.ComboBox()
        Me.ChkAktNazwaJakoKod = New System.Windows.Forms.CheckBox()
        Me.ChkAktDokumentyCzynszowe = New System.Windows.Forms.CheckBox()
        Me.ChkAktZapisy = New System.Windows.Forms.CheckBox()
        Me.ChkAktLokale = New System.Windows.Forms.CheckBox()
        Me.ChkAktWlasciciele = New System.Windows.Forms.CheckBox()
        Me.BtAkt = New System.Windows.Forms.Button()
        Me.TabDelete = New System.Windows.Forms.TabPage()
        Me.GBoxDelete01 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BtDel = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CboDelOkresDo = New System.Windows.Forms.ComboBox()
        Me.CboDelOkresOd = New System.Windows.Forms.ComboBox()
        Me.ChkDelDokumentyCzynszowe = New System.Windows.Forms.CheckBox()
        Me.ChkDelZapisyKsiegowe = New System.Windows.Forms.CheckBox()
        Me.RbDelInformacjeFinansowe = New System.Windows.Forms.RadioButton()
        Me.RbDeleteAll = New System.Windows.Forms.RadioButton()
        Me.TabAdministracja = New System.Windows.Forms.TabPage()
        Me.GBoxAdm01 = New System.Windows.Forms.GroupBox()
        Me.RbZarzWznow = New System.Windows.Forms.RadioButton()
        Me.RbZarzWstrzymaj = New System.Windows.Forms.RadioButton()
        Me.BtZarz = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        CType(Me.Split01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split01.Panel1.SuspendLayout()
        Me.Split01.Panel2.SuspendLayout()
        Me.Split01.SuspendLayout()
        Me.PnlLeftFill.SuspendLayout()
        Me.PnlLeftTop.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabUpdate.SuspendLayout()
        Me.GBoxOpcje01.SuspendLayout()
        Me.TabDelete.SuspendLayout()
        Me.GBoxDelete01.SuspendLayout()
        Me.TabAdministracja.SuspendLayout()
        Me.GBoxAdm01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Size = New System.Drawing.Size(924, 543)
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.Split01)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(924, 543)
        Me.PnlFill.TabIndex = 0
        '
        'Split01
        '
        Me.Split01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Split01.Location = New System.Drawing.Point(0, 0)
        Me.Split01.Name = "Split01"
        '
        'Split01.Panel1
        '
        Me.Split01.Panel1.Controls.Add(Me.PnlLeftFill)
        Me.Split01.Panel1.Controls.Add(Me.PnlLeftTop)
        '
        'Split01.Panel2
        '
        Me.Split01.Panel2.Controls.Add(Me.Tab)
        Me.Split01.Size = New System.Drawing.Size(924, 543)
        Me.Split01.SplitterDistance = 338
        Me.Split01.TabIndex = 3
        '
        'PnlLeftFill
        '
        Me.PnlLeftFill.Controls.Add(Me.ListVEwidencje)
        Me.PnlLeftFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlLeftFill.Location = New System.Drawing.Point(0, 47)
        Me.PnlLeftFill.Name = "PnlLeftFill"
        Me.PnlLeftFill.Size = New System.Drawing.Size(338, 496)
        Me.PnlLeftFill.TabIndex = 2
        '
        'ListVEwidencje
        '
        Me.ListVEwidencje.CheckBoxes = True
        Me.ListVEwidencje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ListVCHNazwa, Me.ListVCHAdres})
        Me.ListVEwidencje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVEwidencje.HideSelection = False
        Me.ListVEwidencje.Location = New System.Drawing.Point(0, 0)
        Me.ListVEwidencje.Name = "ListVEwidencje"
        Me.ListVEwidencje.Size = New System.Drawing.Size(338, 496)
        Me.ListVEwidencje.TabIndex = 0
        Me.ListVEwidencje.UseCompatibleStateImageBehavior = False
        Me.ListVEwidencje.View = System.Windows.Forms.View.Details
        '
        'ListVCHNazwa
        '
        Me.ListVCHNazwa.Text = "Nazwa ewidencji"
        Me.ListVCHNazwa.Width = 200
        '
        'ListVCHAdres
        '
        Me.ListVCHAdres.Text = "Adres"
        Me.ListVCHAdres.Width = 200
        '
        'PnlLeftTop
        '
        Me.PnlLeftTop.Controls.Add(Me.CboRok)
        Me.PnlLeftTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlLeftTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlLeftTop.Name = "PnlLeftTop"
        Me.PnlLeftTop.Size = New System.Drawing.Size(338, 47)
        Me.PnlLeftTop.TabIndex = 1
        '
        'CboRok
        '
        Me.CboRok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRok.FormattingEnabled = True
        Me.CboRok.Location = New System.Drawing.Point(12, 12)
        Me.CboRok.Name = "CboRok"
        Me.CboRok.Size = New System.Drawing.Size(85, 24)
        Me.CboRok.TabIndex = 9
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabUpdate)
        Me.Tab.Controls.Add(Me.TabDelete)
        Me.Tab.Controls.Add(Me.TabAdministracja)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(582, 543)
        Me.Tab.TabIndex = 0
        '
        'TabUpdate
        '
        Me.TabUpdate.Controls.Add(Me.GBoxOpcje01)
        Me.TabUpdate.Location = New System.Drawing.Point(4, 25)
        Me.TabUpdate.Name = "TabUpdate"
        Me.TabUpdate.Padding = New System.Windows.Forms.Padding(3)
        Me.TabUpdate.Size = New System.Drawing.Size(574, 514)
        Me.TabUpdate.TabIndex = 0
        Me.TabUpdate.Tag = "UPDATE"
        Me.TabUpdate.Text = "Wysyłanie / aktualizacja"
        Me.TabUpdate.UseVisualStyleBackColor = True
        '
        'GBoxOpcje01
        '
        Me.GBoxOpcje01.Controls.Add(Me.ChkAktPisma)
        Me.GBoxOpcje01.Controls.Add(Me.ChkAktInformacjeFinansowe)
        Me.GBoxOpcje01.Controls.Add(Me.CboAktOkres)
        Me.GBoxOpcje01.Controls.Add(Me.ChkAktNazwaJakoKod)
        Me.GBoxOpcje01.Controls.Add(Me.ChkAktDokumentyCzynszowe)
        Me.GBoxOpcje01.Controls.Add(Me.ChkAktZapisy)
        Me.GBoxOpcje01.Controls.Add(Me.ChkAktLokale)
        Me.GBoxOpcje01.Controls.Add(Me.ChkAktWlasciciele)
        Me.GBoxOpcje01.Controls.Add(Me.BtAkt)
        Me.GBoxOpcje01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxOpcje01.Location = New System.Drawing.Point(3, 3)
        Me.GBoxOpcje01.Name = "GBoxOpcje01"
        Me.GBoxOpcje01.Size = New System.Drawing.Size(568, 508)
        Me.GBoxOpcje01.TabIndex = 0
        Me.GBoxOpcje01.TabStop = False
        '
        'ChkAktPisma
        '
        Me.ChkAktPisma.AutoSize = True
        Me.ChkAktPisma.Location = New System.Drawing.Point(34, 380)
        Me.ChkAktPisma.Name = "ChkAktPisma"
        Me.ChkAktPisma.Size = New System.Drawing.Size(311, 21)
        Me.ChkAktPisma.TabIndex = 11
        Me.ChkAktPisma.Text = "Aktualizuj ogłoszenia, regulaminy, pisma, itp."
        Me.ChkAktPisma.UseVisualStyleBackColor = True
        '
        'ChkAktInformacjeFinansowe
        '
        Me.ChkAktInformacjeFinansowe.AutoSize = True
        Me.ChkAktInformacjeFinansowe.Location = New System.Drawing.Point(34, 233)
        Me.ChkAktInformacjeFinansowe.Name = "ChkAktInformacjeFinansowe"
        Me.ChkAktInformacjeFinansowe.Size = New System.Drawing.Size(284, 21)
        Me.ChkAktInformacjeFinansowe.TabIndex = 10
        Me.ChkAktInformacjeFinansowe.Text = "Aktualizuj informacje finansowe z okresu"
        Me.ChkAktInformacjeFinansowe.UseVisualStyleBackColor = True
        '
        'CboAktOkres
        '
        Me.CboAktOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboAktOkres.FormattingEnabled = True
        Me.CboAktOkres.Location = New System.Drawing.Point(324, 230)
        Me.CboAktOkres.Name = "CboAktOkres"
        Me.CboAktOkres.Size = New System.Drawing.Size(103, 24)
        Me.CboAktOkres.TabIndex = 8
        '
        'ChkAktNazwaJakoKod
        '
        Me.ChkAktNazwaJakoKod.AutoSize = True
        Me.ChkAktNazwaJakoKod.Location = New System.Drawing.Point(54, 74)
        Me.ChkAktNazwaJakoKod.Name = "ChkAktNazwaJakoKod"
        Me.ChkAktNazwaJakoKod.Size = New System.Drawing.Size(354, 21)
        Me.ChkAktNazwaJakoKod.TabIndex = 6
        Me.ChkAktNazwaJakoKod.Text = "Zastąp kodem nazwisko i imię lub nazwę właściciela"
        Me.ChkAktNazwaJakoKod.UseVisualStyleBackColor = True
        '
        'ChkAktDokumentyCzynszowe
        '
        Me.ChkAktDokumentyCzynszowe.AutoSize = True
        Me.ChkAktDokumentyCzynszowe.Location = New System.Drawing.Point(54, 317)
        Me.ChkAktDokumentyCzynszowe.Name = "ChkAktDokumentyCzynszowe"
        Me.ChkAktDokumentyCzynszowe.Size = New System.Drawing.Size(177, 21)
        Me.ChkAktDokumentyCzynszowe.TabIndex = 4
        Me.ChkAktDokumentyCzynszowe.Text = "Dokumenty czynszowe "
        Me.ChkAktDokumentyCzynszowe.UseVisualStyleBackColor = True
        '
        'ChkAktZapisy
        '
        Me.ChkAktZapisy.AutoSize = True
        Me.ChkAktZapisy.Location = New System.Drawing.Point(54, 274)
        Me.ChkAktZapisy.Name = "ChkAktZapisy"
        Me.ChkAktZapisy.Size = New System.Drawing.Size(246, 21)
        Me.ChkAktZapisy.TabIndex = 3
        Me.ChkAktZapisy.Text = "Zapisy księgowe (kartoteka konta)"
        Me.ChkAktZapisy.UseVisualStyleBackColor = True
        '
        'ChkAktLokale
        '
        Me.ChkAktLokale.AutoSize = True
        Me.ChkAktLokale.Location = New System.Drawing.Point(34, 151)
        Me.ChkAktLokale.Name = "ChkAktLokale"
        Me.ChkAktLokale.Size = New System.Drawing.Size(227, 21)
        Me.ChkAktLokale.TabIndex = 2
        Me.ChkAktLokale.Text = "Aktualizuj informacje o lokalach"
        Me.ChkAktLokale.UseVisualStyleBackColor = True
        '
        'ChkAktWlasciciele
        '
        Me.ChkAktWlasciciele.AutoSize = True
        Me.ChkAktWlasciciele.Location = New System.Drawing.Point(34, 33)
        Me.ChkAktWlasciciele.Name = "ChkAktWlasciciele"
        Me.ChkAktWlasciciele.Size = New System.Drawing.Size(524, 21)
        Me.ChkAktWlasciciele.TabIndex = 1
        Me.ChkAktWlasciciele.Text = "Aktualizuj informacje o właścicielach mających dostęp do internetowej kartoteki"
        Me.ChkAktWlasciciele.UseVisualStyleBackColor = True
        '
        'BtAkt
        '
        Me.BtAkt.Location = New System.Drawing.Point(34, 427)
        Me.BtAkt.Name = "BtAkt"
        Me.BtAkt.Size = New System.Drawing.Size(101, 32)
        Me.BtAkt.TabIndex = 0
        Me.BtAkt.Text = "Aktualizuj"
        Me.BtAkt.UseVisualStyleBackColor = True
        '
        'TabDelete
        '
        Me.TabDelete.Controls.Add(Me.GBoxDelete01)
        Me.TabDelete.Location = New System.Drawing.Point(4, 25)
        Me.TabDelete.Name = "TabDelete"
        Me.TabDelete.Size = New System.Drawing.Size(574, 514)
        Me.TabDelete.TabIndex = 2
        Me.TabDelete.Tag = "DELETE"
        Me.TabDelete.Text = "Usuwanie"
        Me.TabDelete.UseVisualStyleBackColor = True
        '
        'GBoxDelete01
        '
        Me.GBoxDelete01.Controls.Add(Me.Label1)
        Me.GBoxDelete01.Controls.Add(Me.Label5)
        Me.GBoxDelete01.Controls.Add(Me.BtDel)
        Me.GBoxDelete01.Controls.Add(Me.Label7)
        Me.GBoxDelete01.Controls.Add(Me.CboDelOkresDo)
        Me.GBoxDelete01.Controls.Add(Me.CboDelOkresOd)
        Me.GBoxDelete01.Controls.Add(Me.ChkDelDokumentyCzynszowe)
        Me.GBoxDelete01.Controls.Add(Me.ChkDelZapisyKsiegowe)
        Me.GBoxDelete01.Controls.Add(Me.RbDelInformacjeFinansowe)
        Me.GBoxDelete01.Controls.Add(Me.RbDeleteAll)
        Me.GBoxDelete01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxDelete01.Location = New System.Drawing.Point(0, 0)
        Me.GBoxDelete01.Name = "GBoxDelete01"
        Me.GBoxDelete01.Size = New System.Drawing.Size(574, 514)
        Me.GBoxDelete01.TabIndex = 0
        Me.GBoxDelete01.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(58, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 17)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "od"
        '
        'BtDel
        '
        Me.BtDel.Location = New System.Drawing.Point(37, 397)
        Me.BtDel.Name = "BtDel"
        Me.BtDel.Size = New System.Drawing.Size(101, 32)
        Me.BtDel.TabIndex = 11
        Me.BtDel.Text = "Usuń !"
        Me.BtDel.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(197, 86)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 17)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "do"
        '
        'CboDelOkresDo
        '
        Me.CboDelOkresDo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboDelOkresDo.FormattingEnabled = True
        Me.CboDelOkresDo.Location = New System.Drawing.Point(227, 83)
        Me.CboDelOkresDo.Name = "CboDelOkresDo"
        Me.CboDelOkresDo.Size = New System.Drawing.Size(103, 24)
        Me.CboDelOkresDo.TabIndex = 9
        '
        'CboDelOkresOd
        '
        Me.CboDelOkresOd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboDelOkresOd.FormattingEnabled = True
        Me.CboDelOkresOd.Location = New System.Drawing.Point(88, 83)
        Me.CboDelOkresOd.Name = "CboDelOkresOd"
        Me.CboDelOkresOd.Size = New System.Drawing.Size(103, 24)
        Me.CboDelOkresOd.TabIndex = 7
        '
        'ChkDelDokumentyCzynszowe
        '
        Me.ChkDelDokumentyCzynszowe.AutoSize = True
        Me.ChkDelDokumentyCzynszowe.Location = New System.Drawing.Point(61, 177)
        Me.ChkDelDokumentyCzynszowe.Name = "ChkDelDokumentyCzynszowe"
        Me.ChkDelDokumentyCzynszowe.Size = New System.Drawing.Size(208, 21)
        Me.ChkDelDokumentyCzynszowe.TabIndex = 5
        Me.ChkDelDokumentyCzynszowe.Text = "Usuń dokumenty czynszowe"
        Me.ChkDelDokumentyCzynszowe.UseVisualStyleBackColor = True
        '
        'ChkDelZapisyKsiegowe
        '
        Me.ChkDelZapisyKsiegowe.AutoSize = True
        Me.ChkDelZapisyKsiegowe.Location = New System.Drawing.Point(61, 134)
        Me.ChkDelZapisyKsiegowe.Name = "ChkDelZapisyKsiegowe"
        Me.ChkDelZapisyKsiegowe.Size = New System.Drawing.Size(169, 21)
        Me.ChkDelZapisyKsiegowe.TabIndex = 4
        Me.ChkDelZapisyKsiegowe.Text = "Usuń zapisy księgowe"
        Me.ChkDelZapisyKsiegowe.UseVisualStyleBackColor = True
        '
        'RbDelInformacjeFinansowe
        '
        Me.RbDelInformacjeFinansowe.AutoSize = True
        Me.RbDelInformacjeFinansowe.Checked = True
        Me.RbDelInformacjeFinansowe.Location = New System.Drawing.Point(37, 42)
        Me.RbDelInformacjeFinansowe.Name = "RbDelInformacjeFinansowe"
        Me.RbDelInformacjeFinansowe.Size = New System.Drawing.Size(313, 21)
        Me.RbDelInformacjeFinansowe.TabIndex = 1
        Me.RbDelInformacjeFinansowe.TabStop = True
        Me.RbDelInformacjeFinansowe.Text = "Usuń wybrane informacje finansowe z okresu"
        Me.RbDelInformacjeFinansowe.UseVisualStyleBackColor = True
        '
        'RbDeleteAll
        '
        Me.RbDeleteAll.AutoSize = True
        Me.RbDeleteAll.Location = New System.Drawing.Point(37, 288)
        Me.RbDeleteAll.Name = "RbDeleteAll"
        Me.RbDeleteAll.Size = New System.Drawing.Size(338, 21)
        Me.RbDeleteAll.TabIndex = 0
        Me.RbDeleteAll.Text = "Usuń z ELVONIX informacje dotyczące bieżącego roku"
        Me.RbDeleteAll.UseVisualStyleBackColor = True
        '
        'TabAdministracja
        '
        Me.TabAdministracja.Controls.Add(Me.GBoxAdm01)
        Me.TabAdministracja.Location = New System.Drawing.Point(4, 25)
        Me.TabAdministracja.Name = "TabAdministracja"
        Me.TabAdministracja.Size = New System.Drawing.Size(574, 514)
        Me.TabAdministracja.TabIndex = 3
        Me.TabAdministracja.Tag = "ADM"
        Me.TabAdministracja.Text = "Zarządzanie"
        Me.TabAdministracja.UseVisualStyleBackColor = True
        '
        'GBoxAdm01
        '
        Me.GBoxAdm01.Controls.Add(Me.RbZarzWznow)
        Me.GBoxAdm01.Controls.Add(Me.RbZarzWstrzymaj)
        Me.GBoxAdm01.Controls.Add(Me.BtZarz)
        Me.GBoxAdm01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxAdm01.Location = New System.Drawing.Point(0, 0)
        Me.GBoxAdm01.Name = "GBoxAdm01"
        Me.GBoxAdm01.Size = New System.Drawing.Size(574, 514)
        Me.GBoxAdm01.TabIndex = 0
        Me.GBoxAdm01.TabStop = False
        '
        'RbZarzWznow
        '
        Me.RbZarzWznow.AutoSize = True
        Me.RbZarzWznow.Checked = True
        Me.RbZarzWznow.Location = New System.Drawing.Point(45, 106)
        Me.RbZarzWznow.Name = "RbZarzWznow"
        Me.RbZarzWznow.Size = New System.Drawing.Size(337, 21)
        Me.RbZarzWznow.TabIndex = 3
        Me.RbZarzWznow.TabStop = True
        Me.RbZarzWznow.Text = "Wznów działanie internetowej kartoteki właścicieli"
        Me.RbZarzWznow.UseVisualStyleBackColor = True
        '
        'RbZarzWstrzymaj
        '
        Me.RbZarzWstrzymaj.AutoSize = True
        Me.RbZarzWstrzymaj.Location = New System.Drawing.Point(45, 44)
        Me.RbZarzWstrzymaj.Name = "RbZarzWstrzymaj"
        Me.RbZarzWstrzymaj.Size = New System.Drawing.Size(357, 21)
        Me.RbZarzWstrzymaj.TabIndex = 2
        Me.RbZarzWstrzymaj.Text = "Wstrzymaj działanie internetowej kartoteki właścicieli"
        Me.RbZarzWstrzymaj.UseVisualStyleBackColor = True
        '
        'BtZarz
        '
        Me.BtZarz.Location = New System.Drawing.Point(35, 308)
        Me.BtZarz.Name = "BtZarz"
        Me.BtZarz.Size = New System.Drawing.Size(101, 32)
        Me.BtZarz.TabIndex = 1
        Me.BtZarz.Text = "Wykonaj"
        Me.BtZarz.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(61, 316)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(458, 49)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Uwaga. Funkcja nie usuwa Dokumentów ELVONIX oraz Głosowań, które należy usunąć oddziel" & _
    "nie w odpowiednich latach."
        '
        'frmINetExport
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(924, 580)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmINetExport"
        Me.Text = "Internetowa kartoteka właściciela"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.Split01.Panel1.ResumeLayout(False)
        Me.Split01.Panel2.ResumeLayout(False)
        CType(Me.Split01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split01.ResumeLayout(False)
        Me.PnlLeftFill.ResumeLayout(False)
        Me.PnlLeftTop.ResumeLayout(False)
        Me.Tab.ResumeLayout(False)
        Me.TabUpdate.ResumeLayout(False)
        Me.GBoxOpcje01.ResumeLayout(False)
        Me.GBoxOpcje01.PerformLayout()
        Me.TabDelete.ResumeLayout(False)
        Me.GBoxDelete01.ResumeLayout(False)
        Me.GBoxDelete01.PerformLayout()
        Me.TabAdministracja.ResumeLayout(False)
        Me.GBoxAdm01.ResumeLayout(False)
        Me.GBoxAdm01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabUpdate As System.Windows.Forms.TabPage
    Friend WithEvents GBoxOpcje01 As System.Windows.Forms.GroupBox
    Friend WithEvents BtAkt As System.Windows.Forms.Button
    Friend WithEvents ChkAktDokumentyCzynszowe As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAktZapisy As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAktLokale As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAktWlasciciele As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAktNazwaJakoKod As System.Windows.Forms.CheckBox
    Friend WithEvents TabDelete As System.Windows.Forms.TabPage
    Friend WithEvents TabAdministracja As System.Windows.Forms.TabPage
    Friend WithEvents GBoxDelete01 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkDelZapisyKsiegowe As System.Windows.Forms.CheckBox
    Friend WithEvents RbDelInformacjeFinansowe As System.Windows.Forms.RadioButton
    Friend WithEvents RbDeleteAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CboDelOkresDo As System.Windows.Forms.ComboBox
    Friend WithEvents CboDelOkresOd As System.Windows.Forms.ComboBox
    Friend WithEvents ChkDelDokumentyCzynszowe As System.Windows.Forms.CheckBox
    Friend WithEvents BtDel As System.Windows.Forms.Button
    Friend WithEvents CboAktOkres As System.Windows.Forms.ComboBox
    Friend WithEvents GBoxAdm01 As System.Windows.Forms.GroupBox
    Friend WithEvents RbZarzWznow As System.Windows.Forms.RadioButton
    Friend WithEvents RbZarzWstrzymaj As System.Windows.Forms.RadioButton
    Friend WithEvents BtZarz As System.Windows.Forms.Button
    Friend WithEvents ChkAktInformacjeFinansowe As System.Windows.Forms.CheckBox
    Friend WithEvents Split01 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ListVEwidencje As System.Windows.Forms.ListView
    Friend WithEvents PnlLeftFill As System.Windows.Forms.Panel
    Friend WithEvents ListVCHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListVCHAdres As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlLeftTop As System.Windows.Forms.Panel
    Friend WithEvents CboRok As System.Windows.Forms.ComboBox
    Friend WithEvents ChkAktPisma As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
