''' <summary>
''' Read-only form field shown as a bordered label. It stores a text value, builds a WinForms Label
''' named after its symbol, and gives the value back in XML-escaped form. Every constructor chains
''' to the parameterless one, which sets the field type and a default width of 120. Each constructor
''' then attaches a database, attaches a parent, loads a record by id, or takes a symbol and text
''' directly. TableName places the records in the same form-field table that the other field classes
''' use.
''' </summary>
Public Class CPoleFormularzaTextLabel
    Inherits CBasePoleFormularza

#Region "EXTERNAL INTERFACE"

#Region "Framework"
    Friend Sub New()
        MyBase.New()
        mvarTyp = eTyp.TextLabel
        Width = 120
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
        ' Only a positive id loads a stored record, so 0 or a negative id leaves the defaults in
        ' place.
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Friend Sub New(lStrSymbol As String, lStrValue As String)
        Me.New()
        Symbol = lStrSymbol
        mvarTextValue = lStrValue
    End Sub

    Friend Overrides Function CreateWinFormControl() As Control
        Dim lObjLb As Control = Nothing

        ' The label copies Value once, when it is created, so a later change to Value does not
        ' show on a label that already exists.
        lObjLb = New Label
        lObjLb.BackColor = SystemColors.Window
        CType(lObjLb, Label).BorderStyle = BorderStyle.FixedSingle
        CType(lObjLb, Label).TextAlign = ContentAlignment.MiddleLeft
        lObjLb.Name = Symbol
        lObjLb.Text = Value
        lObjLb.Width = Width

        ' The label is kept in Ctrl as well as returned, so the base class can still reach the
        ' control that was created.
        Ctrl = lObjLb
        Return lObjLb

    End Function

    Protected Overrides Function TableName() As String
        TableName = "tbPolaFormularzy"
    End Function

    Protected Overrides Function InnerName() As String
        InnerName = "CPoleFormularzaTextLabel"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Pole formularza etykieta tekst"
    End Function

#End Region

    Friend Property Value() As String
        Get
            Value = mvarTextValue
        End Get
        Set(ByVal Value As String)
            mvarTextValue = Value
        End Set
    End Property

    Public Function XmlValue() As String
        Dim lStrRet As String = ""

        lStrRet = CXmlTools.ToXmlString(Value)
        XmlValue = lStrRet
    End Function

#End Region

#Region "INTERNAL INTERFACE"


#End Region

End Class
