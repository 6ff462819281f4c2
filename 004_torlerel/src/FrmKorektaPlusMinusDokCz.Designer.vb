<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public NotInheritable Class frmKorektaPlusMinusDokCz
    Inherits torlerel.frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKorektaPlusMinusDokCz))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.TxtWskaznik = New System.Windows.Forms.Label()
        Me.RbZnakMinus = New System.Windows.Forms.RadioButton()
        Me.RbZnakPlus = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtDataKorektyDo = New System.Windows.Forms.DateTimePicker()
        Me.DtDataKorektyOd = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RbKorektaCena = New System.Windows.Forms.RadioButton()
        Me.RbKorektaAuto = New System.Windows.Forms.RadioButton()
        Me.RbKorektaIlosc = New System.Windows.Forms.RadioButton()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(506, 404)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.GroupBox3)
        Me.GBox01.Controls.Add(Me.GroupBox2)
        Me.GBox01.Controls.Add(Me.GroupBox1)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(506, 404)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'TxtWskaznik
        '
        Me.TxtWskaznik.AutoSize = True
        Me.TxtWskaznik.Location = New System.Drawing.Point(253, 54)
        Me.TxtWskaznik.Name = "TxtWskaznik"
        Me.TxtWskaznik.Size = New System.Drawing.Size(29, 17)
        Me.TxtWskaznik.TabIndex = 7
        Me.TxtWskaznik.Text = "Dni"
        '
        'RbZnakMinus
        '
        Me.RbZnakMinus.AutoSize = True
        Me.RbZnakMinus.Location = New System.Drawing.Point(33, 73)
        Me.RbZnakMinus.Name = "RbZnakMinus"
        Me.RbZnakMinus.Size = New System.Drawing.Size(158, 21)
        Me.RbZnakMinus.TabIndex = 6
        Me.RbZnakMinus.Text = "Korekta na minus (-)"
        Me.RbZnakMinus.UseVisualStyleBackColor = True
        '
        'RbZnakPlus
        '
        Me.RbZnakPlus.AutoSize = True
        Me.RbZnakPlus.Location = New System.Drawing.Point(33, 33)
        Me.RbZnakPlus.Name = "RbZnakPlus"
        Me.RbZnakPlus.Size = New System.Drawing.Size(150, 21)
        Me.RbZnakPlus.TabIndex = 5
        Me.RbZnakPlus.Text = "Korekta na plus (+)"
        Me.RbZnakPlus.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(140, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Do dnia"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Od dnia"
        '
        'DtDataKorektyDo
        '
        Me.DtDataKorektyDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataKorektyDo.Location = New System.Drawing.Point(143, 51)
        Me.DtDataKorektyDo.Name = "DtDataKorektyDo"
        Me.DtDataKorektyDo.Size = New System.Drawing.Size(104, 22)
        Me.DtDataKorektyDo.TabIndex = 1
        '
        'DtDataKorektyOd
        '
        Me.DtDataKorektyOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataKorektyOd.Location = New System.Drawing.Point(33, 51)
        Me.DtDataKorektyOd.Name = "DtDataKorektyOd"
        Me.DtDataKorektyOd.Size = New System.Drawing.Size(104, 22)
        Me.DtDataKorektyOd.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DtDataKorektyOd)
        Me.GroupBox1.Controls.Add(Me.DtDataKorektyDo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TxtWskaznik)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(3, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(500, 98)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Okres"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RbZnakMinus)
        Me.GroupBox2.Controls.Add(Me.RbZnakPlus)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(3, 116)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(500, 125)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Znak korekty"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RbKorektaIlosc)
        Me.GroupBox3.Controls.Add(Me.RbKorektaCena)
        Me.GroupBox3.Controls.Add(Me.RbKorektaAuto)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(3, 241)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(500, 160)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Korekta"
        '
        'RbKorektaCena
        '
        Me.RbKorektaCena.AutoSize = True
        Me.RbKorektaCena.Location = New System.Drawing.Point(33, 74)
        Me.RbKorektaCena.Name = "RbKorektaCena"
        Me.RbKorektaCena.Size = New System.Drawing.Size(112, 21)
        Me.RbKorektaCena.TabIndex = 8
        Me.RbKorektaCena.Text = "Korekta ceny"
        Me.RbKorektaCena.UseVisualStyleBackColor = True
        '
        'RbKorektaAuto
        '
        Me.RbKorektaAuto.AutoSize = True
        Me.RbKorektaAuto.Location = New System.Drawing.Point(33, 34)
        Me.RbKorektaAuto.Name = "RbKorektaAuto"
        Me.RbKorektaAuto.Size = New System.Drawing.Size(351, 21)
        Me.RbKorektaAuto.TabIndex = 7
        Me.RbKorektaAuto.Text = "Korekta ceny lub ilości w zależności jednostki miary"
        Me.RbKorektaAuto.UseVisualStyleBackColor = True
        '
        'RbKorektaIlosc
        '
        Me.RbKorektaIlosc.AutoSize = True
        Me.RbKorektaIlosc.Location = New System.Drawing.Point(33, 114)
        Me.RbKorektaIlosc.Name = "RbKorektaIlosc"
        Me.RbKorektaIlosc.Size = New System.Drawing.Size(113, 21)
        Me.RbKorektaIlosc.TabIndex = 9
        Me.RbKorektaIlosc.Text = "Korekta ilości"
        Me.RbKorektaIlosc.UseVisualStyleBackColor = True
        '
        'frmKorektaPlusMinusDokCz
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(506, 441)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmKorektaPlusMinusDokCz"
        Me.Text = "Korekta dokumentu czynszowego za okres"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox01 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents DtDataKorektyDo As DateTimePicker
    Friend WithEvents DtDataKorektyOd As DateTimePicker
    Friend WithEvents RbZnakMinus As RadioButton
    Friend WithEvents RbZnakPlus As RadioButton
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtWskaznik As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents RbKorektaCena As RadioButton
    Friend WithEvents RbKorektaAuto As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RbKorektaIlosc As RadioButton
End Class
