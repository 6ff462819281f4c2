''' <summary>
''' A text form field. The parameterless constructor sets the type to Text and the width to 120, and
''' every other constructor chains to it. Those constructors then store a database handle, a parent,
''' or a symbol with its starting text, or load the record by id, but only when the id is positive.
''' CreateWinFormControl builds a TextBox from Symbol, Value, Width, MaxLenght and Enabled, and
''' keeps it in Ctrl. Value reads and writes mvarTextValue directly, and XmlValue passes that text
''' through CXmlTools.ToXmlString.
''' </summary>
Public Class CPoleFormularzaText
	Inherits CBasePoleFormularza

	Friend Sub New()
		MyBase.New
		mvarTyp = eTyp.Text
		Me.Width = 120
	End Sub

	Public Sub New(lObjDb As CDb)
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

	Friend Sub New(lStrSymbol As String, lStrValue As String)
		Me.New
		Me.Symbol = lStrSymbol
		mvarTextValue = lStrValue
	End Sub

	Friend Overrides Function CreateWinFormControl() As System.Windows.Forms.Control
		Dim lObjControl As System.Windows.Forms.TextBox = Nothing
		lObjControl = New System.Windows.Forms.TextBox
		lObjControl.Name = Me.Symbol
		lObjControl.Text = Me.Value
		lObjControl.Width = Me.Width
		lObjControl.MaxLength = Me.MaxLenght
		lObjControl.Enabled = Me.Enabled
		Me.Ctrl = lObjControl
		Return lObjControl
	End Function

	Protected Overrides Function TableName() As String
		Return "tbPolaFormularzy"
	End Function

	Protected Overrides Function InnerName() As String
		Return "CPoleFormularzaText"
	End Function

	Public Overrides Function FriendName() As String
		Return "Pole formularza tekstowe"
	End Function

	Friend Property Value() As String
		Get
			Return mvarTextValue
		End Get
		Set(Value As String)
			mvarTextValue = Value
		End Set
	End Property

	Public Function XmlValue() As String
		Dim lTxtValue As String = ""

		lTxtValue = CXmlTools.ToXmlString(Me.Value)

		Return lTxtValue
	End Function

End Class
