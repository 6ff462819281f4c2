<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTypMiernika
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblSymbol As System.Windows.Forms.Label
    Friend WithEvents TxtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents CboJm As System.Windows.Forms.ComboBox
    Friend WithEvents GBoxRodzajPomiaru As System.Windows.Forms.GroupBox
    Friend WithEvents ChkStanPoprzedni As System.Windows.Forms.CheckBox
    Friend WithEvents LblJm As System.Windows.Forms.Label
    Friend WithEvents RbRodzajPomiaruZuzycie As System.Windows.Forms.RadioButton
    Friend WithEvents RbRodzajPomiaruUdzial As System.Windows.Forms.RadioButton
    Friend WithEvents GBox03 As System.Windows.Forms.GroupBox
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents ListVSkladniki As System.Windows.Forms.ListView
    Friend WithEvents CHNazwaSkladnika As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlTBar As System.Windows.Forms.Panel
    Friend WithEvents TBar As System.Windows.Forms.ToolBar
    Friend WithEvents TBarSep02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImgListTBar As System.Windows.Forms.ImageList
    Friend WithEvents TBarBtDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents PnlSkladniki As System.Windows.Forms.Panel
    Friend WithEvents PnlMiernikMierzy As System.Windows.Forms.Panel
    Friend WithEvents PnlSymbNazwa As System.Windows.Forms.Panel
    Friend WithEvents TxtCenaDodOpl As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTypMiernika))
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.CboJm = New System.Windows.Forms.ComboBox
        Me.LblJm = New System.Windows.Forms.Label
        Me.ChkStanPoprzedni = New System.Windows.Forms.CheckBox
        Me.LblSymbol = New System.Windows.Forms.Label
        Me.TxtSymbol = New System.Windows.Forms.TextBox
        Me.LblNazwa = New System.Windows.Forms.Label
        Me.TxtNazwa = New System.Windows.Forms.TextBox
        Me.GBoxRodzajPomiaru = New System.Windows.Forms.GroupBox
        Me.RbRodzajPomiaruUdzial = New System.Windows.Forms.RadioButton
        Me.RbRodzajPomiaruZuzycie = New System.Windows.Forms.RadioButton
        Me.GBox03 = New System.Windows.Forms.GroupBox
        Me.PnlListV = New System.Windows.Forms.Panel
        Me.ListVSkladniki = New System.Windows.Forms.ListView
        Me.CHNazwaSkladnika = New System.Windows.Forms.ColumnHeader
        Me.PnlTBar = New System.Windows.Forms.Panel
        Me.TBar = New System.Windows.Forms.ToolBar
        Me.TBarBtNew = New System.Windows.Forms.ToolBarButton
        Me.TBarSep02 = New System.Windows.Forms.ToolBarButton
        Me.TBarBtDelete = New System.Windows.Forms.ToolBarButton
        Me.ImgListTBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlFill = New System.Windows.Forms.Panel
        Me.PnlSkladniki = New System.Windows.Forms.Panel
        Me.PnlMiernikMierzy = New System.Windows.Forms.Panel
        Me.PnlSymbNazwa = New System.Windows.Forms.Panel
        Me.TxtCenaDodOpl = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.GBoxRodzajPomiaru.SuspendLayout()
        Me.GBox03.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.PnlTBar.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.PnlSkladniki.SuspendLayout()
        Me.PnlMiernikMierzy.SuspendLayout()
        Me.PnlSymbNazwa.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Size = New System.Drawing.Size(534, 518)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TxtCenaDodOpl)
        Me.GBox.Controls.Add(Me.Label2)
        Me.GBox.Controls.Add(Me.CboJm)
        Me.GBox.Controls.Add(Me.LblJm)
        Me.GBox.Controls.Add(Me.ChkStanPoprzedni)
        Me.GBox.Controls.Add(Me.LblSymbol)
        Me.GBox.Controls.Add(Me.TxtSymbol)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(534, 195)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'CboJm
        '
        Me.CboJm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboJm.Location = New System.Drawing.Point(14, 97)
        Me.CboJm.Name = "CboJm"
        Me.CboJm.Size = New System.Drawing.Size(96, 24)
        Me.CboJm.TabIndex = 24
        '
        'LblJm
        '
        Me.LblJm.Location = New System.Drawing.Point(14, 78)
        Me.LblJm.Name = "LblJm"
        Me.LblJm.Size = New System.Drawing.Size(87, 14)
        Me.LblJm.TabIndex = 23
        Me.LblJm.Text = "J.m."
        '
        'ChkStanPoprzedni
        '
        Me.ChkStanPoprzedni.Location = New System.Drawing.Point(130, 97)
        Me.ChkStanPoprzedni.Name = "ChkStanPoprzedni"
        Me.ChkStanPoprzedni.Size = New System.Drawing.Size(341, 28)
        Me.ChkStanPoprzedni.TabIndex = 22
        Me.ChkStanPoprzedni.Text = "Rejestruj stan poprzedni"
        '
        'LblSymbol
        '
        Me.LblSymbol.Location = New System.Drawing.Point(14, 18)
        Me.LblSymbol.Name = "LblSymbol"
        Me.LblSymbol.Size = New System.Drawing.Size(75, 14)
        Me.LblSymbol.TabIndex = 21
        Me.LblSymbol.Text = "Symbol"
        '
        'TxtSymbol
        '
        Me.TxtSymbol.Location = New System.Drawing.Point(14, 37)
        Me.TxtSymbol.MaxLength = 3
        Me.TxtSymbol.Name = "TxtSymbol"
        Me.TxtSymbol.Size = New System.Drawing.Size(96, 22)
        Me.TxtSymbol.TabIndex = 18
        Me.TxtSymbol.Tag = ""
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(130, 18)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(222, 14)
        Me.LblNazwa.TabIndex = 20
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(130, 37)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(388, 22)
        Me.TxtNazwa.TabIndex = 19
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'GBoxRodzajPomiaru
        '
        Me.GBoxRodzajPomiaru.Controls.Add(Me.RbRodzajPomiaruUdzial)
        Me.GBoxRodzajPomiaru.Controls.Add(Me.RbRodzajPomiaruZuzycie)
        Me.GBoxRodzajPomiaru.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxRodzajPomiaru.Location = New System.Drawing.Point(0, 0)
        Me.GBoxRodzajPomiaru.Name = "GBoxRodzajPomiaru"
        Me.GBoxRodzajPomiaru.Size = New System.Drawing.Size(534, 92)
        Me.GBoxRodzajPomiaru.TabIndex = 1
        Me.GBoxRodzajPomiaru.TabStop = False
        Me.GBoxRodzajPomiaru.Text = "Miernik mierzy"
        '
        'RbRodzajPomiaruUdzial
        '
        Me.RbRodzajPomiaruUdzial.Location = New System.Drawing.Point(264, 32)
        Me.RbRodzajPomiaruUdzial.Name = "RbRodzajPomiaruUdzial"
        Me.RbRodzajPomiaruUdzial.Size = New System.Drawing.Size(193, 28)
        Me.RbRodzajPomiaruUdzial.TabIndex = 1
        Me.RbRodzajPomiaruUdzial.Text = "Udział w zużyciu"
        '
        'RbRodzajPomiaruZuzycie
        '
        Me.RbRodzajPomiaruZuzycie.Checked = True
        Me.RbRodzajPomiaruZuzycie.Location = New System.Drawing.Point(43, 32)
        Me.RbRodzajPomiaruZuzycie.Name = "RbRodzajPomiaruZuzycie"
        Me.RbRodzajPomiaruZuzycie.Size = New System.Drawing.Size(181, 28)
        Me.RbRodzajPomiaruZuzycie.TabIndex = 0
        Me.RbRodzajPomiaruZuzycie.TabStop = True
        Me.RbRodzajPomiaruZuzycie.Text = "Faktyczne zużycie"
        '
        'GBox03
        '
        Me.GBox03.Controls.Add(Me.PnlListV)
        Me.GBox03.Controls.Add(Me.PnlTBar)
        Me.GBox03.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox03.Location = New System.Drawing.Point(0, 0)
        Me.GBox03.Name = "GBox03"
        Me.GBox03.Size = New System.Drawing.Size(534, 231)
        Me.GBox03.TabIndex = 2
        Me.GBox03.TabStop = False
        Me.GBox03.Text = "Składniki rozliczane przez miernik"
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListVSkladniki)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(3, 50)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Padding = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.PnlListV.Size = New System.Drawing.Size(528, 178)
        Me.PnlListV.TabIndex = 3
        '
        'ListVSkladniki
        '
        Me.ListVSkladniki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwaSkladnika})
        Me.ListVSkladniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVSkladniki.HideSelection = False
        Me.ListVSkladniki.Location = New System.Drawing.Point(8, 0)
        Me.ListVSkladniki.MultiSelect = False
        Me.ListVSkladniki.Name = "ListVSkladniki"
        Me.ListVSkladniki.Size = New System.Drawing.Size(512, 178)
        Me.ListVSkladniki.TabIndex = 7
        Me.ListVSkladniki.UseCompatibleStateImageBehavior = False
        Me.ListVSkladniki.View = System.Windows.Forms.View.Details
        '
        'CHNazwaSkladnika
        '
        Me.CHNazwaSkladnika.Text = "Nazwa składnika"
        Me.CHNazwaSkladnika.Width = 300
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.TBar)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(3, 18)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.PnlTBar.Size = New System.Drawing.Size(528, 32)
        Me.PnlTBar.TabIndex = 2
        '
        'TBar
        '
        Me.TBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarBtNew, Me.TBarSep02, Me.TBarBtDelete})
        Me.TBar.Divider = False
        Me.TBar.DropDownArrows = True
        Me.TBar.ImageList = Me.ImgListTBar
        Me.TBar.Location = New System.Drawing.Point(10, 0)
        Me.TBar.Name = "TBar"
        Me.TBar.ShowToolTips = True
        Me.TBar.Size = New System.Drawing.Size(518, 26)
        Me.TBar.TabIndex = 0
        '
        'TBarBtNew
        '
        Me.TBarBtNew.ImageIndex = 0
        Me.TBarBtNew.Name = "TBarBtNew"
        Me.TBarBtNew.Tag = "NEW"
        Me.TBarBtNew.ToolTipText = "Przypisz składnik"
        '
        'TBarSep02
        '
        Me.TBarSep02.Name = "TBarSep02"
        Me.TBarSep02.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarBtDelete
        '
        Me.TBarBtDelete.ImageIndex = 1
        Me.TBarBtDelete.Name = "TBarBtDelete"
        Me.TBarBtDelete.Tag = "DELETE"
        Me.TBarBtDelete.ToolTipText = "Usuń"
        '
        'ImgListTBar
        '
        Me.ImgListTBar.ImageStream = CType(resources.GetObject("ImgListTBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTBar.Images.SetKeyName(0, "")
        Me.ImgListTBar.Images.SetKeyName(1, "")
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.PnlSkladniki)
        Me.PnlFill.Controls.Add(Me.PnlMiernikMierzy)
        Me.PnlFill.Controls.Add(Me.PnlSymbNazwa)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(534, 518)
        Me.PnlFill.TabIndex = 3
        '
        'PnlSkladniki
        '
        Me.PnlSkladniki.Controls.Add(Me.GBox03)
        Me.PnlSkladniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlSkladniki.Location = New System.Drawing.Point(0, 287)
        Me.PnlSkladniki.Name = "PnlSkladniki"
        Me.PnlSkladniki.Size = New System.Drawing.Size(534, 231)
        Me.PnlSkladniki.TabIndex = 2
        '
        'PnlMiernikMierzy
        '
        Me.PnlMiernikMierzy.Controls.Add(Me.GBoxRodzajPomiaru)
        Me.PnlMiernikMierzy.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlMiernikMierzy.Location = New System.Drawing.Point(0, 195)
        Me.PnlMiernikMierzy.Name = "PnlMiernikMierzy"
        Me.PnlMiernikMierzy.Size = New System.Drawing.Size(534, 92)
        Me.PnlMiernikMierzy.TabIndex = 1
        '
        'PnlSymbNazwa
        '
        Me.PnlSymbNazwa.Controls.Add(Me.GBox)
        Me.PnlSymbNazwa.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlSymbNazwa.Location = New System.Drawing.Point(0, 0)
        Me.PnlSymbNazwa.Name = "PnlSymbNazwa"
        Me.PnlSymbNazwa.Size = New System.Drawing.Size(534, 195)
        Me.PnlSymbNazwa.TabIndex = 0
        '
        'TxtCenaDodOpl
        '
        Me.TxtCenaDodOpl.Location = New System.Drawing.Point(424, 145)
        Me.TxtCenaDodOpl.MaxLength = 10
        Me.TxtCenaDodOpl.Name = "TxtCenaDodOpl"
        Me.TxtCenaDodOpl.Size = New System.Drawing.Size(94, 22)
        Me.TxtCenaDodOpl.TabIndex = 25
        Me.TxtCenaDodOpl.Text = "0,00"
        Me.TxtCenaDodOpl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 148)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(380, 17)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Cena netto dodatkowej opłaty np. za abonament lub odczyt"
        '
        'frmTypMiernika
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(534, 555)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTypMiernika"
        Me.Text = "Rodzaj / typ miernika"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.GBoxRodzajPomiaru.ResumeLayout(False)
        Me.GBox03.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.PnlFill.ResumeLayout(False)
        Me.PnlSkladniki.ResumeLayout(False)
        Me.PnlMiernikMierzy.ResumeLayout(False)
        Me.PnlSymbNazwa.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
