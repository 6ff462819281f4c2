Partial Public Class DSDokRozlPowSaldaRap
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbPozycjeDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbPozycjeRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property WrRoznicBruttoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrRoznicBrutto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property InnaDataOdDoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInnaDataOdDo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property DataOdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataOd
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property DataDoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataDo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property ObInfEnCieplnaPopOkrDaneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnObInfEnCieplnaPopOkrDane
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property ObInfEnCieplnaPopOkrIloscColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnObInfEnCieplnaPopOkrIlosc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property ObInfEnCieplnaIloscObliczeniowaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnObInfEnCieplnaIloscObliczeniowa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property ObInfEnCieplnaIloscColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnObInfEnCieplnaIlosc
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As tbPozycjeRow
            Get
                Return CType(Me.Rows(index),tbPozycjeRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddtbPozycjeRow(ByVal row As tbPozycjeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddtbPozycjeRow( _
                    ByVal Id As Integer,  _
                    ByVal OwnerId As Integer,  _
                    ByVal IdRozliczenia As Integer,  _
                    ByVal IdDokumentu As Integer,  _
                    ByVal IdSkladnika As Integer,  _
                    ByVal NazwaSkladnika As String,  _
                    ByVal SortSkladnika As Integer,  _
                    ByVal Pkwiu As String,  _
                    ByVal IdJm As Integer,  _
                    ByVal NazwaJm As String,  _
                    ByVal IdStawkiVat As Integer,  _
                    ByVal NazwaStawkiVat As String,  _
                    ByVal StawkaStawkiVat As Decimal,  _
                    ByVal Ilosc As Decimal,  _
                    ByVal CenaNetto As Decimal,  _
                    ByVal WrNetto As Decimal,  _
                    ByVal WrVat As Decimal,  _
                    ByVal WrBrutto As Decimal,  _
                    ByVal WrZaliczkiNetto As Decimal,  _
                    ByVal WrZaliczkiVat As Decimal,  _
                    ByVal WrZaliczkiBrutto As Decimal,  _
                    ByVal IloscRoznic As Decimal,  _
                    ByVal WrRoznicNetto As Decimal,  _
                    ByVal WrRoznicVat As Decimal,  _
                    ByVal WrRoznicBrutto As Decimal,  _
                    ByVal InnaDataOdDo As Short,  _
                    ByVal DataOd As Date,  _
                    ByVal DataDo As Date,  _
                    ByVal ObInfEnCieplnaPopOkrDane As Short,  _
                    ByVal ObInfEnCieplnaPopOkrIlosc As Decimal,  _
                    ByVal ObInfEnCieplnaIloscObliczeniowa As Decimal,  _
                    ByVal ObInfEnCieplnaIlosc As Decimal) As tbPozycjeRow
            Dim rowtbPozycjeRow As tbPozycjeRow = CType(Me.NewRow,tbPozycjeRow)
            Dim columnValuesArray() As Object = New Object() {Id, OwnerId, IdRozliczenia, IdDokumentu, IdSkladnika, NazwaSkladnika, SortSkladnika, Pkwiu, IdJm, NazwaJm, IdStawkiVat, NazwaStawkiVat, StawkaStawkiVat, Ilosc, CenaNetto, WrNetto, WrVat, WrBrutto, WrZaliczkiNetto, WrZaliczkiVat, WrZaliczkiBrutto, IloscRoznic, WrRoznicNetto, WrRoznicVat, WrRoznicBrutto, InnaDataOdDo, DataOd, DataDo, ObInfEnCieplnaPopOkrDane, ObInfEnCieplnaPopOkrIlosc, ObInfEnCieplnaIloscObliczeniowa, ObInfEnCieplnaIlosc}
            rowtbPozycjeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtbPozycjeRow)
            Return rowtbPozycjeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tbPozycjeDataTable = CType(MyBase.Clone,tbPozycjeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tbPozycjeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnOwnerId = MyBase.Columns("OwnerId")
            Me.columnIdRozliczenia = MyBase.Columns("IdRozliczenia")
            Me.columnIdDokumentu = MyBase.Columns("IdDokumentu")
            Me.columnIdSkladnika = MyBase.Columns("IdSkladnika")
            Me.columnNazwaSkladnika = MyBase.Columns("NazwaSkladnika")
            Me.columnSortSkladnika = MyBase.Columns("SortSkladnika")
            Me.columnPkwiu = MyBase.Columns("Pkwiu")
            Me.columnIdJm = MyBase.Columns("IdJm")
            Me.columnNazwaJm = MyBase.Columns("NazwaJm")
            Me.columnIdStawkiVat = MyBase.Columns("IdStawkiVat")
            Me.columnNazwaStawkiVat = MyBase.Columns("NazwaStawkiVat")
            Me.columnStawkaStawkiVat = MyBase.Columns("StawkaStawkiVat")
            Me.columnIlosc = MyBase.Columns("Ilosc")
            Me.columnCenaNetto = MyBase.Columns("CenaNetto")
            Me.columnWrNetto = MyBase.Columns("WrNetto")
            Me.columnWrVat = MyBase.Columns("WrVat")
            Me.columnWrBrutto = MyBase.Columns("WrBrutto")
            Me.columnWrZaliczkiNetto = MyBase.Columns("WrZaliczkiNetto")
            Me.columnWrZaliczkiVat = MyBase.Columns("WrZaliczkiVat")
            Me.columnWrZaliczkiBrutto = MyBase.Columns("WrZaliczkiBrutto")
            Me.columnIloscRoznic = MyBase.Columns("IloscRoznic")
            Me.columnWrRoznicNetto = MyBase.Columns("WrRoznicNetto")
            Me.columnWrRoznicVat = MyBase.Columns("WrRoznicVat")
            Me.columnWrRoznicBrutto = MyBase.Columns("WrRoznicBrutto")
            Me.columnInnaDataOdDo = MyBase.Columns("InnaDataOdDo")
            Me.columnDataOd = MyBase.Columns("DataOd")
            Me.columnDataDo = MyBase.Columns("DataDo")
            Me.columnObInfEnCieplnaPopOkrDane = MyBase.Columns("ObInfEnCieplnaPopOkrDane")
            Me.columnObInfEnCieplnaPopOkrIlosc = MyBase.Columns("ObInfEnCieplnaPopOkrIlosc")
            Me.columnObInfEnCieplnaIloscObliczeniowa = MyBase.Columns("ObInfEnCieplnaIloscObliczeniowa")
            Me.columnObInfEnCieplnaIlosc = MyBase.Columns("ObInfEnCieplnaIlosc")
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
            Me.columnIdDokumentu = New Global.System.Data.DataColumn("IdDokumentu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdDokumentu)
            Me.columnIdSkladnika = New Global.System.Data.DataColumn("IdSkladnika", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdSkladnika)
            Me.columnNazwaSkladnika = New Global.System.Data.DataColumn("NazwaSkladnika", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaSkladnika)
            Me.columnSortSkladnika = New Global.System.Data.DataColumn("SortSkladnika", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortSkladnika)
            Me.columnPkwiu = New Global.System.Data.DataColumn("Pkwiu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPkwiu)
            Me.columnIdJm = New Global.System.Data.DataColumn("IdJm", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdJm)
            Me.columnNazwaJm = New Global.System.Data.DataColumn("NazwaJm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaJm)
            Me.columnIdStawkiVat = New Global.System.Data.DataColumn("IdStawkiVat", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdStawkiVat)
            Me.columnNazwaStawkiVat = New Global.System.Data.DataColumn("NazwaStawkiVat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaStawkiVat)
            Me.columnStawkaStawkiVat = New Global.System.Data.DataColumn("StawkaStawkiVat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStawkaStawkiVat)
            Me.columnIlosc = New Global.System.Data.DataColumn("Ilosc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIlosc)
            Me.columnCenaNetto = New Global.System.Data.DataColumn("CenaNetto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCenaNetto)
            Me.columnWrNetto = New Global.System.Data.DataColumn("WrNetto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrNetto)
            Me.columnWrVat = New Global.System.Data.DataColumn("WrVat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrVat)
            Me.columnWrBrutto = New Global.System.Data.DataColumn("WrBrutto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrBrutto)
            Me.columnWrZaliczkiNetto = New Global.System.Data.DataColumn("WrZaliczkiNetto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrZaliczkiNetto)
            Me.columnWrZaliczkiVat = New Global.System.Data.DataColumn("WrZaliczkiVat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrZaliczkiVat)
            Me.columnWrZaliczkiBrutto = New Global.System.Data.DataColumn("WrZaliczkiBrutto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrZaliczkiBrutto)
            Me.columnIloscRoznic = New Global.System.Data.DataColumn("IloscRoznic", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIloscRoznic)
            Me.columnWrRoznicNetto = New Global.System.Data.DataColumn("WrRoznicNetto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrRoznicNetto)
            Me.columnWrRoznicVat = New Global.System.Data.DataColumn("WrRoznicVat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrRoznicVat)
            Me.columnWrRoznicBrutto = New Global.System.Data.DataColumn("WrRoznicBrutto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrRoznicBrutto)
            Me.columnInnaDataOdDo = New Global.System.Data.DataColumn("InnaDataOdDo", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInnaDataOdDo)
            Me.columnDataOd = New Global.System.Data.DataColumn("DataOd", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataOd)
            Me.columnDataDo = New Global.System.Data.DataColumn("DataDo", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataDo)
            Me.columnObInfEnCieplnaPopOkrDane = New Global.System.Data.DataColumn("ObInfEnCieplnaPopOkrDane", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObInfEnCieplnaPopOkrDane)
            Me.columnObInfEnCieplnaPopOkrIlosc = New Global.System.Data.DataColumn("ObInfEnCieplnaPopOkrIlosc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObInfEnCieplnaPopOkrIlosc)
            Me.columnObInfEnCieplnaIloscObliczeniowa = New Global.System.Data.DataColumn("ObInfEnCieplnaIloscObliczeniowa", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObInfEnCieplnaIloscObliczeniowa)
            Me.columnObInfEnCieplnaIlosc = New Global.System.Data.DataColumn("ObInfEnCieplnaIlosc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObInfEnCieplnaIlosc)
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
            If (Not (Me.tbPozycjeRowChangedEvent) Is Nothing) Then
                RaiseEvent tbPozycjeRowChanged(Me, New tbPozycjeRowChangeEvent(CType(e.Row,tbPozycjeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tbPozycjeRowChangingEvent) Is Nothing) Then
                RaiseEvent tbPozycjeRowChanging(Me, New tbPozycjeRowChangeEvent(CType(e.Row,tbPozycjeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tbPozycjeRowDeletedEvent) Is Nothing) Then
                RaiseEvent tbPozycjeRowDeleted(Me, New tbPozycjeRowChangeEvent(CType(e.Row,tbPozycjeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tbPozycjeRowDeletingEvent) Is Nothing) Then
                RaiseEvent tbPozycjeRowDeleting(Me, New tbPozycjeRowChangeEvent(CType(e.Row,tbPozycjeRow), e.Action))
            End If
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
    
End Class
