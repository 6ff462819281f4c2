''' <summary>
''' Holds the data for printing a bank transfer form: source bank account, dictionary entry,
''' recipient account number, amount, title, date, whether the date is printed, and which slot on
''' the sheet to fill. Defaults are an amount of 0, empty strings, the current moment, printing the
''' date on, and the "1 - 2" slot. FillCboPozycja clears a combo box and adds the six ePozycja
''' values in declaration order, so each item's index equals its enum value. An optional selected
''' item is then applied by using its Id directly as the index. This works only for Ids 0 to 5; for
''' example, Id 3 selects "2". A missing item or an Id outside that range leaves nothing selected.
''' </summary>
Public Class CPrintPrzelew

  Private mvarRachunekBankowy As New CRachunekBankowy
  Private mvarPozycjaSlownika As New CPozycjaSlownika
  Private mvarNrRachunkuOdbiorcy As String = ""
  Private mvarKwota As Decimal = 0
  Private mvarTytulem As String = ""
  Private mvarData As DateTime = Now
  Private mvarPrintDate As Boolean = True
  Public Enum ePozycja
    Pozycja12 = 0
    Pozycja34 = 1
    Pozycja1 = 2
    Pozycja2 = 3
    Pozycja3 = 4
    Pozycja4 = 5
  End Enum
  Private mvarPozycja As ePozycja = ePozycja.Pozycja12

#Region " Public Methods "
  Friend Sub FillCboPozycja(ByVal lObjCbo As ComboBox, Optional ByVal lObjSelectedItem As CListItem = Nothing)
    lObjCbo.Items.Clear()
    lObjCbo.Items.Add(New CListItem(ePozycja.Pozycja12, "1 - 2"))
    lObjCbo.Items.Add(New CListItem(ePozycja.Pozycja34, "3 - 4"))
    lObjCbo.Items.Add(New CListItem(ePozycja.Pozycja1, "1"))
    lObjCbo.Items.Add(New CListItem(ePozycja.Pozycja2, "2"))
    lObjCbo.Items.Add(New CListItem(ePozycja.Pozycja3, "3"))
    lObjCbo.Items.Add(New CListItem(ePozycja.Pozycja4, "4"))

    If Not IsNothing(lObjSelectedItem) AndAlso (lObjSelectedItem.Id >= 0 And lObjSelectedItem.Id <= lObjCbo.Items.Count - 1) Then
      lObjCbo.SelectedIndex = lObjSelectedItem.Id
    End If
  End Sub
#End Region

#Region " Public properties "
  Friend Property RachunekBankowy() As CRachunekBankowy
    Get
      Return mvarRachunekBankowy
    End Get
    Set(ByVal value As CRachunekBankowy)
      mvarRachunekBankowy = value
    End Set
  End Property

  Friend Property PozycjaSlownika() As CPozycjaSlownika
    Get
      Return mvarPozycjaSlownika
    End Get
    Set(ByVal value As CPozycjaSlownika)
      mvarPozycjaSlownika = value
    End Set
  End Property

  Friend Property NrRachunkuOdbiorcy() As String
    Get
      Return mvarNrRachunkuOdbiorcy
    End Get
    Set(ByVal value As String)
      mvarNrRachunkuOdbiorcy = value
    End Set
  End Property

  Friend Property Kwota() As Decimal
    Get
      Return mvarKwota
    End Get
    Set(ByVal value As Decimal)
      mvarKwota = value
    End Set
  End Property

  Friend Property Tytulem() As String
    Get
      Return mvarTytulem
    End Get
    Set(ByVal value As String)
      mvarTytulem = value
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

  Friend Property PrintDate() As Boolean
    Get
      Return mvarPrintDate
    End Get
    Set(ByVal value As Boolean)
      mvarPrintDate = value
    End Set
  End Property

  Friend Property Pozycja() As ePozycja
    Get
      Return mvarPozycja
    End Get
    Set(ByVal value As ePozycja)
      mvarPozycja = value
    End Set
  End Property
#End Region

End Class
