Partial Public Class DocumentDataSet2
    Inherits Global.System.Data.DataSet
    
    Public Delegate Sub tbBudynkiRowChangeEventHandler(ByVal sender As Object, ByVal e As tbBudynkiRowChangeEvent)
    
    Public Delegate Sub tbDokumentyRowChangeEventHandler(ByVal sender As Object, ByVal e As tbDokumentyRowChangeEvent)
    
    Public Delegate Sub tbKontaRowChangeEventHandler(ByVal sender As Object, ByVal e As tbKontaRowChangeEvent)
    
    Public Delegate Sub tbOsiedlaRowChangeEventHandler(ByVal sender As Object, ByVal e As tbOsiedlaRowChangeEvent)
    
    Public Delegate Sub tbPozycjeRowChangeEventHandler(ByVal sender As Object, ByVal e As tbPozycjeRowChangeEvent)
    
    Public Delegate Sub tbRachunkiBankoweRowChangeEventHandler(ByVal sender As Object, ByVal e As tbRachunkiBankoweRowChangeEvent)
    
    Public Delegate Sub tbRozliczeniaPozycjeRowChangeEventHandler(ByVal sender As Object, ByVal e As tbRozliczeniaPozycjeRowChangeEvent)
    
    Public Delegate Sub tbRozliczeniaWskazaniaMiernikowRowChangeEventHandler(ByVal sender As Object, ByVal e As tbRozliczeniaWskazaniaMiernikowRowChangeEvent)
    
    Public Delegate Sub tbSaldaRowChangeEventHandler(ByVal sender As Object, ByVal e As tbSaldaRowChangeEvent)
    
    Public Delegate Sub tbTekstyRowChangeEventHandler(ByVal sender As Object, ByVal e As tbTekstyRowChangeEvent)
    
    Public Delegate Sub tbZestawySkladnikowRowChangeEventHandler(ByVal sender As Object, ByVal e As tbZestawySkladnikowRowChangeEvent)
    
    Partial Public Class tbSaldaRowChangeEvent
        Inherits Global.System.EventArgs
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As tbSaldaRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tbOsiedlaRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As tbOsiedlaRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As tbOsiedlaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As tbOsiedlaRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tbBudynkiRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As tbBudynkiRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As tbBudynkiRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As tbBudynkiRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tbZestawySkladnikowRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As tbZestawySkladnikowRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As tbZestawySkladnikowRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As tbZestawySkladnikowRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
End Class
