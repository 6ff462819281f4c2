<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormularz
    Inherits frmBaseDbItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormularz))
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.PnlTab = New System.Windows.Forms.Panel()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.PnlBtTop = New System.Windows.Forms.Panel()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.BtPrint = New System.Windows.Forms.Button()
        Me.BtOblicz = New System.Windows.Forms.Button()
        Me.BtEksport = New System.Windows.Forms.Button()
        Me.PanelFill.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        Me.PnlTab.SuspendLayout()
        Me.PnlBtTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlMain)
        Me.PanelFill.Size = New System.Drawing.Size(1019, 617)
        '
        'PnlMain
        '
        Me.PnlMain.AutoScroll = True
        Me.PnlMain.Controls.Add(Me.PnlTab)
        Me.PnlMain.Controls.Add(Me.PnlBtTop)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 0)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(1019, 617)
        Me.PnlMain.TabIndex = 0
        '
        'PnlTab
        '
        Me.PnlTab.Controls.Add(Me.Tab)
        Me.PnlTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlTab.Location = New System.Drawing.Point(0, 51)
        Me.PnlTab.Name = "PnlTab"
        Me.PnlTab.Size = New System.Drawing.Size(1019, 566)
        Me.PnlTab.TabIndex = 2
        '
        'Tab
        '
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(1019, 566)
        Me.Tab.TabIndex = 0
        '
        'PnlBtTop
        '
        Me.PnlBtTop.Controls.Add(Me.BtEksport)
        Me.PnlBtTop.Controls.Add(Me.TxtNazwa)
        Me.PnlBtTop.Controls.Add(Me.BtPrint)
        Me.PnlBtTop.Controls.Add(Me.BtOblicz)
        Me.PnlBtTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlBtTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlBtTop.Name = "PnlBtTop"
        Me.PnlBtTop.Size = New System.Drawing.Size(1019, 51)
        Me.PnlBtTop.TabIndex = 1
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 14)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(703, 22)
        Me.TxtNazwa.TabIndex = 2
        '
        'BtPrint
        '
        Me.BtPrint.Location = New System.Drawing.Point(822, 9)
        Me.BtPrint.Name = "BtPrint"
        Me.BtPrint.Size = New System.Drawing.Size(89, 32)
        Me.BtPrint.TabIndex = 1
        Me.BtPrint.Text = "Drukuj"
        Me.BtPrint.UseVisualStyleBackColor = True
        '
        'BtOblicz
        '
        Me.BtOblicz.Location = New System.Drawing.Point(721, 9)
        Me.BtOblicz.Name = "BtOblicz"
        Me.BtOblicz.Size = New System.Drawing.Size(95, 32)
        Me.BtOblicz.TabIndex = 0
        Me.BtOblicz.Text = "Oblicz"
        Me.BtOblicz.UseVisualStyleBackColor = True
        '
        'BtEksport
        '
        Me.BtEksport.Location = New System.Drawing.Point(918, 9)
        Me.BtEksport.Name = "BtEksport"
        Me.BtEksport.Size = New System.Drawing.Size(89, 32)
        Me.BtEksport.TabIndex = 3
        Me.BtEksport.Text = "Eksportuj"
        Me.BtEksport.UseVisualStyleBackColor = True
        '
        'frmFormularz
        '
        Me.ClientSize = New System.Drawing.Size(1019, 654)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFormularz"
        Me.Text = "Formularz"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlMain.ResumeLayout(False)
        Me.PnlTab.ResumeLayout(False)
        Me.PnlBtTop.ResumeLayout(False)
        Me.PnlBtTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlMain As Panel
    Friend WithEvents PnlTab As Panel
    Friend WithEvents Tab As TabControl
    Friend WithEvents PnlBtTop As Panel
    Friend WithEvents BtOblicz As Button
    Friend WithEvents BtPrint As Button
    Friend WithEvents TxtNazwa As TextBox
    Friend WithEvents BtEksport As Button
End Class
