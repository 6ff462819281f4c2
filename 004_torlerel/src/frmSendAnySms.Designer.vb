<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSendAnySms
    Inherits torlerel.frmBaseItem

    'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows. 
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSendAnySms))
        Me.PnlForm = New System.Windows.Forms.Panel()
        Me.GBoxSms = New System.Windows.Forms.GroupBox()
        Me.TxtTrescSms = New System.Windows.Forms.TextBox()
        Me.BtSend = New System.Windows.Forms.Button()
        Me.ImgLstBt = New System.Windows.Forms.ImageList(Me.components)
        Me.CboTrescSms = New System.Windows.Forms.ComboBox()
        Me.GBoxTo = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtSlownik = New System.Windows.Forms.Button()
        Me.TxtNumerTelefonu = New System.Windows.Forms.TextBox()
        Me.lblIloscZnakow = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.PnlForm.SuspendLayout()
        Me.GBoxSms.SuspendLayout()
        Me.GBoxTo.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlForm)
        Me.PanelFill.Size = New System.Drawing.Size(537, 303)
        '
        'PnlForm
        '
        Me.PnlForm.Controls.Add(Me.GBoxSms)
        Me.PnlForm.Controls.Add(Me.GBoxTo)
        Me.PnlForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlForm.Location = New System.Drawing.Point(0, 0)
        Me.PnlForm.Name = "PnlForm"
        Me.PnlForm.Size = New System.Drawing.Size(537, 303)
        Me.PnlForm.TabIndex = 0
        '
        'GBoxSms
        '
        Me.GBoxSms.Controls.Add(Me.lblIloscZnakow)
        Me.GBoxSms.Controls.Add(Me.TxtTrescSms)
        Me.GBoxSms.Controls.Add(Me.BtSend)
        Me.GBoxSms.Controls.Add(Me.CboTrescSms)
        Me.GBoxSms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxSms.Location = New System.Drawing.Point(0, 118)
        Me.GBoxSms.Name = "GBoxSms"
        Me.GBoxSms.Size = New System.Drawing.Size(537, 185)
        Me.GBoxSms.TabIndex = 1
        Me.GBoxSms.TabStop = False
        Me.GBoxSms.Text = "Treść SMS"
        '
        'TxtTrescSms
        '
        Me.TxtTrescSms.Location = New System.Drawing.Point(12, 72)
        Me.TxtTrescSms.MaxLength = 160
        Me.TxtTrescSms.Name = "TxtTrescSms"
        Me.TxtTrescSms.Size = New System.Drawing.Size(513, 22)
        Me.TxtTrescSms.TabIndex = 7
        '
        'BtSend
        '
        Me.BtSend.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtSend.ImageIndex = 1
        Me.BtSend.ImageList = Me.ImgLstBt
        Me.BtSend.Location = New System.Drawing.Point(12, 123)
        Me.BtSend.Name = "BtSend"
        Me.BtSend.Size = New System.Drawing.Size(126, 30)
        Me.BtSend.TabIndex = 6
        Me.BtSend.Text = "Wyślij"
        Me.BtSend.UseVisualStyleBackColor = True
        '
        'ImgLstBt
        '
        Me.ImgLstBt.ImageStream = CType(resources.GetObject("ImgLstBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstBt.Images.SetKeyName(0, "Open16.ico")
        Me.ImgLstBt.Images.SetKeyName(1, "SendMail.ico")
        '
        'CboTrescSms
        '
        Me.CboTrescSms.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTrescSms.Location = New System.Drawing.Point(304, 21)
        Me.CboTrescSms.Name = "CboTrescSms"
        Me.CboTrescSms.Size = New System.Drawing.Size(221, 24)
        Me.CboTrescSms.TabIndex = 5
        '
        'GBoxTo
        '
        Me.GBoxTo.Controls.Add(Me.Label1)
        Me.GBoxTo.Controls.Add(Me.BtSlownik)
        Me.GBoxTo.Controls.Add(Me.TxtNumerTelefonu)
        Me.GBoxTo.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxTo.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTo.Name = "GBoxTo"
        Me.GBoxTo.Size = New System.Drawing.Size(537, 118)
        Me.GBoxTo.TabIndex = 0
        Me.GBoxTo.TabStop = False
        Me.GBoxTo.Text = "Adresat"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Numer telefonu"
        '
        'BtSlownik
        '
        Me.BtSlownik.ImageIndex = 0
        Me.BtSlownik.ImageList = Me.ImgLstBt
        Me.BtSlownik.Location = New System.Drawing.Point(497, 52)
        Me.BtSlownik.Name = "BtSlownik"
        Me.BtSlownik.Size = New System.Drawing.Size(28, 24)
        Me.BtSlownik.TabIndex = 4
        Me.BtSlownik.UseVisualStyleBackColor = True
        '
        'TxtNumerTelefonu
        '
        Me.TxtNumerTelefonu.Location = New System.Drawing.Point(12, 53)
        Me.TxtNumerTelefonu.MaxLength = 59
        Me.TxtNumerTelefonu.Name = "TxtNumerTelefonu"
        Me.TxtNumerTelefonu.Size = New System.Drawing.Size(479, 22)
        Me.TxtNumerTelefonu.TabIndex = 3
        '
        'lblIloscZnakow
        '
        Me.lblIloscZnakow.AutoSize = True
        Me.lblIloscZnakow.Location = New System.Drawing.Point(9, 52)
        Me.lblIloscZnakow.Name = "lblIloscZnakow"
        Me.lblIloscZnakow.Size = New System.Drawing.Size(67, 17)
        Me.lblIloscZnakow.TabIndex = 8
        Me.lblIloscZnakow.Text = "0 znaków"
        '
        'frmSendAnySms
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(537, 340)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSendAnySms"
        Me.Text = "Wyślij SMS"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlForm.ResumeLayout(False)
        Me.GBoxSms.ResumeLayout(False)
        Me.GBoxSms.PerformLayout()
        Me.GBoxTo.ResumeLayout(False)
        Me.GBoxTo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlForm As Panel
    Friend WithEvents GBoxTo As GroupBox
    Friend WithEvents BtSlownik As Button
    Friend WithEvents ImgLstBt As ImageList
    Friend WithEvents TxtNumerTelefonu As TextBox
    Friend WithEvents GBoxSms As GroupBox
    Friend WithEvents BtSend As Button
    Friend WithEvents CboTrescSms As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtTrescSms As TextBox
    Friend WithEvents lblIloscZnakow As Label
End Class
