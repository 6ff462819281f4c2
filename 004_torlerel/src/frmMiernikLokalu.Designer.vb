Partial Class frmMiernikLokalu
    Inherits frmBaseDbItem

    'Metoda Dispose przeslania element Dispose formularza podstawowego (ang. "base form") 
    'z listą składowych.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Windows Form Designer
    'Możesz to modyfikować, używając Windows Form Designer.  
    'Nie należy tego modyfikować w edytorze kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMiernikLokalu))
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtDataDo = New torlerel.PVDtPicker()
        Me.TxtStanPoczatkowy = New System.Windows.Forms.TextBox()
        Me.LblStanPoczatkowy = New System.Windows.Forms.Label
        Me.ChkAktywny = New System.Windows.Forms.CheckBox
        Me.TxtWskaznik = New System.Windows.Forms.TextBox
        Me.LblWskaznik = New System.Windows.Forms.Label
        Me.TxtNrMiernika = New System.Windows.Forms.TextBox
        Me.LblNrMiernika = New System.Windows.Forms.Label
        Me.CboTypMiernika = New System.Windows.Forms.ComboBox
        Me.LblTypMiernika = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtWspWyrownawczy = New System.Windows.Forms.TextBox
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(409, 287)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.Label2)
        Me.GBox.Controls.Add(Me.TxtWspWyrownawczy)
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Controls.Add(Me.DtDataDo)
        Me.GBox.Controls.Add(Me.TxtStanPoczatkowy)
        Me.GBox.Controls.Add(Me.LblStanPoczatkowy)
        Me.GBox.Controls.Add(Me.ChkAktywny)
        Me.GBox.Controls.Add(Me.TxtWskaznik)
        Me.GBox.Controls.Add(Me.LblWskaznik)
        Me.GBox.Controls.Add(Me.TxtNrMiernika)
        Me.GBox.Controls.Add(Me.LblNrMiernika)
        Me.GBox.Controls.Add(Me.CboTypMiernika)
        Me.GBox.Controls.Add(Me.LblTypMiernika)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(409, 287)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 206)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(169, 17)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Data następnej legalizacji"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(18, 231)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(177, 22)
        Me.DtDataDo.TabIndex = 5
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'TxtStanPoczatkowy
        '
        Me.TxtStanPoczatkowy.Location = New System.Drawing.Point(270, 101)
        Me.TxtStanPoczatkowy.MaxLength = 15
        Me.TxtStanPoczatkowy.Name = "TxtStanPoczatkowy"
        Me.TxtStanPoczatkowy.Size = New System.Drawing.Size(120, 22)
        Me.TxtStanPoczatkowy.TabIndex = 2
        Me.TxtStanPoczatkowy.Text = "0,0000"
        Me.TxtStanPoczatkowy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblStanPoczatkowy
        '
        Me.LblStanPoczatkowy.AutoSize = True
        Me.LblStanPoczatkowy.Location = New System.Drawing.Point(276, 80)
        Me.LblStanPoczatkowy.Name = "LblStanPoczatkowy"
        Me.LblStanPoczatkowy.Size = New System.Drawing.Size(114, 17)
        Me.LblStanPoczatkowy.TabIndex = 9
        Me.LblStanPoczatkowy.Text = "Stan początkowy"
        Me.LblStanPoczatkowy.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ChkAktywny
        '
        Me.ChkAktywny.AutoSize = True
        Me.ChkAktywny.Location = New System.Drawing.Point(270, 231)
        Me.ChkAktywny.Name = "ChkAktywny"
        Me.ChkAktywny.Size = New System.Drawing.Size(81, 21)
        Me.ChkAktywny.TabIndex = 6
        Me.ChkAktywny.Text = "Aktywny"
        '
        'TxtWskaznik
        '
        Me.TxtWskaznik.Location = New System.Drawing.Point(144, 163)
        Me.TxtWskaznik.MaxLength = 10
        Me.TxtWskaznik.Name = "TxtWskaznik"
        Me.TxtWskaznik.Size = New System.Drawing.Size(118, 22)
        Me.TxtWskaznik.TabIndex = 4
        Me.TxtWskaznik.Text = "0,0000"
        Me.TxtWskaznik.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblWskaznik
        '
        Me.LblWskaznik.AutoSize = True
        Me.LblWskaznik.Location = New System.Drawing.Point(144, 143)
        Me.LblWskaznik.Name = "LblWskaznik"
        Me.LblWskaznik.Size = New System.Drawing.Size(119, 17)
        Me.LblWskaznik.TabIndex = 4
        Me.LblWskaznik.Text = "Wskaźnik zużycia"
        Me.LblWskaznik.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtNrMiernika
        '
        Me.TxtNrMiernika.Location = New System.Drawing.Point(18, 101)
        Me.TxtNrMiernika.MaxLength = 200
        Me.TxtNrMiernika.Name = "TxtNrMiernika"
        Me.TxtNrMiernika.Size = New System.Drawing.Size(244, 22)
        Me.TxtNrMiernika.TabIndex = 1
        '
        'LblNrMiernika
        '
        Me.LblNrMiernika.AutoSize = True
        Me.LblNrMiernika.Location = New System.Drawing.Point(18, 80)
        Me.LblNrMiernika.Name = "LblNrMiernika"
        Me.LblNrMiernika.Size = New System.Drawing.Size(80, 17)
        Me.LblNrMiernika.TabIndex = 2
        Me.LblNrMiernika.Text = "Nr miernika"
        '
        'CboTypMiernika
        '
        Me.CboTypMiernika.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypMiernika.Location = New System.Drawing.Point(18, 42)
        Me.CboTypMiernika.Name = "CboTypMiernika"
        Me.CboTypMiernika.Size = New System.Drawing.Size(372, 24)
        Me.CboTypMiernika.TabIndex = 0
        '
        'LblTypMiernika
        '
        Me.LblTypMiernika.Location = New System.Drawing.Point(18, 23)
        Me.LblTypMiernika.Name = "LblTypMiernika"
        Me.LblTypMiernika.Size = New System.Drawing.Size(116, 19)
        Me.LblTypMiernika.TabIndex = 0
        Me.LblTypMiernika.Text = "Typ miernika"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 142)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 17)
        Me.Label2.TabIndex = 70
        Me.Label2.Text = "Wsp. wyrównawczy"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtWspWyrownawczy
        '
        Me.TxtWspWyrownawczy.Location = New System.Drawing.Point(18, 163)
        Me.TxtWspWyrownawczy.MaxLength = 10
        Me.TxtWspWyrownawczy.Name = "TxtWspWyrownawczy"
        Me.TxtWspWyrownawczy.Size = New System.Drawing.Size(120, 22)
        Me.TxtWspWyrownawczy.TabIndex = 3
        Me.TxtWspWyrownawczy.Tag = ""
        Me.TxtWspWyrownawczy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmMiernikLokalu
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(409, 324)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMiernikLokalu"
        Me.Text = "Miernik lokalu"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents ChkAktywny As System.Windows.Forms.CheckBox
    Friend WithEvents TxtWskaznik As System.Windows.Forms.TextBox
    Friend WithEvents LblWskaznik As System.Windows.Forms.Label
    Friend WithEvents TxtNrMiernika As System.Windows.Forms.TextBox
    Friend WithEvents LblNrMiernika As System.Windows.Forms.Label
    Friend WithEvents CboTypMiernika As System.Windows.Forms.ComboBox
    Friend WithEvents LblTypMiernika As System.Windows.Forms.Label
    Friend WithEvents TxtStanPoczatkowy As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtDataDo As torlerel.PVDtPicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtWspWyrownawczy As System.Windows.Forms.TextBox
    Friend WithEvents LblStanPoczatkowy As System.Windows.Forms.Label

End Class
