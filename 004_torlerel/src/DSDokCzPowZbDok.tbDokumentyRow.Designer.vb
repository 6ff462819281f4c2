Partial Public Class DSDokCzPowZbDok
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbDokumentyRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbDokumenty As tbDokumentyDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WrVat() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.WrVatColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrVat' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.WrVatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WrBrutto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.WrBruttoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrBrutto' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.WrBruttoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IdNieruchomosci() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdNieruchomosciColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdNieruchomosci' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdNieruchomosciColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NazwaNieruchomosci() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaNieruchomosciColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaNieruchomosci' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaNieruchomosciColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IdSlownikaPlatnika() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdSlownikaPlatnikaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdSlownikaPlatnika' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdSlownikaPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SortSlownikaPlatnika() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.SortSlownikaPlatnikaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortSlownikaPlatnika' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.SortSlownikaPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IdPlatnika() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdPlatnikaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdPlatnika' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NazwaPlatnika() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaPlatnikaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaPlatnika' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MiejscowoscPlatnika() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.MiejscowoscPlatnikaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MiejscowoscPlatnika' in table 'tbDokumenty' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.MiejscowoscPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property UlicaPlatnika() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.UlicaPlatnikaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UlicaPlatnika' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.UlicaPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PocztaPlatnika() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.PocztaPlatnikaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PocztaPlatnika' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.PocztaPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NipPlatnika() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NipPlatnikaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NipPlatnika' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NipPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VatPlatnika() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.VatPlatnikaColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VatPlatnika' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.VatPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SortPlatnika() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.SortPlatnikaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortPlatnika' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.SortPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IdSlownikaWlasciciela() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdSlownikaWlascicielaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdSlownikaWlasciciela' in table 'tbDokumenty' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdSlownikaWlascicielaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SortSlownikaWlasciciela() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.SortSlownikaWlascicielaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortSlownikaWlasciciela' in table 'tbDokumenty' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.SortSlownikaWlascicielaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IdWlasciciela() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdWlascicielaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdWlasciciela' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdWlascicielaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NazwaWlasciciela() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaWlascicielaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaWlasciciela' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaWlascicielaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MiejscowoscWlasciciela() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.MiejscowoscWlascicielaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MiejscowoscWlasciciela' in table 'tbDokumenty' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.MiejscowoscWlascicielaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property UlicaWlasciciela() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.UlicaWlascicielaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UlicaWlasciciela' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.UlicaWlascicielaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PocztaWlasciciela() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.PocztaWlascicielaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PocztaWlasciciela' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.PocztaWlascicielaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NipWlasciciela() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NipWlascicielaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NipWlasciciela' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NipWlascicielaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VatWlasciciela() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.VatWlascicielaColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VatWlasciciela' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.VatWlascicielaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SortWlasciciela() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.SortWlascicielaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortWlasciciela' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.SortWlascicielaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VatOd() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.VatOdColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VatOd' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.VatOdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Powierzchnia() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.PowierzchniaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Powierzchnia' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.PowierzchniaColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
