' Maps a financial statement object to rows of tbSFKrsSprawozdania and coordinates the collections
' of items that belong to it. Scalar settings and the small Wpr sub-objects are flattened into
' columns. SetSqlFields lists those columns, SetSqlParams binds them for insert and update, and
' FillObjectFromDb reads them back and rebuilds the sub-objects and collections. The collections
' are not columns. BeforeUpdate clears and saves each one when the row is deleted, and AfterUpdate
' saves each non-idle one after an insert or update, in both cases stopping at the first failed
' CRet. The Create methods pick which item builder to run from the type and variant passed in.
Namespace SFKrs_1_0
    Partial Public Class CSFKrsSprawozdanie
        Inherits SFKrsBase.CSFKrsBaseObject

        Private mvarXmlNamespaceTNS As String = ""

        Public Nazwa As String = ""
        ''' <summary>
        ''' Backing value for the read-only TypSprawozdania, defaulting to SprFinJednostkaInna. It
        ''' is set only by the parameter constructor and by FillObjectFromDb in this code.
        ''' </summary>
        Public mvarTypSprawozdania As CSFKrsSprawozdanie.eTypSprawozdania = eTypSprawozdania.SprFinJednostkaInna
        Public Waluta As CSFKrsSprawozdanie.eWaluta = eWaluta.Zlote
        ''' <summary>
        ''' Field initializers run before the constructor body, so a new object starts dated at the
        ''' moment it is created. FillObjectFromDb replaces this with the stored value.
        ''' </summary>
        Public DataSporzadzenia As Date = Now()
        ''' <summary>
        ''' The three KodSpr values are filled by SetKodSpr in the parameter constructor. Otherwise
        ''' they stay empty until they are loaded from a row.
        ''' </summary>
        Public KodSprKodSystemowy As String = ""
        Public KodSprWersjaSchemy As String = ""
        Public KodSprawozdaniaValue As String = ""
        ''' <summary>
        ''' Stored and bound as text, not as a number.
        ''' </summary>
        Public WariantSprawozdania As String = "1"

        'Wprowadzenie
        Public WprTypWprowadzenia As CSFKrsSprawozdanie.eTypSprawozdania = eTypSprawozdania.Brak
        ''' <summary>
        ''' WprP1 is built with this object as owner. Unlike P5 to P7, it has no column in
        ''' SetSqlFields and is not rebuilt in FillObjectFromDb.
        ''' </summary>
        Public WprP1 As New CSFKrsP1(Me)
        ''' <summary>
        ''' WprP2 dates keep the creation moment. The WprP3 dates below are overwritten in the
        ''' private constructor.
        ''' </summary>
        Public WprP2_DataOd As Date = Now()
        Public WprP2_DataDo As Date = Now()
        Public WprP3_DataOd As Date = Now()
        Public WprP3_DataDo As Date = Now()
        ''' <summary>
        ''' WprP4 is kept as a yes/no flag plus a separate text value, each in its own column.
        ''' </summary>
        Public WprP4_In As CApp.YesNo = CApp.YesNo.No
        Public WprP4_MaMi As String = ""
        ''' <summary>
        ''' The P5, P6 and P7 objects are flattened into one column per letter property; for
        ''' example, WprP5.B is written to WprP5_B and read back from it.
        ''' </summary>
        Public WprP5 As New CSFKrsP5(Me)
        Public WprP6_MaMi As New CSFKrsP6_MaMi(Me)
        Public WprP6_In As New CSFKrsP6_In(Me)
        Public WprP7_In As New CSFKrsP7_In(Me)

        Public WprP9 As String = ""

        'Informacje dodatkowe
        Public TypBilansu As eTypSprawozdania = eTypSprawozdania.Brak
        Public TypRZiS As eTypSprawozdania = eTypSprawozdania.Brak
        Public WariantRZiS As eWariantRZiS = CSFKrsSprawozdanie.eWariantRZiS.Porownawczy

        Public TypRP As eMetodaRachunkuPrzeplywow = eMetodaRachunkuPrzeplywow.Brak
        Public TypZZW As eTypZZW = eTypZZW.Brak
        Public TypInfoDod As eTypSprawozdania = eTypSprawozdania.Brak
        Public TypIDPD As eTypIDPD = eTypIDPD.Brak


