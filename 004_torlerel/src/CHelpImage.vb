' Keeps a help image in tbHelpImages as raw bytes with a file extension and MIME type, and
' converts between those bytes and a System.Drawing.Image. The base class drives loading and
' saving through the overrides: SetSqlFields names the columns, SetSqlParams supplies values for
' insert and update, and FillObjectFromDb copies a fetched row back into the fields. The Image
' property decodes the bytes on first read and caches the result. Assigning an image re-encodes it
' as JPEG, replaces the bytes and sets the MIME type and extension to match. GetThumbnailImage
' works from that decoded image.
Imports System.Drawing.Imaging

Public Class CHelpImage
    Inherits CBaseDbObjectItem

    Dim mvarImageValue As Byte()
    Dim mvarExt As String = ""
    Dim mvarMimeType As String = ""

    Dim mvarImage As System.Drawing.Image

    ''' <summary>
    ''' Every instance starts on ObjApp.HelpDb; the other constructors chain here and then either
    ''' switch the database or load a row.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
        mvarDb = ObjApp.HelpDb
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    ''' <summary>
    ''' An id of zero or less leaves a new, unsaved object with empty Ext and MimeType and no bytes.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbHelpImages"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        With lTbFields
            .Add("ImageValue")
            .Add("Ext")
            .Add("MimeType")
        End With
    End Sub

    ''' <summary>
    ''' Only insert and update get these parameters; other command types carry just what the base
    ''' class adds.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                With lObjCmd.Parameters
                    .Add(New SqlClient.SqlParameter("@Ext", mvarExt))
                    .Add(New SqlClient.SqlParameter("@MimeType", mvarMimeType))
                    ' Missing bytes are sent as DBNull.Value so the column is written as NULL,
                    ' rather than the parameter being left without a value.
                    If Not IsNothing(mvarImageValue) Then
                        .Add(New SqlClient.SqlParameter("@ImageValue", mvarImageValue))
                    Else
                        .Add(New SqlClient.SqlParameter("@ImageValue", DBNull.Value))
                    End If
                End With
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' A NULL column becomes Nothing, which later makes the Image getter return Nothing.
        If Not IsDBNull(lObjRow("ImageValue")) Then
            mvarImageValue = lObjRow("ImageValue")
        Else
            mvarImageValue = Nothing
        End If
        mvarExt = lObjRow("Ext")
        mvarMimeType = lObjRow("MimeType")
    End Sub

    Private Property ImageValue() As Byte()
        Get
            ImageValue = mvarImageValue
        End Get
        Set(ByVal Value As Byte())
            mvarImageValue = Value
        End Set
    End Property

    Public Property Ext() As String
        Get
            Ext = mvarExt
        End Get
        Set(ByVal Value As String)
            mvarExt = Value
        End Set
    End Property

    Public Property MimeType() As String
        Get
            MimeType = mvarMimeType
        End Get
        Set(ByVal Value As String)
            mvarMimeType = Value
        End Set
    End Property

    ''' <summary>
    ''' The bytes are decoded once and the image is cached until a new image is assigned. If
    ''' there are no bytes or they cannot be decoded, the result is Nothing.
    ''' </summary>
    Public Property Image() As System.Drawing.Image
        Get
            ' A missing byte array makes the MemoryStream constructor throw. That error and any
            ' decode error land in the Catch, so the property yields Nothing instead of raising.
            Try
                If IsNothing(mvarImage) Then
                    Dim stream As New System.IO.MemoryStream(ImageValue)
                    mvarImage = System.Drawing.Image.FromStream(stream)
                End If
            Catch ex As Exception
                mvarImage = Nothing
            End Try
            Image = mvarImage
        End Get
        Set(ByVal Value As System.Drawing.Image)
            Try
                ' Assigning Nothing clears only the cached image; the bytes, Ext and MimeType stay
                ' as they were, so a later read decodes the stored bytes again.
                If IsNothing(Value) Then
                    mvarImage = Nothing
                Else
                    Dim stream As New System.IO.MemoryStream
                    Dim objImageCodecInfo As ImageCodecInfo = GetImageCodecInfo("JPEG")
                    ' Whatever the source format, the image is stored as JPEG. The cache is
                    ' dropped so the next read decodes these new bytes rather than returning the
                    ' object that was passed in.
                    Value.Save(stream, ImageFormat.Jpeg)
                    stream.Position = 0
                    ImageValue = stream.ToArray
                    mvarImage = Nothing
                    ' The MIME type comes from the GDI+ encoder whose FormatDescription is JPEG,
                    ' and the extension is fixed to jpg to match. Any exception in this block is
                    ' swallowed, so assignments made before it stay in place.
                    MimeType = objImageCodecInfo.MimeType
                    Ext = "jpg"
                End If
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Walks the installed GDI+ encoders and builds an ImageFormat from the FormatID of the first
    ''' one whose FormatDescription equals the argument, for example JPEG. With no match or on any
    ''' error it returns Nothing.
    ''' </summary>
    Public Function GetImageFormat(ByVal lStrFormatDescription As String) As ImageFormat
        Dim lObjRet As ImageFormat = Nothing
        Try
            Dim lArrImageCodecInfo As ImageCodecInfo() = ImageCodecInfo.GetImageEncoders
            If lArrImageCodecInfo.GetLength(0) > 0 Then
                Dim lIntCounter As Integer
                For lIntCounter = lArrImageCodecInfo.GetLowerBound(0) To lArrImageCodecInfo.GetUpperBound(0)
                    If lArrImageCodecInfo(lIntCounter).FormatDescription = lStrFormatDescription Then
                        lObjRet = New ImageFormat(lArrImageCodecInfo(lIntCounter).FormatID)
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            lObjRet = Nothing
        End Try
        GetImageFormat = lObjRet
    End Function

    ''' <summary>
    ''' Runs the same search as GetImageFormat but returns the matching encoder itself, which the
    ''' Image setter uses to read its MIME type. It gives Nothing when no description matches.
    ''' </summary>
    Public Function GetImageCodecInfo(ByVal lStrFormatDescription As String) As ImageCodecInfo
        Dim lObjRet As ImageCodecInfo = Nothing
        Try
            Dim lArrImageCodecInfo As ImageCodecInfo() = ImageCodecInfo.GetImageEncoders
            If lArrImageCodecInfo.GetLength(0) > 0 Then
                Dim lIntCounter As Integer
                For lIntCounter = lArrImageCodecInfo.GetLowerBound(0) To lArrImageCodecInfo.GetUpperBound(0)
                    If lArrImageCodecInfo(lIntCounter).FormatDescription = lStrFormatDescription Then
                        lObjRet = lArrImageCodecInfo(lIntCounter)
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            lObjRet = Nothing
        End Try
        Return lObjRet
    End Function

    ''' <summary>
    ''' Reads through the Image property, so the bytes are decoded here if they were not yet; no
    ''' image gives Nothing.
    ''' </summary>
    Public Function GetThumbnailImage(ByVal lWidth As Integer, ByVal lHeight As Integer) As System.Drawing.Image
        Dim lObjImage As System.Drawing.Image = Image
        If Not IsNothing(lObjImage) Then
            ' If either size is zero or negative, both fall back to 100, so a request of 0 by 50
            ' yields a 100 by 100 thumbnail. The abort callback passed is Nothing and the data
            ' argument is a zero IntPtr.
            If lWidth <= 0 Or lHeight <= 0 Then
                GetThumbnailImage = lObjImage.GetThumbnailImage(100, 100, Nothing, New IntPtr)
            Else
                GetThumbnailImage = lObjImage.GetThumbnailImage(lWidth, lHeight, Nothing, New IntPtr)
            End If
        Else
            GetThumbnailImage = Nothing
        End If
    End Function

End Class
