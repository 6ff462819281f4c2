Partial Public Class DSDokRozlPowSaldaRapVat
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the method that will handle the <see cref="tbSkladnikiRozliczenRowChanged"/> event.
    '''</summary>
    Public Delegate Sub tbSkladnikiRozliczenRowChangeEventHandler(ByVal sender As Object, ByVal e As tbSkladnikiRozliczenRowChangeEvent)
    
    '''<summary>
    '''Represents the method that will handle the <see cref="tbWskazaniaMiernikowRowChanged"/> event.
    '''</summary>
    Public Delegate Sub tbWskazaniaMiernikowRowChangeEventHandler(ByVal sender As Object, ByVal e As tbWskazaniaMiernikowRowChangeEvent)
    
    '''<summary>
    '''Represents the method that will handle the <see cref="tbSaldaRowChanged"/> event.
    '''</summary>
    Public Delegate Sub tbSaldaRowChangeEventHandler(ByVal sender As Object, ByVal e As tbSaldaRowChangeEvent)
    
    '''<summary>
    '''Represents the method that will handle the <see cref="tbRozliczeniaRowChanged"/> event.
    '''</summary>
    Public Delegate Sub tbRozliczeniaRowChangeEventHandler(ByVal sender As Object, ByVal e As tbRozliczeniaRowChangeEvent)
    
End Class
