''' <summary>
''' Shows the KwotaWn and KwotaMa totals of one CKonto within a CDokumentKsiegowy, with a button
''' that drops down a ListView of totals for every CKonto in the document. Setting DokumentKsiegowy
''' first and then AktKonto fetches that CKonto's CSumaZapisow and writes it into the labels. The
''' dropdown rebuilds its list from the document's Pozycje and Zapisy each time it opens. It is
''' placed on the parent form rather than inside this control, so it can extend below the control's
''' bounds. It is removed again when hidden or when it loses focus.
''' </summary>
Friend Class PVCtlCboSumyZapisow
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region " Control Designer "

    Private WithEvents ListV As System.Windows.Forms.ListView
    Private WithEvents CHNrKonta As System.Windows.Forms.ColumnHeader
    Private WithEvents CHNazwaKonta As System.Windows.Forms.ColumnHeader
    Private WithEvents CHKwotaWn As System.Windows.Forms.ColumnHeader
    Private WithEvents CHKwotaMa As System.Windows.Forms.ColumnHeader
#End Region

    Private mvarDokumentKsiegowy As CDokumentKsiegowy
    Private mvarAktKonto As CKonto
    ''' <summary>
    ''' Starts as an empty CSumaZapisow so the field is never Nothing before AktKonto is first set.
    ''' </summary>
    Private mvarSumaZapisow As CSumaZapisow = New CSumaZapisow

    ''' <summary>
    ''' Builds the dropdown ListView in code with four detail columns. It runs from Load, so ListV
    ''' is Nothing until the control has loaded, and DropDown must not be called before then.
    ''' </summary>
    Private Sub InitializeControl()
        With BtDropDown
            .Visible = True
        End With
        With BtHideListV
            .Visible = False
        End With
        'ListView
        ListV = New System.Windows.Forms.ListView
        With Me.ListV
            CHNrKonta = New System.Windows.Forms.ColumnHeader
            CHNazwaKonta = New System.Windows.Forms.ColumnHeader
            CHKwotaWn = New System.Windows.Forms.ColumnHeader
            CHKwotaMa = New System.Windows.Forms.ColumnHeader
            .AutoArrange = False
            .Columns.AddRange(New System.Windows.Forms.ColumnHeader() {CHNrKonta, CHNazwaKonta, CHKwotaWn, CHKwotaMa})
            .FullRowSelect = True
            .HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            .Location = New System.Drawing.Point(0, 20)
            .MultiSelect = False
            .Name = "ListV"
            .Size = New System.Drawing.Size(520, 70)
            .SmallImageList = Me.ImgList
            .View = System.Windows.Forms.View.Details
            With CHNrKonta
                .Text = "Nr konta"
                .Width = 100
            End With
            With CHNazwaKonta
                .Text = "NazwaKonta"
                .Width = 200
            End With
            With CHKwotaWn
                .Text = "Kwota Wn"
                .TextAlign = HorizontalAlignment.Right
                .Width = 100
            End With
            With CHKwotaMa
                .Text = "Kwota Ma"
                .TextAlign = HorizontalAlignment.Right
                .Width = 100
            End With
            .Items.Add("sgfearger")
        End With
    End Sub

    ''' <summary>
    ''' The ListV is created hidden and is shown only by DropDown.
    ''' </summary>
    Private Sub PVCtlCboSumyZapisow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.InitializeControl()
        Me.ListV.Visible = False
    End Sub

#Region " Manage Data "
    Private Sub FillControls()
        Me.LblNrKonta.Text = mvarSumaZapisow.NrKonta
        Me.LblNazwaKonta.Text = mvarSumaZapisow.Nazwa
        ' With this pattern, 1234567.5 shows as 1 234 567.50, using the current culture's decimal
        ' separator.
        Me.LblKwotaWn.Text = Format(mvarSumaZapisow.KwotaWn, "### ### ##0.00")
        Me.LblKwotaMa.Text = Format(mvarSumaZapisow.KwotaMa, "### ### ##0.00")
    End Sub
