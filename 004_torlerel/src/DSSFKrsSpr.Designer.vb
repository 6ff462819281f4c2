Option Strict Off
Option Explicit On

Partial Public Class DSSFKrsSpr
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbSFKrsSprawozdaniaDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbSFKrsSprawozdaniaRow)
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnCrDateTime As Global.System.Data.DataColumn
        
        Private columnUpDateTime As Global.System.Data.DataColumn
        
        Private columnOwnerId As Global.System.Data.DataColumn
        
        Private columnNazwa As Global.System.Data.DataColumn
        
        Private columnOpis As Global.System.Data.DataColumn
        
        Private columnTypSprawozdania As Global.System.Data.DataColumn
        
        Private columnWaluta As Global.System.Data.DataColumn
        
        Private columnDataSporzadzenia As Global.System.Data.DataColumn
        
        Private columnKodSprKodSystemowy As Global.System.Data.DataColumn
        
        Private columnKodSprWersjaSchemy As Global.System.Data.DataColumn
        
        Private columnKodSprawozdaniaValue As Global.System.Data.DataColumn
        
        Private columnWariantSprawozdania As Global.System.Data.DataColumn
        
        Private columnWprTypWprowadzenia As Global.System.Data.DataColumn
        
        Private columnWprP2_DataOd As Global.System.Data.DataColumn
        
        Private columnWprP2_DataDo As Global.System.Data.DataColumn
        
        Private columnWprP3_DataOd As Global.System.Data.DataColumn
        
        Private columnWprP3_DataDo As Global.System.Data.DataColumn
        
        Private columnWprP4_In As Global.System.Data.DataColumn
        
        Private columnWprP4_MaMi As Global.System.Data.DataColumn
        
        Private columnWprP5_A As Global.System.Data.DataColumn
        
        Private columnWprP5_B As Global.System.Data.DataColumn
        
        Private columnWprP5_C As Global.System.Data.DataColumn
        
        Private columnWprP6_MaMi_A As Global.System.Data.DataColumn
        
        Private columnWprP6_MaMi_B As Global.System.Data.DataColumn
        
        Private columnWprP6_MaMi_C As Global.System.Data.DataColumn
        
        Private columnWprP6_In_A As Global.System.Data.DataColumn
        
        Private columnWprP6_In_B As Global.System.Data.DataColumn
        
        Private columnWprP7_In_A As Global.System.Data.DataColumn
        
        Private columnWprP7_In_B As Global.System.Data.DataColumn
        
        Private columnWprP7_In_C As Global.System.Data.DataColumn
        
        Private columnWprP7_In_D As Global.System.Data.DataColumn
        
        Private columnWprP9 As Global.System.Data.DataColumn
        
        Private columnTypBilansu As Global.System.Data.DataColumn
        
        Private columnTypRZiS As Global.System.Data.DataColumn
        
        Private columnWariantRZiS As Global.System.Data.DataColumn
        
        Private columnTypRP As Global.System.Data.DataColumn
        
        Private columnTypZZW As Global.System.Data.DataColumn
        
        Private columnTypInfoDod As Global.System.Data.DataColumn
        
        Private columnTypIDPD As Global.System.Data.DataColumn
        
        Private columnFirmaNazwa As Global.System.Data.DataColumn
        
        Private columnFirmaNip As Global.System.Data.DataColumn
        
        Private columnFirmaRegon As Global.System.Data.DataColumn
        
        Private columnFirmaKraj As Global.System.Data.DataColumn
        
        Private columnFirmaWojewodztwo As Global.System.Data.DataColumn
        
        Private columnFirmaPowiat As Global.System.Data.DataColumn
        
        Private columnFirmaGmina As Global.System.Data.DataColumn
        
        Private columnFirmaUlica As Global.System.Data.DataColumn
        
        Private columnFirmaNrDomu As Global.System.Data.DataColumn
        
        Private columnFirmaNrLokalu As Global.System.Data.DataColumn
        
        Private columnFirmaMiejscowosc As Global.System.Data.DataColumn
        
        Private columnFirmaKodPocztowy As Global.System.Data.DataColumn
        
        Private columnFirmaPoczta As Global.System.Data.DataColumn
        
        Private columnFirmaKrs As Global.System.Data.DataColumn
        
        Private columnFirmaPkd As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnCrDateTime = New Global.System.Data.DataColumn("CrDateTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCrDateTime)
            Me.columnUpDateTime = New Global.System.Data.DataColumn("UpDateTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUpDateTime)
            Me.columnOwnerId = New Global.System.Data.DataColumn("OwnerId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOwnerId)
            Me.columnNazwa = New Global.System.Data.DataColumn("Nazwa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwa)
            Me.columnOpis = New Global.System.Data.DataColumn("Opis", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpis)
            Me.columnTypSprawozdania = New Global.System.Data.DataColumn("TypSprawozdania", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypSprawozdania)
            Me.columnWaluta = New Global.System.Data.DataColumn("Waluta", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWaluta)
            Me.columnDataSporzadzenia = New Global.System.Data.DataColumn("DataSporzadzenia", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataSporzadzenia)
            Me.columnKodSprKodSystemowy = New Global.System.Data.DataColumn("KodSprKodSystemowy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKodSprKodSystemowy)
            Me.columnKodSprWersjaSchemy = New Global.System.Data.DataColumn("KodSprWersjaSchemy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKodSprWersjaSchemy)
            Me.columnKodSprawozdaniaValue = New Global.System.Data.DataColumn("KodSprawozdaniaValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKodSprawozdaniaValue)
            Me.columnWariantSprawozdania = New Global.System.Data.DataColumn("WariantSprawozdania", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWariantSprawozdania)
            Me.columnWprTypWprowadzenia = New Global.System.Data.DataColumn("WprTypWprowadzenia", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprTypWprowadzenia)
            Me.columnWprP2_DataOd = New Global.System.Data.DataColumn("WprP2_DataOd", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP2_DataOd)
            Me.columnWprP2_DataDo = New Global.System.Data.DataColumn("WprP2_DataDo", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP2_DataDo)
            Me.columnWprP3_DataOd = New Global.System.Data.DataColumn("WprP3_DataOd", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP3_DataOd)
            Me.columnWprP3_DataDo = New Global.System.Data.DataColumn("WprP3_DataDo", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP3_DataDo)
            Me.columnWprP4_In = New Global.System.Data.DataColumn("WprP4_In", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP4_In)
            Me.columnWprP4_MaMi = New Global.System.Data.DataColumn("WprP4_MaMi", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP4_MaMi)
            Me.columnWprP5_A = New Global.System.Data.DataColumn("WprP5_A", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP5_A)
            Me.columnWprP5_B = New Global.System.Data.DataColumn("WprP5_B", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP5_B)
            Me.columnWprP5_C = New Global.System.Data.DataColumn("WprP5_C", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP5_C)
            Me.columnWprP6_MaMi_A = New Global.System.Data.DataColumn("WprP6_MaMi_A", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP6_MaMi_A)
            Me.columnWprP6_MaMi_B = New Global.System.Data.DataColumn("WprP6_MaMi_B", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP6_MaMi_B)
            Me.columnWprP6_MaMi_C = New Global.System.Data.DataColumn("WprP6_MaMi_C", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP6_MaMi_C)
            Me.columnWprP6_In_A = New Global.System.Data.DataColumn("WprP6_In_A", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP6_In_A)
            Me.columnWprP6_In_B = New Global.System.Data.DataColumn("WprP6_In_B", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP6_In_B)
            Me.columnWprP7_In_A = New Global.System.Data.DataColumn("WprP7_In_A", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP7_In_A)
            Me.columnWprP7_In_B = New Global.System.Data.DataColumn("WprP7_In_B", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP7_In_B)
            Me.columnWprP7_In_C = New Global.System.Data.DataColumn("WprP7_In_C", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP7_In_C)
            Me.columnWprP7_In_D = New Global.System.Data.DataColumn("WprP7_In_D", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP7_In_D)
            Me.columnWprP9 = New Global.System.Data.DataColumn("WprP9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWprP9)
            Me.columnTypBilansu = New Global.System.Data.DataColumn("TypBilansu", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypBilansu)
            Me.columnTypRZiS = New Global.System.Data.DataColumn("TypRZiS", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypRZiS)
            Me.columnWariantRZiS = New Global.System.Data.DataColumn("WariantRZiS", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWariantRZiS)
            Me.columnTypRP = New Global.System.Data.DataColumn("TypRP", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypRP)
            Me.columnTypZZW = New Global.System.Data.DataColumn("TypZZW", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypZZW)
            Me.columnTypInfoDod = New Global.System.Data.DataColumn("TypInfoDod", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypInfoDod)
            Me.columnTypIDPD = New Global.System.Data.DataColumn("TypIDPD", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypIDPD)
            Me.columnFirmaNazwa = New Global.System.Data.DataColumn("FirmaNazwa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirmaNazwa)
            Me.columnFirmaNip = New Global.System.Data.DataColumn("FirmaNip", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirmaNip)
            Me.columnFirmaRegon = New Global.System.Data.DataColumn("FirmaRegon", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirmaRegon)
            Me.columnFirmaKraj = New Global.System.Data.DataColumn("FirmaKraj", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirmaKraj)
            Me.columnFirmaWojewodztwo = New Global.System.Data.DataColumn("FirmaWojewodztwo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirmaWojewodztwo)
            Me.columnFirmaPowiat = New Global.System.Data.DataColumn("FirmaPowiat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirmaPowiat)
            Me.columnFirmaGmina = New Global.System.Data.DataColumn("FirmaGmina", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirmaGmina)
            Me.columnFirmaUlica = New Global.System.Data.DataColumn("FirmaUlica", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirmaUlica)
            Me.columnFirmaNrDomu = New Global.System.Data.DataColumn("FirmaNrDomu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirmaNrDomu)
            Me.columnFirmaNrLokalu = New Global.System.Data.DataColumn("FirmaNrLokalu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirmaNrLokalu)
            Me.columnFirmaMiejscowosc = New Global.System.Data.DataColumn("FirmaMiejscowosc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirmaMiejscowosc)
            Me.columnFirmaKodPocztowy = New Global.System.Data.DataColumn("FirmaKodPocztowy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirmaKodPocztowy)
            Me.columnFirmaPoczta = New Global.System.Data.DataColumn("FirmaPoczta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirmaPoczta)
            Me.columnFirmaKrs = New Global.System.Data.DataColumn("FirmaKrs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirmaKrs)
            Me.columnFirmaPkd = New Global.System.Data.DataColumn("FirmaPkd", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirmaPkd)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewtbSFKrsSprawozdaniaRow() As tbSFKrsSprawozdaniaRow
            Return CType(Me.NewRow,tbSFKrsSprawozdaniaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tbSFKrsSprawozdaniaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tbSFKrsSprawozdaniaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tbSFKrsSprawozdaniaRowChangedEvent) Is Nothing) Then
                RaiseEvent tbSFKrsSprawozdaniaRowChanged(Me, New tbSFKrsSprawozdaniaRowChangeEvent(CType(e.Row,tbSFKrsSprawozdaniaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tbSFKrsSprawozdaniaRowChangingEvent) Is Nothing) Then
                RaiseEvent tbSFKrsSprawozdaniaRowChanging(Me, New tbSFKrsSprawozdaniaRowChangeEvent(CType(e.Row,tbSFKrsSprawozdaniaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tbSFKrsSprawozdaniaRowDeletedEvent) Is Nothing) Then
                RaiseEvent tbSFKrsSprawozdaniaRowDeleted(Me, New tbSFKrsSprawozdaniaRowChangeEvent(CType(e.Row,tbSFKrsSprawozdaniaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tbSFKrsSprawozdaniaRowDeletingEvent) Is Nothing) Then
                RaiseEvent tbSFKrsSprawozdaniaRowDeleting(Me, New tbSFKrsSprawozdaniaRowChangeEvent(CType(e.Row,tbSFKrsSprawozdaniaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub RemovetbSFKrsSprawozdaniaRow(ByVal row As tbSFKrsSprawozdaniaRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As DSSFKrsSpr = New DSSFKrsSpr
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "tbSFKrsSprawozdaniaDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class tbSFKrsPozycjeUzytkownikaDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbSFKrsPozycjeUzytkownikaRow)
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnIdSprawozdania As Global.System.Data.DataColumn
        
        Private columnTyp As Global.System.Data.DataColumn
        
        Private columnNazwaPozycji As Global.System.Data.DataColumn
        
        Private columnOpis As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tbSFKrsPozycjeUzytkownika"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property IdSprawozdaniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdSprawozdania
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property TypColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTyp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property NazwaPozycjiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaPozycji
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property OpisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As tbSFKrsPozycjeUzytkownikaRow
            Get
                Return CType(Me.Rows(index),tbSFKrsPozycjeUzytkownikaRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event tbSFKrsPozycjeUzytkownikaRowChanging As tbSFKrsPozycjeUzytkownikaRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event tbSFKrsPozycjeUzytkownikaRowChanged As tbSFKrsPozycjeUzytkownikaRowChangeEventHandler
        
    End Class
    
End Class
