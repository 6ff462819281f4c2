Partial Public Class DSDokMagNone
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbPozycjeDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbPozycjeRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnIdDokumentu = New Global.System.Data.DataColumn("IdDokumentu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdDokumentu)
            Me.columnIdGrupyTowarow = New Global.System.Data.DataColumn("IdGrupyTowarow", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdGrupyTowarow)
            Me.columnNazwaGrupyTowarow = New Global.System.Data.DataColumn("NazwaGrupyTowarow", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaGrupyTowarow)
            Me.columnSortGrupyTowarow = New Global.System.Data.DataColumn("SortGrupyTowarow", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortGrupyTowarow)
            Me.columnIdTowaru = New Global.System.Data.DataColumn("IdTowaru", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdTowaru)
            Me.columnUniIdTowaru = New Global.System.Data.DataColumn("UniIdTowaru", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUniIdTowaru)
            Me.columnSortTowaru = New Global.System.Data.DataColumn("SortTowaru", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortTowaru)
            Me.columnNazwaTowaru = New Global.System.Data.DataColumn("NazwaTowaru", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaTowaru)
            Me.columnObslugaMagazynu = New Global.System.Data.DataColumn("ObslugaMagazynu", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObslugaMagazynu)
            Me.columnPkwiu = New Global.System.Data.DataColumn("Pkwiu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPkwiu)
            Me.columnOpisDodTowaru = New Global.System.Data.DataColumn("OpisDodTowaru", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpisDodTowaru)
            Me.columnWagaTowaru = New Global.System.Data.DataColumn("WagaTowaru", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWagaTowaru)
            Me.columnIlosc = New Global.System.Data.DataColumn("Ilosc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIlosc)
            Me.columnIdJm = New Global.System.Data.DataColumn("IdJm", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdJm)
            Me.columnNazwaJm = New Global.System.Data.DataColumn("NazwaJm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaJm)
            Me.columnCenaNetto = New Global.System.Data.DataColumn("CenaNetto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCenaNetto)
            Me.columnCenaBrutto = New Global.System.Data.DataColumn("CenaBrutto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCenaBrutto)
            Me.columnIdStawkiVat = New Global.System.Data.DataColumn("IdStawkiVat", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdStawkiVat)
            Me.columnNazwaStawkiVat = New Global.System.Data.DataColumn("NazwaStawkiVat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaStawkiVat)
            Me.columnStawka = New Global.System.Data.DataColumn("Stawka", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStawka)
            Me.columnWrNetto = New Global.System.Data.DataColumn("WrNetto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrNetto)
            Me.columnWrVat = New Global.System.Data.DataColumn("WrVat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrVat)
            Me.columnWrBrutto = New Global.System.Data.DataColumn("WrBrutto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrBrutto)
            Me.columnIdPozycjiRef = New Global.System.Data.DataColumn("IdPozycjiRef", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdPozycjiRef)
            Me.columnPrecyzja = New Global.System.Data.DataColumn("Precyzja", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrecyzja)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewtbPozycjeRow() As tbPozycjeRow
            Return CType(Me.NewRow,tbPozycjeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tbPozycjeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tbPozycjeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent tbPozycjeRowChanged(Me, New tbPozycjeRowChangeEvent(CType(e.Row,tbPozycjeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent tbPozycjeRowChanging(Me, New tbPozycjeRowChangeEvent(CType(e.Row,tbPozycjeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent tbPozycjeRowDeleted(Me, New tbPozycjeRowChangeEvent(CType(e.Row,tbPozycjeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent tbPozycjeRowDeleting(Me, New tbPozycjeRowChangeEvent(CType(e.Row,tbPozycjeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub RemovetbPozycjeRow(ByVal row As tbPozycjeRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DSDokMagNone = New DSDokMagNone()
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
            attribute2.FixedValue = "tbPozycjeDataTable"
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
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class tbDokumentyRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbDokumenty As tbDokumentyDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletbDokumenty = CType(Me.Table,tbDokumentyDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Id' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IdOkresu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdOkresuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdOkresu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdOkresuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RokMiesiac() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.RokMiesiacColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RokMiesiac' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.RokMiesiacColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NrKolejny() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NrKolejnyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrKolejny' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NrKolejnyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DataDokumentu() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.DataDokumentuColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataDokumentu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.DataDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DataZdarzenia() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.DataZdarzeniaColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataZdarzenia' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.DataZdarzeniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TerminPlatnosci() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.TerminPlatnosciColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TerminPlatnosci' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.TerminPlatnosciColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NrDokumentu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NrDokumentuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrDokumentu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NrDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Tresc() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.TrescColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Tresc' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.TrescColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Ksiegi() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.KsiegiColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ksiegi' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.KsiegiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IdRodzajuDokumentu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdRodzajuDokumentuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdRodzajuDokumentu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdRodzajuDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NazwaRodzajuDokumentu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaRodzajuDokumentuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaRodzajuDokumentu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaRodzajuDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SortRodzajuDokumentu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.SortRodzajuDokumentuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortRodzajuDokumentu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.SortRodzajuDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SymbolRodzajuDokumentu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.SymbolRodzajuDokumentuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SymbolRodzajuDokumentu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.SymbolRodzajuDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IdTypuRodzajuDokumentu() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdTypuRodzajuDokumentuColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdTypuRodzajuDokumentu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdTypuRodzajuDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RodzajDok() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.RodzajDokColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RodzajDok' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.RodzajDokColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IdMagazynu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdMagazynuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdMagazynu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdMagazynuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SortMagazynu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.SortMagazynuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortMagazynu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.SortMagazynuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SymbolMagazynu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.SymbolMagazynuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SymbolMagazynu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.SymbolMagazynuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NazwaMagazynu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaMagazynuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaMagazynu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaMagazynuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IdTypuMagazynu() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdTypuMagazynuColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdTypuMagazynu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdTypuMagazynuColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
