Partial Public Class DSSFKrsSpr
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbSFKrsSprawozdaniaRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbSFKrsSprawozdania As tbSFKrsSprawozdaniaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP2_DataOd() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP2_DataOdColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP2_DataOd' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP2_DataOdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP2_DataDo() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP2_DataDoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP2_DataDo' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP2_DataDoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP3_DataOd() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP3_DataOdColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP3_DataOd' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP3_DataOdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP3_DataDo() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP3_DataDoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP3_DataDo' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP3_DataDoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP4_In() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP4_InColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP4_In' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP4_InColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP4_MaMi() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP4_MaMiColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP4_MaMi' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP4_MaMiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP5_A() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP5_AColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP5_A' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP5_AColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP5_B() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP5_BColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP5_B' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP5_BColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP5_C() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP5_CColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP5_C' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP5_CColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP6_MaMi_A() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP6_MaMi_AColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP6_MaMi_A' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP6_MaMi_AColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP6_MaMi_B() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP6_MaMi_BColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP6_MaMi_B' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP6_MaMi_BColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP6_MaMi_C() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP6_MaMi_CColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP6_MaMi_C' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP6_MaMi_CColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP6_In_A() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP6_In_AColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP6_In_A' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP6_In_AColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP6_In_B() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP6_In_BColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP6_In_B' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP6_In_BColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP7_In_A() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP7_In_AColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP7_In_A' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP7_In_AColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP7_In_B() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP7_In_BColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP7_In_B' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP7_In_BColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP7_In_C() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP7_In_CColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP7_In_C' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP7_In_CColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP7_In_D() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP7_In_DColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP7_In_D' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP7_In_DColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WprP9() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WprP9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WprP9' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WprP9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TypBilansu() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.TypBilansuColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TypBilansu' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.TypBilansuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TypRZiS() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.TypRZiSColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TypRZiS' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.TypRZiSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property WariantRZiS() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.WariantRZiSColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WariantRZiS' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.WariantRZiSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TypRP() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.TypRPColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TypRP' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.TypRPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TypZZW() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.TypZZWColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TypZZW' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.TypZZWColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TypInfoDod() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.TypInfoDodColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TypInfoDod' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.TypInfoDodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TypIDPD() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.TypIDPDColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TypIDPD' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.TypIDPDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FirmaNazwa() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.FirmaNazwaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FirmaNazwa' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.FirmaNazwaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FirmaNip() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.FirmaNipColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FirmaNip' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.FirmaNipColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FirmaRegon() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.FirmaRegonColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FirmaRegon' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.FirmaRegonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FirmaKraj() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.FirmaKrajColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FirmaKraj' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.FirmaKrajColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FirmaWojewodztwo() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.FirmaWojewodztwoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FirmaWojewodztwo' in table 'tbSFKrsSprawozdania' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.FirmaWojewodztwoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FirmaPowiat() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.FirmaPowiatColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FirmaPowiat' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.FirmaPowiatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FirmaGmina() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.FirmaGminaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FirmaGmina' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.FirmaGminaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FirmaUlica() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.FirmaUlicaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FirmaUlica' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.FirmaUlicaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FirmaNrDomu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSFKrsSprawozdania.FirmaNrDomuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FirmaNrDomu' in table 'tbSFKrsSprawozdania' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSFKrsSprawozdania.FirmaNrDomuColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
