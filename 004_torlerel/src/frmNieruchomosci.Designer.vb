Partial Public NotInheritable Class frmNieruchomosci
    Inherits torlerel.frmBaseListV
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHOpis As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgList As System.Windows.Forms.ImageList

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        '
        'Wywolanie wymagane przez Windows Form Designer
        '
        InitializeComponent()

        'W procedurze InitializeComponent mozna dodac dowolny kod inicjujacy
        '

    End Sub

    'Procedura Dispose jest wymagana przez Windows Form Designer
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'UWAGA: do modyfikowania procedury moga byc uzywane programy Windows Form Designer.  
    'Nie wolno modyfikowac edytorem kodu.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNieruchomosci))
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader
        Me.CHOpis = New System.Windows.Forms.ColumnHeader
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(652, 37)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(525, 43)
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(157, 0)
        Me.lblTitle.Size = New System.Drawing.Size(483, 33)
        Me.lblTitle.Text = "Nieruchomości"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa, Me.CHOpis})
        Me.ListV.Size = New System.Drawing.Size(525, 337)
        Me.ListV.StateImageList = Me.ImgList
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 200
        '
        'CHOpis
        '
        Me.CHOpis.Text = "Opis"
        Me.CHOpis.Width = 300
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "")
        '
        'frmNieruchomosci
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(652, 417)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNieruchomosci"
        Me.SqlCommandText = "SELECT * FROM tbNieruchomosci"
        Me.Text = "Nieruchomości"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
