<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSFKrsDodatkowaInformacja
    Inherits frmBaseItem

    'Formularz przesłania metodę Dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSFKrsDodatkowaInformacja))
        Me.GBoxPlik = New System.Windows.Forms.GroupBox()
        Me.BtPlikDelete = New System.Windows.Forms.Button()
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.BtPlikAddOpen = New System.Windows.Forms.Button()
        Me.TxtPlikNazwa = New System.Windows.Forms.Label()
        Me.GBoxOpis = New System.Windows.Forms.GroupBox()
        Me.TxtOpis = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBoxPlik.SuspendLayout()
        Me.GBoxOpis.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxOpis)
        Me.PanelFill.Controls.Add(Me.GBoxPlik)
        Me.PanelFill.Size = New System.Drawing.Size(960, 547)
        '
        'GBoxPlik
        '
        Me.GBoxPlik.Controls.Add(Me.BtPlikDelete)
        Me.GBoxPlik.Controls.Add(Me.BtPlikAddOpen)
        Me.GBoxPlik.Controls.Add(Me.TxtPlikNazwa)
        Me.GBoxPlik.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GBoxPlik.Location = New System.Drawing.Point(0, 444)
        Me.GBoxPlik.Name = "GBoxPlik"
        Me.GBoxPlik.Size = New System.Drawing.Size(960, 103)
        Me.GBoxPlik.TabIndex = 0
        Me.GBoxPlik.TabStop = False
        Me.GBoxPlik.Text = "Załącznik (opcjonalny)"
        '
        'BtPlikDelete
        '
        Me.BtPlikDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtPlikDelete.ImageIndex = 2
        Me.BtPlikDelete.ImageList = Me.ImgList
        Me.BtPlikDelete.Location = New System.Drawing.Point(114, 56)
        Me.BtPlikDelete.Name = "BtPlikDelete"
        Me.BtPlikDelete.Size = New System.Drawing.Size(95, 29)
        Me.BtPlikDelete.TabIndex = 26
        Me.BtPlikDelete.Tag = "PLIKDELETE"
        Me.BtPlikDelete.Text = "Usuń"
        Me.BtPlikDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtPlikDelete.UseVisualStyleBackColor = True
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "New16.ico")
        Me.ImgList.Images.SetKeyName(1, "Open16.ico")
        Me.ImgList.Images.SetKeyName(2, "Delete16.ico")
        '
        'BtPlikAddOpen
        '
        Me.BtPlikAddOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtPlikAddOpen.ImageIndex = 0
        Me.BtPlikAddOpen.ImageList = Me.ImgList
        Me.BtPlikAddOpen.Location = New System.Drawing.Point(12, 56)
        Me.BtPlikAddOpen.Name = "BtPlikAddOpen"
        Me.BtPlikAddOpen.Size = New System.Drawing.Size(95, 29)
        Me.BtPlikAddOpen.TabIndex = 24
        Me.BtPlikAddOpen.Tag = "PLIKADDOPEN"
        Me.BtPlikAddOpen.Text = "Dodaj ..."
        Me.BtPlikAddOpen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtPlikAddOpen.UseVisualStyleBackColor = True
        '
        'TxtPlikNazwa
        '
        Me.TxtPlikNazwa.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPlikNazwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPlikNazwa.Location = New System.Drawing.Point(12, 30)
        Me.TxtPlikNazwa.Name = "TxtPlikNazwa"
        Me.TxtPlikNazwa.Size = New System.Drawing.Size(936, 23)
        Me.TxtPlikNazwa.TabIndex = 0
        Me.TxtPlikNazwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GBoxOpis
        '
        Me.GBoxOpis.Controls.Add(Me.TxtOpis)
        Me.GBoxOpis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxOpis.Location = New System.Drawing.Point(0, 0)
        Me.GBoxOpis.Name = "GBoxOpis"
        Me.GBoxOpis.Size = New System.Drawing.Size(960, 444)
        Me.GBoxOpis.TabIndex = 1
        Me.GBoxOpis.TabStop = False
        Me.GBoxOpis.Text = "Opis (maks. 3500 znaków)"
        '
        'TxtOpis
        '
        Me.TxtOpis.AcceptsReturn = True
        Me.TxtOpis.AcceptsTab = True
        Me.TxtOpis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtOpis.Location = New System.Drawing.Point(3, 18)
        Me.TxtOpis.MaxLength = 3500
        Me.TxtOpis.Multiline = True
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(954, 423)
        Me.TxtOpis.TabIndex = 0
        '
        'frmSFKrsDodatkowaInformacja
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(960, 584)
        Me.Name = "frmSFKrsDodatkowaInformacja"
        Me.Text = "Dodatkowa informacja"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxPlik.ResumeLayout(False)
        Me.GBoxOpis.ResumeLayout(False)
        Me.GBoxOpis.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBoxOpis As GroupBox
    Friend WithEvents GBoxPlik As GroupBox
    Friend WithEvents TxtOpis As TextBox
    Friend WithEvents TxtPlikNazwa As Label
    Friend WithEvents BtPlikDelete As Button
    Friend WithEvents ImgList As ImageList
    Friend WithEvents BtPlikAddOpen As Button
End Class
