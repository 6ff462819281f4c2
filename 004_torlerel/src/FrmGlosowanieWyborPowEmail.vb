''' <summary>
''' Shows and edits the Wybor choice of a CGlosowanieWyborPowEmail item as two radio buttons:
''' PVFillForm checks the button that matches the current value, and PVFillObject writes the checked
''' button's value back.
''' </summary>
Public NotInheritable Class FrmGlosowanieWyborPowEmail
    Protected Overrides Sub PVFillForm()
        Dim LCImel = CType(Item, CGlosowanieWyborPowEmail)
        Me.RbEmailZwykly.Checked = LCImel.Wybor = CGlosowanieWyborPowEmail.EWybor.EmailZwykly
        Me.RbEmailGlosowanie.Checked = LCImel.Wybor = CGlosowanieWyborPowEmail.EWybor.EmailGlosowanie

    End Sub
    Protected Overrides Sub PVFillObject()
        Dim LCImel = CType(Item, CGlosowanieWyborPowEmail)
        ' If neither button is checked, Wybor keeps its previous value.
        If Me.RbEmailZwykly.Checked = True Then LCImel.Wybor = CGlosowanieWyborPowEmail.EWybor.EmailZwykly
        If Me.RbEmailGlosowanie.Checked = True Then LCImel.Wybor = CGlosowanieWyborPowEmail.EWybor.EmailGlosowanie

    End Sub
End Class
