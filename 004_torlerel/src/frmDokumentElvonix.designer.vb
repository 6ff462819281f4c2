<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentElvonix
    Inherits frmBaseDbItem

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
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.BtOpen = New System.Windows.Forms.Button()
        Me.TxtFileName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtData = New System.Windows.Forms.DateTimePicker()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(765, 164)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.Label8)
        Me.GBox.Controls.Add(Me.BtOpen)
        Me.GBox.Controls.Add(Me.TxtFileName)
        Me.GBox.Controls.Add(Me.Label2)
        Me.GBox.Controls.Add(Me.DtData)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(765, 164)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(121, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 17)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Załącznik"
        '
        'BtOpen
        '
        Me.BtOpen.Image = My.Resources.Resources.Preview
        Me.BtOpen.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.BtOpen.Location = New System.Drawing.Point(712, 95)
        Me.BtOpen.Name = "BtOpen"
        Me.BtOpen.Size = New System.Drawing.Size(35, 40)
        Me.BtOpen.TabIndex = 26
        Me.BtOpen.UseVisualStyleBackColor = True
        '
        'TxtFileName
        '
        Me.TxtFileName.BackColor = System.Drawing.SystemColors.Window
        Me.TxtFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFileName.Location = New System.Drawing.Point(123, 111)
        Me.TxtFileName.Name = "TxtFileName"
        Me.TxtFileName.Size = New System.Drawing.Size(583, 24)
        Me.TxtFileName.TabIndex = 25
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 17)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Data"
        '
        'DtData
        '
        Me.DtData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtData.Location = New System.Drawing.Point(12, 113)
        Me.DtData.Name = "DtData"
        Me.DtData.Size = New System.Drawing.Size(105, 22)
        Me.DtData.TabIndex = 21
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 39)
        Me.TxtNazwa.MaxLength = 250
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(736, 22)
        Me.TxtNazwa.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 17)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Nazwa / tytuł"
        '
        'frmDokumentElvonix
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(765, 201)
        Me.Name = "frmDokumentElvonix"
        Me.Text = "Dokument ELVONIX"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As GroupBox
    Friend WithEvents Label8 As Label
    Friend WithEvents BtOpen As Button
    Friend WithEvents TxtFileName As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents DtData As DateTimePicker
    Friend WithEvents TxtNazwa As TextBox
    Friend WithEvents Label1 As Label
End Class
