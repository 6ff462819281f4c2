Option Explicit On

'@Description: Plik modu³u: MdlGlobal
'Modu³ ten przewidziany jest dla zmiennych globalnych  

#Region " Modul MdlGlobal "

''' <summary>
''' One shared print object, created with the module and used by all callers.
''' </summary>
Module MdlGlobal

    ''#################  Obiekt drukarki TARCZY ENERGETYCZNICH  ####################
    Public ObjPrintTarczaEnergetyczna As New CPrintTarczaEnergetyczna
    ''#############################################################################

End Module

#End Region
