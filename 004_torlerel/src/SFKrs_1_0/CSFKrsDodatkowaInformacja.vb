' Holds one additional-information entry of a report: a description and an optional attached file
' kept as raw bytes. It is stored in tbSFKrsDodatkoweInformacje through the base object's field
' and parameter hooks. It is written to XML as a description plus, when a file name is set, the
' file name and its Base64 content. LoadFromFile and SaveToFile move the bytes to and from disk,
' and ValidateFileName checks a name against a fixed pattern.
Option Strict On
Option Explicit On
Imports System.Xml
Namespace SFKrs_1_0
Public Class CSFKrsDodatkowaInformacja
	Inherits SFKrsBase.CSFKrsBaseObject
	Public	Opis				As String
	Public	Plik_Nazwa			As String
	''' <summary>
	''' Nothing means there is no attachment; it is stored as SQL NULL and read back as Nothing.
	''' </summary>
	Public	BinaryData			As Byte()
	Protected Overrides Function TableName() As String
		Return "tbSFKrsDodatkoweInformacje"
	End Function
#Region "Constructors"
	''' <summary>
	''' Text fields start empty rather than Nothing, so XML output and the Plik_Nazwa &lt;&gt; ""
	''' test work on a new object.
	''' </summary>
	Friend Sub New()
		MyBase.New()
		Opis = ""
		Plik_Nazwa = ""
	End Sub
	Public Sub New(lObjDb As CDb)
		Me.New()
		Db = lObjDb
	End Sub
	Friend Sub New(lInt32Id As Int32)
		Me.New()
		' An Id of zero or less leaves a new, unsaved object.
		If lInt32Id > 0 Then Fill(lInt32Id)
	End Sub
	Friend Sub New(lObjParent As CBaseDbObject)
		Me.New()
		Parent = lObjParent
	End Sub
	Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
		Me.New()
		Parent = lObjParent
		If lInt32Id > 0 Then Fill(lInt32Id)
	End Sub
#End Region
	''' <summary>
	''' Each field name added here matches a parameter added in SetSqlParams for insert and update.
	''' </summary>
	Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
		MyBase.SetSqlFields(lTbFields)
		lTbFields.Add("IdSprawozdania")
		lTbFields.Add("Opis")
		lTbFields.Add("Plik_Nazwa")
		lTbFields.Add("BinaryData")
	End Sub
	Protected Overrides Sub SetSqlParams(ByRef lObjCmd As Data.SqlClient.SqlCommand, lCommandType As SqlCommandType)
		MyBase.SetSqlParams(lObjCmd, lCommandType)
		Select Case lCommandType
			Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
				' The report Id comes from Parent, so Parent must be set before insert or update,
				' or this line fails.
				lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@IdSprawozdania", Parent.Id))
				lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@Opis", Opis))
				lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@Plik_Nazwa", Plik_Nazwa))
				' An explicit SqlBinary.Null is passed when there is no attachment, so the column
				' is written as NULL.
				If Not IsNothing(BinaryData) Then
					lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@BinaryData", BinaryData))
				Else
					lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@BinaryData", System.Data.SqlTypes.SqlBinary.Null))
				End If
		End Select
	End Sub
	Protected Overrides Sub FillObjectFromDb(lObjRow As Data.DataRow)
		MyBase.FillObjectFromDb(lObjRow)
		' When the object is loaded by Id alone, the owning report is loaded from IdSprawozdania,
		' because XML output and saving rely on Parent.
		If IsNothing(Parent) Then
			Parent = New CSFKrsSprawozdanie(Db)
			Parent.Fill(CInt(lObjRow("IdSprawozdania")))
		End If
		Opis = CStr(lObjRow("Opis"))
		Plik_Nazwa = CStr(lObjRow("Plik_Nazwa"))
		If Not IsDBNull(lObjRow("BinaryData")) Then
			BinaryData = CType(lObjRow("BinaryData"), Byte())
		Else
			BinaryData = Nothing
		End If
	End Sub
	Public ReadOnly Property Plik_Zawartosc() As String
		Get
			If Not IsNothing(BinaryData) Then
				Return Convert.ToBase64String(BinaryData)
			Else
				Return ""
			End If
		End Get
	End Property
	''' <summary>
	''' Opis is always written. The Plik element is added only when a file name is set. The returned
	''' element is the last child created, not the Plik wrapper.
	''' </summary>
	Public Overrides Function XmlAppendElement(ByRef lObjXmlDocument As XmlDocument, ByRef lObjXmlParentElement As XmlElement) As XmlElement
		Dim lObjXmlElement As XmlElement
		Dim lObjXmlDataType As XmlElement

		lObjXmlDataType = lObjXmlDocument.CreateElement("dtsf:Opis", CType(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
		lObjXmlDataType.InnerText = CXmlTools.ToXmlString(Opis)
		lObjXmlParentElement.AppendChild(lObjXmlDataType)
		If Plik_Nazwa <> "" Then
			lObjXmlElement = lObjXmlDocument.CreateElement("dtsf:Plik", CType(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
			lObjXmlDataType = lObjXmlDocument.CreateElement("dtsf:Nazwa", CType(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
			lObjXmlDataType.InnerText = Plik_Nazwa
			lObjXmlElement.AppendChild(lObjXmlDataType)
			lObjXmlDataType = lObjXmlDocument.CreateElement("dtsf:Zawartosc", CType(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
			lObjXmlDataType.InnerText = Plik_Zawartosc
			lObjXmlElement.AppendChild(lObjXmlDataType)

			lObjXmlParentElement.AppendChild(lObjXmlElement)
		End If
		Return lObjXmlDataType
	End Function
	Public Function SaveToFile(lStrFileNameAndPath As String) As CRet
		Dim lObjRet			As New CRet
		Dim lObjStream		As IO.FileStream = Nothing
		Dim lObjBinWrite	As IO.BinaryWriter = Nothing
		Try
			' Any existing file is removed first because FileMode.CreateNew fails when the file
			' already exists.
			If IO.File.Exists(lStrFileNameAndPath) Then
				IO.File.Delete(lStrFileNameAndPath)
            End If
        Catch ex As Exception
            Return New CRet(False, "Nie można usunąć pliku: " & lStrFileNameAndPath & vbCrLf & ex.Message)
        End Try
		Try
			lObjStream = New IO.FileStream(lStrFileNameAndPath, IO.FileMode.CreateNew)
			lObjBinWrite = New IO.BinaryWriter(lObjStream)
			' Writing a Nothing BinaryData raises an exception, which is caught and returned as a
			' failed CRet.
			lObjBinWrite.Write(BinaryData)
			lObjBinWrite.Close()
			lObjStream.Close()
		Catch ex As Exception
			Return New CRet(False, ex.Message)
		Finally
			' Closes the stream even when the writer failed partway; closing an already closed
			' FileStream has no effect.
			If Not IsNothing(lObjStream) Then lObjStream.Close()
		End Try
		Return lObjRet
	End Function
	Public Function LoadFromFile(lStrFileNameAndPath As String) As CRet
		Dim lObjRet			As New CRet
		Dim lObjStream		As IO.FileStream = Nothing
		Dim lObjBinRead		As IO.BinaryReader = Nothing
		If Not IO.File.Exists(lStrFileNameAndPath) Then
			Return New CRet(False, "Plik " & lStrFileNameAndPath & " nie istnieje!")
		End If
		Try
			lObjStream = New IO.FileStream(lStrFileNameAndPath, IO.FileMode.Open, IO.FileAccess.Read)
			lObjBinRead = New IO.BinaryReader(lObjStream)
			' Reads the whole file in one call; a length above Int32.MaxValue overflows in CInt
			' and is reported as a failure.
			BinaryData = lObjBinRead.ReadBytes(CInt(lObjStream.Length))
			' Only the file name is kept, without the directory.
			Plik_Nazwa = IO.Path.GetFileName(lStrFileNameAndPath)
			lObjBinRead.Close()
			lObjStream.Close()
		Catch ex As Exception
			' On failure both fields are cleared, so the object is not left holding bytes without
			' a name or a name without bytes.
			BinaryData = Nothing
			Plik_Nazwa = ""
			Return New CRet(False, "Nie można otworzyć pliku!" & vbCrLf & ex.Message)
		Finally
			If Not IsNothing(lObjStream) Then lObjStream.Close()
		End Try
		Return lObjRet
	End Function
	Public Function ValidateFileName(lStrFileName As String) As CRet
        Dim lObjRet As New CRet
        ' Allows 2 to 55 characters from letters A-Z and a-z, digits, underscore, dot and hyphen.
        ' For example, "raport_1.pdf" passes and "raport 1.pdf" fails because of the space.
        Dim lRegexFileName As String = "^[a-zA-Z0-9_.-]{2,55}$"
		Dim lRegex			As System.Text.RegularExpressions.Regex
		Dim lStrMessage		As String = ""
        ' Any directory part is removed first, so a full path can be passed and only the name is
        ' checked.
        lStrFileName = IO.Path.GetFileName(lStrFileName)
        lRegex = New System.Text.RegularExpressions.Regex(lRegexFileName)
        If Not lRegex.IsMatch(lStrFileName) Then
            Return New CRet(False, "Nazwa pliku nie pasuje do wzorca: " & lRegexFileName & vbCrLf & "W nazwie pliku mogą znajdować się znaki: małe i wielkie litery od A do Z, cyfry, podkreślenie, myślnik i kropka. Długość nazwy pliku to maksymalnie 55 znaków, " & vbCrLf & " Nazwa pliku nie może zawierać np. spacji.")
        End If
        Return lObjRet
    End Function
End Class
End Namespace
