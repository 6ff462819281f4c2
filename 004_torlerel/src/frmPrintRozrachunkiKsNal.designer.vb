<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintRozrachunkiKsNal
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintRozrachunkiKsNal))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.BtPlanKont = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtNrKonta = New System.Windows.Forms.TextBox()
        Me.TxtNazwaKonta = New System.Windows.Forms.Label()
        Me.GBox02 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtData = New System.Windows.Forms.DateTimePicker()
        Me.RbRodzajZob = New System.Windows.Forms.RadioButton()
        Me.RbRodzajNal = New System.Windows.Forms.RadioButton()
        Me.GBox03 = New System.Windows.Forms.GroupBox()
        Me.RbTypWydrukuDokumenty = New System.Windows.Forms.RadioButton()
        Me.RbTypWydrukuKonta = New System.Windows.Forms.RadioButton()
        Me.RbTypWydrukuZbiorczo = New System.Windows.Forms.RadioButton()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.GBox02.SuspendLayout()
        Me.GBox03.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox03)
        Me.PanelFill.Controls.Add(Me.GBox02)
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(648, 326)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.BtPlanKont)
        Me.GBox01.Controls.Add(Me.TxtNrKonta)
        Me.GBox01.Controls.Add(Me.TxtNazwaKonta)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(648, 128)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        Me.GBox01.Text = "Konto księgowe"
        '
        'BtPlanKont
        '
        Me.BtPlanKont.ImageIndex = 0
        Me.BtPlanKont.ImageList = Me.ImgListBt
        Me.BtPlanKont.Location = New System.Drawing.Point(607, 53)
        Me.BtPlanKont.Name = "BtPlanKont"
        Me.BtPlanKont.Size = New System.Drawing.Size(29, 23)
        Me.BtPlanKont.TabIndex = 504
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'TxtNrKonta
        '
        Me.TxtNrKonta.Location = New System.Drawing.Point(12, 53)
        Me.TxtNrKonta.MaxLength = 30
        Me.TxtNrKonta.Name = "TxtNrKonta"
        Me.TxtNrKonta.Size = New System.Drawing.Size(144, 22)
        Me.TxtNrKonta.TabIndex = 503
        Me.TxtNrKonta.Tag = "DEFAULT"
        '
        'TxtNazwaKonta
        '
        Me.TxtNazwaKonta.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNazwaKonta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtNazwaKonta.Location = New System.Drawing.Point(162, 53)
        Me.TxtNazwaKonta.Name = "TxtNazwaKonta"
        Me.TxtNazwaKonta.Size = New System.Drawing.Size(439, 23)
        Me.TxtNazwaKonta.TabIndex = 505
        Me.TxtNazwaKonta.Text = "Nazwa konta"
        Me.TxtNazwaKonta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GBox02
        '
        Me.GBox02.Controls.Add(Me.Label1)
        Me.GBox02.Controls.Add(Me.DtData)
        Me.GBox02.Controls.Add(Me.RbRodzajZob)
        Me.GBox02.Controls.Add(Me.RbRodzajNal)
        Me.GBox02.Dock = System.Windows.Forms.DockStyle.Left
        Me.GBox02.Location = New System.Drawing.Point(0, 128)
        Me.GBox02.Name = "GBox02"
        Me.GBox02.Size = New System.Drawing.Size(380, 198)
        Me.GBox02.TabIndex = 1
        Me.GBox02.TabStop = False
        Me.GBox02.Text = "Pokaż"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(215, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Na dzień:"
        '
        'DtData
        '
        Me.DtData.CustomFormat = ""
        Me.DtData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtData.Location = New System.Drawing.Point(218, 90)
        Me.DtData.Name = "DtData"
        Me.DtData.Size = New System.Drawing.Size(107, 22)
        Me.DtData.TabIndex = 2
        '
        'RbRodzajZob
        '
        Me.RbRodzajZob.AutoSize = True
        Me.RbRodzajZob.Location = New System.Drawing.Point(40, 106)
        Me.RbRodzajZob.Name = "RbRodzajZob"
        Me.RbRodzajZob.Size = New System.Drawing.Size(116, 21)
        Me.RbRodzajZob.TabIndex = 1
        Me.RbRodzajZob.TabStop = True
        Me.RbRodzajZob.Text = "Zobowiązania"
        Me.RbRodzajZob.UseVisualStyleBackColor = True
        '
        'RbRodzajNal
        '
        Me.RbRodzajNal.AutoSize = True
        Me.RbRodzajNal.Location = New System.Drawing.Point(40, 64)
        Me.RbRodzajNal.Name = "RbRodzajNal"
        Me.RbRodzajNal.Size = New System.Drawing.Size(98, 21)
        Me.RbRodzajNal.TabIndex = 0
        Me.RbRodzajNal.TabStop = True
        Me.RbRodzajNal.Text = "Należności"
        Me.RbRodzajNal.UseVisualStyleBackColor = True
        '
        'GBox03
        '
        Me.GBox03.Controls.Add(Me.RbTypWydrukuDokumenty)
        Me.GBox03.Controls.Add(Me.RbTypWydrukuKonta)
        Me.GBox03.Controls.Add(Me.RbTypWydrukuZbiorczo)
        Me.GBox03.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox03.Location = New System.Drawing.Point(380, 128)
        Me.GBox03.Name = "GBox03"
        Me.GBox03.Size = New System.Drawing.Size(268, 198)
        Me.GBox03.TabIndex = 2
        Me.GBox03.TabStop = False
        Me.GBox03.Text = "Poziom szczegółów"
        '
        'RbTypWydrukuDokumenty
        '
        Me.RbTypWydrukuDokumenty.AutoSize = True
        Me.RbTypWydrukuDokumenty.Location = New System.Drawing.Point(56, 131)
        Me.RbTypWydrukuDokumenty.Name = "RbTypWydrukuDokumenty"
        Me.RbTypWydrukuDokumenty.Size = New System.Drawing.Size(146, 21)
        Me.RbTypWydrukuDokumenty.TabIndex = 2
        Me.RbTypWydrukuDokumenty.TabStop = True
        Me.RbTypWydrukuDokumenty.Text = "Konta i dokumenty"
        Me.RbTypWydrukuDokumenty.UseVisualStyleBackColor = True
        '
        'RbTypWydrukuKonta
        '
        Me.RbTypWydrukuKonta.AutoSize = True
        Me.RbTypWydrukuKonta.Location = New System.Drawing.Point(55, 90)
        Me.RbTypWydrukuKonta.Name = "RbTypWydrukuKonta"
        Me.RbTypWydrukuKonta.Size = New System.Drawing.Size(66, 21)
        Me.RbTypWydrukuKonta.TabIndex = 1
        Me.RbTypWydrukuKonta.TabStop = True
        Me.RbTypWydrukuKonta.Text = "Konta"
        Me.RbTypWydrukuKonta.UseVisualStyleBackColor = True
        '
        'RbTypWydrukuZbiorczo
        '
        Me.RbTypWydrukuZbiorczo.AutoSize = True
        Me.RbTypWydrukuZbiorczo.Location = New System.Drawing.Point(55, 48)
        Me.RbTypWydrukuZbiorczo.Name = "RbTypWydrukuZbiorczo"
        Me.RbTypWydrukuZbiorczo.Size = New System.Drawing.Size(84, 21)
        Me.RbTypWydrukuZbiorczo.TabIndex = 0
        Me.RbTypWydrukuZbiorczo.TabStop = True
        Me.RbTypWydrukuZbiorczo.Text = "Zbiorczo"
        Me.RbTypWydrukuZbiorczo.UseVisualStyleBackColor = True
        '
        'frmPrintRozrachunkiKsNal
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(648, 363)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrintRozrachunkiKsNal"
        Me.Text = "Wdruk należności / zobowiązań"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.GBox02.ResumeLayout(False)
        Me.GBox02.PerformLayout()
        Me.GBox03.ResumeLayout(False)
        Me.GBox03.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents GBox03 As System.Windows.Forms.GroupBox
    Friend WithEvents GBox02 As System.Windows.Forms.GroupBox
    Friend WithEvents RbTypWydrukuDokumenty As System.Windows.Forms.RadioButton
    Friend WithEvents RbTypWydrukuKonta As System.Windows.Forms.RadioButton
    Friend WithEvents RbTypWydrukuZbiorczo As System.Windows.Forms.RadioButton
    Friend WithEvents RbRodzajZob As System.Windows.Forms.RadioButton
    Friend WithEvents RbRodzajNal As System.Windows.Forms.RadioButton
    Friend WithEvents BtPlanKont As System.Windows.Forms.Button
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList

    Friend WithEvents TxtNrKonta As System.Windows.Forms.TextBox
    Friend WithEvents TxtNazwaKonta As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtData As System.Windows.Forms.DateTimePicker
End Class
