Partial Public NotInheritable Class frmTypyMiernikow
    Inherits frmBaseListV

    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHOpis As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgList As System.Windows.Forms.ImageList

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'Form zastępuje metodę dispose, aby wyczyścić listę składników.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy używać edytora kodu do wprowadzania zmian.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTypyMiernikow))
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader
        Me.CHOpis = New System.Windows.Forms.ColumnHeader
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(645, 37)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(539, 43)
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(150, 0)
        Me.lblTitle.Size = New System.Drawing.Size(483, 33)
        Me.lblTitle.Text = "Typy mierników"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa, Me.CHOpis})
        Me.ListV.Size = New System.Drawing.Size(539, 298)
        Me.ListV.StateImageList = Me.ImgList
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 250
        '
        'CHOpis
        '
        Me.CHOpis.Text = "Opis"
        Me.CHOpis.Width = 200
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "")
        '
        'frmTypyMiernikow
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(645, 378)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTypyMiernikow"
        Me.Text = "Typy mierników"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
