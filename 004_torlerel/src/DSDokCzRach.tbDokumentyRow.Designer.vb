Partial Public Class DSDokCzRach
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbBudynkiDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbBudynkiRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tbBudynkiRowChangedEvent) Is Nothing) Then
                RaiseEvent tbBudynkiRowChanged(Me, New tbBudynkiRowChangeEvent(CType(e.Row,tbBudynkiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tbBudynkiRowChangingEvent) Is Nothing) Then
                RaiseEvent tbBudynkiRowChanging(Me, New tbBudynkiRowChangeEvent(CType(e.Row,tbBudynkiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tbBudynkiRowDeletedEvent) Is Nothing) Then
                RaiseEvent tbBudynkiRowDeleted(Me, New tbBudynkiRowChangeEvent(CType(e.Row,tbBudynkiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tbBudynkiRowDeletingEvent) Is Nothing) Then
                RaiseEvent tbBudynkiRowDeleting(Me, New tbBudynkiRowChangeEvent(CType(e.Row,tbBudynkiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemovetbBudynkiRow(ByVal row As tbBudynkiRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DSDokCzRach = New DSDokCzRach()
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
            attribute2.FixedValue = "tbBudynkiDataTable"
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletbDokumenty = CType(Me.Table,tbDokumentyDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property OwnerId() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.OwnerIdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OwnerId' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.OwnerIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdTypuDokumentu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdTypuDokumentuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdTypuDokumentu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdTypuDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SymbolTypuDokumentu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.SymbolTypuDokumentuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SymbolTypuDokumentu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.SymbolTypuDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaTypuDokumentu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaTypuDokumentuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaTypuDokumentu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaTypuDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DopisekTypuDokumentu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.DopisekTypuDokumentuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DopisekTypuDokumentu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.DopisekTypuDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdSposobuZaplaty() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdSposobuZaplatyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdSposobuZaplaty' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdSposobuZaplatyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaSposobuZaplaty() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaSposobuZaplatyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaSposobuZaplaty' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaSposobuZaplatyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DataOd() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.DataOdColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataOd' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.DataOdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DataDo() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.DataDoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataDo' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.DataDoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdTekstu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdTekstuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdTekstu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdTekstuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdLokalu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdLokaluColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdLokalu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdLokaluColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NrLokalu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NrLokaluColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrLokalu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NrLokaluColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdTypuLokalu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdTypuLokaluColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdTypuLokalu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdTypuLokaluColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaTypuLokalu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaTypuLokaluColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaTypuLokalu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaTypuLokaluColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdBudynku() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdBudynkuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdBudynku' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdBudynkuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaBudynku() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaBudynkuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaBudynku' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaBudynkuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UlicaBudynku() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.UlicaBudynkuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UlicaBudynku' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.UlicaBudynkuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PocztaBudynku() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.PocztaBudynkuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PocztaBudynku' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.PocztaBudynkuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdOsiedla() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdOsiedlaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdOsiedla' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdOsiedlaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaOsiedla() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaOsiedlaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaOsiedla' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaOsiedlaColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
