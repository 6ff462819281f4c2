<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintZasobyLiczniki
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
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.RbWlasciciel = New System.Windows.Forms.RadioButton()
        Me.RbPlatnik = New System.Windows.Forms.RadioButton()
        Me.ChkPrintPlatnikWlasciciel = New System.Windows.Forms.CheckBox()
        Me.ChkTypyMiernikow = New System.Windows.Forms.CheckBox()
        Me.ListVTypyMiernikow = New System.Windows.Forms.ListView()
        Me.CHNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(413, 406)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.ListVTypyMiernikow)
        Me.GBox.Controls.Add(Me.ChkTypyMiernikow)
        Me.GBox.Controls.Add(Me.RbWlasciciel)
        Me.GBox.Controls.Add(Me.RbPlatnik)
        Me.GBox.Controls.Add(Me.ChkPrintPlatnikWlasciciel)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(413, 406)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'RbWlasciciel
        '
        Me.RbWlasciciel.AutoSize = True
        Me.RbWlasciciel.Location = New System.Drawing.Point(33, 104)
        Me.RbWlasciciel.Name = "RbWlasciciel"
        Me.RbWlasciciel.Size = New System.Drawing.Size(141, 21)
        Me.RbWlasciciel.TabIndex = 2
        Me.RbWlasciciel.TabStop = True
        Me.RbWlasciciel.Text = "Nazwę właściciela"
        Me.RbWlasciciel.UseVisualStyleBackColor = True
        '
        'RbPlatnik
        '
        Me.RbPlatnik.AutoSize = True
        Me.RbPlatnik.Location = New System.Drawing.Point(33, 65)
        Me.RbPlatnik.Name = "RbPlatnik"
        Me.RbPlatnik.Size = New System.Drawing.Size(124, 21)
        Me.RbPlatnik.TabIndex = 1
        Me.RbPlatnik.TabStop = True
        Me.RbPlatnik.Text = "Nazwę płatnika"
        Me.RbPlatnik.UseVisualStyleBackColor = True
        '
        'ChkPrintPlatnikWlasciciel
        '
        Me.ChkPrintPlatnikWlasciciel.AutoSize = True
        Me.ChkPrintPlatnikWlasciciel.Location = New System.Drawing.Point(12, 21)
        Me.ChkPrintPlatnikWlasciciel.Name = "ChkPrintPlatnikWlasciciel"
        Me.ChkPrintPlatnikWlasciciel.Size = New System.Drawing.Size(224, 21)
        Me.ChkPrintPlatnikWlasciciel.TabIndex = 0
        Me.ChkPrintPlatnikWlasciciel.Text = "Na wydruku umieść dodatkowo"
        Me.ChkPrintPlatnikWlasciciel.UseVisualStyleBackColor = True
        '
        'ChkTypyMiernikow
        '
        Me.ChkTypyMiernikow.AutoSize = True
        Me.ChkTypyMiernikow.Location = New System.Drawing.Point(12, 168)
        Me.ChkTypyMiernikow.Name = "ChkTypyMiernikow"
        Me.ChkTypyMiernikow.Size = New System.Drawing.Size(304, 21)
        Me.ChkTypyMiernikow.TabIndex = 3
        Me.ChkTypyMiernikow.Text = "Uwzględnij tylko wybrane rodzaje mierników"
        Me.ChkTypyMiernikow.UseVisualStyleBackColor = True
        '
        'ListVTypyMiernikow
        '
        Me.ListVTypyMiernikow.CheckBoxes = True
        Me.ListVTypyMiernikow.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa})
        Me.ListVTypyMiernikow.HideSelection = False
        Me.ListVTypyMiernikow.Location = New System.Drawing.Point(12, 195)
        Me.ListVTypyMiernikow.Name = "ListVTypyMiernikow"
        Me.ListVTypyMiernikow.Size = New System.Drawing.Size(389, 205)
        Me.ListVTypyMiernikow.TabIndex = 4
        Me.ListVTypyMiernikow.UseCompatibleStateImageBehavior = False
        Me.ListVTypyMiernikow.View = System.Windows.Forms.View.Details
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Rodzaj miernika"
        Me.CHNazwa.Width = 300
        '
        'frmPrintZasobyLiczniki
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(413, 443)
        Me.Name = "frmPrintZasobyLiczniki"
        Me.Text = "Parametry wydruku"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents RbWlasciciel As System.Windows.Forms.RadioButton
    Friend WithEvents RbPlatnik As System.Windows.Forms.RadioButton
    Friend WithEvents ChkPrintPlatnikWlasciciel As System.Windows.Forms.CheckBox
    Friend WithEvents ListVTypyMiernikow As System.Windows.Forms.ListView
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents ChkTypyMiernikow As System.Windows.Forms.CheckBox
End Class
