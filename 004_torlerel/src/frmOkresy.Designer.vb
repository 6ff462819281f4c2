Partial Class frmOkresy
    Inherits frmBaseListV

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListCtxMnu As System.Windows.Forms.ImageList
    Friend WithEvents CtxMnuOkres As PVContextMenu
    Friend CtxMnuOkresZamknij As PVContextMenu.CMenuItem
    <DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOkresy))
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader()
        Me.ImgListCtxMnu = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuOkres = New PVContextMenu()
        Me.CtxMnuOkresZamknij = New PVContextMenu.CMenuItem()
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(653, 37)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(526, 43)
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(158, 0)
        Me.lblTitle.Size = New System.Drawing.Size(483, 33)
        Me.lblTitle.Text = "Okresy księgowe"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa})
        Me.ListV.Size = New System.Drawing.Size(526, 323)
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Miesiąc i rok"
        Me.CHNazwa.Width = 300
        '
        'ImgListCtxMnu
        '
        Me.ImgListCtxMnu.ImageStream = CType(resources.GetObject("ImgListCtxMnu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListCtxMnu.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListCtxMnu.Images.SetKeyName(0, "")
        '
        'CtxMnuOkres
        '
        Me.CtxMnuOkres.ImageList = Me.ImgListCtxMnu
        Me.CtxMnuOkres.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuOkresZamknij})
        '
        'CtxMnuOkresZamknij
        '
        Me.CtxMnuOkresZamknij.ImageIndex = 0
        Me.CtxMnuOkresZamknij.Index = 0
        Me.CtxMnuOkresZamknij.OwnerDraw = True
        Me.CtxMnuOkresZamknij.Tag = "ZAMKNIJ"
        Me.CtxMnuOkresZamknij.Text = "Zamknij okres księgowy"
        '
        'frmOkresy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(653, 403)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOkresy"
        Me.SqlCommandText = "SELECT Id, Nazwa FROM tbOkresy ORDER BY Rok, Miesiac"
        Me.Text = "Okresy księgowe"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
