<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmFiltrOdczyty
    Inherits torlerel.frmBaseItem

    'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Komponent jest wymagany przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows. 
    'Nie należy modyfikować za pomocą
    'edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrOdczyty))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.DtDataOdczytuOd = New System.Windows.Forms.DateTimePicker()
        Me.DtDataOdczytuDo = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(334, 131)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.DtDataOdczytuDo)
        Me.GBox01.Controls.Add(Me.DtDataOdczytuOd)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(334, 131)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'DtDataOdczytuOd
        '
        Me.DtDataOdczytuOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataOdczytuOd.Location = New System.Drawing.Point(54, 58)
        Me.DtDataOdczytuOd.Name = "DtDataOdczytuOd"
        Me.DtDataOdczytuOd.Size = New System.Drawing.Size(107, 22)
        Me.DtDataOdczytuOd.TabIndex = 1
        '
        'DtDataOdczytuDo
        '
        Me.DtDataOdczytuDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataOdczytuDo.Location = New System.Drawing.Point(167, 58)
        Me.DtDataOdczytuDo.Name = "DtDataOdczytuDo"
        Me.DtDataOdczytuDo.Size = New System.Drawing.Size(107, 22)
        Me.DtDataOdczytuDo.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(51, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Od dnia"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(164, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Do dnia"
        '
        'frmFiltrOdczyty
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(334, 168)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrOdczyty"
        Me.Text = "Kryteria przeglądania - odczyty"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox01 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents DtDataOdczytuDo As DateTimePicker
    Friend WithEvents DtDataOdczytuOd As DateTimePicker
End Class
