Imports System.Runtime.InteropServices

''' <summary>
''' TWAIN session of the scan window: opens the data source manager for the window, selects a
''' source, acquires one page, turns the window messages the source claims into TwainCommand and
''' takes the page as a native transfer (a packed DIB in global memory).
''' </summary>
Public Class CTwain

    Public Enum TwainCommand
        [Not] = -1
        Null = 0
        TransferReady = 1
        CloseRequest = 2
        CloseOk = 3
        DeviceEvent = 4
    End Enum

    Private mvarHwnd As IntPtr
    Private mvarAppId As New Twain.TwIdentity
    Private mvarSrcDs As New Twain.TwIdentity
    Private mvarSrcOpen As Boolean = False

    Public Sub New()
        mvarAppId.Manufacturer = Application.CompanyName
        mvarAppId.ProductFamily = Application.ProductName
        mvarAppId.ProductName = Application.ProductName
        mvarAppId.SupportedGroups = Twain.TwDG.Control Or Twain.TwDG.Image
    End Sub

    ''' <summary>
    ''' Opens the data source manager with the window as parent and takes its default source.
    ''' </summary>
    Public Sub Init(ByVal lHwnd As IntPtr)
        mvarHwnd = lHwnd
        If Entry(Nothing, Twain.TwDG.Control, Twain.TwDAT.Parent, Twain.TwMSG.OpenDSM, lHwnd) = Twain.TwRC.Success Then
            Entry(Nothing, Twain.TwDG.Control, Twain.TwDAT.Identity, Twain.TwMSG.GetDefault, mvarSrcDs)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user choose the source in the manager's dialog.
    ''' </summary>
    Public Sub [Select]()
        CloseSrc()
        Entry(Nothing, Twain.TwDG.Control, Twain.TwDAT.Identity, Twain.TwMSG.UserSelect, mvarSrcDs)
    End Sub

    ''' <summary>
    ''' Opens the source and enables it with its own window; the page is announced later through
    ''' PassMessage as TransferReady.
    ''' </summary>
    Public Sub Acquire()
        CloseSrc()
        If Entry(Nothing, Twain.TwDG.Control, Twain.TwDAT.Identity, Twain.TwMSG.OpenDS, mvarSrcDs) <> Twain.TwRC.Success Then Return
        mvarSrcOpen = True
        If Entry(mvarSrcDs, Twain.TwDG.Control, Twain.TwDAT.UserInterface, Twain.TwMSG.EnableDS, New Twain.TwUserInterface With {.ShowUI = True, .ModalUI = True, .ParentHand = mvarHwnd}) <> Twain.TwRC.Success Then
            CloseSrc()
        End If
    End Sub

    ''' <summary>
    ''' While a source is open every window message goes to it first; Not means the message is not
    ''' the source's and takes its normal course.
    ''' </summary>
    Public Function PassMessage(ByRef m As Message) As TwainCommand
        If Not mvarSrcOpen Then Return TwainCommand.Not

        Dim lObjEvent As New Twain.TwEvent With {.pEvent = m}
        If Entry(mvarSrcDs, Twain.TwDG.Control, Twain.TwDAT.Event, Twain.TwMSG.ProcessEvent, lObjEvent) = Twain.TwRC.NotDSEvent Then Return TwainCommand.Not

        Select Case lObjEvent.TWMessage
            Case Twain.TwMSG.XFerReady
                Return TwainCommand.TransferReady
            Case Twain.TwMSG.CloseDSReq
                Return TwainCommand.CloseRequest
            Case Twain.TwMSG.CloseDSOK
                Return TwainCommand.CloseOk
            Case Twain.TwMSG.DeviceEvent
                Return TwainCommand.DeviceEvent
        End Select
        Return TwainCommand.Null
    End Function

    ''' <summary>
    ''' Transfers the ready page and ends the transfer, dropping any further pending pages. Nothing
    ''' when the source delivers no image.
    ''' </summary>
    Public Function GetBitmap() As Bitmap
        Dim lObjHandle As Object = IntPtr.Zero
        Dim lObjPending As New Twain.TwPendingXfers
        Dim lObjBitmap As Bitmap = Nothing

        If Entry(mvarSrcDs, Twain.TwDG.Image, Twain.TwDAT.ImageNativeXfer, Twain.TwMSG.Get, lObjHandle) = Twain.TwRC.XferDone Then
            lObjBitmap = DibToBitmap(CType(lObjHandle, IntPtr))
        End If
        Entry(mvarSrcDs, Twain.TwDG.Control, Twain.TwDAT.PendingXfers, Twain.TwMSG.EndXfer, lObjPending)
        If lObjPending.Count <> 0 Then
            Entry(mvarSrcDs, Twain.TwDG.Control, Twain.TwDAT.PendingXfers, Twain.TwMSG.Reset, lObjPending)
        End If

        Return lObjBitmap
    End Function

    ''' <summary>
    ''' Disables and closes the open source; the manager stays open for the next scan.
    ''' </summary>
    Public Sub CloseSrc()
        If mvarSrcOpen Then
            Entry(mvarSrcDs, Twain.TwDG.Control, Twain.TwDAT.UserInterface, Twain.TwMSG.DisableDS, New Twain.TwUserInterface)
            Entry(Nothing, Twain.TwDG.Control, Twain.TwDAT.Identity, Twain.TwMSG.CloseDS, mvarSrcDs)
            mvarSrcOpen = False
        End If
    End Sub

    Private Function Entry(ByVal lObjDest As Twain.TwIdentity, ByVal lDG As Twain.TwDG, ByVal lDAT As Twain.TwDAT, ByVal lMSG As Twain.TwMSG, ByRef lObjData As Object) As Twain.TwRC
        Return Twain.Dsm.Entry(mvarAppId, lObjDest, lDG, lDAT, lMSG, lObjData)
    End Function

    ''' <summary>
    ''' Puts a BITMAPFILEHEADER before the packed DIB (header, colour table, pixels), reads it as a
    ''' BMP and frees the DIB.
    ''' </summary>
    Private Function DibToBitmap(ByVal lPtrDib As IntPtr) As Bitmap
        Dim lIntHeader As Integer = Marshal.ReadInt32(lPtrDib, 0)
        Dim lIntBits As Integer = Marshal.ReadInt16(lPtrDib, 14)
        Dim lIntColors As Integer = Marshal.ReadInt32(lPtrDib, 32)
        Dim lIntImage As Integer = Marshal.ReadInt32(lPtrDib, 20)

        If lIntColors = 0 AndAlso lIntBits <= 8 Then lIntColors = 1 << lIntBits
        ' biSizeImage may be 0 for uncompressed pixels: rows are padded to 4 bytes.
        If lIntImage = 0 Then lIntImage = ((Marshal.ReadInt32(lPtrDib, 4) * lIntBits + 31) \ 32) * 4 * Math.Abs(Marshal.ReadInt32(lPtrDib, 8))
        ' BI_BITFIELDS after a 40-byte header: three colour masks follow it.
        If Marshal.ReadInt32(lPtrDib, 16) = 3 AndAlso lIntHeader = 40 Then lIntHeader = lIntHeader + 12

        Dim lIntOffset As Integer = 14 + lIntHeader + lIntColors * 4
        Dim lArrBytes(lIntOffset + lIntImage - 1) As Byte
        lArrBytes(0) = AscW("B")
        lArrBytes(1) = AscW("M")
        BitConverter.GetBytes(lArrBytes.Length).CopyTo(lArrBytes, 2)
        BitConverter.GetBytes(lIntOffset).CopyTo(lArrBytes, 10)
        Marshal.Copy(lPtrDib, lArrBytes, 14, lArrBytes.Length - 14)
        Marshal.FreeHGlobal(lPtrDib)

        Using lObjStream As New IO.MemoryStream(lArrBytes), lObjImage As Image = Image.FromStream(lObjStream)
            Return New Bitmap(lObjImage)
        End Using
    End Function

End Class
