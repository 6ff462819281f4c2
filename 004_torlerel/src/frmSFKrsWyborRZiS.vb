' Lets the user pick the entity type, income statement variant and version for the CSFKrsParams
' item held in Item, using three radio groups. PVFillForm copies the item into the buttons. The
' CheckedChanged handlers clear choices that a new selection rules out, then call PVKlawisze.
' PVKlawisze enables only the allowed buttons and enables BtOk when PVValidateForm finds one check
' in every group. PVFillObject writes the checked buttons back, and the item's type changes only
' there, so the type buttons are enabled from the stored type while the form is open.
Imports torlerel.SFKrs_1_0

Public NotInheritable Class frmSFKrsWyborRZiS
    Inherits torlerel.frmBaseItem

#Region " Public Methods  "
    Public Sub New()
        MyBase.New()
        '
        ' To jest wywołanie wymagane przez Projektanta Windows Forms.
        InitializeComponent()
        '
    End Sub
#End Region 'Public Methods

#Region " Protected Methods  "
    Protected Overrides Sub PVFillForm()
        Dim oItem As CSFKrsParams = CType(Me.Item, CSFKrsParams)
        With oItem
            Me.RbInna.Checked = (.TypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna)
            Me.RbMala.Checked = (.TypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala)
            Me.RbMikro.Checked = (.TypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro)
            ' A micro entity keeps the universal variant that RbMikro's handler checked.
            If .WariantRZiS = CSFKrsSprawozdanie.eWariantRZiS.Porownawczy And Not Me.RbMikro.Checked Then Me.RbWariantPorownawczy.Checked = True
            If .WariantRZiS = CSFKrsSprawozdanie.eWariantRZiS.Kalkulacyjny And Not Me.RbMikro.Checked Then Me.RbWariantKalkulacyjny.Checked = True
            ' The stored version is selected, otherwise the basic one, so the version group is never
            ' empty when the form opens.
            If .WersjaRZiS = CSFKrsSprawozdanie.eWersjaRZiS.WersjaGo Then
                Me.RbWersjaGo.Checked = True
            Else
                Me.RbWersjaUstawa.Checked = True
            End If
        End With
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim oItem As CSFKrsParams = CType(Me.Item, CSFKrsParams)
        With oItem
            ' Each group writes only the checked button's value, so a group left with no check
            ' keeps the stored value.
            If Me.RbInna.Checked Then .TypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
            If Me.RbMala.Checked Then .TypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala
            If Me.RbMikro.Checked Then .TypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
            If Me.RbWariantPorownawczy.Checked Then .WariantRZiS = CSFKrsSprawozdanie.eWariantRZiS.Porownawczy
            If Me.RbWariantKalkulacyjny.Checked Then .WariantRZiS = CSFKrsSprawozdanie.eWariantRZiS.Kalkulacyjny
            If Me.RbWariantUniwersalny.Checked Then .WariantRZiS = CSFKrsSprawozdanie.eWariantRZiS.Uniwersalny

            If Me.RbWersjaUstawa.Checked Then .WersjaRZiS = CSFKrsSprawozdanie.eWersjaRZiS.Ustawa
            If Me.RbWersjaGo.Checked Then .WersjaRZiS = CSFKrsSprawozdanie.eWersjaRZiS.WersjaGo
        End With
    End Sub

    Protected Overrides Function PVValidateForm() As torlerel.CRet
        Dim bTest As Boolean = True
        ' For example, Mala, Kalkulacyjny and Ustawa give True. Mala just after its handler
        ' cleared the universal variant gives False until a variant is picked.
        If Not Me.RbInna.Checked And Not Me.RbMala.Checked And Not Me.RbMikro.Checked Then bTest = False
        If Not Me.RbWariantPorownawczy.Checked And Not Me.RbWariantKalkulacyjny.Checked And Not Me.RbWariantUniwersalny.Checked Then bTest = False
        If Me.RbWersjaUstawa.Checked = False And RbWersjaGo.Checked = False Then bTest = False
        Return New CRet(bTest)
    End Function

    Protected Overrides Sub PVKlawisze()
        Dim oItem As CSFKrsParams = CType(Me.Item, CSFKrsParams)
        ' The basic version gets the plus in the one case where RbWersjaGo is also enabled below.
        If RbInna.Checked And RbWariantPorownawczy.Checked Then
            RbWersjaUstawa.Text = "Podstawowa +"
        Else
            RbWersjaUstawa.Text = "Podstawowa"
        End If
        With oItem
            ' A choice can only move up from the stored type: stored Mikro enables all three,
            ' stored Mala enables Mala and Inna, and stored Inna enables only Inna.
            Me.RbMikro.Enabled = (.TypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro)
            Me.RbMala.Enabled = (.TypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala Or
                                 .TypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro)
            Me.RbInna.Enabled = (.TypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala Or
                                 .TypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro Or
                                 .TypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna)

            ' The comparative and cost variants go with the small and other types, and the
            ' universal one only with micro.
            Me.RbWariantPorownawczy.Enabled = (Me.RbInna.Checked Or Me.RbMala.Checked)
            Me.RbWariantKalkulacyjny.Enabled = (Me.RbInna.Checked Or Me.RbMala.Checked)
            Me.RbWariantUniwersalny.Enabled = (Me.RbMikro.Checked)
            Me.RbWersjaGo.Enabled = (Me.RbInna.Checked And Me.RbWariantPorownawczy.Checked)
        End With
        Me.BtOk.Enabled = PVValidateForm().BResult
    End Sub


    Private Sub RbInna_CheckedChanged(sender As Object, e As EventArgs) Handles RbInna.CheckedChanged
        ' Unchecking a radio button checks no sibling, so the variant group can be left empty,
        ' which keeps BtOk disabled until one is picked.
        Me.RbWariantUniwersalny.Checked = False
        If Me.RbInna.Checked And Not Me.RbWariantPorownawczy.Checked Then
            ' RbWersjaGo is cleared whenever the new state no longer allows it, which leaves the
            ' version group empty.
            If Me.RbWersjaGo.Checked Then Me.RbWersjaGo.Checked = False
        End If
        PVKlawisze()
    End Sub

    Private Sub RbMala_CheckedChanged(sender As Object, e As EventArgs) Handles RbMala.CheckedChanged
        Me.RbWariantUniwersalny.Checked = False
        If Me.RbMala.Checked Then
            If Me.RbWersjaGo.Checked Then Me.RbWersjaGo.Checked = False
        End If
        PVKlawisze()
    End Sub

    Private Sub RbMikro_CheckedChanged(sender As Object, e As EventArgs) Handles RbMikro.CheckedChanged
        ' This handler runs on both check and uncheck of RbMikro, so it sets the universal variant
        ' in both cases.
        Me.RbWariantUniwersalny.Checked = True
        If Me.RbMikro.Checked Then
            If Me.RbWersjaGo.Checked Then Me.RbWersjaGo.Checked = False
        End If
        PVKlawisze()
    End Sub

    Private Sub RbWariantPorownawczy_CheckedChanged(sender As Object, e As EventArgs) Handles RbWariantPorownawczy.CheckedChanged
        PVKlawisze()
    End Sub
    Private Sub RbWariantKalkulacyjny_CheckedChanged(sender As Object, e As EventArgs) Handles RbWariantKalkulacyjny.CheckedChanged
        ' RbWersjaGo needs the comparative variant, so choosing the cost variant drops it.
        If Me.RbWersjaGo.Checked Then Me.RbWersjaGo.Checked = False
        PVKlawisze()
    End Sub


    Private Sub RbWariantUniwersalny_CheckedChanged(sender As Object, e As EventArgs) Handles RbWariantUniwersalny.CheckedChanged
        If Me.RbWersjaGo.Checked Then Me.RbWersjaGo.Checked = False
        PVKlawisze()
    End Sub

    Private Sub RbWersjaSp_CheckedChanged(sender As Object, e As EventArgs)
    End Sub


    Private Sub RbWersjaUstawa_CheckedChanged(sender As Object, e As EventArgs) Handles RbWersjaUstawa.CheckedChanged
        ' Version changes clear nothing; they only refresh the enabled states and BtOk.
        PVKlawisze()
    End Sub

    Private Sub RbWersjaGo_CheckedChanged(sender As Object, e As EventArgs) Handles RbWersjaGo.CheckedChanged
        PVKlawisze()
    End Sub

#End Region 'Protected Methods


End Class
