''' <summary>
''' A yes/no form field shown as a CheckBox. Every constructor chains to the parameterless one,
''' which sets the type to YesNo and turns AutoSize on. The symbol constructor stores the state, a
''' caption in mvarTextValue and an optional group name, empty by default, without running the group
''' logic. CreateWinFormControl sets Width only when AutoSize is off and checks the box only for
''' CApp.YesNo.Yes. Assigning Yes to Value makes grouped fields act like radio buttons:
''' UnCheckGroupControls casts Parent to CSekcjaFormularza, walks its Pola, and sets to No each
''' other YesNo field that has the same non-empty group and a different Symbol. Assigning No does
''' not recurse. XmlValue gives "true" or "false", and an empty string for any other value.
''' </summary>
Public Class CPoleFormularzaYesNo
	Inherits CBasePoleFormularza
	Friend Sub New()
		MyBase.New
		mvarTyp = eTyp.YesNo
		Me.AutoSize = True
	End Sub

	Friend Sub New(lObjDb As CDb)
		Me.New
		mvarDb = lObjDb
	End Sub

	Friend Sub New(lObjParent As CBaseDbObject)
		Me.New
		Me.Parent = lObjParent
	End Sub

	Friend Sub New(lInt32Id As Integer)
		Me.New
		If lInt32Id > 0 Then
			Call Me.Fill(lInt32Id)
		End If
	End Sub

	Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
		Me.New
		Me.Parent = lObjParent
		If lInt32Id > 0 Then
			Call Me.Fill(lInt32Id)
		End If
	End Sub

	Friend Sub New(lStrSymbol As String, lYesNoValue As CApp.YesNo, lStrValue As String, Optional lChkGroup As String = "")
		Me.New
		Me.Symbol = lStrSymbol
		mvarYesNoValue = lYesNoValue
		mvarTextValue = lStrValue
		mvarChkGroup = lChkGroup
	End Sub

	Friend Overrides Function CreateWinFormControl() As System.Windows.Forms.Control
		Dim lObjControl As System.Windows.Forms.CheckBox = Nothing
		lObjControl = New System.Windows.Forms.CheckBox
		lObjControl.Name = Me.Symbol
		lObjControl.Text = mvarTextValue
		If Me.AutoSize Then
			' do nothing
		Else
			lObjControl.Width = Me.Width
		End If
		lObjControl.AutoSize = Me.AutoSize
		lObjControl.Checked = IIf(mvarYesNoValue = CApp.YesNo.Yes, True, False)
		lObjControl.Enabled = Me.Enabled
		Return lObjControl
	End Function

	Protected Overrides Function TableName() As String
		Return "tbPolaFormularzy"
	End Function

	Protected Overrides Function InnerName() As String
		Return "CPoleFormularzaYesNo"
	End Function

	Public Overrides Function FriendName() As String
		Return "Pole formularza YesNo"
	End Function

	Friend Property Value() As CApp.YesNo
		Get
			Return mvarYesNoValue
		End Get
		Set(Value As CApp.YesNo)
			mvarYesNoValue = Value
			If Value = CApp.YesNo.Yes Then
				' odchecenie pozostalych z grupy
				Me.UnCheckGroupControls()
			End If
		End Set
	End Property

	Public Function XmlValue() As String
		Dim lTxtValue As String = ""

		Select Case Me.Value
			Case CApp.YesNo.Yes
				lTxtValue = "true"
			Case CApp.YesNo.No
				lTxtValue = "false"
		End Select

		Return lTxtValue
	End Function

	Private Sub UnCheckGroupControls()
		Dim lObjSekcja As CSekcjaFormularza
		Dim lObjPole As CBasePoleFormularza = Nothing

		lObjSekcja = DirectCast(Me.Parent, CSekcjaFormularza)

		For Each lObjPole In lObjSekcja.Pola
			If lObjPole.ChkGroup <> "" _
					And lObjPole.ChkGroup = Me.ChkGroup _
					And lObjPole.Symbol <> Me.Symbol _
					And lObjPole.Typ = eTyp.YesNo Then

				DirectCast(lObjPole, CPoleFormularzaYesNo).Value = CApp.YesNo.No

			End If
		Next
	End Sub

End Class
