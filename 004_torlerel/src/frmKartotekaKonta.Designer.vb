<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKartotekaKonta
    Inherits frmBaseDataGrid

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
    Friend WithEvents StBarPnlBo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StBarPnlBoWn As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StBarPnlBoMa As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StBarPnlObroty As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StBarPnlObrotyWn As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StBarPnlObrotyMa As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StBarPnlSaldo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StBarPnlSaldoWn As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StBarPnlSaldoMa As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StBarPnlSep As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StStripSuma As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StStripSumaObrWn As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StStripSumaObrMa As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StStripSumaSaldoWn As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StStripSumaSaldoMa As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StBarPnlObrotyNar As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StBarPnlObrNarWn As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StBarPnlObrNarMa As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StBar As System.Windows.Forms.StatusBar

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKartotekaKonta))
        Me.StBar = New System.Windows.Forms.StatusBar
        Me.StBarPnlBo = New System.Windows.Forms.StatusBarPanel
        Me.StBarPnlBoWn = New System.Windows.Forms.StatusBarPanel
        Me.StBarPnlBoMa = New System.Windows.Forms.StatusBarPanel
        Me.StBarPnlObroty = New System.Windows.Forms.StatusBarPanel
        Me.StBarPnlObrotyWn = New System.Windows.Forms.StatusBarPanel
        Me.StBarPnlObrotyMa = New System.Windows.Forms.StatusBarPanel
        Me.StBarPnlObrotyNar = New System.Windows.Forms.StatusBarPanel
        Me.StBarPnlObrNarWn = New System.Windows.Forms.StatusBarPanel
        Me.StBarPnlObrNarMa = New System.Windows.Forms.StatusBarPanel
        Me.StBarPnlSaldo = New System.Windows.Forms.StatusBarPanel
        Me.StBarPnlSaldoWn = New System.Windows.Forms.StatusBarPanel
        Me.StBarPnlSaldoMa = New System.Windows.Forms.StatusBarPanel
        Me.StBarPnlSep = New System.Windows.Forms.StatusBarPanel
        Me.StStripSuma = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.StStripSumaObrWn = New System.Windows.Forms.ToolStripStatusLabel
        Me.StStripSumaObrMa = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel
        Me.StStripSumaSaldoWn = New System.Windows.Forms.ToolStripStatusLabel
        Me.StStripSumaSaldoMa = New System.Windows.Forms.ToolStripStatusLabel
        Me.PnlTBar.SuspendLayout()
        Me.PnlBottomControls.SuspendLayout()
        CType(Me.StBarPnlBo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StBarPnlBoWn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StBarPnlBoMa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StBarPnlObroty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StBarPnlObrotyWn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StBarPnlObrotyMa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StBarPnlObrotyNar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StBarPnlObrNarWn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StBarPnlObrNarMa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StBarPnlSaldo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StBarPnlSaldoWn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StBarPnlSaldoMa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StBarPnlSep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StStripSuma.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlTopControls
        '
        Me.PnlTopControls.Location = New System.Drawing.Point(0, 37)
        Me.PnlTopControls.Size = New System.Drawing.Size(1141, 0)
        '
        'PnlTBar
        '
        Me.PnlTBar.Size = New System.Drawing.Size(1141, 37)
        '
        'PnlBottomControls
        '
        Me.PnlBottomControls.Controls.Add(Me.StStripSuma)
        Me.PnlBottomControls.Controls.Add(Me.StBar)
        Me.PnlBottomControls.Location = New System.Drawing.Point(0, 517)
        Me.PnlBottomControls.Size = New System.Drawing.Size(1141, 62)
        '
        'StBar
        '
        Me.StBar.Location = New System.Drawing.Point(0, 27)
        Me.StBar.Name = "StBar"
        Me.StBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StBarPnlBo, Me.StBarPnlBoWn, Me.StBarPnlBoMa, Me.StBarPnlObroty, Me.StBarPnlObrotyWn, Me.StBarPnlObrotyMa, Me.StBarPnlObrotyNar, Me.StBarPnlObrNarWn, Me.StBarPnlObrNarMa, Me.StBarPnlSaldo, Me.StBarPnlSaldoWn, Me.StBarPnlSaldoMa, Me.StBarPnlSep})
        Me.StBar.ShowPanels = True
        Me.StBar.Size = New System.Drawing.Size(1141, 35)
        Me.StBar.TabIndex = 17
        '
        'StBarPnlBo
        '
        Me.StBarPnlBo.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StBarPnlBo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StBarPnlBo.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.StBarPnlBo.Name = "StBarPnlBo"
        Me.StBarPnlBo.Text = "Bilans otwarcia:"
        Me.StBarPnlBo.Width = 222
        '
        'StBarPnlBoWn
        '
        Me.StBarPnlBoWn.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StBarPnlBoWn.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StBarPnlBoWn.MinWidth = 80
        Me.StBarPnlBoWn.Name = "StBarPnlBoWn"
        Me.StBarPnlBoWn.Text = "0,00"
        Me.StBarPnlBoWn.Width = 80
        '
        'StBarPnlBoMa
        '
        Me.StBarPnlBoMa.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StBarPnlBoMa.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StBarPnlBoMa.MinWidth = 80
        Me.StBarPnlBoMa.Name = "StBarPnlBoMa"
        Me.StBarPnlBoMa.Text = "0,00"
        Me.StBarPnlBoMa.Width = 80
        '
        'StBarPnlObroty
        '
        Me.StBarPnlObroty.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StBarPnlObroty.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StBarPnlObroty.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.StBarPnlObroty.Name = "StBarPnlObroty"
        Me.StBarPnlObroty.Text = "Obroty:"
        Me.StBarPnlObroty.Width = 59
        '
        'StBarPnlObrotyWn
        '
        Me.StBarPnlObrotyWn.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StBarPnlObrotyWn.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StBarPnlObrotyWn.MinWidth = 80
        Me.StBarPnlObrotyWn.Name = "StBarPnlObrotyWn"
        Me.StBarPnlObrotyWn.Text = "0,00"
        Me.StBarPnlObrotyWn.Width = 80
        '
        'StBarPnlObrotyMa
        '
        Me.StBarPnlObrotyMa.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StBarPnlObrotyMa.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StBarPnlObrotyMa.MinWidth = 80
        Me.StBarPnlObrotyMa.Name = "StBarPnlObrotyMa"
        Me.StBarPnlObrotyMa.Text = "0,00"
        Me.StBarPnlObrotyMa.Width = 80
        '
        'StBarPnlObrotyNar
        '
        Me.StBarPnlObrotyNar.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StBarPnlObrotyNar.Name = "StBarPnlObrotyNar"
        Me.StBarPnlObrotyNar.Text = "Obr. nar."
        '
        'StBarPnlObrNarWn
        '
        Me.StBarPnlObrNarWn.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StBarPnlObrNarWn.Name = "StBarPnlObrNarWn"
        Me.StBarPnlObrNarWn.Text = "0,00"
        '
        'StBarPnlObrNarMa
        '
        Me.StBarPnlObrNarMa.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StBarPnlObrNarMa.Name = "StBarPnlObrNarMa"
        Me.StBarPnlObrNarMa.Text = "0,00"
        '
        'StBarPnlSaldo
        '
        Me.StBarPnlSaldo.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StBarPnlSaldo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StBarPnlSaldo.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.StBarPnlSaldo.Name = "StBarPnlSaldo"
        Me.StBarPnlSaldo.Text = "Saldo:"
        Me.StBarPnlSaldo.Width = 53
        '
        'StBarPnlSaldoWn
        '
        Me.StBarPnlSaldoWn.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StBarPnlSaldoWn.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StBarPnlSaldoWn.MinWidth = 80
        Me.StBarPnlSaldoWn.Name = "StBarPnlSaldoWn"
        Me.StBarPnlSaldoWn.Text = "0,00"
        Me.StBarPnlSaldoWn.Width = 80
        '
        'StBarPnlSaldoMa
        '
        Me.StBarPnlSaldoMa.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StBarPnlSaldoMa.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StBarPnlSaldoMa.MinWidth = 80
        Me.StBarPnlSaldoMa.Name = "StBarPnlSaldoMa"
        Me.StBarPnlSaldoMa.Text = "0,00"
        Me.StBarPnlSaldoMa.Width = 80
        '
        'StBarPnlSep
        '
        Me.StBarPnlSep.Name = "StBarPnlSep"
        Me.StBarPnlSep.Width = 10
        '
        'StStripSuma
        '
        Me.StStripSuma.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.StStripSumaObrWn, Me.StStripSumaObrMa, Me.ToolStripStatusLabel5, Me.StStripSumaSaldoWn, Me.StStripSumaSaldoMa})
        Me.StStripSuma.Location = New System.Drawing.Point(0, 4)
        Me.StStripSuma.Name = "StStripSuma"
        Me.StStripSuma.Size = New System.Drawing.Size(1141, 23)
        Me.StStripSuma.TabIndex = 18
        Me.StStripSuma.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(139, 18)
        Me.ToolStripStatusLabel1.Text = "Razem zaznaczone:"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(253, 18)
        Me.ToolStripStatusLabel2.Spring = True
        Me.ToolStripStatusLabel2.Text = "Obroty:"
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StStripSumaObrWn
        '
        Me.StStripSumaObrWn.AutoSize = False
        Me.StStripSumaObrWn.Name = "StStripSumaObrWn"
        Me.StStripSumaObrWn.Size = New System.Drawing.Size(120, 18)
        Me.StStripSumaObrWn.Text = "0,00"
        Me.StStripSumaObrWn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StStripSumaObrMa
        '
        Me.StStripSumaObrMa.AutoSize = False
        Me.StStripSumaObrMa.Name = "StStripSumaObrMa"
        Me.StStripSumaObrMa.Size = New System.Drawing.Size(120, 18)
        Me.StStripSumaObrMa.Text = "0,00"
        Me.StStripSumaObrMa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(253, 18)
        Me.ToolStripStatusLabel5.Spring = True
        Me.ToolStripStatusLabel5.Text = "Saldo:"
        Me.ToolStripStatusLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StStripSumaSaldoWn
        '
        Me.StStripSumaSaldoWn.AutoSize = False
        Me.StStripSumaSaldoWn.Name = "StStripSumaSaldoWn"
        Me.StStripSumaSaldoWn.Size = New System.Drawing.Size(120, 18)
        Me.StStripSumaSaldoWn.Text = "0,00"
        Me.StStripSumaSaldoWn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StStripSumaSaldoMa
        '
        Me.StStripSumaSaldoMa.AutoSize = False
        Me.StStripSumaSaldoMa.Name = "StStripSumaSaldoMa"
        Me.StStripSumaSaldoMa.Size = New System.Drawing.Size(120, 18)
        Me.StStripSumaSaldoMa.Text = "0,00"
        Me.StStripSumaSaldoMa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmKartotekaKonta
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(1141, 579)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsEditable = True
        Me.Name = "frmKartotekaKonta"
        Me.Text = "Kartoteka konta"
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlBottomControls.ResumeLayout(False)
        Me.PnlBottomControls.PerformLayout()
        CType(Me.StBarPnlBo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StBarPnlBoWn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StBarPnlBoMa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StBarPnlObroty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StBarPnlObrotyWn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StBarPnlObrotyMa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StBarPnlObrotyNar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StBarPnlObrNarWn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StBarPnlObrNarMa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StBarPnlSaldo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StBarPnlSaldoWn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StBarPnlSaldoMa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StBarPnlSep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StStripSuma.ResumeLayout(False)
        Me.StStripSuma.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
