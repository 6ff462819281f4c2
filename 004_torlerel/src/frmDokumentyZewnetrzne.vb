' Lists the external documents attached to one parent object in one Kontekst, showing one ListView
' entry per document name. ParentItem and Kontekst must be set before the list is filled.
' PVBeforeFillListV builds its query from both, and new documents are created with both. Existing
' documents are loaded by Id and then fetched with the license owner's DokZewnLogOnInfo.
Imports PvComponents
Public NotInheritable Class frmDokumentyZewnetrzne
    Inherits frmBaseListV

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Replaces the list's old-style ContextMenu with the base form's ContextMenuStrip.
    ''' </summary>
    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    ''' <summary>
    ''' An Id above 0 opens a stored document and loads its content. Otherwise a new document is
    ''' created for ParentItem and gets the current Kontekst.
    ''' </summary>
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjDokument As CDokumentZewnetrzny
        If lObjTag.Id > 0 Then
            lObjDokument = New CDokumentZewnetrzny(lObjTag.Id)
            lObjDokument.GetDocFromDatabase(ObjApp.LicenseOwner.DokZewnLogOnInfo)
        Else
            lObjDokument = New CDokumentZewnetrzny(ParentItem)
            lObjDokument.Kontekst = Kontekst
        End If
        Return lObjDokument
    End Function

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Select Case lStrButtonTag
            Case "CLOSE"
                Me.Close()
            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmDokumentZewnetrzny
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DokumentyZewnetrzne)
    End Function

    ''' <summary>
    ''' The tag carries the row Id, which PVGetDbItem later reads. Every entry uses image index 0.
    ''' </summary>
    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = lObjRow.Item("Nazwa")
        lObjListVItem.Tag = New CTag(lObjRow.Item("Id"))
        lObjListVItem.ImageIndex = 0
    End Sub

    ''' <summary>
    ''' Filters on the parent's UniId, the parent's UniObjectType and Kontekst, and sorts newest
    ''' CrDateTime first, then by name. This reads mvarParentItem, so ParentItem must be set first.
    ''' </summary>
    Protected Overrides Sub PVBeforeFillListV()
        SqlCommandText = "SELECT tbDokumentyZewnetrzne.Id, " & _
                                "tbDokumentyZewnetrzne.Nazwa " & _
                            "FROM tbDokumentyZewnetrzne " & _
                            "WHERE ParentUniId = " & mvarParentItem.UniId & " AND " & _
                                    "ParentType = " & CStr(mvarParentItem.UniObjectType) & " AND " & _
                                    "Kontekst = " & CStr(Kontekst) & " " & _
                            "ORDER BY tbDokumentyZewnetrzne.CrDateTime DESC, tbDokumentyZewnetrzne.Nazwa"
    End Sub

    Private mvarParentItem As CBaseDbObject
    ''' <summary>
    ''' Starts as None until a caller sets Kontekst.
    ''' </summary>
    Private mvarKontekst As CDokumentZewnetrzny.eKontekst = CDokumentZewnetrzny.eKontekst.None

    Friend Property ParentItem() As CBaseDbObject
        Get
            Return mvarParentItem
        End Get
        Set(ByVal Value As CBaseDbObject)
            mvarParentItem = Value
            ' Setting the parent also retitles the window from its ToText, so the value must not
            ' be Nothing.
            SetText("Dokumenty - " & mvarParentItem.ToText)
        End Set
    End Property

    Friend Property Kontekst() As CDokumentZewnetrzny.eKontekst
        Get
            Return mvarKontekst
        End Get
        Set(ByVal Value As CDokumentZewnetrzny.eKontekst)
            mvarKontekst = Value
        End Set
    End Property


End Class
