' Stands in for the TWAIN driver: DSM_Entry of the data source manager twain_32.dll with one scanner
' source behind it. The source "scans" at once when enabled and delivers a generated page (a drawn
' bitmap) as a native transfer: a packed DIB in global memory that the application frees.
Imports System.Drawing
Imports System.Runtime.InteropServices

Public Module Dsm

    ' Parent window from MSG_OPENDSM; Zero while the manager is closed.
    Private mvarParent As IntPtr
    ' TWAIN state of the source: 3 closed, 4 open, 5 enabled, 6 transfer ready, 7 transferring.
    Private mvarState As Integer = 3
    ' What the source has to tell the application; it goes out with the next message passed in.
    Private mvarNotify As TwMSG = TwMSG.Null

    Public Function Entry(ByVal lObjOrigin As TwIdentity, ByVal lObjDest As TwIdentity, ByVal lDG As TwDG, ByVal lDAT As TwDAT, ByVal lMSG As TwMSG, ByRef lObjData As Object) As TwRC
        If lDAT <> TwDAT.Parent AndAlso mvarParent = IntPtr.Zero Then Return TwRC.Failure
        Select Case lDAT
            Case TwDAT.Parent
                mvarParent = If(lMSG = TwMSG.OpenDSM, CType(lObjData, IntPtr), IntPtr.Zero)
                lObjOrigin.Id = 1
            Case TwDAT.Identity
                If lMSG = TwMSG.OpenDS Then mvarState = 4
                If lMSG = TwMSG.CloseDS Then mvarState = 3 : mvarNotify = TwMSG.Null
                With CType(lObjData, TwIdentity)
                    .Id = 2
                    .Manufacturer = "Stand-in"
                    .ProductName = "Generated page"
                End With
            Case TwDAT.UserInterface
                mvarState = If(lMSG = TwMSG.EnableDS, 5, 4)
                mvarNotify = If(lMSG = TwMSG.EnableDS, TwMSG.XFerReady, TwMSG.Null)
            Case TwDAT.Event
                If mvarState < 5 OrElse mvarNotify = TwMSG.Null Then Return TwRC.NotDSEvent
                CType(lObjData, TwEvent).TWMessage = mvarNotify
                If mvarNotify = TwMSG.XFerReady Then mvarState = 6
                mvarNotify = TwMSG.Null
                Return TwRC.DSEvent
            Case TwDAT.ImageNativeXfer
                If mvarState <> 6 Then Return TwRC.Failure
                lObjData = GeneratePage()
                mvarState = 7
                Return TwRC.XferDone
            Case TwDAT.PendingXfers
                CType(lObjData, TwPendingXfers).Count = 0
                mvarState = 5
                ' With the one page done, the source asks to be closed.
                If lMSG = TwMSG.EndXfer Then mvarNotify = TwMSG.CloseDSReq
            Case Else
                Return TwRC.Failure
        End Select
        Return TwRC.Success
    End Function

    Private Function GeneratePage() As IntPtr
        Dim lArrBmp() As Byte
        Using lObjBitmap As New Bitmap(827, 1169, Imaging.PixelFormat.Format24bppRgb), lObjStream As New IO.MemoryStream
            Using lObjGraphics As Graphics = Graphics.FromImage(lObjBitmap)
                lObjGraphics.Clear(Color.White)
                lObjGraphics.DrawRectangle(Pens.Black, 40, 40, 746, 1088)
                lObjGraphics.DrawString("Generated page " & Now.ToString("yyyy-MM-dd HH:mm:ss"), SystemFonts.DefaultFont, Brushes.Black, 60, 60)
            End Using
            lObjBitmap.Save(lObjStream, Imaging.ImageFormat.Bmp)
            lArrBmp = lObjStream.ToArray()
        End Using
        ' The DIB is the BMP file less its 14-byte file header.
        Dim lPtrDib As IntPtr = Marshal.AllocHGlobal(lArrBmp.Length - 14)
        Marshal.Copy(lArrBmp, 14, lPtrDib, lArrBmp.Length - 14)
        Return lPtrDib
    End Function

End Module
