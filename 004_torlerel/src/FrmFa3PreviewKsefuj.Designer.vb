<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFa3PreviewKsefuj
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
        Me.ListVDokumenty = New System.Windows.Forms.ListView()
        Me.CHNrDokumentu = New System.Windows.Forms.ColumnHeader()
        Me.WBPreview = New System.Windows.Forms.WebBrowser()
        Me.PanelFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.WBPreview)
        Me.PanelFill.Controls.Add(Me.ListVDokumenty)
        Me.PanelFill.Size = New System.Drawing.Size(984, 560)
        '
        'ListVDokumenty
        '
        Me.ListVDokumenty.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNrDokumentu})
        Me.ListVDokumenty.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListVDokumenty.FullRowSelect = True
        Me.ListVDokumenty.HideSelection = False
        Me.ListVDokumenty.MultiSelect = False
        Me.ListVDokumenty.Name = "ListVDokumenty"
        Me.ListVDokumenty.Size = New System.Drawing.Size(200, 560)
        Me.ListVDokumenty.TabIndex = 0
        Me.ListVDokumenty.Tag = "DEFAULT"
        Me.ListVDokumenty.View = System.Windows.Forms.View.Details
        '
        'CHNrDokumentu
        '
        Me.CHNrDokumentu.Text = "Nr dokumentu"
        Me.CHNrDokumentu.Width = 180
        '
        'WBPreview
        '
        Me.WBPreview.AllowWebBrowserDrop = False
        Me.WBPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WBPreview.IsWebBrowserContextMenuEnabled = False
        Me.WBPreview.Name = "WBPreview"
        Me.WBPreview.TabIndex = 1
        Me.WBPreview.WebBrowserShortcutsEnabled = False
        '
        'FrmFa3PreviewKsefuj
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(984, 597)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Name = "FrmFa3PreviewKsefuj"
        Me.Text = "Podgląd dokumentów do wysłania do Ksef"
        Me.PanelFill.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ListVDokumenty As System.Windows.Forms.ListView
    Friend WithEvents CHNrDokumentu As System.Windows.Forms.ColumnHeader
    Friend WithEvents WBPreview As System.Windows.Forms.WebBrowser
End Class
