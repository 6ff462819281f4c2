''' <summary>
''' Radio-button form field holding a yes/no state and a caption, grouped through ChkGroup within
''' its parent section. Setting a field to Yes sets every other YesNoRb field with the same
''' non-empty group to No, which keeps at most one Yes per group when values are set through Value.
''' CreateWinFormControl turns the stored state into a RadioButton, and XmlValue gives "true" or
''' "false". The constructors chain through MyClass.New to the parameterless one, which sets the
''' type and turns AutoSize on.
''' </summary>
Public Class CPoleFormularzaYesNoRb
    Inherits CBasePoleFormularza

#Region "EXTERNAL INTERFACE - RADIO GROUP MUST BE SET"

#Region "Framework"

    Friend Sub New()
        MyBase.New()
        mvarTyp = eTyp.YesNoRb
        AutoSize = True
    End Sub
    Friend Sub New(lObjDb As CDb)
        MyClass.New()
        mvarDb = lObjDb
    End Sub
    Friend Sub New(lObjParent As CBaseDbObject)
        MyClass.New()
        Parent = lObjParent
    End Sub
    Friend Sub New(lInt32Id As Int32)
        MyClass.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        MyClass.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    ''' <summary>
    ''' The state is written to the field directly, so a Yes passed here does not clear the other
    ''' radios in the group.
    ''' </summary>
    Friend Sub New(lStrSymbol As String, lYesNoValue As CApp.YesNo, lStrValue As String, Optional lChkGroup As String = "")
        MyClass.New()
        Symbol = lStrSymbol
        mvarYesNoValue = lYesNoValue
        mvarTextValue = lStrValue
        mvarChkGroup = lChkGroup
    End Sub

    Friend Overrides Function CreateWinFormControl() As Control
        Dim lObjRb As RadioButton = Nothing

        lObjRb = New RadioButton
        lObjRb.Name = Symbol
        lObjRb.Text = mvarTextValue
        ' Width is applied only when AutoSize has been turned off, because an auto-sized radio
        ' button sizes itself.
        If AutoSize = False Then
            lObjRb.Width = Width
        End If
        lObjRb.AutoSize = AutoSize
        ' The radio is checked only for YesNo.Yes.
        lObjRb.Checked = IIf(mvarYesNoValue = CApp.YesNo.Yes, True, False)
        lObjRb.Enabled = Enabled

        CreateWinFormControl = lObjRb
    End Function

    Protected Overrides Function TableName() As String
        TableName = "tbPolaFormularzy"
    End Function

    Protected Overrides Function InnerName() As String
        InnerName = "CPoleFormularzaYesNoRb"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Pole formularza YesNo Radio"
    End Function

#End Region

    Friend Property Value() As CApp.YesNo
        Get
            Value = mvarYesNoValue
        End Get
        Set(ByVal Value As CApp.YesNo)
            ' Only the stored state changes here; a RadioButton that was already created is not
            ' updated.
            mvarYesNoValue = Value
            ' Clearing runs only for Yes. The siblings receive No, so their setters skip this
            ' branch and the cascade ends after one pass.
            If Value = CApp.YesNo.Yes Then
                UnCheckGroupControls()
            End If
        End Set
    End Property

    Public Function XmlValue() As String
        Dim lStrRet As String = ""

        ' Yes gives "true" and No gives "false". Any other value falls through and gives "".
        Select Case Value
            Case CApp.YesNo.Yes
                lStrRet = "true"
            Case CApp.YesNo.No
                lStrRet = "false"
        End Select
        XmlValue = lStrRet
    End Function


#End Region

#Region "INTERNAL INTERFACE"


    ''' <summary>
    ''' Parent must be a CSekcjaFormularza, because the siblings are found in its Pola collection.
    ''' </summary>
    Private Sub UnCheckGroupControls()
        Dim lObjParentSekcja As CSekcjaFormularza = Parent
        Dim lObjField As CBasePoleFormularza = Nothing

        For Each lObjField In lObjParentSekcja.Pola
            ' An empty group matches nothing. The field itself is skipped by Symbol, and Wybor1
            ' checkboxes in the same group are left alone because the type must be YesNoRb.
            If lObjField.ChkGroup <> "" And lObjField.ChkGroup = ChkGroup _
            And lObjField.Symbol <> Symbol And lObjField.Typ = eTyp.YesNoRb Then
                CType(lObjField, CPoleFormularzaYesNoRb).Value = CApp.YesNo.No
            End If
        Next


    End Sub

#End Region


End Class
