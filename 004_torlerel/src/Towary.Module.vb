' Wraps an image file name and can create that file by saving a bitmap, picking the image format
' from the path's extension. CreateFromBitmap reports success or failure through a CRet instead of
' throwing. The constructor that takes a bitmap turns a failed CRet into an exception, so a CImage
' built that way always points at a file that was written.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Imaging
Imports System.IO

Public Class CImage

    Private mvarFileName As String

    Public Sub New()
        mvarFileName = ""
    End Sub

    Public Sub New(ByVal lStrFileName As String)
        MyBase.New()
        Me.FileName = lStrFileName
    End Sub

    Public Sub New(ByVal lStrFileNameAndPath As String, ByVal lObjBitmap As System.Drawing.Bitmap)
        MyBase.New()
        ' The object is only usable if the save succeeded, so the CRet's failure message (item 0)
        ' is rethrown as an exception.
        Dim lObjRet As CRet = CreateFromBitmap(lStrFileNameAndPath, lObjBitmap)
        If Not lObjRet.BResult Then
            Throw New Exception(lObjRet(0))
        End If
    End Sub

    Friend Function CreateFromBitmap(ByVal lStrFileNameAndPath As String, ByVal lObjBitmap As System.Drawing.Bitmap) As CRet
        ' Upper-casing makes the match case-insensitive: "logo.Png" gives ".PNG" and selects Png.
        ' An extension not listed, such as ".jpeg" or ".tif", leaves the format Nothing.
        Dim lStrExt As String = Path.GetExtension(lStrFileNameAndPath).ToUpper()
        ' This plain CRet is the return value unless one of the failure branches below replaces
        ' it.
        CreateFromBitmap = New CRet
        Dim lObjImgFmt As ImageFormat = Nothing
        Select Case lStrExt
            Case ".JPG"
                lObjImgFmt = ImageFormat.Jpeg
            Case ".BMP"
                lObjImgFmt = ImageFormat.Bmp
            Case ".GIF"
                lObjImgFmt = ImageFormat.Gif
            Case ".ICO"
                lObjImgFmt = ImageFormat.Icon
            Case ".PNG"
                lObjImgFmt = ImageFormat.Png
        End Select
        If Not IsNothing(lObjImgFmt) Then
            Try
                lObjBitmap.Save(lStrFileNameAndPath, lObjImgFmt)
                ' FileName changes only after Save returns, so a failed save keeps the previous
                ' name.
                Me.FileName = lStrFileNameAndPath
            Catch ex As Exception
                CreateFromBitmap = New CRet(False, "Nie można zapisać obrazudo pliku: " & lStrFileNameAndPath & "!")
            End Try
        Else
            CreateFromBitmap = New CRet(False, "Nie można zidentyfikować formatu obrazu!")
        End If
    End Function

    Friend Property FileName() As String
        Get
            FileName = mvarFileName
        End Get
        Set(ByVal Value As String)
            mvarFileName = Value
        End Set
    End Property

End Class