#Region "Constructors"

        ''' <summary>
        ''' Shared setup, run first by both other constructors. The WprP3 period spans 1 January to
        ''' 31 December of the system date's year. The year is zero-padded to four digits and the
        ''' resulting text is implicitly converted to Date.
        ''' </summary>
        Private Sub New()
            Me.Nazwa = "Sprawozdanie finansowe"
            Me.WprP3_DataOd = Format(MdlMain.ObjApp.DataSystemowa.Year, "0000") & "-01-01"
            Me.WprP3_DataDo = Format(MdlMain.ObjApp.DataSystemowa.Year, "0000") & "-12-31"

            ' These create the collections through their Friend properties. Each setter links the
            ' new instance back to this statement (Parent), which owns it, and stores it in its mvar
            ' field.
            Me.WprPozycjeUzytkownika = New CSFKrsWprPozycjeUzytkownika(Me)
            Me.PozycjeBilansu = New CSFKrsPozycjeBilansu(Me, Nothing)
            Me.PozycjeRZiS = New CSFKrsPozycjeRZiS(Me, Nothing)
            Me.PozycjeZZW = New CSFKrsPozycjeZZW(Me, Nothing)
            Me.PozycjeRP = New CSFKrsPozycjeRP(Me, Nothing)
            Me.PozycjeIDPD = New CSFKrsPozycjeIDPD(Me, Nothing)
            Me.DodatkoweInformacje = New CSFKrsDodatkoweInformacje(Me)
        End Sub

        ''' <summary>
        ''' Sets up a new statement from parameters by copying the type and currency, then deriving
        ''' the KodSpr values through SetKodSpr. Waluta must be assigned before that call, because
        ''' the field, not lParams.Waluta, is what gets passed.
        ''' </summary>
        Friend Sub New(ByVal lParams As CSFKrsParams)
            Me.New()

            Me.mvarTypSprawozdania = lParams.TypSprawozdania
            Me.Waluta = lParams.Waluta
            Me.SetKodSpr(lParams.TypSprawozdania, Waluta, lParams.WersjaSchemy)
        End Sub

        ''' <summary>
        ''' Binds the object to a database object. Me.New() has already created every collection.
        ''' They are created a second time here, after Db is assigned, replacing the first set.
        ''' </summary>
        Public Sub New(ByVal lObjDb As CDb)
            Me.New()

            Me.Db = lObjDb

            Me.WprPozycjeUzytkownika = New CSFKrsWprPozycjeUzytkownika(Me)
            Me.PozycjeBilansu = New CSFKrsPozycjeBilansu(Me, Nothing)
            Me.PozycjeRZiS = New CSFKrsPozycjeRZiS(Me, Nothing)
            Me.PozycjeZZW = New CSFKrsPozycjeZZW(Me, Nothing)
            Me.PozycjeRP = New CSFKrsPozycjeRP(Me, Nothing)
            Me.PozycjeIDPD = New CSFKrsPozycjeIDPD(Me, Nothing)
            Me.DodatkoweInformacje = New CSFKrsDodatkoweInformacje(Me)
        End Sub

#End Region

#Region "Properties"


        Public ReadOnly Property TypSprawozdania() As CSFKrsSprawozdanie.eTypSprawozdania
            Get
                Return Me.mvarTypSprawozdania
            End Get
        End Property

#End Region

