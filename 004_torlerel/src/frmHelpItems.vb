' Lists help items from the help database and opens each one in frmHelpItem through the base list
' form's factory overrides. Each row's Id is stored in a CTag, which PVGetDbItem later turns back
' into a CHelpItem. An extra context-menu entry runs help generation.
Option Strict Off
Option Explicit On 

Public NotInheritable Class frmHelpItems
    Inherits frmBaseListV

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ListV.ContextMenu = Nothing
        ' This form uses the strip menu instead of the classic ContextMenu, so the extra entry
        ' added next appears on the list.
        ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
        ' The entry's tag, GENHELP, is what PVButtonClick receives when the entry is clicked.
        PVAddStripMenuItem(Me.BaseCtxMnuStrip, "Generuj help", "GENHELP")
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        PVGetDbItem = New CHelpItem(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        PVGetFormDbItem = New frmHelpItem
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole()
    End Function

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = CType(lObjRow("ItemName"), String)
        lObjListVItem.SubItems.Add(lObjRow("Nazwa"))
        ' The Id kept in this tag is what PVGetDbItem receives to load the item.
        lObjListVItem.Tag = New CTag(CType(lObjRow("Id"), Integer))
    End Sub

    Public Overrides Sub RefreshListV(Optional ByVal lStrSqlCommandText As String = "", Optional ByVal lIntImageIndex As Integer = 0)
        Dim lObjSqlCommand As SqlClient.SqlCommand
        Dim lObjDataTable As New DataTable
        Dim lObjRow As DataRow
        Dim lObjListVItem As ListViewItem

        Dim lStrSql As String = ""
        Dim vSqlCommand As New CSqlCommand

        PVBeforeFillListV()

        Try
            lObjSqlCommand = ObjApp.HelpDb.CreateCommand
            vSqlCommand = SqlCommand()
            ' The command comes from HelpDb, and SqlCommand() fills in its text and parameters
            ' before it runs.
            vSqlCommand.PrepareSqlCommand(CType(lObjSqlCommand, System.Data.SqlClient.SqlCommand))
            lObjDataTable = ObjApp.HelpDb.GetDataTable(lObjSqlCommand)

            ListV.SuspendLayout()
            ' Finally makes sure layout resumes even if filling a row throws.
            Try
                ListV.Items.Clear()

                For Each lObjRow In lObjDataTable.Rows
                    lObjListVItem = New ListViewItem
                    PVFillListVItem(lObjListVItem, lObjRow)
                    ListV.Items.Add(lObjListVItem)
                    lObjListVItem.StateImageIndex = lIntImageIndex
                Next
            Finally
                ListV.ResumeLayout()
            End Try
            ListV.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        PVKlawisze()
    End Sub

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Select Case lStrButtonTag
            Case "GENHELP"
                GenHelp()
            Case Else
                ' Any other tag falls back to the base class's handling.
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

    Private Sub GenHelp()
        ObjApp.Help.CreateHelp()
        ' This message is shown only after CreateHelp returns without an exception.
        MsgBox("Koniec")
        Return
    End Sub

End Class
