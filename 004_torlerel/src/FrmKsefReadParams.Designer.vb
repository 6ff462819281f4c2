<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmKsefReadParams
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
        Me.RbZakresWskazany = New System.Windows.Forms.RadioButton()
        Me.RbZakresOdOstatniego = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboKontekst = New System.Windows.Forms.ComboBox()
        Me.DtDataDo = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtDataOd = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtDataOstatniego = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(277, 345)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtDataOstatniego)
        Me.GroupBox1.Controls.Add(Me.RbZakresWskazany)
        Me.GroupBox1.Controls.Add(Me.RbZakresOdOstatniego)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CboKontekst)
        Me.GroupBox1.Controls.Add(Me.DtDataDo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.DtDataOd)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(277, 345)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'RbZakresWskazany
        '
        Me.RbZakresWskazany.AutoSize = True
        Me.RbZakresWskazany.Location = New System.Drawing.Point(12, 222)
        Me.RbZakresWskazany.Name = "RbZakresWskazany"
        Me.RbZakresWskazany.Size = New System.Drawing.Size(259, 20)
        Me.RbZakresWskazany.TabIndex = 40
        Me.RbZakresWskazany.TabStop = True
        Me.RbZakresWskazany.Text = "Pobierz dokumenty za wskazany okres"
        Me.RbZakresWskazany.UseVisualStyleBackColor = True
        '
        'RbZakresOdOstatniego
        '
        Me.RbZakresOdOstatniego.Location = New System.Drawing.Point(12, 98)
        Me.RbZakresOdOstatniego.Name = "RbZakresOdOstatniego"
        Me.RbZakresOdOstatniego.Size = New System.Drawing.Size(240, 49)
        Me.RbZakresOdOstatniego.TabIndex = 39
        Me.RbZakresOdOstatniego.TabStop = True
        Me.RbZakresOdOstatniego.Text = "Pobierz dokumenty od daty ostatniego pobranego dokumentu"
        Me.RbZakresOdOstatniego.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 16)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Kontekst podmiotu"
        '
        'CboKontekst
        '
        Me.CboKontekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKontekst.Location = New System.Drawing.Point(12, 44)
        Me.CboKontekst.Name = "CboKontekst"
        Me.CboKontekst.Size = New System.Drawing.Size(253, 24)
        Me.CboKontekst.TabIndex = 37
        Me.CboKontekst.Tag = "DEFAULT"
        '
        'DtDataDo
        '
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataDo.Location = New System.Drawing.Point(148, 275)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(117, 22)
        Me.DtDataDo.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(145, 254)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Do dnia"
        '
        'DtDataOd
        '
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataOd.Location = New System.Drawing.Point(25, 275)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(117, 22)
        Me.DtDataOd.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 254)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Od dnia"
        '
        'TxtDataOstatniego
        '
        Me.TxtDataOstatniego.AutoSize = True
        Me.TxtDataOstatniego.Location = New System.Drawing.Point(22, 150)
        Me.TxtDataOstatniego.Name = "TxtDataOstatniego"
        Me.TxtDataOstatniego.Size = New System.Drawing.Size(11, 16)
        Me.TxtDataOstatniego.TabIndex = 41
        Me.TxtDataOstatniego.Text = "-"
        '
        'FrmKsefReadParams
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(277, 382)
        Me.Name = "FrmKsefReadParams"
        Me.Text = "Parametry pobierania"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DtDataDo As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents DtDataOd As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents CboKontekst As ComboBox
    Friend WithEvents RbZakresOdOstatniego As RadioButton
    Friend WithEvents RbZakresWskazany As RadioButton
    Friend WithEvents TxtDataOstatniego As Label
End Class