#Region "Methods - general"

        ''' <summary>
        ''' Name of the table whose row holds the columns listed in SetSqlFields.
        ''' </summary>
        Protected Overrides Function TableName() As String
            Return "tbSFKrsSprawozdania"
        End Function

        ''' <summary>
        ''' Each name here matches an @-parameter in SetSqlParams and a column read in
        ''' FillObjectFromDb. Adding or renaming a column therefore means changing all three places.
        ''' The base class's fields are added first.
        ''' </summary>
        Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
            MyBase.SetSqlFields(lTbFields)

            lTbFields.Add("Nazwa")
            lTbFields.Add("TypSprawozdania")
            lTbFields.Add("Waluta")
            lTbFields.Add("DataSporzadzenia")

            lTbFields.Add("WariantSprawozdania")
            lTbFields.Add("KodSprKodSystemowy")
            lTbFields.Add("KodSprWersjaSchemy")
            lTbFields.Add("KodSprawozdaniaValue")

            lTbFields.Add("WprTypWprowadzenia")
            lTbFields.Add("WprP2_DataOd")
            lTbFields.Add("WprP2_DataDo")
            lTbFields.Add("WprP3_DataOd")
            lTbFields.Add("WprP3_DataDo")
            lTbFields.Add("WprP4_In")
            lTbFields.Add("WprP4_MaMi")

            lTbFields.Add("WprP5_A")
            lTbFields.Add("WprP5_B")
            lTbFields.Add("WprP5_C")

            lTbFields.Add("WprP6_MaMi_A")
            lTbFields.Add("WprP6_MaMi_B")
            lTbFields.Add("WprP6_MaMi_C")
            lTbFields.Add("WprP6_In_A")
            lTbFields.Add("WprP6_In_B")

            lTbFields.Add("WprP7_In_A")
            lTbFields.Add("WprP7_In_B")
            lTbFields.Add("WprP7_In_C")
            lTbFields.Add("WprP7_In_D")

            lTbFields.Add("WprP9")

            lTbFields.Add("TypBilansu")
            lTbFields.Add("TypRZiS")
            lTbFields.Add("WariantRZiS")
            lTbFields.Add("TypZZW")
            lTbFields.Add("TypRP")

            lTbFields.Add("TypInfoDod")
            lTbFields.Add("TypIDPD")
        End Sub

        ''' <summary>
        ''' Only insert and update bind this object's values. For delete or any other command type,
        ''' only the base parameters are added. Sub-object values are read at bind time, so the
        ''' current A to D properties are what get written.
        ''' </summary>
        Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
            MyBase.SetSqlParams(lObjCmd, lCommandType)

            Select Case lCommandType
                Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Nazwa", Me.Nazwa))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypSprawozdania", Me.TypSprawozdania))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Waluta", Me.Waluta))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataSporzadzenia", Me.DataSporzadzenia))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WariantSprawozdania", Me.WariantSprawozdania))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KodSprKodSystemowy", Me.KodSprKodSystemowy))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KodSprWersjaSchemy", Me.KodSprWersjaSchemy))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KodSprawozdaniaValue", Me.KodSprawozdaniaValue))

                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprTypWprowadzenia", Me.WprTypWprowadzenia))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP2_DataOd", Me.WprP2_DataOd))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP2_DataDo", Me.WprP2_DataDo))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP3_DataOd", Me.WprP3_DataOd))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP3_DataDo", Me.WprP3_DataDo))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP4_In", Me.WprP4_In))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP4_MaMi", Me.WprP4_MaMi))

                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP5_A", Me.WprP5.A))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP5_B", Me.WprP5.B))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP5_C", Me.WprP5.C))

                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP6_MaMi_A", Me.WprP6_MaMi.A))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP6_MaMi_B", Me.WprP6_MaMi.B))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP6_MaMi_C", Me.WprP6_MaMi.C))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP6_In_A", Me.WprP6_In.A))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP6_In_B", Me.WprP6_In.B))

                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP7_In_A", Me.WprP7_In.A))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP7_In_B", Me.WprP7_In.B))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP7_In_C", Me.WprP7_In.C))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP7_In_D", Me.WprP7_In.D))

                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WprP9", Me.WprP9))

                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypBilansu", Me.TypBilansu))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypRZiS", Me.TypRZiS))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WariantRZiS", Me.WariantRZiS))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypZZW", Me.TypZZW))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypRP", Me.TypRP))

                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypInfoDod", Me.TypInfoDod))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypIDPD", Me.TypIDPD))
            End Select
        End Sub

        ''' <summary>
        ''' Rebuilds the object from a row. Each column is converted implicitly to the field's type,
        ''' so every column read here must hold a non-null value of a compatible type. The Wpr
        ''' sub-objects are replaced with new instances owned by this object before their properties
        ''' are set. All seven collections are also replaced with new instances, so nothing held in
        ''' memory before the load is merged into the result.
        ''' </summary>
        Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
            MyBase.FillObjectFromDb(lObjRow)

            Me.mvarTypSprawozdania = lObjRow("TypSprawozdania")
            Me.Nazwa = lObjRow("Nazwa")
            Me.Waluta = lObjRow("Waluta")
            Me.DataSporzadzenia = lObjRow("DataSporzadzenia")

            Me.WariantSprawozdania = lObjRow("WariantSprawozdania")
            Me.KodSprKodSystemowy = lObjRow("KodSprKodSystemowy")
            Me.KodSprWersjaSchemy = lObjRow("KodSprWersjaSchemy")
            Me.KodSprawozdaniaValue = lObjRow("KodSprawozdaniaValue")

            Me.WprTypWprowadzenia = lObjRow("WprTypWprowadzenia")
            Me.WprP2_DataOd = lObjRow("WprP2_DataOd")
            Me.WprP2_DataDo = lObjRow("WprP2_DataDo")
            Me.WprP3_DataOd = lObjRow("WprP3_DataOd")
            Me.WprP3_DataDo = lObjRow("WprP3_DataDo")
            Me.WprP4_In = lObjRow("WprP4_In")
            Me.WprP4_MaMi = lObjRow("WprP4_MaMi")

            Me.WprP5 = New CSFKrsP5(Me)
            Me.WprP5.A = lObjRow("WprP5_A")
            Me.WprP5.B = lObjRow("WprP5_B")
            Me.WprP5.C = lObjRow("WprP5_C")

            Me.WprP6_MaMi = New CSFKrsP6_MaMi(Me)
            Me.WprP6_MaMi.A = lObjRow("WprP6_MaMi_A")
            Me.WprP6_MaMi.B = lObjRow("WprP6_MaMi_B")
            Me.WprP6_MaMi.C = lObjRow("WprP6_MaMi_C")
            Me.WprP6_In = New CSFKrsP6_In(Me)
            Me.WprP6_In.A = lObjRow("WprP6_In_A")
            Me.WprP6_In.B = lObjRow("WprP6_In_B")

            Me.WprP7_In = New CSFKrsP7_In(Me)
            Me.WprP7_In.A = lObjRow("WprP7_In_A")
            Me.WprP7_In.B = lObjRow("WprP7_In_B")
            Me.WprP7_In.C = lObjRow("WprP7_In_C")
            Me.WprP7_In.D = lObjRow("WprP7_In_D")

            Me.WprPozycjeUzytkownika = New CSFKrsWprPozycjeUzytkownika(Me)
            Me.WprP9 = lObjRow("WprP9")

            Me.TypBilansu = lObjRow("TypBilansu")
            Me.TypRZiS = lObjRow("TypRZiS")
            Me.WariantRZiS = lObjRow("WariantRZiS")
            Me.TypZZW = lObjRow("TypZZW")
            Me.TypRP = lObjRow("TypRP")
            Me.TypInfoDod = lObjRow("TypInfoDod")
            Me.TypIDPD = lObjRow("TypIDPD")

            Me.PozycjeBilansu = New CSFKrsPozycjeBilansu(Me, Nothing)
            Me.PozycjeRZiS = New CSFKrsPozycjeRZiS(Me, Nothing)
            Me.PozycjeZZW = New CSFKrsPozycjeZZW(Me, Nothing)
            Me.PozycjeRP = New CSFKrsPozycjeRP(Me, Nothing)
            Me.PozycjeIDPD = New CSFKrsPozycjeIDPD(Me, Nothing)
            Me.DodatkoweInformacje = New CSFKrsDodatkoweInformacje(Me)
        End Sub