#End Region

#Region " Public Properties "

    ''' <summary>
    ''' Setting a non-Nothing CKonto asks the document for its totals, so DokumentKsiegowy must
    ''' already be set. Setting Nothing keeps the previous totals in the labels.
    ''' </summary>
    Public Property AktKonto() As CKonto
        Get
            Return mvarAktKonto
        End Get
        Set(ByVal Value As CKonto)
            mvarAktKonto = Value
            If Not IsNothing(mvarAktKonto) Then
                mvarSumaZapisow = mvarDokumentKsiegowy.GetSumaZapisowKonta(mvarAktKonto)
                Me.FillControls()
            End If
        End Set
    End Property

    Public Property DokumentKsiegowy() As CDokumentKsiegowy
        Get
            Return mvarDokumentKsiegowy
        End Get
        Set(ByVal Value As CDokumentKsiegowy)
            mvarDokumentKsiegowy = Value
        End Set
    End Property
#End Region

#Region " DropDown ListView "
    ''' <summary>
    ''' Sums every CZapisKsiegowy of every CPozycjaDokumentu into one CSumaZapisow per
    ''' Konto.NrKontaValue, then lists one row per key. For example, two Zapisy on the same CKonto
    ''' with KwotaWn 100 and 50 give one row with KwotaWn 150. The row whose NrKonta equals
    ''' lStrNrKonta is selected and scrolled into view.
    ''' </summary>
    Private Sub FillListV(ByVal lStrNrKonta As String, ByVal lObjDokumentKsiegowy As CDokumentKsiegowy)
        Dim lObjPozycjaDokumentu As CPozycjaDokumentu
        Dim lObjZapisKsiegowy As CZapisKsiegowy
        Dim lColSum As CKeyObjectValueCollection
        lColSum = New CKeyObjectValueCollection
        Dim lObjSumyKont As CSumaZapisow
        Dim lObjListVItem As ListViewItem
        Dim lStrNrKontaKey As String

        For Each lObjPozycjaDokumentu In lObjDokumentKsiegowy.Pozycje
            For Each lObjZapisKsiegowy In lObjPozycjaDokumentu.Zapisy
                With lObjZapisKsiegowy
                    ' Grouping uses NrKontaValue as the key, while the row text and the selection
                    ' test use NrKonta.
                    If lColSum.Contains(.Konto.NrKontaValue) Then
                        lObjSumyKont = lColSum.Item(.Konto.NrKontaValue)
                        With lObjSumyKont
                            .KwotaWn += lObjZapisKsiegowy.KwotaWn
                            .KwotaMa += lObjZapisKsiegowy.KwotaMa
                        End With
                    Else
                        lObjSumyKont = New CSumaZapisow(.Konto.NrKonta, .Konto.Nazwa, .KwotaWn, .KwotaMa)
                        lColSum.Add(.Konto.NrKontaValue, lObjSumyKont)
                    End If
                End With
            Next
        Next

        ' Layout is suspended while the list is cleared and refilled, so the list is laid out once
        ' rather than after each added row.
        Me.ListV.SuspendLayout()
        With ListV
            .Items.Clear()
            For Each lStrNrKontaKey In lColSum.Keys
                lObjSumyKont = lColSum.Item(lStrNrKontaKey)
                lObjListVItem = New ListViewItem(lObjSumyKont.NrKonta)
                lObjListVItem.SubItems.Add(lObjSumyKont.Nazwa)
                lObjListVItem.SubItems.Add(Format(lObjSumyKont.KwotaWn, "### ### ##0.00"))
                lObjListVItem.SubItems.Add(Format(lObjSumyKont.KwotaMa, "### ### ##0.00"))
                .Items.Add(lObjListVItem)
                If lStrNrKonta = lObjSumyKont.NrKonta Then
                    lObjListVItem.Selected = True
                    lObjListVItem.EnsureVisible()
                End If
            Next
        End With
        Me.ListV.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Takes the ListV off the form, so the next DropDown adds it again at a fresh position.
    ''' </summary>
    Private Sub HideListV()
        Me.ListV.Visible = False
        If Me.FindForm().Controls.Contains(Me.ListV) Then
            Me.FindForm().Controls.Remove(Me.ListV)
        End If
    End Sub

    ''' <summary>
    ''' With no AktKonto, an empty string is passed, so no row matches and nothing is selected.
    ''' </summary>
    Private Sub DropDown()
        If Not IsNothing(mvarAktKonto) Then
            Me.FillListV(mvarAktKonto.NrKonta, mvarDokumentKsiegowy)
        Else
            Me.FillListV("", mvarDokumentKsiegowy)
        End If
        ' The ListV is added to the form, not to this control, because this control's height is
        ' held to one label row by the Resize handler.
        If Not Me.FindForm().Controls.Contains(Me.ListV) Then
            Me.FindForm().Controls.Add(Me.ListV)
        End If
        ' Form-relative coordinates put the list directly under this control.
        Me.ListV.Top = Me.TopOnForm() + Me.Height
        Me.ListV.Left = Me.LeftOnForm()
        Me.ListV.Visible = True
        Me.ListV.BringToFront()

        ' Giving the list focus is what lets ListV_Leave close it once focus moves elsewhere.
        ListV.Select()
        If ListV.SelectedItems.Count > 0 Then
            ListV.SelectedItems(0).EnsureVisible()
        End If

    End Sub

    ''' <summary>
    ''' Adds the Top of each ancestor, stopping at the control whose Name equals the form's Name. It
    ''' depends on no container between this control and the form having that same Name.
    ''' </summary>
    Private Function TopOnForm() As Integer
        Dim lControl As System.Windows.Forms.Control
        Dim lStrFormName As String
        lStrFormName = Me.FindForm().Name
        TopOnForm = Me.Top
        lControl = Me.Parent
        Do Until lStrFormName = lControl.Name
            TopOnForm += lControl.Top
            lControl = lControl.Parent
        Loop
    End Function

    ''' <summary>
    ''' Same parent walk as TopOnForm, summing Left offsets instead.
    ''' </summary>
    Private Function LeftOnForm() As Integer

        Dim lControl As System.Windows.Forms.Control
        Dim lStrFormName As String
        lStrFormName = Me.FindForm().Name
        LeftOnForm = Me.Left
        lControl = Me.Parent
        Do Until lStrFormName = lControl.Name
            LeftOnForm += lControl.Left
            lControl = lControl.Parent
        Loop
    End Function
#End Region

#Region " Resize,Anchor"
    ''' <summary>
    ''' Outside the designer, the width is fixed to end at the right edge of PnlBt and the height to
    ''' one label row, whatever size the container asks for.
    ''' </summary>
    Private Sub PVCtlCboSumyZapisow_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Not Me.DesignMode Then
            Me.Width = PnlBt.Left + PnlBt.Width
            Me.Height = Me.LblNrKonta.Height
        End If
    End Sub
#End Region

#Region " Events "

    ''' <summary>
    ''' The two buttons swap visibility, so exactly one of open and close is offered.
    ''' </summary>
    Private Sub BtDropDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtDropDown.Click
        Me.BtHideListV.Visible = True
        Me.BtDropDown.Visible = False
        Me.DropDown()
    End Sub

    Private Sub BtHideListV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtHideListV.Click
        Me.BtDropDown.Visible = True
        Me.BtHideListV.Visible = False
        Me.HideListV()
    End Sub

    ''' <summary>
    ''' Closing on Leave resets the buttons the same way the close button does, so they stay in step
    ''' with the list.
    ''' </summary>
    Private Sub ListV_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListV.Leave
        Me.BtDropDown.Visible = True
        Me.BtHideListV.Visible = False
        Me.HideListV()
    End Sub

#End Region

End Class
