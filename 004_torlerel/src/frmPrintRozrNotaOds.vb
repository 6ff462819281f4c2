''' <summary>
''' A settings form for a CPrintRozrNotaOds item that chooses which notes the report covers: all of
''' them, only those not posted, or only posted ones. Three radio buttons map one-to-one onto
''' eZakres values.
''' </summary>
Public Class frmPrintRozrNotaOds
  Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub


#Region "Methods"


  Protected Overrides Sub PVFillForm()
    With CType(Me.Item, CPrintRozrNotaOds)
      RbAll.Checked = .Zakres = CBaseReportRozrNotaOds.eZakres.All
      RbNotyNie.Checked = .Zakres = CBaseReportRozrNotaOds.eZakres.NieZaksiegowane
      RbNotyTak.Checked = .Zakres = CBaseReportRozrNotaOds.eZakres.Zaksiegowane
    End With
  End Sub

  Protected Overrides Sub PVFillObject()
    With CType(Me.Item, CPrintRozrNotaOds)
      ' If no button is checked, Zakres keeps its previous value.
      If RbAll.Checked Then .Zakres = CBaseReportRozrNotaOds.eZakres.All
      If RbNotyNie.Checked Then .Zakres = CBaseReportRozrNotaOds.eZakres.NieZaksiegowane
      If RbNotyTak.Checked Then .Zakres = CBaseReportRozrNotaOds.eZakres.Zaksiegowane
    End With
  End Sub

  Protected Overrides Function PVValidateForm() As CRet
    Dim bRet As Boolean = True
    ' Validation always passes, so this form never blocks confirmation.
    Return New CRet(bRet)
  End Function

  Protected Overrides Sub PVKlawisze()
  End Sub

#End Region

End Class
