<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintGlosowania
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkTylkoOdbiorcyWydrukow = New System.Windows.Forms.CheckBox()
        Me.ChkAdres = New System.Windows.Forms.CheckBox()
        Me.ChkBrakGlosu = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(626, 225)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkTylkoOdbiorcyWydrukow)
        Me.GroupBox1.Controls.Add(Me.ChkAdres)
        Me.GroupBox1.Controls.Add(Me.ChkBrakGlosu)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(626, 225)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'ChkTylkoOdbiorcyWydrukow
        '
        Me.ChkTylkoOdbiorcyWydrukow.AutoSize = True
        Me.ChkTylkoOdbiorcyWydrukow.Location = New System.Drawing.Point(30, 163)
        Me.ChkTylkoOdbiorcyWydrukow.Name = "ChkTylkoOdbiorcyWydrukow"
        Me.ChkTylkoOdbiorcyWydrukow.Size = New System.Drawing.Size(528, 21)
        Me.ChkTylkoOdbiorcyWydrukow.TabIndex = 2
        Me.ChkTylkoOdbiorcyWydrukow.Text = "Uwzględnij wyłącznie osoby, które nie wyraziły zgody na korespondencję e-mail"
        Me.ChkTylkoOdbiorcyWydrukow.UseVisualStyleBackColor = True
        '
        'ChkAdres
        '
        Me.ChkAdres.AutoSize = True
        Me.ChkAdres.Location = New System.Drawing.Point(30, 97)
        Me.ChkAdres.Name = "ChkAdres"
        Me.ChkAdres.Size = New System.Drawing.Size(181, 21)
        Me.ChkAdres.TabIndex = 1
        Me.ChkAdres.Text = "Drukuj adres właściciela"
        Me.ChkAdres.UseVisualStyleBackColor = True
        '
        'ChkBrakGlosu
        '
        Me.ChkBrakGlosu.AutoSize = True
        Me.ChkBrakGlosu.Location = New System.Drawing.Point(30, 32)
        Me.ChkBrakGlosu.Name = "ChkBrakGlosu"
        Me.ChkBrakGlosu.Size = New System.Drawing.Size(350, 21)
        Me.ChkBrakGlosu.TabIndex = 0
        Me.ChkBrakGlosu.Text = "Uwzględnij wyłącznie osoby, które nie oddały głosu"
        Me.ChkBrakGlosu.UseVisualStyleBackColor = True
        '
        'frmPrintGlosowania
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(626, 262)
        Me.Name = "frmPrintGlosowania"
        Me.Text = "Parametry wydruku"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkAdres As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBrakGlosu As System.Windows.Forms.CheckBox
    Friend WithEvents ChkTylkoOdbiorcyWydrukow As CheckBox
End Class
