Partial Public Class DSDokRozlPowSaldaRapBV
    Inherits Global.System.Data.DataSet
    
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class tbPozycjeRaportowRozliczenDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnIdRaportuRozliczenia As Global.System.Data.DataColumn
        
        Private columnIdDokumentuRozliczenia As Global.System.Data.DataColumn
        
        Private columnSort As Global.System.Data.DataColumn
        
        Private columnNazwa As Global.System.Data.DataColumn
        
        Private columnOpisKwotyUjemnej As Global.System.Data.DataColumn
        
        Private columnOpisKwotyDodatniej As Global.System.Data.DataColumn
        
        Private columnKwota As Global.System.Data.DataColumn
        
        Private columnWrBezwzgledna As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tbPozycjeRaportowRozliczen"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdRaportuRozliczeniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdRaportuRozliczenia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdDokumentuRozliczeniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdDokumentuRozliczenia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SortColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSort
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OpisKwotyUjemnejColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpisKwotyUjemnej
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OpisKwotyDodatniejColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpisKwotyDodatniej
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KwotaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKwota
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WrBezwzglednaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrBezwzgledna
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As tbPozycjeRaportowRozliczenRow
            Get
                Return CType(Me.Rows(index),tbPozycjeRaportowRozliczenRow)
            End Get
        End Property
        
        Public Event tbPozycjeRaportowRozliczenRowChanging As tbPozycjeRaportowRozliczenRowChangeEventHandler
        
        Public Event tbPozycjeRaportowRozliczenRowChanged As tbPozycjeRaportowRozliczenRowChangeEventHandler
        
        Public Event tbPozycjeRaportowRozliczenRowDeleting As tbPozycjeRaportowRozliczenRowChangeEventHandler
        
        Public Event tbPozycjeRaportowRozliczenRowDeleted As tbPozycjeRaportowRozliczenRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddtbPozycjeRaportowRozliczenRow(ByVal row As tbPozycjeRaportowRozliczenRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddtbPozycjeRaportowRozliczenRow(ByVal Id As Integer, ByVal IdRaportuRozliczenia As Integer, ByVal IdDokumentuRozliczenia As Integer, ByVal Sort As Integer, ByVal Nazwa As String, ByVal OpisKwotyUjemnej As String, ByVal OpisKwotyDodatniej As String, ByVal Kwota As Decimal, ByVal WrBezwzgledna As Short) As tbPozycjeRaportowRozliczenRow
            Dim rowtbPozycjeRaportowRozliczenRow As tbPozycjeRaportowRozliczenRow = CType(Me.NewRow,tbPozycjeRaportowRozliczenRow)
            Dim columnValuesArray() As Object = New Object() {Id, IdRaportuRozliczenia, IdDokumentuRozliczenia, Sort, Nazwa, OpisKwotyUjemnej, OpisKwotyDodatniej, Kwota, WrBezwzgledna}
            rowtbPozycjeRaportowRozliczenRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtbPozycjeRaportowRozliczenRow)
            Return rowtbPozycjeRaportowRozliczenRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tbPozycjeRaportowRozliczenDataTable = CType(MyBase.Clone,tbPozycjeRaportowRozliczenDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tbPozycjeRaportowRozliczenDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnIdRaportuRozliczenia = MyBase.Columns("IdRaportuRozliczenia")
            Me.columnIdDokumentuRozliczenia = MyBase.Columns("IdDokumentuRozliczenia")
            Me.columnSort = MyBase.Columns("Sort")
            Me.columnNazwa = MyBase.Columns("Nazwa")
            Me.columnOpisKwotyUjemnej = MyBase.Columns("OpisKwotyUjemnej")
            Me.columnOpisKwotyDodatniej = MyBase.Columns("OpisKwotyDodatniej")
            Me.columnKwota = MyBase.Columns("Kwota")
            Me.columnWrBezwzgledna = MyBase.Columns("WrBezwzgledna")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnIdRaportuRozliczenia = New Global.System.Data.DataColumn("IdRaportuRozliczenia", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdRaportuRozliczenia)
            Me.columnIdDokumentuRozliczenia = New Global.System.Data.DataColumn("IdDokumentuRozliczenia", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdDokumentuRozliczenia)
            Me.columnSort = New Global.System.Data.DataColumn("Sort", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSort)
            Me.columnNazwa = New Global.System.Data.DataColumn("Nazwa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwa)
            Me.columnOpisKwotyUjemnej = New Global.System.Data.DataColumn("OpisKwotyUjemnej", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpisKwotyUjemnej)
            Me.columnOpisKwotyDodatniej = New Global.System.Data.DataColumn("OpisKwotyDodatniej", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpisKwotyDodatniej)
            Me.columnKwota = New Global.System.Data.DataColumn("Kwota", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKwota)
            Me.columnWrBezwzgledna = New Global.System.Data.DataColumn("WrBezwzgledna", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrBezwzgledna)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewtbPozycjeRaportowRozliczenRow() As tbPozycjeRaportowRozliczenRow
            Return CType(Me.NewRow,tbPozycjeRaportowRozliczenRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tbPozycjeRaportowRozliczenRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tbPozycjeRaportowRozliczenRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tbPozycjeRaportowRozliczenRowChangedEvent) Is Nothing) Then
                RaiseEvent tbPozycjeRaportowRozliczenRowChanged(Me, New tbPozycjeRaportowRozliczenRowChangeEvent(CType(e.Row,tbPozycjeRaportowRozliczenRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tbPozycjeRaportowRozliczenRowChangingEvent) Is Nothing) Then
                RaiseEvent tbPozycjeRaportowRozliczenRowChanging(Me, New tbPozycjeRaportowRozliczenRowChangeEvent(CType(e.Row,tbPozycjeRaportowRozliczenRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tbPozycjeRaportowRozliczenRowDeletedEvent) Is Nothing) Then
                RaiseEvent tbPozycjeRaportowRozliczenRowDeleted(Me, New tbPozycjeRaportowRozliczenRowChangeEvent(CType(e.Row,tbPozycjeRaportowRozliczenRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tbPozycjeRaportowRozliczenRowDeletingEvent) Is Nothing) Then
                RaiseEvent tbPozycjeRaportowRozliczenRowDeleting(Me, New tbPozycjeRaportowRozliczenRowChangeEvent(CType(e.Row,tbPozycjeRaportowRozliczenRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovetbPozycjeRaportowRozliczenRow(ByVal row As tbPozycjeRaportowRozliczenRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DSDokRozlPowSaldaRapBV = New DSDokRozlPowSaldaRapBV()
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
            attribute2.FixedValue = "tbPozycjeRaportowRozliczenDataTable"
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
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class tbRozliczeniaRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbRozliczenia As tbRozliczeniaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletbRozliczenia = CType(Me.Table,tbRozliczeniaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczenia.IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Id' in table 'tbRozliczenia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczenia.IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaRozliczenia() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczenia.NazwaRozliczeniaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaRozliczenia' in table 'tbRozliczenia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczenia.NazwaRozliczeniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Opis() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczenia.OpisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Opis' in table 'tbRozliczenia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczenia.OpisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdTypuRozliczenia() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczenia.IdTypuRozliczeniaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdTypuRozliczenia' in table 'tbRozliczenia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczenia.IdTypuRozliczeniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaTypuRozliczenia() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczenia.NazwaTypuRozliczeniaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaTypuRozliczenia' in table 'tbRozliczenia' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczenia.NazwaTypuRozliczeniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Typ() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczenia.TypColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Typ' in table 'tbRozliczenia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczenia.TypColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdOkresu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczenia.IdOkresuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdOkresu' in table 'tbRozliczenia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczenia.IdOkresuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RokMiesiac() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczenia.RokMiesiacColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RokMiesiac' in table 'tbRozliczenia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczenia.RokMiesiacColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaOkresu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczenia.NazwaOkresuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaOkresu' in table 'tbRozliczenia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczenia.NazwaOkresuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataRozliczenia() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczenia.DataRozliczeniaColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataRozliczenia' in table 'tbRozliczenia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczenia.DataRozliczeniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataOd() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczenia.DataOdColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataOd' in table 'tbRozliczenia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczenia.DataOdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataDo() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczenia.DataDoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataDo' in table 'tbRozliczenia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczenia.DataDoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczenia.IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdNull()
            Me(Me.tabletbRozliczenia.IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaRozliczeniaNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczenia.NazwaRozliczeniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaRozliczeniaNull()
            Me(Me.tabletbRozliczenia.NazwaRozliczeniaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpisNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczenia.OpisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpisNull()
            Me(Me.tabletbRozliczenia.OpisColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
