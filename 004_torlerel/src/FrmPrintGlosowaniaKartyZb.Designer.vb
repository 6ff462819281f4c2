<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrintGlosowaniaKartyZb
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
        Me.ChkTylkoOdbiorcyWydrukow = New System.Windows.Forms.CheckBox()
        Me.ChkTresc = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.ChkTylkoOdbiorcyWydrukow)
        Me.PanelFill.Controls.Add(Me.ChkTresc)
        Me.PanelFill.Size = New System.Drawing.Size(678, 172)
        '
        'ChkTylkoOdbiorcyWydrukow
        '
        Me.ChkTylkoOdbiorcyWydrukow.AutoSize = True
        Me.ChkTylkoOdbiorcyWydrukow.Location = New System.Drawing.Point(28, 104)
        Me.ChkTylkoOdbiorcyWydrukow.Name = "ChkTylkoOdbiorcyWydrukow"
        Me.ChkTylkoOdbiorcyWydrukow.Size = New System.Drawing.Size(528, 21)
        Me.ChkTylkoOdbiorcyWydrukow.TabIndex = 4
        Me.ChkTylkoOdbiorcyWydrukow.Text = "Uwzględnij wyłącznie osoby, które nie wyraziły zgody na korespondencję e-mail"
        Me.ChkTylkoOdbiorcyWydrukow.UseVisualStyleBackColor = True
        '
        'ChkTresc
        '
        Me.ChkTresc.AutoSize = True
        Me.ChkTresc.Location = New System.Drawing.Point(28, 38)
        Me.ChkTresc.Name = "ChkTresc"
        Me.ChkTresc.Size = New System.Drawing.Size(162, 21)
        Me.ChkTresc.TabIndex = 3
        Me.ChkTresc.Text = "Dołącz treść uchwały"
        Me.ChkTresc.UseVisualStyleBackColor = True
        '
        'FrmPrintGlosowaniaKartaZb
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(678, 209)
        Me.Name = "FrmPrintGlosowaniaKartaZb"
        Me.Text = "Wydruk zbiorczych kart do głosowania"
        Me.PanelFill.ResumeLayout(False)
        Me.PanelFill.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ChkTylkoOdbiorcyWydrukow As System.Windows.Forms.CheckBox
    Friend WithEvents ChkTresc As System.Windows.Forms.CheckBox
End Class
