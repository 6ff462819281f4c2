<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrintTarczaEnergetycznaSkladnik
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
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ListVPozycje = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxMnuStripListV = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuStripListVNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStripListVOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuStripListVDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCenaZalTarcza = New System.Windows.Forms.TextBox()
        Me.TxtCenaZalBezTarczy = New System.Windows.Forms.TextBox()
        Me.LblSkladnik = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.CtxMnuStripListV.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(644, 346)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ListVPozycje)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtCenaZalTarcza)
        Me.GroupBox1.Controls.Add(Me.TxtCenaZalBezTarczy)
        Me.GroupBox1.Controls.Add(Me.LblSkladnik)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(644, 346)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'ListVPozycje
        '
        Me.ListVPozycje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListVPozycje.ContextMenuStrip = Me.CtxMnuStripListV
        Me.ListVPozycje.HideSelection = False
        Me.ListVPozycje.Location = New System.Drawing.Point(15, 192)
        Me.ListVPozycje.MultiSelect = False
        Me.ListVPozycje.Name = "ListVPozycje"
        Me.ListVPozycje.Size = New System.Drawing.Size(610, 134)
        Me.ListVPozycje.TabIndex = 14
        Me.ListVPozycje.UseCompatibleStateImageBehavior = False
        Me.ListVPozycje.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Nazwa pozycji taryfy"
        Me.ColumnHeader1.Width = 250
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Cena bez tarczy"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 150
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Cena z tarczą"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 150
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
        Me.CtxMnuStripListVNew.Tag = "NEWPOZYCJA"
        Me.CtxMnuStripListVNew.Text = "Dodaj"
        '
        'CtxMnuStripListVOpen
        '
        Me.CtxMnuStripListVOpen.Name = "CtxMnuStripListVOpen"
        Me.CtxMnuStripListVOpen.Size = New System.Drawing.Size(121, 24)
        Me.CtxMnuStripListVOpen.Tag = "OPENPOZYCJA"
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
        Me.CtxMnuStripListVDelete.Tag = "DELETEPOZYCJA"
        Me.CtxMnuStripListVDelete.Text = "Usuń"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(428, 17)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Cena wynikająca z zastosowania rządowego mechanizmu wsparcia"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(450, 17)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Cena wynikająca z obowiązującej taryfy lub cennika sprzedawcy ciepła"
        '
        'TxtCenaZalTarcza
        '
        Me.TxtCenaZalTarcza.Location = New System.Drawing.Point(525, 98)
        Me.TxtCenaZalTarcza.MaxLength = 10
        Me.TxtCenaZalTarcza.Name = "TxtCenaZalTarcza"
        Me.TxtCenaZalTarcza.Size = New System.Drawing.Size(100, 22)
        Me.TxtCenaZalTarcza.TabIndex = 4
        Me.TxtCenaZalTarcza.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtCenaZalBezTarczy
        '
        Me.TxtCenaZalBezTarczy.Location = New System.Drawing.Point(525, 55)
        Me.TxtCenaZalBezTarczy.MaxLength = 10
        Me.TxtCenaZalBezTarczy.Name = "TxtCenaZalBezTarczy"
        Me.TxtCenaZalBezTarczy.Size = New System.Drawing.Size(100, 22)
        Me.TxtCenaZalBezTarczy.TabIndex = 3
        Me.TxtCenaZalBezTarczy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblSkladnik
        '
        Me.LblSkladnik.AutoSize = True
        Me.LblSkladnik.Location = New System.Drawing.Point(12, 18)
        Me.LblSkladnik.Name = "LblSkladnik"
        Me.LblSkladnik.Size = New System.Drawing.Size(61, 17)
        Me.LblSkladnik.TabIndex = 0
        Me.LblSkladnik.Text = "Skladnik"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 165)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(276, 17)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Dodatkowe informacje o taryfach dostawcy"
        '
        'FrmPrintTarczaEnergetycznaSkladnik
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(644, 383)
        Me.Name = "FrmPrintTarczaEnergetycznaSkladnik"
        Me.Text = "Parametry składnika"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.CtxMnuStripListV.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtCenaZalTarcza As System.Windows.Forms.TextBox
    Friend WithEvents TxtCenaZalBezTarczy As System.Windows.Forms.TextBox
    Friend WithEvents LblSkladnik As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListVPozycje As System.Windows.Forms.ListView
    Friend WithEvents CtxMnuStripListV As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuStripListVNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuStripListVOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuStripListVDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
