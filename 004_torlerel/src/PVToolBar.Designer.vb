<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PVToolBar
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ILstTb As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TB As System.Windows.Forms.ToolBar
    Friend WithEvents tbOk As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbSep03 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbSep02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents GBoxLine As System.Windows.Forms.GroupBox
    Friend WithEvents tbCzlonkowie As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbOpcje As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbZapisy As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbLogin As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbSep04 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbNalepki As System.Windows.Forms.ToolBarButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PVToolBar))
        Me.ILstTb = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TB = New System.Windows.Forms.ToolBar
        Me.tbOk = New System.Windows.Forms.ToolBarButton
        Me.tbSep01 = New System.Windows.Forms.ToolBarButton
        Me.tbClose = New System.Windows.Forms.ToolBarButton
        Me.tbSep03 = New System.Windows.Forms.ToolBarButton
        Me.tbNew = New System.Windows.Forms.ToolBarButton
        Me.tbOpen = New System.Windows.Forms.ToolBarButton
        Me.tbSave = New System.Windows.Forms.ToolBarButton
        Me.tbSep02 = New System.Windows.Forms.ToolBarButton
        Me.tbDelete = New System.Windows.Forms.ToolBarButton
        Me.tbLogin = New System.Windows.Forms.ToolBarButton
        Me.tbSep04 = New System.Windows.Forms.ToolBarButton
        Me.tbCzlonkowie = New System.Windows.Forms.ToolBarButton
        Me.tbZapisy = New System.Windows.Forms.ToolBarButton
        Me.tbOpcje = New System.Windows.Forms.ToolBarButton
        Me.tbPrint = New System.Windows.Forms.ToolBarButton
        Me.GBoxLine = New System.Windows.Forms.GroupBox
        Me.tbNalepki = New System.Windows.Forms.ToolBarButton
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ILstTb
        '
        Me.ILstTb.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ILstTb.ImageSize = New System.Drawing.Size(16, 16)
        Me.ILstTb.ImageStream = CType(resources.GetObject("ILstTb.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ILstTb.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TB})
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(552, 28)
        Me.Panel1.TabIndex = 2
        '
        'TB
        '
        Me.TB.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TB.AutoSize = False
        Me.TB.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbOk, Me.tbSep01, Me.tbClose, Me.tbSep03, Me.tbNew, Me.tbOpen, Me.tbSave, Me.tbSep02, Me.tbDelete, Me.tbLogin, Me.tbSep04, Me.tbCzlonkowie, Me.tbZapisy, Me.tbOpcje, Me.tbPrint, Me.tbNalepki})
        Me.TB.DropDownArrows = True
        Me.TB.ImageList = Me.ILstTb
        Me.TB.Name = "TB"
        Me.TB.ShowToolTips = True
        Me.TB.Size = New System.Drawing.Size(552, 28)
        Me.TB.TabIndex = 1
        Me.TB.Wrappable = False
        '
        'tbOk
        '
        Me.tbOk.ImageIndex = 0
        Me.tbOk.Tag = "OK"
        Me.tbOk.ToolTipText = "Wybierz i zamknij"
        '
        'tbSep01
        '
        Me.tbSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.tbSep01.Tag = "SEPCLOSE"
        '
        'tbClose
        '
        Me.tbClose.ImageIndex = 1
        Me.tbClose.Tag = "CLOSE"
        Me.tbClose.ToolTipText = "Zamknij"
        '
        'tbSep03
        '
        Me.tbSep03.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.tbSep03.Tag = "SEPNEW"
        '
        'tbNew
        '
        Me.tbNew.ImageIndex = 3
        Me.tbNew.Tag = "NEW"
        Me.tbNew.ToolTipText = "Nowy"
        '
        'tbOpen
        '
        Me.tbOpen.ImageIndex = 4
        Me.tbOpen.Tag = "OPEN"
        Me.tbOpen.ToolTipText = "Edycja"
        '
        'tbSave
        '
        Me.tbSave.ImageIndex = 2
        Me.tbSave.Tag = "SAVE"
        Me.tbSave.ToolTipText = "Zapisz"
        '
        'tbSep02
        '
        Me.tbSep02.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.tbSep02.Tag = "SEPDELETE"
        '
        'tbDelete
        '
        Me.tbDelete.ImageIndex = 5
        Me.tbDelete.Tag = "DELETE"
        Me.tbDelete.ToolTipText = "Usuń"
        '
        'tbLogin
        '
        Me.tbLogin.ImageIndex = 15
        Me.tbLogin.Tag = "LOGIN"
        Me.tbLogin.ToolTipText = "Połącz z bazą danych"
        '
        'tbSep04
        '
        Me.tbSep04.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbCzlonkowie
        '
        Me.tbCzlonkowie.ImageIndex = 11
        Me.tbCzlonkowie.Tag = "CZLONKOWIE"
        Me.tbCzlonkowie.ToolTipText = "Kartoteka członków"
        '
        'tbZapisy
        '
        Me.tbZapisy.ImageIndex = 13
        Me.tbZapisy.Tag = "ZAPISY"
        Me.tbZapisy.ToolTipText = "Zapisy księgowe"
        '
        'tbOpcje
        '
        Me.tbOpcje.ImageIndex = 14
        Me.tbOpcje.Tag = "OPCJE"
        Me.tbOpcje.ToolTipText = "Ustawienia programu"
        '
        'tbPrint
        '
        Me.tbPrint.ImageIndex = 16
        Me.tbPrint.Tag = "PRINT"
        Me.tbPrint.ToolTipText = "Drukuj na ekran"
        '
        'GBoxLine
        '
        Me.GBoxLine.Location = New System.Drawing.Point(0, 26)
        Me.GBoxLine.Name = "GBoxLine"
        Me.GBoxLine.Size = New System.Drawing.Size(552, 4)
        Me.GBoxLine.TabIndex = 2
        Me.GBoxLine.TabStop = False
        '
        'tbNalepki
        '
        Me.tbNalepki.ImageIndex = 17
        Me.tbNalepki.Tag = "NALEPKI"
        Me.tbNalepki.ToolTipText = "Wydruk nalepek adresowych"
        '
        'PVToolBar
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1, Me.GBoxLine})
        Me.Name = "PVToolBar"
        Me.Size = New System.Drawing.Size(552, 40)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
