''' <summary>
''' Scans one image through a TWAIN source and writes it into the caller's CImage. BtScan_Click
''' creates the CTwain wrapper on first use, disables the form and registers the form as an
''' application message filter, so PreFilterMessage sees every message while scanning. When the
''' source reports a close or a transferred bitmap, EndingScan removes the filter and re-enables the
''' form, and a received bitmap replaces the preview. BtOk_Click copies the preview into Item,
''' raises an OK event and closes the form, and closing raises a CLOSE event.
''' </summary>
Public NotInheritable Class frmImageScan
    Implements IMessageFilter

    ''' <summary>
    ''' True while this form is registered as a message filter. It ensures the filter is added once
    ''' per scan and removed once by EndingScan.
    ''' </summary>
    Private msgfilter As Boolean
    Private lObjTwain As CTwain

    Private mvarItem As CImage
    Public Event PVFormEvent(ByVal sender As Form, ByVal e As CFormEvent)

    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()

    End Sub
    ''' <summary>
    ''' The caller must set this before OK is pressed, because PVFillObject writes the scanned image
    ''' into this object.
    ''' </summary>
    Public Property Item() As CImage
        Get
            Return Me.mvarItem
        End Get
        Set(ByVal Value As CImage)
            Me.mvarItem = Value
        End Set
    End Property

    Private Sub PVFillForm()

        Try


        Catch ex As Exception
        End Try


    End Sub
    Private Sub PVFillObject()

        Dim lObjData As CImage

        lObjData = Me.Item

        ' A new Guid gives each save its own JPG path in the temp folder, so repeated OK presses
        ' do not reuse a file name.
        lObjData.CreateFromBitmap(System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.Guid.NewGuid().ToString() & ".JPG"), Me.PicBox.Image)

    End Sub
    Private Function PVValidateForm() As CRet

        Dim lBoolOk As Boolean

        Dim lObjData As CImage

        lObjData = Me.Item
        lBoolOk = True

        ' The form is valid exactly when the preview holds an image. PVKlawisze enables OK from
        ' this result.
        If IsNothing(Me.PicBox.Image) Then
            lBoolOk = False
        End If

        Return New CRet(lBoolOk)


    End Function
    Private Sub PVKlawisze()

        Dim lObjData As CImage
        Dim lRetValidate As CRet

        lObjData = Me.Item
        lRetValidate = Me.PVValidateForm()

        ' Scan is enabled only after the TWAIN wrapper has been created.
        Me.BtScan.Enabled = Not IsNothing(lObjTwain)
        Me.BtOk.Enabled = lRetValidate.BResult

    End Sub

    Private Sub TBarLeft_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)

        Dim lStrButtonTag As String
        lStrButtonTag = CStr(e.Button.Tag)
        Select Case lStrButtonTag

            Case "SELECTSOURCE"
                If Not IsNothing(lObjTwain) Then
                    lObjTwain.Select()
                End If
        End Select

    End Sub
    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage

        Dim twainret As CTwain.TwainCommand
        ' The filter is registered only after lObjTwain exists, so it is set whenever this runs.
        ' Messages that are not TWAIN messages return False and reach their window as usual.
        twainret = lObjTwain.PassMessage(m)
        If twainret = CTwain.TwainCommand.Not Then
            Return False ' not a twain message
        End If
        Select Case twainret
            Case (CTwain.TwainCommand.Null) ' Acquire failed
            Case (CTwain.TwainCommand.CloseRequest) ' Scaner finished
                EndingScan()
                lObjTwain.CloseSrc()
            Case (CTwain.TwainCommand.CloseOk) ' Scaner finished
                EndingScan()
                lObjTwain.CloseSrc()
            Case (CTwain.TwainCommand.DeviceEvent) ' We ignore this
                Dim x As Boolean = True
            Case (CTwain.TwainCommand.TransferReady)
                Dim bm As Bitmap
                ' The bitmap is read before CloseSrc. The old preview is disposed only after the
                ' new one is assigned, so the PictureBox never refers to a disposed image.
                bm = lObjTwain.GetBitmap()
                EndingScan()
                lObjTwain.CloseSrc()
                If Not IsNothing(bm) Then
                    Dim lObjOldImage As Image = Me.PicBox.Image
                    Me.PicBox.Image = bm
                    If Not IsNothing(lObjOldImage) Then
                        lObjOldImage.Dispose()
                    End If
                    Me.PicBox.BorderStyle = BorderStyle.Fixed3D
                    ' Normal size mode, together with resizing the box to the image, shows the
                    ' scan at its full pixel size.
                    Me.PicBox.SizeMode = PictureBoxSizeMode.Normal
                    Me.PicBox.Width = Me.PicBox.Image.Width
                    Me.PicBox.Height = Me.PicBox.Image.Height
                End If
            Case Else
                Dim x As Boolean = True
        End Select

        Return True ' Message was processed - do not pass to default window procedure

    End Function

    Private Sub EndingScan()
        ' Acts only while the filter is registered, so a second call does nothing.
        If Me.msgfilter Then
            Application.RemoveMessageFilter(Me)
            Me.msgfilter = False
            Me.Enabled = True
            Me.Activate()
        End If
    End Sub

    Private Sub BtOk_Click(sender As Object, e As EventArgs) Handles BtOk.Click
        PVFillObject()
        ' The OK event carries the filled Item. The Close that follows also raises CLOSE from
        ' FormClosing, so listeners receive OK and then CLOSE.
        RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, Me.mvarItem))
        Me.Close()
    End Sub

    Private Sub BtScan_Click(sender As Object, e As EventArgs) Handles BtScan.Click

        If IsNothing(lObjTwain) Then
            lObjTwain = New CTwain
            ' The wrapper is initialised once with this form's window handle and then reused for
            ' later scans.
            lObjTwain.Init(Me.Handle)
        End If

        If Not IsNothing(lObjTwain) Then
            If Not msgfilter Then
                Me.Enabled = False
                msgfilter = True
                Application.AddMessageFilter(Me)
            End If
            ' Acquire runs on every press, even when an earlier press already registered the
            ' filter.
            lObjTwain.Acquire()
        End If
    End Sub

    Private Sub frmImageScan_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE))
    End Sub
End Class
