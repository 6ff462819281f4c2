''' <summary>
''' Checkbox form field holding a yes/no state and a caption, with optional exclusive groups. Fields
''' that share a non-empty ChkGroup in the same parent section act like radio buttons: setting one
''' to Yes sets the others to No. CreateWinFormControl turns the stored state into a CheckBox, and
''' XmlValue gives the state as "1" or an empty string. Constructors follow the same chain as the
''' other field classes, with AutoSize on by default.
''' </summary>
Public Class CPoleFormularzaWybor1
    Inherits CBasePoleFormularza

#Region "EXTERNAL INTERFACE"

#Region "Framework"
    Friend Sub New()
        MyBase.New()
        mvarTyp = eTyp.Wybor1
        ' With AutoSize True, CreateWinFormControl ignores Width, so a fixed width takes effect
        ' only after AutoSize is set to False.
        AutoSize = True
    End Sub
    Public Sub New(lObjDb As CDb)
        Me.New()
        mvarDb = lObjDb
    End Sub
    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    Friend Sub New(lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    ''' <summary>
    ''' This constructor writes the state field directly, so a Yes given here does not clear the
    ''' other members of the group.
    ''' </summary>
    Friend Sub New(lStrSymbol As String, lYesNoValue As CApp.YesNo, lStrValue As String, Optional lChkGroup As String = "")
        Me.New()
        Symbol = lStrSymbol
        mvarYesNoValue = lYesNoValue
        mvarTextValue = lStrValue
        mvarChkGroup = lChkGroup
    End Sub

    Friend Overrides Function CreateWinFormControl() As Control
        Dim lObjChk As CheckBox = Nothing

        lObjChk = New CheckBox
        lObjChk.Name = Symbol
        lObjChk.Text = mvarTextValue
        If AutoSize = False Then
            lObjChk.Width = Width
        End If
        lObjChk.AutoSize = AutoSize
        ' The checkbox is ticked only for YesNo.Yes, so every other value shows unticked.
        lObjChk.Checked = IIf(mvarYesNoValue = CApp.YesNo.Yes, True, False)
        lObjChk.Enabled = Enabled

        Ctrl = lObjChk
        CreateWinFormControl = lObjChk
    End Function

    Protected Overrides Function TableName() As String
        TableName = "tbPolaFormularzy"
    End Function

    Protected Overrides Function InnerName() As String
        InnerName = "CPoleFormularzaWybor1"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Pole formularza Wybor1"
    End Function

#End Region

    Friend Property Value() As CApp.YesNo
        Get
            Value = mvarYesNoValue
        End Get
        Set(ByVal Value As CApp.YesNo)
            ' The setter changes only the stored state, not any CheckBox that was already created.
            mvarYesNoValue = Value
            ' Only Yes triggers group clearing. The No written into sibling fields goes through
            ' this same setter, so it stops there and does not recurse.
            If Value = CApp.YesNo.Yes Then
                UnCheckGroupControls()
            End If
        End Set
    End Property

    Public Function XmlValue() As String
        Dim lStrRet As String = ""

        ' Yes gives "1", while No or any other value gives "".
        Select Case Value
            Case CApp.YesNo.Yes
                lStrRet = "1"
            Case CApp.YesNo.No
                lStrRet = ""
        End Select
        XmlValue = lStrRet
    End Function

#End Region

#Region "INTERNAL INTERFACE"

    ''' <summary>
    ''' Requires Parent to be a CSekcjaFormularza section whose Pola holds the sibling fields.
    ''' Example: A, B and C share group "g"; setting B to Yes sets A and C to No and leaves fields
    ''' of other groups alone.
    ''' </summary>
    Private Sub UnCheckGroupControls()
        Dim lObjParentSekcja As CSekcjaFormularza = Parent
        Dim lObjField As CBasePoleFormularza = Nothing

        For Each lObjField In lObjParentSekcja.Pola
            ' An empty ChkGroup matches nothing, so a field without a group never clears others.
            ' Siblings are told apart by Symbol, and only Wybor1 fields are touched.
            If lObjField.ChkGroup <> "" And lObjField.ChkGroup = ChkGroup _
            And lObjField.Symbol <> Symbol And lObjField.Typ = eTyp.Wybor1 Then
                CType(lObjField, CPoleFormularzaWybor1).Value = CApp.YesNo.No
            End If
        Next
    End Sub

#End Region

End Class
