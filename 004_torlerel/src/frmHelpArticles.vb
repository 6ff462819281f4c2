' Lists help articles from ObjApp.HelpDb and lets the user open them. RefreshListV runs the
' command built by SqlCommand() and passes each row to PVFillListVItem. That method stores the
' row's Id in a CTag on the item. PVGetDbItem later turns that tag back into a CHelpArticle, and
' PVGetFormDbItem supplies the frmHelpArticle form used to edit it.
Imports System.Data.SqlClient

Imports PVDatabase
Imports pvtools.pvDataTools
Imports System.ComponentModel

Public NotInheritable Class frmHelpArticles
    Inherits frmBaseListV

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region " Obsluga Formy Przegladania "
    Protected Overloads Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()

        ' The old-style menu is cleared so that only BaseCtxMnuStrip stays attached to the list.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    Protected Overloads Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CHelpArticle(lObjTag.Id)
    End Function

    Protected Overloads Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmHelpArticle
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole
    End Function

    Protected Overloads Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        ' ItemName fills the first column and Nazwa the second.
        lObjListVItem.Text = lObjRow("ItemName")
        lObjListVItem.SubItems.Add(lObjRow("Nazwa"))
        lObjListVItem.Tag = New CTag(lObjRow("Id"))
    End Sub

    Public Overrides Sub RefreshListV(Optional ByVal lStrSqlCommandText As String = "", Optional ByVal lIntImageIndex As Integer = 0)
        Dim lObjCommand As SqlCommand
        Dim lObjDataTable As New DataTable
        Dim lObjRow As DataRow
        Dim lObjItem As ListViewItem
        Dim lStrError As String = ""
        Dim lObjSqlCommand As New CSqlCommand

        PVBeforeFillListV()

        Try
            lObjCommand = ObjApp.HelpDb.CreateCommand
            ' The CSqlCommand returned by SqlCommand() takes the place of the default one and
            ' fills in lObjCommand's text and parameters.
            lObjSqlCommand = SqlCommand()
            lObjSqlCommand.PrepareSqlCommand(lObjCommand)

            lObjDataTable = ObjApp.HelpDb.GetDataTable(lObjCommand)

            ListV.SuspendLayout()
            ListV.Items.Clear()

            For Each lObjRow In lObjDataTable.Rows
                lObjItem = New ListViewItem
                PVFillListVItem(lObjItem, lObjRow)
                ListV.Items.Add(lObjItem)
                ' Every row gets the same state image, which is 0 unless the caller passes another
                ' index.
                lObjItem.StateImageIndex = lIntImageIndex
            Next

            ListV.ResumeLayout()
            ListV.Focus()
        Catch ex As System.Exception
            ' Any failure is only shown in a message box, so the list may be left empty or partly
            ' filled.
            MsgBox(ex.Message)
        End Try

        ' Button states are refreshed whether the load succeeded or not.
        PVKlawisze()

    End Sub
#End Region

End Class