#End Region

#Region "Methods - Save/Delete"

        ''' <summary>
        ''' On delete, each collection is emptied and saved in a fixed order, from
        ''' WprPozycjeUzytkownika to DodatkoweInformacje. Each step runs only while the previous
        ''' CRet reports success, so the first failure skips all later collections and is the value
        ''' returned. The first guard tests a freshly made CRet, so the chain starts only if a new
        ''' CRet's BResult is true. Insert and update return the fresh CRet without touching any
        ''' collection.
        ''' </summary>
        Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
            Dim lRet As New CRet

            Select Case e
                Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                    If lRet.BResult Then
                        ' The collection is emptied first so that Save then persists it in its
                        ' empty state.
                        Me.WprPozycjeUzytkownika.Clear()
                        lRet = Me.WprPozycjeUzytkownika.Save()
                    End If
                    If lRet.BResult Then
                        Me.PozycjeBilansu.Clear()
                        lRet = Me.PozycjeBilansu.Save()
                    End If
                    If lRet.BResult Then
                        Me.PozycjeRZiS.Clear()
                        lRet = Me.PozycjeRZiS.Save()
                    End If
                    If lRet.BResult Then
                        Me.PozycjeZZW.Clear()
                        lRet = Me.PozycjeZZW.Save()
                    End If
                    If lRet.BResult Then
                        Me.PozycjeRP.Clear()
                        lRet = Me.PozycjeRP.Save()
                    End If
                    If lRet.BResult Then
                        Me.PozycjeIDPD.Clear()
                        lRet = Me.PozycjeIDPD.Save()
                    End If
                    If lRet.BResult Then
                        Me.DodatkoweInformacje.Clear()
                        lRet = Me.DodatkoweInformacje.Save()
                    End If
            End Select

            Return lRet
        End Function

        ''' <summary>
        ''' After an insert or update, the collections are saved in the same order as in
        ''' BeforeUpdate, again stopping at the first failed CRet. A collection is skipped when it
        ''' has no items and nothing in DeletedItems. For example, 0 items with 2 entries in
        ''' DeletedItems still triggers Save. Parent is set back to this object right before each
        ''' Save. Delete returns the fresh CRet unchanged.
        ''' </summary>
        Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
            Dim lRet As New CRet

            Select Case e
                Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                    If lRet.BResult Then
                        ' Or, unlike OrElse, evaluates both counts. The outcome is the same, since
                        ' both are plain property reads.
                        If Me.WprPozycjeUzytkownika.Count > 0 Or Me.WprPozycjeUzytkownika.DeletedItems.Count > 0 Then
                            Me.WprPozycjeUzytkownika.Parent = Me
                            lRet = Me.WprPozycjeUzytkownika.Save()
                        End If
                    End If
                    If lRet.BResult Then
                        If Me.PozycjeBilansu.Count > 0 Or Me.PozycjeBilansu.DeletedItems.Count > 0 Then
                            Me.PozycjeBilansu.Parent = Me
                            lRet = Me.PozycjeBilansu.Save()
                        End If
                    End If
                    If lRet.BResult Then
                        If Me.PozycjeRZiS.Count > 0 Or Me.PozycjeRZiS.DeletedItems.Count > 0 Then
                            Me.PozycjeRZiS.Parent = Me
                            lRet = Me.PozycjeRZiS.Save()
                        End If
                    End If
                    If lRet.BResult Then
                        If Me.PozycjeZZW.Count > 0 Or Me.PozycjeZZW.DeletedItems.Count > 0 Then
                            Me.PozycjeZZW.Parent = Me
                            lRet = Me.PozycjeZZW.Save()
                        End If
                    End If
                    If lRet.BResult Then
                        If Me.PozycjeRP.Count > 0 Or Me.PozycjeRP.DeletedItems.Count > 0 Then
                            Me.PozycjeRP.Parent = Me
                            lRet = Me.PozycjeRP.Save()
                        End If
                    End If
                    If lRet.BResult Then
                        If Me.PozycjeIDPD.Count > 0 Or Me.PozycjeIDPD.DeletedItems.Count > 0 Then
                            Me.PozycjeIDPD.Parent = Me
                            lRet = Me.PozycjeIDPD.Save()
                        End If
                    End If
                    If lRet.BResult Then
                        If Me.DodatkoweInformacje.Count > 0 Or Me.DodatkoweInformacje.DeletedItems.Count > 0 Then
                            Me.DodatkoweInformacje.Parent = Me
                            lRet = Me.DodatkoweInformacje.Save()
                        End If
                    End If
            End Select
            Return lRet
        End Function

        ''' <summary>
        ''' Chooses the balance builder by unit type. Any other value, such as Brak, builds nothing.
        ''' </summary>
        Public Sub CreateBilans(ByVal lTyp As CSFKrsSprawozdanie.eTypSprawozdania)
            Select Case lTyp
                Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna : CreatePozycjeBilansJednInna()
                Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala : CreatePozycjeBilansJednMala()
                Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro : CreatePozycjeBilansJednMikro()
            End Select
        End Sub

        ''' <summary>
        ''' Only the JednInna builder receives lWersja; JednMala receives just the variant. For
        ''' JednMikro, items are built only when lWariant is Uniwersalny, so Mikro with Porownawczy
        ''' creates nothing. Any type outside these three cases also creates nothing.
        ''' </summary>
        Public Sub CreateRZiS(ByVal lTyp As CSFKrsSprawozdanie.eTypSprawozdania, ByVal lWariant As CSFKrsSprawozdanie.eWariantRZiS, ByVal lWersja As eWersjaRZiS)
            Select Case lTyp
                Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna : CreatePozycjeRZiSJednInna(lWariant, lWersja)
                Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala : CreatePozycjeRZiSJednMala(lWariant)
                Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
                    Select Case lWariant
                        Case CSFKrsSprawozdanie.eWariantRZiS.Uniwersalny : CreatePozycjeRZiSJednMikro(CSFKrsSprawozdanie.eWariantRZiS.Uniwersalny)
                    End Select
            End Select
        End Sub

        ''' <summary>
        ''' Always runs the JednInna builder, whatever TypSprawozdania holds.
        ''' </summary>
        Public Sub CreateZZW()
            Me.CreatePozycjeZZWJednInna()
        End Sub

        ''' <summary>
        ''' Passes lTyp straight to the JednInna builder; the statement type is not consulted.
        ''' </summary>
        Public Sub CreateRP(ByVal lTyp As eMetodaRachunkuPrzeplywow)
            Me.CreatePozycjeRPJednInna(lTyp)
        End Sub

        ''' <summary>
        ''' Forwards the variant unchanged. Which items result depends entirely on
        ''' CreatePozycjeIDPD.
        ''' </summary>
        Public Sub CreateIDPD(ByVal lWariantIDPD As eWariantIDPD)
            Me.CreatePozycjeIDPD(lWariantIDPD)
        End Sub


#End Region

    End Class
End Namespace
