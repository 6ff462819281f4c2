''' <summary>
''' Edits the two format flags of the CRaportKsFormatTools held in Item through two checkboxes:
''' PVFillForm copies the flags into the checkboxes, PVFillObject copies them back, and PVKlawisze
''' enables OK and Save from the PVValidateForm result.
''' </summary>
Public NotInheritable Class FrmRaportKsFormatTools

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub PVFillForm()

        Dim objRaport As CRaportKsFormatTools = Item

        ChkDefaultColors.Checked = objRaport.DefaultColors
        ChkDefaultSections.Checked = objRaport.DefaultSections

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim objRaport As CRaportKsFormatTools = Item

        objRaport.DefaultColors = ChkDefaultColors.Checked
        objRaport.DefaultSections = ChkDefaultSections.Checked

    End Sub

    Protected Overrides Sub PVKlawisze()

        ' PVValidateForm applies no checks here, so both buttons end up enabled.
        Dim bEnabled As Boolean = PVValidateForm.BResult

        BtOk.Enabled = bEnabled
        BtSave.Enabled = bEnabled

    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim bResult As Boolean = True

        Dim objRaport As CRaportKsFormatTools = Item

        Return New CRet(bResult)

    End Function

End Class
