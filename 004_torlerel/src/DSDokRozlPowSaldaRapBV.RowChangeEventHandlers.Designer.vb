Partial Public Class DSDokRozlPowSaldaRapBV
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the method that handles the RowChanging event of a tbWskazaniaMiernikowDataTable.
    '''</summary>
    Public Delegate Sub tbWskazaniaMiernikowRowChangeEventHandler(ByVal sender As Object, ByVal e As tbWskazaniaMiernikowRowChangeEvent)
    
    '''<summary>
    '''Represents the method that handles the RowChanging event of a tbSkladnikiRozliczenDataTable.
    '''</summary>
    Public Delegate Sub tbSkladnikiRozliczenRowChangeEventHandler(ByVal sender As Object, ByVal e As tbSkladnikiRozliczenRowChangeEvent)
    
    '''<summary>
    '''Represents the method that handles the RowChanging event of a tbRozliczeniaDataTable.
    '''</summary>
    Public Delegate Sub tbRozliczeniaRowChangeEventHandler(ByVal sender As Object, ByVal e As tbRozliczeniaRowChangeEvent)
    
    '''<summary>
    '''Represents the method that handles the RowChanging event of a tbSaldaDataTable.
    '''</summary>
    Public Delegate Sub tbSaldaRowChangeEventHandler(ByVal sender As Object, ByVal e As tbSaldaRowChangeEvent)
    
End Class
