<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public NotInheritable Class FrmPrintTarczaEnergetyczna
    Inherits torlerel.frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtTrescPodsumowania = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtIloscMiesiecyRok = New System.Windows.Forms.TextBox()
        Me.CboTekst = New System.Windows.Forms.ComboBox()
        Me.LblTekst = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ListVSkladniki = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxMnuStripListV = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuStripListVNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStripListVOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuStripListVDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.CtxMnuStripListV.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox2)
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(941, 516)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtTrescPodsumowania)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtIloscMiesiecyRok)
        Me.GroupBox1.Controls.Add(Me.CboTekst)
        Me.GroupBox1.Controls.Add(Me.LblTekst)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(941, 211)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 133)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(468, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Tekst podsumowania (na końcu tekstu program dołączy wyliczoną kwotę)"
        '
        'TxtTrescPodsumowania
        '
        Me.TxtTrescPodsumowania.Location = New System.Drawing.Point(15, 154)
        Me.TxtTrescPodsumowania.MaxLength = 200
        Me.TxtTrescPodsumowania.Name = "TxtTrescPodsumowania"
        Me.TxtTrescPodsumowania.Size = New System.Drawing.Size(914, 22)
        Me.TxtTrescPodsumowania.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(282, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Ilość miesięcy dla wyliczenia rocznej obniżki"
        '
        'TxtIloscMiesiecyRok
        '
        Me.TxtIloscMiesiecyRok.Location = New System.Drawing.Point(363, 85)
        Me.TxtIloscMiesiecyRok.MaxLength = 2
        Me.TxtIloscMiesiecyRok.Name = "TxtIloscMiesiecyRok"
        Me.TxtIloscMiesiecyRok.Size = New System.Drawing.Size(100, 22)
        Me.TxtIloscMiesiecyRok.TabIndex = 5
        Me.TxtIloscMiesiecyRok.Text = "12"
        Me.TxtIloscMiesiecyRok.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CboTekst
        '
        Me.CboTekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTekst.FormattingEnabled = True
        Me.CboTekst.Location = New System.Drawing.Point(12, 35)
        Me.CboTekst.Name = "CboTekst"
        Me.CboTekst.Size = New System.Drawing.Size(451, 24)
        Me.CboTekst.TabIndex = 3
        '
        'LblTekst
        '
        Me.LblTekst.AutoSize = True
        Me.LblTekst.Location = New System.Drawing.Point(9, 14)
        Me.LblTekst.Name = "LblTekst"
        Me.LblTekst.Size = New System.Drawing.Size(164, 17)
        Me.LblTekst.TabIndex = 4
        Me.LblTekst.Text = "Na wydruku umieść tekst"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ListVSkladniki)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 211)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(941, 305)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Składniki"
        '
        'ListVSkladniki
        '
        Me.ListVSkladniki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListVSkladniki.ContextMenuStrip = Me.CtxMnuStripListV
        Me.ListVSkladniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVSkladniki.HideSelection = False
        Me.ListVSkladniki.Location = New System.Drawing.Point(3, 18)
        Me.ListVSkladniki.MultiSelect = False
        Me.ListVSkladniki.Name = "ListVSkladniki"
        Me.ListVSkladniki.Size = New System.Drawing.Size(935, 284)
        Me.ListVSkladniki.TabIndex = 0
        Me.ListVSkladniki.UseCompatibleStateImageBehavior = False
        Me.ListVSkladniki.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Nazwa składnika"
        Me.ColumnHeader1.Width = 200
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Szczegóły taryfy"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 120
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Cena zal. bez tarczy"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 150
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Cena zal. z tarczą"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 150
        '
        'CtxMnuStripListV
        '
        Me.CtxMnuStripListV.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuStripListV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStripListVNew, Me.CtxMnuStripListVOpen, Me.ToolStripSeparator1, Me.CtxMnuStripListVDelete})
        Me.CtxMnuStripListV.Name = "CtxMnuStripListV"
        Me.CtxMnuStripListV.Size = New System.Drawing.Size(122, 82)
        '
        'CtxMnuStripListVNew
        '
        Me.CtxMnuStripListVNew.Name = "CtxMnuStripListVNew"
        Me.CtxMnuStripListVNew.Size = New System.Drawing.Size(121, 24)
        Me.CtxMnuStripListVNew.Tag = "NEWSKLADNIK"
        Me.CtxMnuStripListVNew.Text = "Dodaj"
        '
        'CtxMnuStripListVOpen
        '
        Me.CtxMnuStripListVOpen.Name = "CtxMnuStripListVOpen"
        Me.CtxMnuStripListVOpen.Size = New System.Drawing.Size(121, 24)
        Me.CtxMnuStripListVOpen.Tag = "OPENSKLADNIK"
        Me.CtxMnuStripListVOpen.Text = "Edycja"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(118, 6)
        '
        'CtxMnuStripListVDelete
        '
        Me.CtxMnuStripListVDelete.Name = "CtxMnuStripListVDelete"
        Me.CtxMnuStripListVDelete.Size = New System.Drawing.Size(121, 24)
        Me.CtxMnuStripListVDelete.Tag = "DELETESKLADNIK"
        Me.CtxMnuStripListVDelete.Text = "Usuń"
        '
        'FrmPrintTarczaEnergetyczna
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(941, 553)
        Me.Name = "FrmPrintTarczaEnergetyczna"
        Me.Text = "Wydruk informacji - tarcza energetyczna"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.CtxMnuStripListV.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CboTekst As System.Windows.Forms.ComboBox
    Friend WithEvents LblTekst As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtIloscMiesiecyRok As System.Windows.Forms.TextBox
    Friend WithEvents CtxMnuStripListV As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuStripListVNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuStripListVOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuStripListVDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListVSkladniki As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtTrescPodsumowania As TextBox
End Class
