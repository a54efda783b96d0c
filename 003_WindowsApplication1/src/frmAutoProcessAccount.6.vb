' Loads a client account list into two grids, routes toolbar clicks to refresh, confirmation,
' user-list and account-group actions, and starts background processing when a row's Select box is
' ticked. Refresh turns the string from getAutoProcessAccount into a DataTable through gDtSetup,
' keeps it in dtDummy, binds it and leaves only the Select column editable. Every handler except
' the checkbox one sends exceptions to gFuncObjAppWideValueSet. Option Compare Text makes the =
' and <> string tests here case-insensitive, but not Contains or IndexOf.
Option Compare Text

Imports TORVEDOR
Imports System.Threading
Imports CCMService.Entity.MasterEntities
Imports CCMService.Entity
Imports CCMService
Imports DevExpress.Utils
Imports DevExpress.XtraPdfViewer
Imports DevExpress.DataProcessing.InMemoryDataProcessor
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

    Private sSQL As String
    Private dtDummy As DataTable
    Private clsMstrClntStng As clsMasterClientsetting

    ''' <summary>
    ''' Returns the text starting ten characters past the first gCCODE_DIS, or an empty string when
    ''' the marker is absent; after a caught exception the function returns Nothing.
    ''' </summary>
    Private Function fn_GetClientCode(ByVal pAns As String) As Tuple(Of String)
        Try
            Dim tupleAnsw As New Tuple(Of String)(String.Empty)
            Dim strClientCode As String
            strClientCode = String.Empty
            If (pAns.Contains(gCCODE_DIS)) Then
                strClientCode = pAns.Substring(pAns.IndexOf(gCCODE_DIS) + 10)
            End If

            tupleAnsw = New Tuple(Of String)(strClientCode)
            Return tupleAnsw
        Catch ex As Exception
            gFuncObjAppWideValueSet(ex, Me)
        End Try
    End Function

    '#Region "Event Handlers"
    Private Sub barMgrUcc_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barMgrUcc.ItemClick
        Try
            ' Item names are compared case-insensitively; a name matching none of the four
            ' constants does nothing.
            If e.Item.Name = gNAV_REFRESH Then
                Call Me.RefreshToolStripMenuItem_Click()
            ElseIf e.Item.Name = gNAV_ECONFIRMAION Then
                Call Me.tsSeClientConfirmation()
            ElseIf e.Item.Name = gNAV_REFRESHACCOUNT Then
                Call GetUserListAutoProcess()
            ElseIf e.Item.Name = gNAV_ACCOUNTGROUP Then
                Call CmdAccountGroup_Click()
            End If
        Catch ex As Exception
            gFuncObjAppWideValueSet(ex, Me)
        End Try
    End Sub

    Private Sub RefreshToolStripMenuItem_Click()
        Try
            sSQL = gSP_REFRESHCLIENT

            grconClientList.DataSource = Nothing

            Dim sAns As String = String.Empty

            ' Only this machine id asks for mode 3 with no client codes; every other id asks for
            ' mode 2 with the trimmed gstrClientCodes.
            If gstrClientMachineId = "c@shc" Then
                sAns = clsMstrClntStng.getAutoProcessAccount(gstrLoginUserId, 3, "", "", "", "", "", "", "", "", "", gstrEntryDone)
            Else
                sAns = clsMstrClntStng.getAutoProcessAccount(gstrLoginUserId, 2, gstrClientCodes.Trim(), "", "", "", "", "", "", "", "", gstrEntryDone)
            End If

            Dim dt As DataTable = gDtSetup(sAns, gstrEntryDone)
            dtDummy = dt

            ' A null or empty table leaves both grids unbound, locks editing and shows gCCODE_MSG
            ' instead.
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                grconClientList.DataSource = dt
                grconDummyClientlist.DataSource = dt

                grvwClientList.OptionsBehavior.Editable = True

                ' Every column except Select is read-only, so the checkbox is the only thing a
                ' user can change.
                For i = 0 To grvwClientList.Columns.Count - 1
                    If grvwClientList.Columns(i).FieldName <> "Select" Then
                        grvwClientList.Columns(i).OptionsColumn.AllowEdit = False
                    End If
                Next

                grvwClientList.Focus()
            Else
                grvwClientList.OptionsBehavior.Editable = False
                grvwClientList.Columns(0).OptionsColumn.AllowEdit = False
                gShowMessageBox(gCCODE_MSG, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            End If

        Catch ex As Exception
            gFuncObjAppWideValueSet(ex, Me)
        End Try
    End Sub

    Private Sub Repochkld_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles Repochkld.EditValueChanging
        ' Negative handles, such as group rows, are ignored.
        If grvwClientList.FocusedRowHandle >= 0 Then
            Dim valNewval = e.NewValue

            ' Only a new value equal to 1 starts processing; clearing the box does nothing.
            If valNewval = 1D Then
                ' The data-source index is taken on the UI thread before the worker starts, so
                ' sorting or filtering the grid does not change which row is processed.
                Dim rowIndex As Integer = grvwClientList.GetDataSourceRowIndex(grvwClientList.FocusedRowHandle)

                Dim thr As New Thread(AddressOf NewClientEntryProcessAccount)
                thr.Start(rowIndex)

            End If
        End If
    End Sub

    '#End Region
End Class
