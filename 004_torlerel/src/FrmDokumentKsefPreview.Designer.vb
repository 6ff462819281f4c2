<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDokumentKsefPreview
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
        Me.WBPreview = New System.Windows.Forms.WebBrowser()
        Me.PanelPrint = New System.Windows.Forms.Panel()
        Me.BtPrint = New System.Windows.Forms.Button()
        Me.PanelFill.SuspendLayout()
        Me.PanelBottom.SuspendLayout()
        Me.PanelPrint.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.WBPreview)
        Me.PanelFill.Size = New System.Drawing.Size(884, 560)
        '
        'PanelBottom
        '
        Me.PanelBottom.Controls.Add(Me.PanelPrint)
        '
        'WBPreview
        '
        Me.WBPreview.AllowWebBrowserDrop = False
        Me.WBPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WBPreview.IsWebBrowserContextMenuEnabled = False
        Me.WBPreview.Name = "WBPreview"
        Me.WBPreview.TabIndex = 0
        Me.WBPreview.WebBrowserShortcutsEnabled = False
        '
        'PanelPrint
        '
        Me.PanelPrint.Controls.Add(Me.BtPrint)
        Me.PanelPrint.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelPrint.Name = "PanelPrint"
        Me.PanelPrint.Size = New System.Drawing.Size(101, 37)
        Me.PanelPrint.TabIndex = 505
        '
        'BtPrint
        '
        Me.BtPrint.Location = New System.Drawing.Point(5, 5)
        Me.BtPrint.Name = "BtPrint"
        Me.BtPrint.Size = New System.Drawing.Size(90, 27)
        Me.BtPrint.TabIndex = 103
        Me.BtPrint.Tag = "PRINT"
        Me.BtPrint.Text = "&Drukuj"
        '
        'FrmDokumentKsefPreview
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(884, 597)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Name = "FrmDokumentKsefPreview"
        Me.Text = "Dokument Ksef"
        Me.PanelFill.ResumeLayout(False)
        Me.PanelBottom.ResumeLayout(False)
        Me.PanelPrint.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents WBPreview As System.Windows.Forms.WebBrowser
    Friend WithEvents PanelPrint As System.Windows.Forms.Panel
    Friend WithEvents BtPrint As System.Windows.Forms.Button
End Class
