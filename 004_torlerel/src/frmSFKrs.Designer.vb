<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSFKrs
    Inherits frmBaseDbItem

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSFKrs))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.BtIDPDDelete = New System.Windows.Forms.Button()
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.BtIDPDOpen = New System.Windows.Forms.Button()
        Me.BtIDPDAdd = New System.Windows.Forms.Button()
        Me.LblIDPD = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.DtDataDo = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.DtDataOd = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.DtDataSporzadzenia = New System.Windows.Forms.DateTimePicker()
        Me.BtInfoDodDelete = New System.Windows.Forms.Button()
        Me.BtInfoDodOpen = New System.Windows.Forms.Button()
        Me.BtInfoDodAdd = New System.Windows.Forms.Button()
        Me.BtRpDelete = New System.Windows.Forms.Button()
        Me.BtRpOpen = New System.Windows.Forms.Button()
        Me.BtRpAdd = New System.Windows.Forms.Button()
        Me.BtZzwDelete = New System.Windows.Forms.Button()
        Me.BtZzwOpen = New System.Windows.Forms.Button()
        Me.BtZzwAdd = New System.Windows.Forms.Button()
        Me.BtRzisDelete = New System.Windows.Forms.Button()
        Me.BtRzisOpen = New System.Windows.Forms.Button()
        Me.BtRzisAdd = New System.Windows.Forms.Button()
        Me.BtBilansDelete = New System.Windows.Forms.Button()
        Me.BtBilansOpen = New System.Windows.Forms.Button()
        Me.BtBilansAdd = New System.Windows.Forms.Button()
        Me.BtWprDelete = New System.Windows.Forms.Button()
        Me.BtWprOpen = New System.Windows.Forms.Button()
        Me.BtWprAdd = New System.Windows.Forms.Button()
        Me.LblDodInf = New System.Windows.Forms.Label()
        Me.LblRP = New System.Windows.Forms.Label()
        Me.LblZZW = New System.Windows.Forms.Label()
        Me.LblRZiS = New System.Windows.Forms.Label()
        Me.LblBilans = New System.Windows.Forms.Label()
        Me.LblWprowadzenie = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(829, 635)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.BtIDPDDelete)
        Me.GBox01.Controls.Add(Me.BtIDPDOpen)
        Me.GBox01.Controls.Add(Me.BtIDPDAdd)
        Me.GBox01.Controls.Add(Me.LblIDPD)
        Me.GBox01.Controls.Add(Me.Label18)
        Me.GBox01.Controls.Add(Me.DtDataDo)
        Me.GBox01.Controls.Add(Me.Label17)
        Me.GBox01.Controls.Add(Me.DtDataOd)
        Me.GBox01.Controls.Add(Me.Label16)
        Me.GBox01.Controls.Add(Me.DtDataSporzadzenia)
        Me.GBox01.Controls.Add(Me.BtInfoDodDelete)
        Me.GBox01.Controls.Add(Me.BtInfoDodOpen)
        Me.GBox01.Controls.Add(Me.BtInfoDodAdd)
        Me.GBox01.Controls.Add(Me.BtRpDelete)
        Me.GBox01.Controls.Add(Me.BtRpOpen)
        Me.GBox01.Controls.Add(Me.BtRpAdd)
        Me.GBox01.Controls.Add(Me.BtZzwDelete)
        Me.GBox01.Controls.Add(Me.BtZzwOpen)
        Me.GBox01.Controls.Add(Me.BtZzwAdd)
        Me.GBox01.Controls.Add(Me.BtRzisDelete)
        Me.GBox01.Controls.Add(Me.BtRzisOpen)
        Me.GBox01.Controls.Add(Me.BtRzisAdd)
        Me.GBox01.Controls.Add(Me.BtBilansDelete)
        Me.GBox01.Controls.Add(Me.BtBilansOpen)
        Me.GBox01.Controls.Add(Me.BtBilansAdd)
        Me.GBox01.Controls.Add(Me.BtWprDelete)
        Me.GBox01.Controls.Add(Me.BtWprOpen)
        Me.GBox01.Controls.Add(Me.BtWprAdd)
        Me.GBox01.Controls.Add(Me.LblDodInf)
        Me.GBox01.Controls.Add(Me.LblRP)
        Me.GBox01.Controls.Add(Me.LblZZW)
        Me.GBox01.Controls.Add(Me.LblRZiS)
        Me.GBox01.Controls.Add(Me.LblBilans)
        Me.GBox01.Controls.Add(Me.LblWprowadzenie)
        Me.GBox01.Controls.Add(Me.TxtNazwa)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(829, 635)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'BtIDPDDelete
        '
        Me.BtIDPDDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtIDPDDelete.ImageIndex = 2
        Me.BtIDPDDelete.ImageList = Me.ImgList
        Me.BtIDPDDelete.Location = New System.Drawing.Point(711, 556)
        Me.BtIDPDDelete.Name = "BtIDPDDelete"
        Me.BtIDPDDelete.Size = New System.Drawing.Size(96, 29)
        Me.BtIDPDDelete.TabIndex = 47
        Me.BtIDPDDelete.Tag = "IDPDDELETE"
        Me.BtIDPDDelete.Text = "Usuń"
        Me.BtIDPDDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtIDPDDelete.UseVisualStyleBackColor = True
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "New16.ico")
        Me.ImgList.Images.SetKeyName(1, "Open16.ico")
        Me.ImgList.Images.SetKeyName(2, "Delete16.ico")
        '
        'BtIDPDOpen
        '
        Me.BtIDPDOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtIDPDOpen.ImageIndex = 1
        Me.BtIDPDOpen.ImageList = Me.ImgList
        Me.BtIDPDOpen.Location = New System.Drawing.Point(552, 556)
        Me.BtIDPDOpen.Name = "BtIDPDOpen"
        Me.BtIDPDOpen.Size = New System.Drawing.Size(96, 29)
        Me.BtIDPDOpen.TabIndex = 46
        Me.BtIDPDOpen.Tag = "IDPDOPEN"
        Me.BtIDPDOpen.Text = "Edycja "
        Me.BtIDPDOpen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtIDPDOpen.UseVisualStyleBackColor = True
        '
        'BtIDPDAdd
        '
        Me.BtIDPDAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtIDPDAdd.ImageIndex = 0
        Me.BtIDPDAdd.ImageList = Me.ImgList
        Me.BtIDPDAdd.Location = New System.Drawing.Point(450, 556)
        Me.BtIDPDAdd.Name = "BtIDPDAdd"
        Me.BtIDPDAdd.Size = New System.Drawing.Size(96, 29)
        Me.BtIDPDAdd.TabIndex = 45
        Me.BtIDPDAdd.Tag = "IDPDADD"
        Me.BtIDPDAdd.Text = "Dodaj ..."
        Me.BtIDPDAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtIDPDAdd.UseVisualStyleBackColor = True
        '
        'LblIDPD
        '
        Me.LblIDPD.AutoSize = True
        Me.LblIDPD.Location = New System.Drawing.Point(12, 562)
        Me.LblIDPD.Name = "LblIDPD"
        Me.LblIDPD.Size = New System.Drawing.Size(168, 17)
        Me.LblIDPD.TabIndex = 44
        Me.LblIDPD.Text = "Informacja dodatkowa PD"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(552, 18)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(57, 17)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Do dnia"
        '
        'DtDataDo
        '
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataDo.Location = New System.Drawing.Point(552, 38)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(96, 22)
        Me.DtDataDo.TabIndex = 42
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(450, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(58, 17)
        Me.Label17.TabIndex = 41
        Me.Label17.Text = "Od dnia"
        '
        'DtDataOd
        '
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataOd.Location = New System.Drawing.Point(450, 38)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(96, 22)
        Me.DtDataOd.TabIndex = 40
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(711, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(81, 17)
        Me.Label16.TabIndex = 39
        Me.Label16.Text = "Data sporz."
        '
        'DtDataSporzadzenia
        '
        Me.DtDataSporzadzenia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataSporzadzenia.Location = New System.Drawing.Point(711, 38)
        Me.DtDataSporzadzenia.Name = "DtDataSporzadzenia"
        Me.DtDataSporzadzenia.Size = New System.Drawing.Size(96, 22)
        Me.DtDataSporzadzenia.TabIndex = 38
        '
        'BtInfoDodDelete
        '
        Me.BtInfoDodDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtInfoDodDelete.ImageIndex = 2
        Me.BtInfoDodDelete.ImageList = Me.ImgList
        Me.BtInfoDodDelete.Location = New System.Drawing.Point(711, 486)
        Me.BtInfoDodDelete.Name = "BtInfoDodDelete"
        Me.BtInfoDodDelete.Size = New System.Drawing.Size(96, 29)
        Me.BtInfoDodDelete.TabIndex = 29
        Me.BtInfoDodDelete.Tag = "INFODODDELETE"
        Me.BtInfoDodDelete.Text = "Usuń"
        Me.BtInfoDodDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtInfoDodDelete.UseVisualStyleBackColor = True
        '
        'BtInfoDodOpen
        '
        Me.BtInfoDodOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtInfoDodOpen.ImageIndex = 1
        Me.BtInfoDodOpen.ImageList = Me.ImgList
        Me.BtInfoDodOpen.Location = New System.Drawing.Point(552, 486)
        Me.BtInfoDodOpen.Name = "BtInfoDodOpen"
        Me.BtInfoDodOpen.Size = New System.Drawing.Size(96, 29)
        Me.BtInfoDodOpen.TabIndex = 28
        Me.BtInfoDodOpen.Tag = "INFODODOPEN"
        Me.BtInfoDodOpen.Text = "Edycja "
        Me.BtInfoDodOpen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtInfoDodOpen.UseVisualStyleBackColor = True
        '
        'BtInfoDodAdd
        '
        Me.BtInfoDodAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtInfoDodAdd.ImageIndex = 0
        Me.BtInfoDodAdd.ImageList = Me.ImgList
        Me.BtInfoDodAdd.Location = New System.Drawing.Point(450, 486)
        Me.BtInfoDodAdd.Name = "BtInfoDodAdd"
        Me.BtInfoDodAdd.Size = New System.Drawing.Size(96, 29)
        Me.BtInfoDodAdd.TabIndex = 27
        Me.BtInfoDodAdd.Tag = "INFODODADD"
        Me.BtInfoDodAdd.Text = "Dodaj ..."
        Me.BtInfoDodAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtInfoDodAdd.UseVisualStyleBackColor = True
        '
        'BtRpDelete
        '
        Me.BtRpDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtRpDelete.ImageIndex = 2
        Me.BtRpDelete.ImageList = Me.ImgList
        Me.BtRpDelete.Location = New System.Drawing.Point(711, 416)
        Me.BtRpDelete.Name = "BtRpDelete"
        Me.BtRpDelete.Size = New System.Drawing.Size(96, 29)
        Me.BtRpDelete.TabIndex = 26
        Me.BtRpDelete.Tag = "RPDELETE"
        Me.BtRpDelete.Text = "Usuń"
        Me.BtRpDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtRpDelete.UseVisualStyleBackColor = True
        '
        'BtRpOpen
        '
        Me.BtRpOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtRpOpen.ImageIndex = 1
        Me.BtRpOpen.ImageList = Me.ImgList
        Me.BtRpOpen.Location = New System.Drawing.Point(552, 416)
        Me.BtRpOpen.Name = "BtRpOpen"
        Me.BtRpOpen.Size = New System.Drawing.Size(96, 29)
        Me.BtRpOpen.TabIndex = 25
        Me.BtRpOpen.Tag = "RPOPEN"
        Me.BtRpOpen.Text = "Edycja "
        Me.BtRpOpen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtRpOpen.UseVisualStyleBackColor = True
        '
        'BtRpAdd
        '
        Me.BtRpAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtRpAdd.ImageIndex = 0
        Me.BtRpAdd.ImageList = Me.ImgList
        Me.BtRpAdd.Location = New System.Drawing.Point(450, 416)
        Me.BtRpAdd.Name = "BtRpAdd"
        Me.BtRpAdd.Size = New System.Drawing.Size(96, 29)
        Me.BtRpAdd.TabIndex = 24
        Me.BtRpAdd.Tag = "RPADD"
        Me.BtRpAdd.Text = "Dodaj ..."
        Me.BtRpAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtRpAdd.UseVisualStyleBackColor = True
        '
        'BtZzwDelete
        '
        Me.BtZzwDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtZzwDelete.ImageIndex = 2
        Me.BtZzwDelete.ImageList = Me.ImgList
        Me.BtZzwDelete.Location = New System.Drawing.Point(711, 347)
        Me.BtZzwDelete.Name = "BtZzwDelete"
        Me.BtZzwDelete.Size = New System.Drawing.Size(96, 29)
        Me.BtZzwDelete.TabIndex = 23
        Me.BtZzwDelete.Tag = "ZZWDELETE"
        Me.BtZzwDelete.Text = "Usuń"
        Me.BtZzwDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtZzwDelete.UseVisualStyleBackColor = True
        '
        'BtZzwOpen
        '
        Me.BtZzwOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtZzwOpen.ImageIndex = 1
        Me.BtZzwOpen.ImageList = Me.ImgList
        Me.BtZzwOpen.Location = New System.Drawing.Point(552, 347)
        Me.BtZzwOpen.Name = "BtZzwOpen"
        Me.BtZzwOpen.Size = New System.Drawing.Size(96, 29)
        Me.BtZzwOpen.TabIndex = 22
        Me.BtZzwOpen.Tag = "ZZWOPEN"
        Me.BtZzwOpen.Text = "Edycja "
        Me.BtZzwOpen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtZzwOpen.UseVisualStyleBackColor = True
        '
        'BtZzwAdd
        '
        Me.BtZzwAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtZzwAdd.ImageIndex = 0
        Me.BtZzwAdd.ImageList = Me.ImgList
        Me.BtZzwAdd.Location = New System.Drawing.Point(450, 347)
        Me.BtZzwAdd.Name = "BtZzwAdd"
        Me.BtZzwAdd.Size = New System.Drawing.Size(96, 29)
        Me.BtZzwAdd.TabIndex = 21
        Me.BtZzwAdd.Tag = "ZZWADD"
        Me.BtZzwAdd.Text = "Dodaj ..."
        Me.BtZzwAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtZzwAdd.UseVisualStyleBackColor = True
        '
        'BtRzisDelete
        '
        Me.BtRzisDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtRzisDelete.ImageIndex = 2
        Me.BtRzisDelete.ImageList = Me.ImgList
        Me.BtRzisDelete.Location = New System.Drawing.Point(711, 281)
        Me.BtRzisDelete.Name = "BtRzisDelete"
        Me.BtRzisDelete.Size = New System.Drawing.Size(96, 29)
        Me.BtRzisDelete.TabIndex = 20
        Me.BtRzisDelete.Tag = "RZISDELETE"
        Me.BtRzisDelete.Text = "Usuń"
        Me.BtRzisDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtRzisDelete.UseVisualStyleBackColor = True
        '
        'BtRzisOpen
        '
        Me.BtRzisOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtRzisOpen.ImageIndex = 1
        Me.BtRzisOpen.ImageList = Me.ImgList
        Me.BtRzisOpen.Location = New System.Drawing.Point(552, 281)
        Me.BtRzisOpen.Name = "BtRzisOpen"
        Me.BtRzisOpen.Size = New System.Drawing.Size(96, 29)
        Me.BtRzisOpen.TabIndex = 19
        Me.BtRzisOpen.Tag = "RZISOPEN"
        Me.BtRzisOpen.Text = "Edycja "
        Me.BtRzisOpen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtRzisOpen.UseVisualStyleBackColor = True
        '
        'BtRzisAdd
        '
        Me.BtRzisAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtRzisAdd.ImageIndex = 0
        Me.BtRzisAdd.ImageList = Me.ImgList
        Me.BtRzisAdd.Location = New System.Drawing.Point(450, 281)
        Me.BtRzisAdd.Name = "BtRzisAdd"
        Me.BtRzisAdd.Size = New System.Drawing.Size(96, 29)
        Me.BtRzisAdd.TabIndex = 18
        Me.BtRzisAdd.Tag = "RZISADD"
        Me.BtRzisAdd.Text = "Dodaj ..."
        Me.BtRzisAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtRzisAdd.UseVisualStyleBackColor = True
        '
        'BtBilansDelete
        '
        Me.BtBilansDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtBilansDelete.ImageIndex = 2
        Me.BtBilansDelete.ImageList = Me.ImgList
        Me.BtBilansDelete.Location = New System.Drawing.Point(711, 214)
        Me.BtBilansDelete.Name = "BtBilansDelete"
        Me.BtBilansDelete.Size = New System.Drawing.Size(96, 29)
        Me.BtBilansDelete.TabIndex = 17
        Me.BtBilansDelete.Tag = "BILANSDELETE"
        Me.BtBilansDelete.Text = "Usuń"
        Me.BtBilansDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtBilansDelete.UseVisualStyleBackColor = True
        '
        'BtBilansOpen
        '
        Me.BtBilansOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtBilansOpen.ImageIndex = 1
        Me.BtBilansOpen.ImageList = Me.ImgList
        Me.BtBilansOpen.Location = New System.Drawing.Point(552, 214)
        Me.BtBilansOpen.Name = "BtBilansOpen"
        Me.BtBilansOpen.Size = New System.Drawing.Size(96, 29)
        Me.BtBilansOpen.TabIndex = 16
        Me.BtBilansOpen.Tag = "BILANSOPEN"
        Me.BtBilansOpen.Text = "Edycja "
        Me.BtBilansOpen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtBilansOpen.UseVisualStyleBackColor = True
        '
        'BtBilansAdd
        '
        Me.BtBilansAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtBilansAdd.ImageIndex = 0
        Me.BtBilansAdd.ImageList = Me.ImgList
        Me.BtBilansAdd.Location = New System.Drawing.Point(450, 214)
        Me.BtBilansAdd.Name = "BtBilansAdd"
        Me.BtBilansAdd.Size = New System.Drawing.Size(96, 29)
        Me.BtBilansAdd.TabIndex = 15
        Me.BtBilansAdd.Tag = "BILANSADD"
        Me.BtBilansAdd.Text = "Dodaj ..."
        Me.BtBilansAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtBilansAdd.UseVisualStyleBackColor = True
        '
        'BtWprDelete
        '
        Me.BtWprDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtWprDelete.ImageIndex = 2
        Me.BtWprDelete.ImageList = Me.ImgList
        Me.BtWprDelete.Location = New System.Drawing.Point(711, 150)
        Me.BtWprDelete.Name = "BtWprDelete"
        Me.BtWprDelete.Size = New System.Drawing.Size(96, 29)
        Me.BtWprDelete.TabIndex = 14
        Me.BtWprDelete.Tag = "WPRDELETE"
        Me.BtWprDelete.Text = "Usuń"
        Me.BtWprDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtWprDelete.UseVisualStyleBackColor = True
        '
        'BtWprOpen
        '
        Me.BtWprOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtWprOpen.ImageIndex = 1
        Me.BtWprOpen.ImageList = Me.ImgList
        Me.BtWprOpen.Location = New System.Drawing.Point(552, 150)
        Me.BtWprOpen.Name = "BtWprOpen"
        Me.BtWprOpen.Size = New System.Drawing.Size(96, 29)
        Me.BtWprOpen.TabIndex = 13
        Me.BtWprOpen.Tag = "WPROPEN"
        Me.BtWprOpen.Text = "Edycja "
        Me.BtWprOpen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtWprOpen.UseVisualStyleBackColor = True
        '
        'BtWprAdd
        '
        Me.BtWprAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtWprAdd.ImageIndex = 0
        Me.BtWprAdd.ImageList = Me.ImgList
        Me.BtWprAdd.Location = New System.Drawing.Point(450, 150)
        Me.BtWprAdd.Name = "BtWprAdd"
        Me.BtWprAdd.Size = New System.Drawing.Size(96, 29)
        Me.BtWprAdd.TabIndex = 12
        Me.BtWprAdd.Tag = "WPRADD"
        Me.BtWprAdd.Text = "Dodaj ..."
        Me.BtWprAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtWprAdd.UseVisualStyleBackColor = True
        '
        'LblDodInf
        '
        Me.LblDodInf.AutoSize = True
        Me.LblDodInf.Location = New System.Drawing.Point(12, 492)
        Me.LblDodInf.Name = "LblDodInf"
        Me.LblDodInf.Size = New System.Drawing.Size(230, 17)
        Me.LblDodInf.TabIndex = 8
        Me.LblDodInf.Text = "Dodatkowe informacje i objaśnienia"
        '
        'LblRP
        '
        Me.LblRP.AutoSize = True
        Me.LblRP.Location = New System.Drawing.Point(12, 422)
        Me.LblRP.Name = "LblRP"
        Me.LblRP.Size = New System.Drawing.Size(148, 17)
        Me.LblRP.TabIndex = 7
        Me.LblRP.Text = "Rachunek przepływów"
        '
        'LblZZW
        '
        Me.LblZZW.AutoSize = True
        Me.LblZZW.Location = New System.Drawing.Point(12, 353)
        Me.LblZZW.Name = "LblZZW"
        Me.LblZZW.Size = New System.Drawing.Size(190, 17)
        Me.LblZZW.TabIndex = 6
        Me.LblZZW.Text = "Zestawienie zmian w kapitale"
        '
        'LblRZiS
        '
        Me.LblRZiS.AutoSize = True
        Me.LblRZiS.Location = New System.Drawing.Point(12, 287)
        Me.LblRZiS.Name = "LblRZiS"
        Me.LblRZiS.Size = New System.Drawing.Size(39, 17)
        Me.LblRZiS.TabIndex = 5
        Me.LblRZiS.Text = "RZiS"
        '
        'LblBilans
        '
        Me.LblBilans.AutoSize = True
        Me.LblBilans.Location = New System.Drawing.Point(12, 220)
        Me.LblBilans.Name = "LblBilans"
        Me.LblBilans.Size = New System.Drawing.Size(46, 17)
        Me.LblBilans.TabIndex = 4
        Me.LblBilans.Text = "Bilans"
        '
        'LblWprowadzenie
        '
        Me.LblWprowadzenie.AutoSize = True
        Me.LblWprowadzenie.Location = New System.Drawing.Point(12, 156)
        Me.LblWprowadzenie.Name = "LblWprowadzenie"
        Me.LblWprowadzenie.Size = New System.Drawing.Size(212, 17)
        Me.LblWprowadzenie.TabIndex = 3
        Me.LblWprowadzenie.Text = "Wprowadzenie do sprawozdania"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 38)
        Me.TxtNazwa.MaxLength = 250
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(432, 22)
        Me.TxtNazwa.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nazwa"
        '
        'frmSFKrs
        '
        Me.ClientSize = New System.Drawing.Size(829, 672)
        Me.Name = "frmSFKrs"
        Me.Text = "Sprawozdanie finansowe KRS"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox01 As Windows.Forms.GroupBox
    Friend WithEvents LblWprowadzenie As Windows.Forms.Label
    Friend WithEvents TxtNazwa As Windows.Forms.TextBox
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents LblZZW As Windows.Forms.Label
    Friend WithEvents LblRZiS As Windows.Forms.Label
    Friend WithEvents LblBilans As Windows.Forms.Label
    Friend WithEvents LblRP As Windows.Forms.Label
    Friend WithEvents LblDodInf As Windows.Forms.Label
    Friend WithEvents ImgList As Windows.Forms.ImageList
    Friend WithEvents BtRpDelete As Windows.Forms.Button
    Friend WithEvents BtRpOpen As Windows.Forms.Button
    Friend WithEvents BtRpAdd As Windows.Forms.Button
    Friend WithEvents BtZzwDelete As Windows.Forms.Button
    Friend WithEvents BtZzwOpen As Windows.Forms.Button
    Friend WithEvents BtZzwAdd As Windows.Forms.Button
    Friend WithEvents BtRzisDelete As Windows.Forms.Button
    Friend WithEvents BtRzisOpen As Windows.Forms.Button
    Friend WithEvents BtRzisAdd As Windows.Forms.Button
    Friend WithEvents BtBilansDelete As Windows.Forms.Button
    Friend WithEvents BtBilansOpen As Windows.Forms.Button
    Friend WithEvents BtBilansAdd As Windows.Forms.Button
    Friend WithEvents BtWprDelete As Windows.Forms.Button
    Friend WithEvents BtWprOpen As Windows.Forms.Button
    Friend WithEvents BtWprAdd As Windows.Forms.Button
    Friend WithEvents BtInfoDodDelete As Windows.Forms.Button
    Friend WithEvents BtInfoDodOpen As Windows.Forms.Button
    Friend WithEvents BtInfoDodAdd As Windows.Forms.Button
    Friend WithEvents Label18 As Windows.Forms.Label
    Friend WithEvents DtDataDo As Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As Windows.Forms.Label
    Friend WithEvents DtDataOd As Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As Windows.Forms.Label
    Friend WithEvents DtDataSporzadzenia As Windows.Forms.DateTimePicker
    Friend WithEvents BtIDPDDelete As Windows.Forms.Button
    Friend WithEvents BtIDPDOpen As Windows.Forms.Button
    Friend WithEvents BtIDPDAdd As Windows.Forms.Button
    Friend WithEvents LblIDPD As Windows.Forms.Label
End Class
