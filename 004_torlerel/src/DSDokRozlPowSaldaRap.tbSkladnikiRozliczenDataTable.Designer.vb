Partial Public Class DSDokRozlPowSaldaRap
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbSkladnikiRozliczenDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbSkladnikiRozliczenRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnOwnerId = MyBase.Columns("OwnerId")
            Me.columnIdRozliczenia = MyBase.Columns("IdRozliczenia")
            Me.columnIdSkladnika = MyBase.Columns("IdSkladnika")
            Me.columnNazwaSkladnika = MyBase.Columns("NazwaSkladnika")
            Me.columnIdJmSkladnika = MyBase.Columns("IdJmSkladnika")
            Me.columnNazwaJmSkladnika = MyBase.Columns("NazwaJmSkladnika")
            Me.columnTypJmSkladnika = MyBase.Columns("TypJmSkladnika")
            Me.columnNazwaRoznicUjemnych = MyBase.Columns("NazwaRoznicUjemnych")
            Me.columnNazwaRoznicDodatnich = MyBase.Columns("NazwaRoznicDodatnich")
            Me.columnLiczCene = MyBase.Columns("LiczCene")
            Me.columnNazwaPozycji = MyBase.Columns("NazwaPozycji")
            Me.columnInnaDataOdDo = MyBase.Columns("InnaDataOdDo")
            Me.columnDataOd = MyBase.Columns("DataOd")
            Me.columnDataDo = MyBase.Columns("DataDo")
            Me.columnObInfEnCieplna = MyBase.Columns("ObInfEnCieplna")
            Me.columnObInfEnCieplnaIloscDost = MyBase.Columns("ObInfEnCieplnaIloscDost")
            Me.columnObInfEnCieplnaIloscDostIdJm = MyBase.Columns("ObInfEnCieplnaIloscDostIdJm")
            Me.columnObInfEnCieplnaIloscDostJmNazwa = MyBase.Columns("ObInfEnCieplnaIloscDostJmNazwa")
            Me.columnObInfEnCieplnaIloscNaM2 = MyBase.Columns("ObInfEnCieplnaIloscNaM2")
            Me.columnObInfEnCieplnaIloscOdczyt = MyBase.Columns("ObInfEnCieplnaIloscOdczyt")
            Me.columnObInfEnCieplnaPowierzchnia = MyBase.Columns("ObInfEnCieplnaPowierzchnia")
            Me.columnObInfEnCieplnaWrKoszt = MyBase.Columns("ObInfEnCieplnaWrKoszt")
            Me.columnObInfEnCieplnaWrKosztM2 = MyBase.Columns("ObInfEnCieplnaWrKosztM2")
            Me.columnObInfEnCieplnaWrZakupSt = MyBase.Columns("ObInfEnCieplnaWrZakupSt")
            Me.columnObInfEnCieplnaWrZakupZm = MyBase.Columns("ObInfEnCieplnaWrZakupZm")
            Me.columnObInfEnCieplnaWspolczynniki = MyBase.Columns("ObInfEnCieplnaWspolczynniki")
            Me.columnObInfEnCieplnaIloscObliczeniowa = MyBase.Columns("ObInfEnCieplnaIloscObliczeniowa")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnOwnerId = New Global.System.Data.DataColumn("OwnerId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOwnerId)
            Me.columnIdRozliczenia = New Global.System.Data.DataColumn("IdRozliczenia", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdRozliczenia)
            Me.columnIdSkladnika = New Global.System.Data.DataColumn("IdSkladnika", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdSkladnika)
            Me.columnNazwaSkladnika = New Global.System.Data.DataColumn("NazwaSkladnika", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaSkladnika)
            Me.columnIdJmSkladnika = New Global.System.Data.DataColumn("IdJmSkladnika", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdJmSkladnika)
            Me.columnNazwaJmSkladnika = New Global.System.Data.DataColumn("NazwaJmSkladnika", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaJmSkladnika)
            Me.columnTypJmSkladnika = New Global.System.Data.DataColumn("TypJmSkladnika", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypJmSkladnika)
            Me.columnNazwaRoznicUjemnych = New Global.System.Data.DataColumn("NazwaRoznicUjemnych", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaRoznicUjemnych)
            Me.columnNazwaRoznicDodatnich = New Global.System.Data.DataColumn("NazwaRoznicDodatnich", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaRoznicDodatnich)
            Me.columnLiczCene = New Global.System.Data.DataColumn("LiczCene", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLiczCene)
            Me.columnNazwaPozycji = New Global.System.Data.DataColumn("NazwaPozycji", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaPozycji)
            Me.columnInnaDataOdDo = New Global.System.Data.DataColumn("InnaDataOdDo", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInnaDataOdDo)
            Me.columnDataOd = New Global.System.Data.DataColumn("DataOd", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataOd)
            Me.columnDataDo = New Global.System.Data.DataColumn("DataDo", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataDo)
            Me.columnObInfEnCieplna = New Global.System.Data.DataColumn("ObInfEnCieplna", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObInfEnCieplna)
            Me.columnObInfEnCieplnaIloscDost = New Global.System.Data.DataColumn("ObInfEnCieplnaIloscDost", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObInfEnCieplnaIloscDost)
            Me.columnObInfEnCieplnaIloscDostIdJm = New Global.System.Data.DataColumn("ObInfEnCieplnaIloscDostIdJm", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObInfEnCieplnaIloscDostIdJm)
            Me.columnObInfEnCieplnaIloscDostJmNazwa = New Global.System.Data.DataColumn("ObInfEnCieplnaIloscDostJmNazwa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObInfEnCieplnaIloscDostJmNazwa)
            Me.columnObInfEnCieplnaIloscNaM2 = New Global.System.Data.DataColumn("ObInfEnCieplnaIloscNaM2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObInfEnCieplnaIloscNaM2)
            Me.columnObInfEnCieplnaIloscOdczyt = New Global.System.Data.DataColumn("ObInfEnCieplnaIloscOdczyt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObInfEnCieplnaIloscOdczyt)
            Me.columnObInfEnCieplnaPowierzchnia = New Global.System.Data.DataColumn("ObInfEnCieplnaPowierzchnia", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObInfEnCieplnaPowierzchnia)
            Me.columnObInfEnCieplnaWrKoszt = New Global.System.Data.DataColumn("ObInfEnCieplnaWrKoszt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObInfEnCieplnaWrKoszt)
            Me.columnObInfEnCieplnaWrKosztM2 = New Global.System.Data.DataColumn("ObInfEnCieplnaWrKosztM2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObInfEnCieplnaWrKosztM2)
            Me.columnObInfEnCieplnaWrZakupSt = New Global.System.Data.DataColumn("ObInfEnCieplnaWrZakupSt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObInfEnCieplnaWrZakupSt)
            Me.columnObInfEnCieplnaWrZakupZm = New Global.System.Data.DataColumn("ObInfEnCieplnaWrZakupZm", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObInfEnCieplnaWrZakupZm)
            Me.columnObInfEnCieplnaWspolczynniki = New Global.System.Data.DataColumn("ObInfEnCieplnaWspolczynniki", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObInfEnCieplnaWspolczynniki)
            Me.columnObInfEnCieplnaIloscObliczeniowa = New Global.System.Data.DataColumn("ObInfEnCieplnaIloscObliczeniowa", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObInfEnCieplnaIloscObliczeniowa)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewtbSkladnikiRozliczenRow() As tbSkladnikiRozliczenRow
            Return CType(Me.NewRow,tbSkladnikiRozliczenRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tbSkladnikiRozliczenRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tbSkladnikiRozliczenRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tbSkladnikiRozliczenRowChangedEvent) Is Nothing) Then
                RaiseEvent tbSkladnikiRozliczenRowChanged(Me, New tbSkladnikiRozliczenRowChangeEvent(CType(e.Row,tbSkladnikiRozliczenRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tbSkladnikiRozliczenRowChangingEvent) Is Nothing) Then
                RaiseEvent tbSkladnikiRozliczenRowChanging(Me, New tbSkladnikiRozliczenRowChangeEvent(CType(e.Row,tbSkladnikiRozliczenRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tbSkladnikiRozliczenRowDeletedEvent) Is Nothing) Then
                RaiseEvent tbSkladnikiRozliczenRowDeleted(Me, New tbSkladnikiRozliczenRowChangeEvent(CType(e.Row,tbSkladnikiRozliczenRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tbSkladnikiRozliczenRowDeletingEvent) Is Nothing) Then
                RaiseEvent tbSkladnikiRozliczenRowDeleting(Me, New tbSkladnikiRozliczenRowChangeEvent(CType(e.Row,tbSkladnikiRozliczenRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub RemovetbSkladnikiRozliczenRow(ByVal row As tbSkladnikiRozliczenRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DSDokRozlPowSaldaRap = New DSDokRozlPowSaldaRap()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "tbSkladnikiRozliczenDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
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
    Partial Public Class tbLokaleDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbLokaleRow)
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnPowierzchnia As Global.System.Data.DataColumn
        
        Private columnPowierzchniaDod As Global.System.Data.DataColumn
        
        Private columnIloscOsob As Global.System.Data.DataColumn
        
        Private columnUdzial As Global.System.Data.DataColumn
        
        Private columnPowierzchniaDod2 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tbLokale"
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
        Public ReadOnly Property PowierzchniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPowierzchnia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property PowierzchniaDodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPowierzchniaDod
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property IloscOsobColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIloscOsob
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property UdzialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUdzial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property PowierzchniaDod2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPowierzchniaDod2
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As tbLokaleRow
            Get
                Return CType(Me.Rows(index),tbLokaleRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event tbLokaleRowChanging As tbLokaleRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event tbLokaleRowChanged As tbLokaleRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event tbLokaleRowDeleting As tbLokaleRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event tbLokaleRowDeleted As tbLokaleRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddtbLokaleRow(ByVal row As tbLokaleRow)
            Me.Rows.Add(row)
        End Sub
        
    End Class
    
    
End Class
