' Edits one position item: PVFillForm copies its name, two amounts and the Art, Ust, Pkt and Lit
' fields into text boxes, and PVFillObject writes them back. PVValidateForm checks the input, and
' PVKlawisze uses that result to enable OK.
Option Explicit On
Imports System.Windows.Forms
Public NotInheritable Class frmSFKrsPozycjaIDPD
    Inherits frmBaseItem
    Protected Overrides Sub PVFillForm()
        Dim ob As SFKrs_1_0.CSFKrsBasePozycjaBRZR
        ob = Item

        TxtNazwa.Text = ob.Nazwa
        ' Shows two decimals with digit groups separated by spaces.
        TxtKwotaRP.Text = Format(ob.KwotaRP, "### ### ##0.00")
        TxtKwotaRB.Text = Format(ob.KwotaRB, "### ### ##0.00")
        TxtArt.Text = ob.Art
        TxtUst.Text = ob.Ust
        TxtPkt.Text = ob.Pkt
        TxtLit.Text = ob.Lit

    End Sub
    Protected Overrides Sub PVFillObject()
        Dim ob As SFKrs_1_0.CSFKrsBasePozycjaBRZR
        ob = Item

        ob.Nazwa = TxtNazwa.Text
        ob.KwotaRP = PVToDecimal(TxtKwotaRP.Text, 2)
        ob.KwotaRB = PVToDecimal(TxtKwotaRB.Text, 2)
        ' These four fields are trimmed before storing, while the name is stored as typed.
        ob.Art = Trim(TxtArt.Text)
        ob.Ust = Trim(TxtUst.Text)
        ob.Pkt = Trim(TxtPkt.Text)
        ob.Lit = Trim(TxtLit.Text)

    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim bTestOK As Boolean
        bTestOK = True

        Dim ob As SFKrs_1_0.CSFKrsBasePozycjaBRZR
        ob = Item
        If Not IsNumeric(TxtKwotaRB.Text) Then
            bTestOK = False
        End If
        If Not IsNumeric(TxtKwotaRP.Text) Then
            bTestOK = False
        End If

        Select Case ob.TypPozycji
            Case SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna
                ' An optional position needs a name of at least two characters only when both
                ' amounts are numeric and one is nonzero, so with both amounts 0 the name may stay
                ' empty.
                If (bTestOK AndAlso (PVToDecimal(TxtKwotaRB.Text, 2) <> 0 Or PVToDecimal(TxtKwotaRP.Text, 2) <> 0)) And Len(Trim(TxtNazwa.Text)) < 2 Then bTestOK = False
            Case Else
                If Len(Trim(TxtNazwa.Text)) < 2 Then bTestOK = False
        End Select

        Select Case ob.TypIDPD
            Case SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr
                If Trim(TxtArt.Text) = "" Then bTestOK = False
        End Select


        Return New CRet(bTestOK)

    End Function
    Protected Overrides Sub PVKlawisze()

        Dim ob As SFKrs_1_0.CSFKrsBasePozycjaBRZR = Item
        TxtNazwa.Enabled = ob.TypPozycji = SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna
        ' OK stays disabled whenever the current input fails validation.
        BtOk.Enabled = PVValidateForm().BResult

    End Sub
End Class
