Option Strict Off
Option Explicit On

Partial Public Class DocumentSettlementDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbKontaDataTable
        Inherits Global.System.Data.DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tbKontaRowChangedEvent) Is Nothing) Then
                RaiseEvent tbKontaRowChanged(Me, New tbKontaRowChangeEvent(CType(e.Row,tbKontaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tbKontaRowChangingEvent) Is Nothing) Then
                RaiseEvent tbKontaRowChanging(Me, New tbKontaRowChangeEvent(CType(e.Row,tbKontaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tbKontaRowDeletedEvent) Is Nothing) Then
                RaiseEvent tbKontaRowDeleted(Me, New tbKontaRowChangeEvent(CType(e.Row,tbKontaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tbKontaRowDeletingEvent) Is Nothing) Then
                RaiseEvent tbKontaRowDeleting(Me, New tbKontaRowChangeEvent(CType(e.Row,tbKontaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovetbKontaRow(ByVal row As tbKontaRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DocumentSettlementDataSet = New DocumentSettlementDataSet()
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
            attribute2.FixedValue = "tbKontaDataTable"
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class tbSaldaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnIdPozycjiSlownika As Global.System.Data.DataColumn
        
        Private columnNrKontaValue As Global.System.Data.DataColumn
        
        Private columnSaldo As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tbSalda"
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
        Public ReadOnly Property IdPozycjiSlownikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdPozycjiSlownika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NrKontaValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrKontaValue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SaldoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSaldo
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As tbSaldaRow
            Get
                Return CType(Me.Rows(index),tbSaldaRow)
            End Get
        End Property
        
        Public Event tbSaldaRowChanging As tbSaldaRowChangeEventHandler
        
        Public Event tbSaldaRowChanged As tbSaldaRowChangeEventHandler
        
        Public Event tbSaldaRowDeleting As tbSaldaRowChangeEventHandler
        
        Public Event tbSaldaRowDeleted As tbSaldaRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddtbSaldaRow(ByVal row As tbSaldaRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddtbSaldaRow(ByVal IdPozycjiSlownika As Integer, ByVal NrKontaValue As String, ByVal Saldo As Decimal) As tbSaldaRow
            Dim rowtbSaldaRow As tbSaldaRow = CType(Me.NewRow,tbSaldaRow)
            Dim columnValuesArray() As Object = New Object() {IdPozycjiSlownika, NrKontaValue, Saldo}
            rowtbSaldaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtbSaldaRow)
            Return rowtbSaldaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tbSaldaDataTable = CType(MyBase.Clone,tbSaldaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tbSaldaDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIdPozycjiSlownika = MyBase.Columns("IdPozycjiSlownika")
            Me.columnNrKontaValue = MyBase.Columns("NrKontaValue")
            Me.columnSaldo = MyBase.Columns("Saldo")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIdPozycjiSlownika = New Global.System.Data.DataColumn("IdPozycjiSlownika", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdPozycjiSlownika)
            Me.columnNrKontaValue = New Global.System.Data.DataColumn("NrKontaValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrKontaValue)
            Me.columnSaldo = New Global.System.Data.DataColumn("Saldo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSaldo)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewtbSaldaRow() As tbSaldaRow
            Return CType(Me.NewRow,tbSaldaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tbSaldaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tbSaldaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tbSaldaRowChangedEvent) Is Nothing) Then
                RaiseEvent tbSaldaRowChanged(Me, New tbSaldaRowChangeEvent(CType(e.Row,tbSaldaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tbSaldaRowChangingEvent) Is Nothing) Then
                RaiseEvent tbSaldaRowChanging(Me, New tbSaldaRowChangeEvent(CType(e.Row,tbSaldaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tbSaldaRowDeletedEvent) Is Nothing) Then
                RaiseEvent tbSaldaRowDeleted(Me, New tbSaldaRowChangeEvent(CType(e.Row,tbSaldaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tbSaldaRowDeletingEvent) Is Nothing) Then
                RaiseEvent tbSaldaRowDeleting(Me, New tbSaldaRowChangeEvent(CType(e.Row,tbSaldaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovetbSaldaRow(ByVal row As tbSaldaRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DocumentSettlementDataSet = New DocumentSettlementDataSet()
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
            attribute2.FixedValue = "tbSaldaDataTable"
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
                    Throw New Global.System.Data.[StrongTypingException]("The value for column 'Id' in table 'tbRozliczenia' is DBNull.", e)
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
                    Throw New Global.System.Data.[StrongTypingException]("The value for column 'NazwaRozliczenia' in table 'tbRozliczenia' is DBNull.", e)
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
                    Throw New Global.System.Data.[StrongTypingException]("The value for column 'Opis' in table 'tbRozliczenia' is DBNull.", e)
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
                    Throw New Global.System.Data.[StrongTypingException]("The value for column 'IdTypuRozliczenia' in table 'tbRozliczenia' is DBNull.", e)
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
                    Throw New Global.System.Data.[StrongTypingException]("The value for column 'NazwaTypuRozliczenia' in table 'tbRozliczenia' is DBNu"& _ 
                            "ll.", e)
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
                    Throw New Global.System.Data.[StrongTypingException]("The value for column 'Typ' in table 'tbRozliczenia' is DBNull.", e)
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
                    Throw New Global.System.Data.[StrongTypingException]("The value for column 'IdOkresu' in table 'tbRozliczenia' is DBNull.", e)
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
                    Throw New Global.System.Data.[StrongTypingException]("The value for column 'RokMiesiac' in table 'tbRozliczenia' is DBNull.", e)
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
                    Throw New Global.System.Data.[StrongTypingException]("The value for column 'NazwaOkresu' in table 'tbRozliczenia' is DBNull.", e)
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
                    Throw New Global.System.Data.[StrongTypingException]("The value for column 'DataRozliczenia' in table 'tbRozliczenia' is DBNull.", e)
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
                    Throw New Global.System.Data.[StrongTypingException]("The value for column 'DataOd' in table 'tbRozliczenia' is DBNull.", e)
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
                    Throw New Global.System.Data.[StrongTypingException]("The value for column 'DataDo' in table 'tbRozliczenia' is DBNull.", e)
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
        
    End Class
    
End Class
