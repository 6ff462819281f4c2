<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFindDokumentyKsWyniki
    Inherits torlerel.frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows. 
    'Nie należy tego modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFindDokumentyKsWyniki))
        Me.PnlFill = New System.Windows.Forms.Panel
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.ListV = New System.Windows.Forms.ListView
        Me.CHEwidencja = New System.Windows.Forms.ColumnHeader
        Me.CHKNumerDokumentu = New System.Windows.Forms.ColumnHeader
        Me.CHData = New System.Windows.Forms.ColumnHeader
        Me.CHTresc = New System.Windows.Forms.ColumnHeader
        Me.CHOpis = New System.Windows.Forms.ColumnHeader
        Me.CHKwotaWn = New System.Windows.Forms.ColumnHeader
        Me.CHKwotaMa = New System.Windows.Forms.ColumnHeader
        Me.CHKUlica = New System.Windows.Forms.ColumnHeader
        Me.PanelFill.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Size = New System.Drawing.Size(1255, 519)
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBox)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(1255, 519)
        Me.PnlFill.TabIndex = 0
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.ListV)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(1255, 519)
        Me.GBox.TabIndex = 1
        Me.GBox.TabStop = False
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHEwidencja, Me.CHKUlica, Me.CHKNumerDokumentu, Me.CHData, Me.CHTresc, Me.CHOpis, Me.CHKwotaWn, Me.CHKwotaMa})
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(3, 16)
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(1249, 500)
        Me.ListV.TabIndex = 0
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHEwidencja
        '
        Me.CHEwidencja.Text = "Ewidencja"
        Me.CHEwidencja.Width = 200
        '
        'CHKNumerDokumentu
        '
        Me.CHKNumerDokumentu.Text = "Nr dokumentu"
        Me.CHKNumerDokumentu.Width = 150
        '
        'CHData
        '
        Me.CHData.Text = "Data dok."
        Me.CHData.Width = 90
        '
        'CHTresc
        '
        Me.CHTresc.Text = "Treść"
        Me.CHTresc.Width = 200
        '
        'CHOpis
        '
        Me.CHOpis.Text = "Opis"
        Me.CHOpis.Width = 180
        '
        'CHKwotaWn
        '
        Me.CHKwotaWn.Text = "Kwota Wn"
        Me.CHKwotaWn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHKwotaWn.Width = 120
        '
        'CHKwotaMa
        '
        Me.CHKwotaMa.Text = "Kwota Ma"
        Me.CHKwotaMa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHKwotaMa.Width = 120
        '
        'CHKUlica
        '
        Me.CHKUlica.Text = "Ulica"
        Me.CHKUlica.Width = 80
        '
        'frmFindDokumentyKsWyniki
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(1255, 556)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFindDokumentyKsWyniki"
        Me.Text = "Wyniki wyszukiwania"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents CHEwidencja As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHKNumerDokumentu As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHData As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHTresc As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHOpis As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHKwotaWn As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHKwotaMa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHKUlica As System.Windows.Forms.ColumnHeader
End Class
