' Holds the options for a stock-level printout: which stock levels to include, the warehouse, the
' date, the item and the item group. The date defaults to the current user's configured system
' date, read when each instance is created. FillCboRodzajStanow puts the four level kinds into a
' combo box and selects the one the caller passes in, so a form can show and edit these settings.
Imports PVClassExtensions

Public Class CPrintMagStany

  Public Enum eRodzajStanow
    Zerowe = 0
    WiekszeOd_0 = 1
    Wszystkie = 2
    Minimalne = 3
  End Enum

  ''' <summary>
  ''' New instances list only positive stock until a caller sets RodzajStanow.
  ''' </summary>
  Private mvarRodzajStanow As eRodzajStanow = eRodzajStanow.WiekszeOd_0
  Private mvarMagazyn As CMagazyn = Nothing
  Private mvarData As DateTime = ObjApp.CurrentUser.Config.DataSystemowa
  Private mvarTowar As CTowar = Nothing
  Private mvarGrupaTowarow As CGrupaTowarow = Nothing

  ''' <summary>
  ''' Items are added in the order 1, 2, 3, 0, so a combo index is not the enum value. The Select
  ''' Case maps each value to its position instead; for example, Zerowe (0) selects index 3. A value
  ''' outside the four cases leaves the selection unchanged.
  ''' </summary>
  Friend Sub FillCboRodzajStanow(ByVal lObjCbo As ComboBox, ByVal lSelectedRodzaj As CPrintMagStany.eRodzajStanow)
    lObjCbo.Items.Add(New CListItem(1, "Większe od 0"))
    lObjCbo.Items.Add(New CListItem(2, "Wszystkie"))
    lObjCbo.Items.Add(New CListItem(3, "Przekroczone stany min."))
    lObjCbo.Items.Add(New CListItem(0, "Zerowe"))
    Select Case lSelectedRodzaj
      Case CPrintMagStany.eRodzajStanow.WiekszeOd_0
        lObjCbo.SelectedIndex = 0
      Case CPrintMagStany.eRodzajStanow.Wszystkie
        lObjCbo.SelectedIndex = 1
      Case CPrintMagStany.eRodzajStanow.Minimalne
        lObjCbo.SelectedIndex = 2
      Case CPrintMagStany.eRodzajStanow.Zerowe
        lObjCbo.SelectedIndex = 3
    End Select
  End Sub

  Friend Property GrupaTowarow() As CGrupaTowarow
    Get
      Return mvarGrupaTowarow
    End Get
    Set(ByVal value As CGrupaTowarow)
      mvarGrupaTowarow = value
    End Set
  End Property

  Friend Property Towar() As CTowar
    Get
      Return mvarTowar
    End Get
    Set(ByVal value As CTowar)
      mvarTowar = value
    End Set
  End Property

  Friend Property Magazyn() As CMagazyn
    Get
      Return mvarMagazyn
    End Get
    Set(ByVal value As CMagazyn)
      mvarMagazyn = value
    End Set
  End Property

  Friend Property Data() As DateTime
    Get
      Return mvarData
    End Get
    Set(ByVal value As DateTime)
      mvarData = value
    End Set
  End Property

  Friend Property RodzajStanow() As eRodzajStanow
    Get
      Return mvarRodzajStanow
    End Get
    Set(ByVal value As eRodzajStanow)
      mvarRodzajStanow = value
    End Set
  End Property

End Class
