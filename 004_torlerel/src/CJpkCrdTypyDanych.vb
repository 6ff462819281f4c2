' Reads XSD schemas embedded in this assembly as resources and, through CXsdTypeViewer, turns the
' restrictions of one named simple type per schema into a NameValueCollection. LoadResource
' supplies the schema text, each collection getter parses it, and each _Value method looks up one
' key in its getter's collection. Three of the collections are built on first request and kept in
' fields for the life of the object, while the country codes are rebuilt on every call. Every
' error is swallowed here rather than passed on to callers.
Imports PvXsdTools

Public Class CJpkCrdTypyDanych


    Private mvarKodyUrzedowSkarbowych_v8_0E As System.Collections.Specialized.NameValueCollection
    Private mvarKodyPKD_v4_0E As System.Collections.Specialized.NameValueCollection
    Private mvarJPK_ST_KR_1_v1_0_SposobyNabycia As System.Collections.Specialized.NameValueCollection
    ''' <summary>
    ''' Created once in the constructor and shared by every loader below.
    ''' </summary>
    Private XsdTypeViewer As CXsdTypeViewer

    Public Sub New()
        XsdTypeViewer = New CXsdTypeViewer
    End Sub

    ''' <summary>
    ''' Builds the manifest resource name from the assembly name, a dot and the file name, so
    ''' assembly MyLib with KodyKrajow_v10-0E.xsd gives MyLib.KodyKrajow_v10-0E.xsd. A missing
    ''' resource or a read error yields an empty string, and LoadXml then throws inside the caller's
    ''' Try.
    ''' </summary>
    Private Function LoadResource(ByVal lResTextFileName As String) As String

        Dim lTextFile = ""

        Try
            Dim lNameSpace = System.Reflection.Assembly.GetExecutingAssembly().GetName.Name

            Using xsdFileStream As IO.Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(lNameSpace & "." & lResTextFileName)
                Using sr As System.IO.StreamReader = New System.IO.StreamReader(xsdFileStream)
                    lTextFile = sr.ReadToEnd()
                End Using
            End Using

            Return lTextFile

        Catch ex As Exception

        End Try
        Return lTextFile
    End Function

    Public Function JPK_ST_KR_1_v1_0_SposobyNabycia() As System.Collections.Specialized.NameValueCollection
        If IsNothing(mvarJPK_ST_KR_1_v1_0_SposobyNabycia) Then
            ' The field is set to an empty collection before loading. If anything below fails,
            ' that empty collection stays cached and later calls do not retry.
            mvarJPK_ST_KR_1_v1_0_SposobyNabycia = New System.Collections.Specialized.NameValueCollection
            Dim document As New Xml.XmlDocument


            Try


                document.LoadXml(LoadResource("Schemat_JPK_ST_KR(1)_v1-0.xsd"))

                mvarJPK_ST_KR_1_v1_0_SposobyNabycia = XsdTypeViewer.GetCollXsdTypeRestrictions(document, "xsd", "simpleType", "TNabycia")

            Catch ex As Exception

            End Try
        End If
        Return mvarJPK_ST_KR_1_v1_0_SposobyNabycia

    End Function

    ''' <summary>
    ''' Unlike the other getters, nothing is cached here, so each call reloads and reparses the
    ''' schema and returns a new collection.
    ''' </summary>
    Public Function KodyKrajow_v10_0E() As System.Collections.Specialized.NameValueCollection

        Dim lColl As New System.Collections.Specialized.NameValueCollection


        Dim document As New Xml.XmlDocument
        Try


            document.LoadXml(LoadResource("KodyKrajow_v10-0E.xsd"))

            lColl = XsdTypeViewer.GetCollXsdTypeRestrictions(document, "xsd", "simpleType", "TKodKraju")

        Catch ex As Exception

        End Try

        Return lColl
    End Function

    Public Function JPK_ST_KR_1_v1_0_SposobyNabycia_Value(ByVal lName As String) As String
        Try
            ' Get returns Nothing for a key that is absent. The empty string below comes back only
            ' when an exception is thrown.
            Return JPK_ST_KR_1_v1_0_SposobyNabycia.Get(lName)
        Catch ex As Exception

        End Try
        Return ""
    End Function

    Public Function KodyPKD_v4_0E() As System.Collections.Specialized.NameValueCollection
        'Kod pkd - Typ1_ZOIS_v20-0E.xsd // name=PodklasyPKD_Type
        If IsNothing(mvarKodyPKD_v4_0E) Then
            mvarKodyPKD_v4_0E = New System.Collections.Specialized.NameValueCollection
            Dim document As New Xml.XmlDocument


            Try


                document.LoadXml(LoadResource("KodyPKD_v4-0E.xsd"))

                ' Passes the prefix "xs" where the other loaders pass "xsd".
                mvarKodyPKD_v4_0E = XsdTypeViewer.GetCollXsdTypeRestrictions(document, "xs", "simpleType", "PodklasyPKD_Type")

            Catch ex As Exception

            End Try
        End If
        Return mvarKodyPKD_v4_0E

    End Function

    Public Function KodyPKD_v4_0E_Value(ByVal lName As String) As String
        Try
            Return KodyPKD_v4_0E.Get(lName)
        Catch ex As Exception

        End Try
        Return ""
    End Function

    Public Function KodyUrzedowSkarbowych_v8_0E() As System.Collections.Specialized.NameValueCollection
        'Kody US - Deklaracja_v44-0E.xsd name  = "TKodUS"
        If IsNothing(mvarKodyUrzedowSkarbowych_v8_0E) Then
            mvarKodyUrzedowSkarbowych_v8_0E = New System.Collections.Specialized.NameValueCollection
            Dim document As New Xml.XmlDocument

            Try

                document.LoadXml(LoadResource("KodyUrzedowSkarbowych_v8-0E.xsd"))

                mvarKodyUrzedowSkarbowych_v8_0E = XsdTypeViewer.GetCollXsdTypeRestrictions(document, "xsd", "simpleType", "TKodUS")

            Catch ex As Exception

            End Try
        End If
        Return mvarKodyUrzedowSkarbowych_v8_0E

    End Function

    Public Function KodyUrzedowSkarbowych_v8_0E_Value(ByVal lName As String) As String
        Try
            Return KodyUrzedowSkarbowych_v8_0E.Get(lName)
        Catch ex As Exception

        End Try
        Return ""
    End Function

End Class
