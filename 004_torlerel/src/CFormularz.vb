''' <summary>
''' Defines form fields stored as rows of tbPolaFormularzy. Every row carries all value slots (text,
''' decimal, yes/no, date, integer), and the Typ column decides which slot a field uses and which
''' subclass represents it. CPolaFormularza loads a section's fields by reading only Id and Typ,
''' building the matching subclass, and letting its constructor Fill the rest through
''' FillObjectFromDb. Each subclass sets its Typ and default format in its parameterless
''' constructor, which its other constructors call first. Fields become WinForms controls, report
''' formula fields or XML text, and saving reads Enabled from an attached control when one exists.
''' </summary>
Public MustInherit Class CBasePoleFormularza
    Inherits CBaseDbItemSort
    Private mvarSymbol As String = ""
    ''' <summary>
    ''' Set by each subclass's parameterless constructor and then overwritten by FillObjectFromDb;
    ''' it picks the branch taken in CreateFormulaField.
    ''' </summary>
    Protected mvarTyp As eTyp = eTyp.Text
    Protected mvarTextValue As String = ""
    Protected mvarDecValue As Decimal = 0
    Protected mvarYesNoValue As YesNo = YesNo.No
    ''' <summary>
    ''' Defaults to the moment the object is built, so a new date field holds the current date and
    ''' time until a value is assigned or loaded.
    ''' </summary>
    Protected mvarDateValue As Date = Now
    Protected mvarIntValue As Integer = 0
    Protected mvarEnabled As Boolean = True
    Protected mvarChkGroup As String = ""

    ''' <summary>
    ''' Default numeric mask. The spaces are literal characters that Format emits, which is why
    ''' CreateFormulaField and the decimal subclass strip them with Replace afterwards.
    ''' </summary>
    Protected mvarFormatString As String = "### ### ##0.00"

    ''' <summary>
    ''' Used as the TextBox MaxLength by the numeric subclasses, which set it to 12; MaxLength
    ''' limits only what the user types, not text assigned in code.
    ''' </summary>
    Protected mvarMaxLenght As Short = 0

    ''' <summary>
    ''' When true, a Label field sizes itself to its text and its Width and Height are not applied.
    ''' </summary>
    Protected mvarAutoSize As Boolean = True
    ''' <summary>
    ''' Layout spacing and size. In this file only Width is read by the numeric text boxes, and
    ''' Width and Height by labels with AutoSize off; Label starts SpaceTop at 10 instead of 0.
    ''' </summary>
    Private mvarSpaceTop As Short = 0
    Private mvarSpaceLeft As Short = 20
    Private mvarWidth As Short = 120
    Private mvarHeight As Short = 22

    Private mvarNewRow As Boolean = True

    ''' <summary>
    ''' Control for this field when one has been recorded. When it is set, the Enabled setter writes
    ''' through to it and SetSqlParams saves its Enabled state instead of mvarEnabled.
    ''' </summary>
    Public Ctrl As Control = Nothing

    ''' <summary>
    ''' Each subclass builds the control for its type, using Symbol as the control Name together
    ''' with the current value, FormatString and Enabled.
    ''' </summary>
    Friend MustOverride Function CreateWinFormControl() As Control
    ''' <summary>
    ''' Numeric codes stored in the Typ column; renumbering would misread existing rows, and
    ''' CPolaFormularza maps each code to one subclass.
    ''' </summary>
    Public Enum eTyp
        Text = 1
        [Decimal] = 2
        YesNo = 3
        [Date] = 4
        Label = 5
        [Integer] = 6
        IntText = 7
        TextLabel = 8
        YesNoRb = 9
        Wybor1 = 10
    End Enum
    Friend Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub
    ''' <summary>
    ''' Parent must be set before saving, because SetSqlParams reads Parent.Id.
    ''' </summary>
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.new()
        Me.Parent = lObjParent
    End Sub
    ''' <summary>
    ''' Only a positive Id triggers Fill; 0 or a negative Id leaves an unsaved field with default
    ''' values.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.new()
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    ''' <summary>
    ''' Parent is assigned before Fill so that FillObjectFromDb keeps it instead of loading a new
    ''' section from IdSekcji.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.new()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    Protected Overrides Function TableName() As String
        Return "tbPolaFormularzy"
    End Function
    Protected Overrides Function InnerName() As String
        Return "CBasePoleFormularza"
    End Function
    Public Overrides Function FriendName() As String
        Return "CBasePoleFormularza"
    End Function
    ''' <summary>
    ''' These column names match the @ parameters added in SetSqlParams and the row columns read in
    ''' FillObjectFromDb, so adding a column means updating all three places.
    ''' </summary>
    Protected overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdSekcji")
        lTbFields.Add("Symbol")
        lTbFields.Add("Typ")

        lTbFields.Add("TextValue")
        lTbFields.Add("DecValue")
        lTbFields.Add("YesNoValue")
        lTbFields.Add("DateValue")
        lTbFields.Add("IntValue")
        lTbFields.Add("Enabled")
        lTbFields.Add("ChkGroup")
        lTbFields.Add("FormatString")
        lTbFields.Add("MaxLenght")
        lTbFields.Add("AutoSize")
        lTbFields.Add("SpaceTop")
        lTbFields.Add("SpaceLeft")
        lTbFields.Add("Width")
        lTbFields.Add("Height")

        lTbFields.Add("NewRow")
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' A field loaded without a parent gets a CSekcjaFormularza filled from IdSekcji, so
        ' Parent.Id is available on save; a parent passed to the constructor is kept as is.
        If IsNothing(Me.Parent) Then
            Parent = New CSekcjaFormularza(Me.Db)
            Me.Parent.Fill(lObjRow("IdSekcji"))
        End If
        ' Each column is converted implicitly to the field's type, so a DBNull in any of them
        ' raises InvalidCastException instead of keeping the default.
        mvarSymbol = lObjRow("Symbol")
        ' The stored code replaces the Typ that the subclass constructor set.
        mvarTyp = lObjRow("Typ")
        mvarTextValue = lObjRow("TextValue")
        mvarDecValue = lObjRow("DecValue")
        mvarYesNoValue = lObjRow("YesNoValue")
        mvarDateValue = lObjRow("DateValue")
        mvarIntValue = lObjRow("IntValue")

        mvarEnabled = lObjRow("Enabled")
        mvarChkGroup = lObjRow("ChkGroup")
        mvarFormatString = lObjRow("FormatString")
        mvarMaxLenght = lObjRow("MaxLenght")

        mvarAutoSize = lObjRow("AutoSize")

        mvarSpaceTop = lObjRow("SpaceTop")
        mvarSpaceLeft = lObjRow("SpaceLeft")
        mvarWidth = lObjRow("Width")
        mvarHeight = lObjRow("Height")
        mvarNewRow = lObjRow("NewRow")
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            ' Parameters are added only for inserts and updates; other command types get only what
            ' the base class adds.
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Parent must not be Nothing here, or reading Parent.Id throws
                ' NullReferenceException.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdSekcji", Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Symbol", mvarSymbol))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Typ", mvarTyp))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TextValue", mvarTextValue))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DecValue", mvarDecValue))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@YesNoValue", mvarYesNoValue))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DateValue", mvarDateValue))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IntValue", mvarIntValue))
                ' With a control attached, its current Enabled state is what gets saved, so a
                ' change made directly on the control persists even though mvarEnabled was not
                ' updated.
                If Not IsNothing(Ctrl) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Enabled", Ctrl.Enabled))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Enabled", mvarEnabled))
                End If
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ChkGroup", mvarChkGroup))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FormatString", mvarFormatString))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@MaxLenght", mvarMaxLenght))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@AutoSize", mvarAutoSize))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@SpaceTop", mvarSpaceTop))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@SpaceLeft", mvarSpaceLeft))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Width", mvarWidth))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Height", mvarHeight))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NewRow", mvarNewRow))
        End Select
    End Sub
    ''' <summary>
    ''' Adds one formula field named Symbol to the report, choosing the value slot and the formula
    ''' field type from Typ; a Typ outside the listed cases adds nothing. The returned CRet is
    ''' created fresh and no branch changes it.
    ''' </summary>
    Friend Function CreateFormulaField(ByVal lObjReport As CBaseReport) As CRet
        Dim lRet As New CRet
        Select Case mvarTyp
            Case eTyp.Date
                ' Dates use FormatString, for example dd-MM-yyyy from the date subclass, and reach
                ' the report as text.
                lObjReport.FormulaFields.Add(New CReportFormulaField(Symbol, Format(mvarDateValue, mvarFormatString), CReportFormulaField.FieldType.Text))
            Case eTyp.Decimal
                ' Literal spaces are removed. Under a culture with a period as decimal separator,
                ' 1234567.5 with the default mask gives 1 234 567.50 and then 1234567.50.
                lObjReport.FormulaFields.Add(New CReportFormulaField(Symbol, Format(mvarDecValue, mvarFormatString).Replace(" ", ""), CReportFormulaField.FieldType.Decimal))
            Case eTyp.Integer
                ' Integer and IntText format the same value the same way; only the report field
                ' type differs, Decimal here and Text for IntText.
                lObjReport.FormulaFields.Add(New CReportFormulaField(Symbol, Format(mvarIntValue, mvarFormatString), CReportFormulaField.FieldType.Decimal))
            Case eTyp.IntText
                lObjReport.FormulaFields.Add(New CReportFormulaField(Symbol, Format(mvarIntValue, mvarFormatString), CReportFormulaField.FieldType.Text))
            Case eTyp.Label
                lObjReport.FormulaFields.Add(New CReportFormulaField(Symbol, mvarTextValue, CReportFormulaField.FieldType.Text))
            Case eTyp.Text
                lObjReport.FormulaFields.Add(New CReportFormulaField(Symbol, mvarTextValue, CReportFormulaField.FieldType.Text))
            Case eTyp.TextLabel
                lObjReport.FormulaFields.Add(New CReportFormulaField(Symbol, mvarTextValue, CReportFormulaField.FieldType.Text))
            ' YesNo, YesNoRb and Wybor1 render the same way: X for YesNo.Yes, otherwise a single
            ' space, always as text.
            Case eTyp.YesNo
                If mvarYesNoValue = YesNo.Yes Then
                    lObjReport.FormulaFields.Add(New CReportFormulaField(Symbol, "X", CReportFormulaField.FieldType.Text))
                Else
                    lObjReport.FormulaFields.Add(New CReportFormulaField(Symbol, " ", CReportFormulaField.FieldType.Text))
                End If
            Case eTyp.YesNoRb
                If mvarYesNoValue = YesNo.Yes Then
                    lObjReport.FormulaFields.Add(New CReportFormulaField(Symbol, "X", CReportFormulaField.FieldType.Text))
                Else
                    lObjReport.FormulaFields.Add(New CReportFormulaField(Symbol, " ", CReportFormulaField.FieldType.Text))
                End If
            Case eTyp.Wybor1
                If mvarYesNoValue = YesNo.Yes Then
                    lObjReport.FormulaFields.Add(New CReportFormulaField(Symbol, "X", CReportFormulaField.FieldType.Text))
                Else
                    lObjReport.FormulaFields.Add(New CReportFormulaField(Symbol, " ", CReportFormulaField.FieldType.Text))
                End If
        End Select
        Return lRet
    End Function
    Friend ReadOnly Property Typ() As eTyp
        Get
            Return mvarTyp
        End Get
    End Property
    ''' <summary>
    ''' Serves both as the formula field name in reports and as the Name of the created control.
    ''' </summary>
    Friend Property Symbol() As String
        Get
            Return mvarSymbol
        End Get
        Set(ByVal Value As String)
            mvarSymbol = Value
        End Set
    End Property
    Friend Property MaxLenght() As Short
        Get
            Return mvarMaxLenght
        End Get
        Set(ByVal Value As Short)
            mvarMaxLenght = Value
        End Set
    End Property
    Friend Property SpaceTop() As Short
        Get
            Return mvarSpaceTop
        End Get
        Set(ByVal Value As Short)
            mvarSpaceTop = Value
        End Set
    End Property
    Friend Property SpaceLeft() As Short
        Get
            Return mvarSpaceLeft
        End Get
        Set(ByVal Value As Short)
            mvarSpaceLeft = Value
        End Set
    End Property
    Friend Property Width() As Short
        Get
            Return mvarWidth
        End Get
        Set(ByVal Value As Short)
            mvarWidth = Value
        End Set
    End Property
    Friend Property Height() As Short
        Get
            Return mvarHeight
        End Get
        Set(ByVal Value As Short)
            mvarHeight = Value
        End Set
    End Property
    Friend Property FormatString() As String
        Get
            Return mvarFormatString
        End Get
        Set(ByVal Value As String)
            mvarFormatString = Value
        End Set
    End Property
    Friend Property NewRow() As Boolean
        Get
            Return mvarNewRow
        End Get
        Set(ByVal Value As Boolean)
            mvarNewRow = Value
        End Set
    End Property
    Friend Property AutoSize() As Boolean
        Get
            Return mvarAutoSize
        End Get
        Set(ByVal Value As Boolean)
            mvarAutoSize = Value
        End Set
    End Property
    Friend Property ChkGroup() As String
        Get
            Return mvarChkGroup
        End Get
        Set(ByVal Value As String)
            mvarChkGroup = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter returns the stored flag, not Ctrl.Enabled, so a change made directly on the
    ''' control does not show here, although SetSqlParams still saves it.
    ''' </summary>
    Friend Property Enabled() As Boolean
        Get
            Return mvarEnabled
        End Get
        Set(ByVal Value As Boolean)
            mvarEnabled = Value
            If Not IsNothing(Ctrl) Then
                Ctrl.Enabled = Value
            End If
        End Set
    End Property
End Class
''' <summary>
''' Holds the fields of one form section, linked to it through IdSekcji and loaded by the
''' FillCollection override below.
''' </summary>
Public Class CPolaFormularza
    Inherits CBaseDbCollection
    Friend Sub New(ByVal lObjParent As CSekcjaFormularza)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdSekcji"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbPolaFormularzy"
    End Function
    ''' <summary>
    ''' Both GetDbObjectItem overloads return Nothing; loading uses GetPoleFormularza instead, which
    ''' needs the Typ column to pick the subclass.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Return Nothing
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Return Nothing
    End Function
    ''' <summary>
    ''' Maps the stored Typ to a subclass, whose constructor Fills when lIntId is positive. An
    ''' unknown code leaves lRet as Nothing, which FillCollection skips.
    ''' </summary>
    Private Function GetPoleFormularza(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject, ByVal lTyp As CBasePoleFormularza.eTyp) As CBasePoleFormularza
        Dim lRet As CBasePoleFormularza = Nothing

        Select Case lTyp
            Case CBasePoleFormularza.eTyp.Date
                lRet = New CPoleFormularzaDate(lIntId, lObjParent)
            Case CBasePoleFormularza.eTyp.Decimal
                lRet = New CPoleFormularzaDec(lIntId, lObjParent)
            Case CBasePoleFormularza.eTyp.Integer
                lRet = New CPoleFormularzaInt(lIntId, lObjParent)
            Case CBasePoleFormularza.eTyp.Label
                lRet = New CPoleFormularzaLabel(lIntId, lObjParent)
            Case CBasePoleFormularza.eTyp.Text
                lRet = New CPoleFormularzaText(lIntId, lObjParent)
            Case CBasePoleFormularza.eTyp.TextLabel
                lRet = New CPoleFormularzaTextLabel(lIntId, lObjParent)
            Case CBasePoleFormularza.eTyp.YesNo
                lRet = New CPoleFormularzaYesNo(lIntId, lObjParent)
            Case CBasePoleFormularza.eTyp.YesNoRb
                lRet = New CPoleFormularzaYesNoRb(lIntId, lObjParent)
            Case CBasePoleFormularza.eTyp.Wybor1
                lRet = New CPoleFormularzaWybor1(lIntId, lObjParent)
            Case CBasePoleFormularza.eTyp.IntText
                lRet = New CPoleFormularzaIntText(lIntId, lObjParent)
        End Select
        Return lRet
    End Function
    ''' <summary>
    ''' Fields are added to the list in ascending Id order.
    ''' </summary>
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Id"
    End Function

    ''' <summary>
    ''' Reads only Id and Typ for the matching rows, then builds each field through
    ''' GetPoleFormularza, whose constructor fills the remaining columns from that Id.
    ''' </summary>
    Public Overrides Sub FillCollection(Optional ByVal bRefresh As Boolean = False)
        Dim lDataAdapter As New SqlClient.SqlDataAdapter
        Dim lSqlCommand As SqlClient.SqlCommand
        Dim lTbData As New DataTable
        Dim lRow As DataRow
        Dim lObjDbObject As CBaseDbObject

        Dim lStrWhere As String = ""

        ' Already loaded and no refresh requested: the current items, including any in-memory
        ' changes, are kept.
        If List.Count > 0 And Not bRefresh Then
            Exit Sub
        End If

        If Not IsNothing(Parent) Then
            ' A parent with Id 0 has no stored Id to filter on, so nothing is queried and the
            ' empty list stays as is.
            If List.Count = 0 And Parent.Id = 0 Then
                Exit Sub
            End If
        End If

        ' Both the list and mvarDeletedItems are reset, so anything held in either before the
        ' refill is dropped.
        List.Clear()
        mvarDeletedItems = New Collection

        ' Create Select Command
        lSqlCommand = mvarDb.CreateCommand
        ' SqlClient requires a command to carry the pending transaction of its connection, so the
        ' command joins the parent's transaction. Without a parent, the database's transaction is
        ' attached only when one is open.
        If Not IsNothing(Parent) Then
            lSqlCommand.Transaction = Parent.DbTran
        Else
            If mvarDb.Trans Then
                lSqlCommand.Transaction = mvarDb.DbTran
            End If
        End If
        ' A custom SqlSelect replaces the generated SELECT, so it must return Id and Typ columns
        ' for the loop below; SqlWhere is appended after WHERE.
        If SqlSelect <> "" Then
            If SqlWhere <> "" Then
                lStrWhere = " WHERE " & SqlWhere
            End If

            Dim lLst As String = OrderBy()

            lSqlCommand.CommandText = SqlSelect & " " & lStrWhere & " " & lLst
        Else
            ' The parent's Id is concatenated into the SQL text and any SqlWhere is ANDed on. With
            ' parent Id 5 and a key named Id this gives SELECT Id, Typ FROM tbPolaFormularzy WHERE
            ' IdSekcji = 5 ORDER BY Id.
            If ParentFieldName <> "" And Not IsNothing(Parent) Then
                If SqlWhere <> "" Then
                    lStrWhere = " AND " & SqlWhere
                End If
                lSqlCommand.CommandText = "SELECT " & PrimaryKeyFieldName & ", Typ FROM " & TableName() & " WHERE " & ParentFieldName & " = " & Parent.Id & " " & lStrWhere & " " & OrderBy()
            Else
                If SqlWhere <> "" Then
                    lStrWhere = " WHERE " & SqlWhere
                End If

                lSqlCommand.CommandText = "SELECT " & PrimaryKeyFieldName & ", Typ FROM " & TableName() & " " & lStrWhere & " " & OrderBy()
            End If

        End If

        lDataAdapter.SelectCommand = lSqlCommand
        lDataAdapter.Fill(lTbData)
        For Each lRow In lTbData.Rows
            ' The Typ value is converted to eTyp to choose the subclass, and that subclass's
            ' constructor calls Fill when the Id is positive.
            lObjDbObject = GetPoleFormularza(lRow("Id"), Parent, lRow("Typ"))
            ' 2005-08-11 Dodane aby bledne pola nie byly pobierane
            If Not lObjDbObject Is Nothing AndAlso lObjDbObject.Id > 0 Then
                Me.Add(lObjDbObject)
            End If
        Next lRow
        ' Marked as filled even when no row produced a field, so the next call without bRefresh
        ' queries again only if the list is empty.
        mvarFilled = True
    End Sub
End Class

''' <summary>
''' Date field shown as a DateTimePicker with a custom format; its value lives in mvarDateValue.
''' </summary>
Public Class CPoleFormularzaDate
    Inherits CBasePoleFormularza
    ''' <summary>
    ''' The other constructors start here, so Typ and the dd-MM-yyyy default are in place before any
    ''' Fill, which then replaces both from the row.
    ''' </summary>
    Friend Sub New()
        MyBase.new()
        mvarTyp = CBasePoleFormularza.eTyp.Date
        mvarFormatString = "dd-MM-yyyy"
    End Sub
    ''' <summary>
    ''' Assigns mvarDb directly after the parameterless chain instead of passing the CDb to a base
    ''' constructor.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        Me.new()
        mvarDb = lObjDb
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.new()
        Me.Parent = lObjParent
    End Sub
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.new()
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.new()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    ''' <summary>
    ''' Builds an unsaved field from a symbol and a date, with no Parent or Db.
    ''' </summary>
    Friend Sub New(ByVal lStrSymbol As String, ByVal lDateValue As Date)
        Me.new()
        Me.Symbol = lStrSymbol
        mvarDateValue = lDateValue
    End Sub
    ''' <summary>
    ''' This method does not record the picker in Ctrl, unlike the decimal field's version. A date
    ''' outside the DateTimePicker MinDate to MaxDate range makes the Value assignment throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Friend Overrides Function CreateWinFormControl() As Control
        Dim lRet As DateTimePicker = Nothing

        lRet = New DateTimePicker
        lRet.Name = Symbol

        lRet.Value = Value
        lRet.Format = DateTimePickerFormat.Custom
        lRet.CustomFormat = FormatString
        lRet.Enabled = Enabled
        Return lRet
    End Function
    Protected Overrides Function TableName() As String
        Return "tbPolaFormularzy"
    End Function
    Protected Overrides Function InnerName() As String
        Return "CPoleFormularzaDate"
    End Function
    Public Overrides Function FriendName() As String
        Return "Pole formularza Date"
    End Function

    Friend Property Value() As Date
        Get
            Return mvarDateValue
        End Get
        Set(ByVal Value As Date)
            mvarDateValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Without an explicit format, and for XmlDateyyyy_MM_dd, the result is the local date only;
    ''' only XmlDateTime converts to UTC and adds the time.
    ''' </summary>
    Public Function XmlValue(Optional ByVal lXmlFormat As CBaseFormularz.eXmlFormat = CBaseFormularz.eXmlFormat.XmlNone) As String
        Dim lRet As String = ""
        Select Case lXmlFormat
            Case CBaseFormularz.eXmlFormat.XmlDateTime
                ' Writes the date and time as yyyy-MM-dd and HH:mm:ss joined by T, converted from
                ' local time to UTC and marked with Z.
                lRet = Format(Me.Value.ToUniversalTime(), "yyyy-MM-dd") & "T" & Format(Me.Value.ToUniversalTime(), "HH:mm:ss") & "Z"
            Case CBaseFormularz.eXmlFormat.XmlDateyyyy_MM_dd
                lRet = Format(Me.Value, "yyyy-MM-dd")
            Case Else
                lRet = Format(Me.Value, "yyyy-MM-dd")
        End Select
        Return lRet
    End Function
End Class
''' <summary>
''' Decimal field whose value, when assigned in code, is rounded to the decimals of FormatString;
''' values loaded by Fill are stored as read.
''' </summary>
Public Class CPoleFormularzaDec
    Inherits CBasePoleFormularza
    ''' <summary>
    ''' 1 234 567.50 is exactly 12 characters, so with this mask the 12-character limit fits amounts
    ''' below ten million while typing.
    ''' </summary>
    Friend Sub New()
        MyBase.new()
        mvarTyp = CBasePoleFormularza.eTyp.Decimal
        mvarFormatString = "### ### ##0.00"
        mvarMaxLenght = 12
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.new()
        mvarDb = lObjDb
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.new()
        Me.Parent = lObjParent
    End Sub
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.new()
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.new()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    ''' <summary>
    ''' The value goes through Format and back to Decimal using the current culture, so it is
    ''' rounded to the mask's decimals: 12.345 with ### ### ##0.00 becomes 12.35.
    ''' </summary>
    Friend Sub New(ByVal lStrSymbol As String, ByVal lDecValue As Decimal, ByVal lStrFormatString As String)
        Me.new()
        Me.Symbol = lStrSymbol
        mvarDecValue = Format(lDecValue, lStrFormatString).Replace(" ", "")
        mvarFormatString = lStrFormatString
    End Sub
    ''' <summary>
    ''' Builds a right-aligned TextBox showing the formatted value and records it in Ctrl, so later
    ''' Enabled changes reach it and saving takes its Enabled state.
    ''' </summary>
    Friend Overrides Function CreateWinFormControl() As Control
        Dim lRet As Control = Nothing

        lRet = New TextBox
        lRet.Name = Symbol

        lRet.Text = Format(Value, mvarFormatString)
        lRet.Width = Width
        CType(lRet, TextBox).TextAlign = HorizontalAlignment.Right
        CType(lRet, TextBox).MaxLength = MaxLenght
        lRet.Enabled = Enabled
        Ctrl = lRet
        Return lRet
    End Function
    Protected Overrides Function TableName() As String
        Return "tbPolaFormularzy"
    End Function
    Protected Overrides Function InnerName() As String
        Return "CPoleFormularzaText"
    End Function
    Public Overrides Function FriendName() As String
        Return "Pole formularza Dec"
    End Function

    Friend Property Value() As Decimal
        Get
            Return mvarDecValue
        End Get
        Set(ByVal Value As Decimal)
            ' The round trip through text rounds to the mask: 0.005 with the default mask is
            ' stored as 0.01, and a mask of 0 stores whole numbers.
            mvarDecValue = Format(Value, mvarFormatString).Replace(" ", "")
        End Set
    End Property

    ''' <summary>
    ''' Turns a comma decimal separator into a period and drops spaces; 1234.5 under a comma culture
    ''' formats as 1 234,50 and becomes 1234.50.
    ''' </summary>
    Public Function XmlValue() As String
        Dim lRet As String = ""
        lRet = Format(Me.Value, mvarFormatString).Replace(",", ".").Replace(" ", "")
        Return lRet
    End Function
End Class
''' <summary>
''' Integer field edited in a right-aligned TextBox; FormatString changes only how the value is
''' shown and reported, never the stored integer.
''' </summary>
Public Class CPoleFormularzaInt
    Inherits CBasePoleFormularza
    Friend Sub New()
        MyBase.new()
        mvarTyp = CBasePoleFormularza.eTyp.Integer
        mvarFormatString = "0"
        mvarMaxLenght = 12
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.new()
        mvarDb = lObjDb
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.new()
        Me.Parent = lObjParent
    End Sub
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.new()
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.new()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(ByVal lStrSymbol As String, ByVal lIntValue As Integer, Optional ByVal lStrFormatString As String = "0")
        Me.new()
        Me.Symbol = lStrSymbol
        mvarIntValue = lIntValue
        mvarFormatString = lStrFormatString
    End Sub
    ''' <summary>
    ''' The TextBox is returned without being recorded in Ctrl.
    ''' </summary>
    Friend Overrides Function CreateWinFormControl() As Control
        Dim lRet As Control = Nothing

        lRet = New TextBox
        lRet.Name = Symbol

        lRet.Text = Format(Value, FormatString)
        lRet.Width = Width
        CType(lRet, TextBox).TextAlign = HorizontalAlignment.Right
        CType(lRet, TextBox).MaxLength = MaxLenght
        lRet.Enabled = Enabled

        Return lRet
    End Function
    Protected Overrides Function TableName() As String
        Return "tbPolaFormularzy"
    End Function
    Protected Overrides Function InnerName() As String
        Return "CPoleFormularzaInt"
    End Function
    Public Overrides Function FriendName() As String
        Return "Pole formularza Int"
    End Function

    Friend Property Value() As Integer
        Get
            Return mvarIntValue
        End Get
        Set(ByVal Value As Integer)
            mvarIntValue = Value
        End Set
    End Property
    ''' <summary>
    ''' Uses the default integer-to-string conversion and ignores FormatString: a Value of 7 with
    ''' mask 000 shows 007 in the control but gives 7 here.
    ''' </summary>
    Public Function XmlValue() As String
        Dim lRet As String = ""
        lRet = Me.Value
        Return lRet
    End Function
End Class
''' <summary>
''' In this file it behaves like CPoleFormularzaInt; the only difference is its Typ, which makes
''' CreateFormulaField pass the value to reports as text instead of a number.
''' </summary>
Public Class CPoleFormularzaIntText
    Inherits CBasePoleFormularza
    Friend Sub New()
        MyBase.new()
        mvarTyp = CBasePoleFormularza.eTyp.IntText
        mvarFormatString = "0"
        mvarMaxLenght = 12
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.new()
        mvarDb = lObjDb
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.new()
        Me.Parent = lObjParent
    End Sub
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.new()
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.new()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(ByVal lStrSymbol As String, ByVal lIntValue As Integer, Optional ByVal lStrFormatString As String = "0")
        Me.new()
        Me.Symbol = lStrSymbol
        mvarIntValue = lIntValue
        mvarFormatString = lStrFormatString
    End Sub
    Friend Overrides Function CreateWinFormControl() As Control
        Dim lRet As Control = Nothing

        lRet = New TextBox
        lRet.Name = Symbol

        lRet.Text = Format(Value, FormatString)
        lRet.Width = Width
        CType(lRet, TextBox).TextAlign = HorizontalAlignment.Right
        CType(lRet, TextBox).MaxLength = MaxLenght
        lRet.Enabled = Enabled

        Return lRet
    End Function
    Protected Overrides Function TableName() As String
        Return "tbPolaFormularzy"
    End Function
    Protected Overrides Function InnerName() As String
        Return "CPoleFormularzaInt"
    End Function
    Public Overrides Function FriendName() As String
        Return "Pole formularza Int"
    End Function

    Friend Property Value() As Integer
        Get
            Return mvarIntValue
        End Get
        Set(ByVal Value As Integer)
            mvarIntValue = Value
        End Set
    End Property
    Public Function XmlValue() As String
        Dim lRet As String = ""
        lRet = Me.Value
        Return lRet
    End Function
End Class
''' <summary>
''' Static text shown as a Label, with SpaceTop starting at 10 instead of 0 and the text kept in
''' mvarTextValue.
''' </summary>
Public Class CPoleFormularzaLabel
    Inherits CBasePoleFormularza
    Friend Sub New()
        MyBase.new()
        mvarTyp = CBasePoleFormularza.eTyp.Label
        MyBase.SpaceTop = 10
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.new()
        mvarDb = lObjDb
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.new()
        Me.Parent = lObjParent
    End Sub
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.new()
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.new()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(ByVal lStrSymbol As String, ByVal lStrValue As String)
        Me.new()
        Me.Symbol = lStrSymbol
        mvarTextValue = lStrValue
    End Sub
    ''' <summary>
    ''' Width and Height apply only when AutoSize is off; otherwise the Label sizes to its text.
    ''' Enabled is not copied to this control.
    ''' </summary>
    Friend Overrides Function CreateWinFormControl() As Control
        Dim lRet As Control = Nothing

        lRet = New Label
        lRet.Name = Symbol

        lRet.Text = Me.Value
        If Not Me.AutoSize Then
            lRet.Width = Width
            lRet.Height = Height
        End If
        CType(lRet, Label).AutoSize = Me.AutoSize

        Return lRet
    End Function
    Protected Overrides Function TableName() As String
        Return "tbPolaFormularzy"
    End Function
    Protected Overrides Function InnerName() As String
        Return "CPoleFormularzaText"
    End Function
    Public Overrides Function FriendName() As String
        Return "Pole formularza etykieta"
    End Function

    Friend Property Value() As String
        Get
            Return mvarTextValue
        End Get
        Set(ByVal Value As String)
            mvarTextValue = Value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the numeric fields, no FormatString is applied; the stored text is handed to
    ''' CXmlTools.ToXmlString unchanged.
    ''' </summary>
    Public Function XmlValue() As String
        Dim lRet As String = ""
        lRet = CXmlTools.ToXmlString(Me.Value)
        Return lRet
    End Function
End Class
