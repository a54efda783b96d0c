' Handles the toolbar actions of a form that maintains menu groups: new, browse, edit, delete and
' print. Each action starts with a rights check where one exists, then sets pcStatus and the
' toolbar state before reloading the role grid and menu trees. Queries are built as text with the
' group ID quoted inline. On Oracle, a random SQL line comment is appended to each query and the
' text goes through CommonCryptoEngine.EncryptSql before GetDataTable runs it. String comparisons
' in this file, including the toolbar caption checks, ignore case.
Option Compare Text
Imports CCMService.Common
Imports System.Data.SqlClient
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports Oracle.ManagedDataAccess
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types

Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.Utils

Partial Public Class frmutigroupmaster
    Inherits DevExpress.XtraEditors.XtraForm

    Dim objToolBar As LDToolBar
    ''' <summary>
    ''' Filled by LoadGroupHeader with the group rows that match its filter.
    ''' </summary>
    Dim dthederase As DataTable
    ''' <summary>
    ''' Row table whose attr3 column is reset to 0 for every row when a new record starts, so it
    ''' must be loaded before New is clicked.
    ''' </summary>
    Dim dtlineerase As DataTable
    Dim objComm As LDcommonFunctions
    ''' <summary>
    ''' Records the current mode as "INSERT", "EDIT" or "DELETE", set by the matching toolbar
    ''' handlers.
    ''' </summary>
    Dim pcStatus As String
    ''' <summary>
    ''' Gates closing: while it is False, every close attempt is cancelled.
    ''' </summary>
    Dim bolcancel As Boolean

    Private Event SaveItemClick As SaveItemClickEventHandler
    Private Event ResetItemClick As ResetItemClickEventHandler
    Private Event PrintItemClick As PrintItemClickEventHandler

    Private Sub frmutigroupmaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bolcancel = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Starts a new group: after the rights check, it clears the form, enters INSERT mode, resets
    ''' the row flags and rebuilds the grid and trees, leaving the role grid read-only.
    ''' </summary>
    Private Sub btnNewItem_ItemClick() Handles Me.NewItemClick
        Dim strwhere As String = ""
        Dim istid As String
        Dim Result As String
        Try
            istid = "6465818"
            Result = ""

            ' A False result from chkvalidityRights for this ID ends the handler before any
            ' control is cleared.
            If (Not (chkvalidityRights(istid, Result))) Then
                Return
            End If

            objComm.LD_ClearControls(Me)
            pcStatus = "INSERT"
            objComm.LD_EnableChange(Me, True)
            objToolBar.LD_EnableDisableToolBar(brMainMenu, "N")
            ' Edit and Undo stay disabled after the toolbar switches to mode "N", whatever that
            ' mode enables.
            For Each ss As Object In brMainMenu.Items()
                If ss.caption = "Edit" Or ss.caption = "Undo" Then
                    ss.enabled = False
                End If
            Next
            For i As Long = 0 To dtlineerase.Rows.Count - 1
                dtlineerase.Rows(i)("attr3") = 0
            Next
            ' The filter is cleared before repopulating, so leftover column filters cannot hide
            ' the fresh rows.
            grvwRoles.ClearColumnsFilter()
            PopulateRoleGrid()
            grvwRoles.OptionsBehavior.Editable = False
            populateRoleMenuTree()
            PopulateMenuTree()
            ' Runs after ClearControls, so the group ID in the query is the cleared text box
            ' value.
            GetMenuRoleGridData()
            Dim isFoc As Boolean = ctxtGroupID.Focus
        Catch ex As Exception
            Dim o As Object = ex
            LD_UnhandledException(o, Me)
            ex = o
            Return
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Loads id, name and comments from Gy_grpmaster where the upper-cased name and comments,
    ''' joined together, contain DUMMY as written.
    ''' </summary>
    Private Sub LoadGroupHeader()
        Try
            Dim pcBrowseInputString As String
            Dim pcSQL As String = ""
            pcBrowseInputString = ""
            pcBrowseInputString = pcBrowseInputString & "select * from(select group_id,group_name,group_comments from Gy_grpmaster) work"
            pcBrowseInputString = pcBrowseInputString & " WHERE UPPER(GROUP_NAME)||UPPER(GROUP_COMMENTS) LIKE UPPER('%DUMMY%')"
            If gcDatabaseType = "ORA" Then
                ' On Oracle the random number follows "--", so it is a line comment that changes
                ' the query text on each call without changing its result.
                gstrRandNo = CStr(Rnd())
                pcBrowseInputString = pcBrowseInputString & "--" & gstrRandNo
                Logger.WriteLog(LogCategory.DebugMsg, "Encrypting Query " & pcBrowseInputString)
                pcBrowseInputString = CommonCryptoEngine.EncryptSql(pcBrowseInputString, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.DebugMsg, "Encrypted Query is " & pcBrowseInputString)
            End If
            dthederase = GetDataTable(pcBrowseInputString, gcDatabaseType)
        Catch ex As Exception
            Dim o As Object = ex
            LD_UnhandledException(o, Me)
            ex = o
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Shows the common browse dialog over the group list. The chosen key is passed to ShowDetails,
    ''' and an empty return string means nothing was picked.
    ''' </summary>
    Private Sub _PopBrow() Handles Me.BrowseItemClick
        Try
            Dim objbrowse As New FrmCommonBrowse
            Dim pcBrowseInputString As String = ""

            pcBrowseInputString = pcBrowseInputString & "select group_id,group_name,group_comments from(select group_id,group_name,group_comments from Gy_grpmaster) work"
            pcBrowseInputString = pcBrowseInputString & " WHERE UPPER(GROUP_NAME)||UPPER(GROUP_COMMENTS) LIKE UPPER('%DUMMY%')"
            If gcDatabaseType = "ORA" Then
                gstrRandNo = CStr(Rnd())
                pcBrowseInputString = pcBrowseInputString & "--" & gstrRandNo
                Logger.WriteLog(LogCategory.DebugMsg, "Encrypting Query " & pcBrowseInputString)
                pcBrowseInputString = CommonCryptoEngine.EncryptSql(pcBrowseInputString, "<SQL_ENCRYPTION_KEY>")

                Logger.WriteLog(LogCategory.DebugMsg, "Encrypted Query is " & pcBrowseInputString)
            End If

            objbrowse.pcBrowFormCap = "Browse " & Text
            ' One width for each of the three selected columns: group_id, group_name and
            ' group_comments.
            objbrowse.pcColWidth = "20,40,40"
            objbrowse.pcBrowQuery = pcBrowseInputString
            objbrowse.pcBrowseInputString = ""


            Dim dlgresult As DialogResult = objbrowse.ShowDialog(Me)
            If objbrowse.pcBrowRetString = String.Empty Then
                Return
            End If

            ShowDetails(objbrowse.pcBrowRetString)

        Catch ex As Exception
            Dim o As Object = ex
            LD_UnhandledException(o, Me)
            ex = o
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the shown group only if the rights check passes, no other record uses it, and the
    ''' user confirms.
    ''' </summary>
    Private Sub btnDeleteData_ItemClick() Handles Me.DeleteItemClick
        Dim istid As String = "6466299"
        Dim Result As String = ""
        If (Not (chkvalidityRights(istid, Result))) Then
            Return
        End If

        Dim strwhere As String
        ' Single quotes in the ID are doubled so the value stays inside the quoted literal; for
        ' example, O'K becomes O''K.
        strwhere = "and group_id='" & ctxtGroupID.Text.Trim.Replace("'", "''") & "'"
        If gcDatabaseType = "ORA" Then
            gstrRandNo = CStr(Rnd())
            strwhere = strwhere & "--" & gstrRandNo
            Logger.WriteLog(LogCategory.DebugMsg, "Encrypting Query " & strwhere)
            strwhere = CommonCryptoEngine.EncryptSql(strwhere, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.DebugMsg, "Encrypted Query is " & strwhere)
        End If

        Dim strchk As String
        Dim obj As New clsValidate
        ' A non-empty string from GetRecord names where the group is still used, and that blocks
        ' the delete.
        strchk = obj.GetRecord(strwhere, gcDatabaseType)

        If strchk <> "" Then
            XtraMessageBox.Show("Record is in use, As in " & strchk, Me.Text)
            Return
        End If

        If XtraMessageBox.Show("Are you sure you want to delete this record?" & " " & ctxtGroupID.Text, "Confirmation " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            pcStatus = "DELETE"
            ' pcStatus is set to DELETE before CheckForDelete runs, and the controls are cleared
            ' only afterwards.
            CheckForDelete()
            ClearControls()
        End If
    End Sub

    ''' <summary>
    ''' Enters EDIT mode for the loaded group: it reloads the role grid, makes the grid and the menu
    ''' rights tree editable, and locks the group ID.
    ''' </summary>
    Private Sub btnEditData_ItemClick() Handles Me.EditItemClick
        Dim strwhere As String
        Dim istid As String
        Dim Result As String
        Try
            istid = "6465881"
            Result = ""

            If (Not (chkvalidityRights(istid, Result))) Then
                Return
            End If

            pcStatus = "EDIT"
            objComm.LD_EnableChange(Me, True)
            objToolBar.LD_EnableDisableToolBar(brMainMenu, "E")
            For Each ss As Object In brMainMenu.Items()
                If ss.caption = "Edit" Or ss.caption = "Undo" Then
                    ss.enabled = False
                End If
            Next
            GetMenuRoleGridData()
            grvwRoles.OptionsBehavior.Editable = True
            tlMenuRights.OptionsBehavior.Editable = True
            populateRoleMenuTree()
            ' The ID cannot change during the edit, because the role query and delete check look
            ' up rows by it.
            ctxtGroupID.Enabled = False
        Catch ex As Exception
            Dim o As Object = ex
            LD_UnhandledException(o, Me)
            ex = o
            Return
        Finally

        End Try
    End Sub


#Region "Methods"
    ''' <summary>
    ''' Fills the role grid with a three-part UNION ALL: roles linked to the group in
    ''' ly_ctrlusrttlecrdlink, rows for the group in pystemp_dpcmn_ctrlusrttl, and rows in that
    ''' table with no group ID. A left join to sa_usrttlemaster adds the title name.
    ''' </summary>
    Sub GetMenuRoleGridData()
        Dim dttable As DataTable
        Dim strSelect As String = ""
        Dim strWhere As String = ""

        strSelect = ""
        strSelect = strSelect & "select edwqPgTk.pgtkg_id,pgtkg_user_role_id,uttle_title_name_lang1,pgtkg_created_by,pgtkg_created_dt " &
         "from ly_ctrlusrttlecrdlink edwqPgTk " &
         "left join sa_usrttlemaster  " &
         "on pgtkg_user_role_id=uttle_id where 1=1 and Pgtkg_ctrl_group_id='" & ctxtGroupID.Text.Trim.Replace("'", "''") & "' "

        strSelect = strSelect & " UNION ALL "
        strSelect = strSelect & "select edwqPgTks.pgtkg_id,pgtkg_user_role_id,uttle_title_name_lang1,pgtkg_created_by,pgtkg_created_dt "
        strSelect = strSelect & "from pystemp_dpcmn_ctrlusrttl edwqPgTks "
        strSelect = strSelect & "left join sa_usrttlemaster on pgtkg_user_role_id=uttle_id "
        strSelect = strSelect & "where 1=1 and Pgtkg_ctrl_group_id='" & ctxtGroupID.Text.Trim.Replace("'", "''") & "' "
        strSelect = strSelect & " union all "
        strSelect = strSelect & "select edwqPgTks.pgtkg_id,pgtkg_user_role_id,uttle_title_name_lang1,pgtkg_created_by,pgtkg_created_dt "
        strSelect = strSelect & "from pystemp_dpcmn_ctrlusrttl edwqPgTks left join sa_usrttlemaster on pgtkg_user_role_id=uttle_id where Pgtkg_ctrl_group_id is null"

        If gcDatabaseType = "ORA" Then
            gstrRandNo = CStr(Rnd())
            strSelect = strSelect & "--" & gstrRandNo
            Logger.WriteLog(LogCategory.DebugMsg, "Encrypting Query " & strSelect)
            strSelect = CommonCryptoEngine.EncryptSql(strSelect, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.DebugMsg, "Encrypted Query is " & strSelect)

        End If
        dttable = GetDataTable(strSelect, gcDatabaseType)
        ' When the query returns nothing, the grid keeps its previous data source.
        If dttable IsNot Nothing Then
            If dttable.Rows.Count > 0 Then
                grConRoles.DataSource = dttable
                ' The audit columns stay in the table for later use but are hidden from the user.
                grvwRoles.Columns("pgtkg_created_by").Visible = False
                grvwRoles.Columns("pgtkg_created_dt").Visible = False
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Prints every group row that matches the same filter as the browse list. The caption holds
    ''' the weekday, day/month/year and 12-hour time with AM/PM.
    ''' </summary>
    Private Sub btnPrint_ItemClick() Handles Me.PrintItemClick
        Dim strCaption As String = "Active Menu Groups" & " ["
        Dim pcBrowFormCap As String
        Dim dtNow As DateTime = Now
        pcBrowFormCap = strCaption & dtNow.ToString("dddd dd/MM/yyyy hh:mm:ss tt") & "]"
        Try
            Dim dtStockTable As DataTable
            Dim strSQl As String = ""
            Dim strWhere As String = ""

            strSQl = ""
            strSQl = strSQl & "select group_id,group_name,group_comments from(select group_id,group_name,group_comments from Gy_grpmaster) work"
            strSQl = strSQl & " WHERE UPPER(GROUP_NAME)||UPPER(GROUP_COMMENTS) LIKE UPPER('%DUMMY%')"

            If gcDatabaseType = "ORA" Then
                gstrRandNo = CStr(Rnd())
                strSQl = strSQl & "--" & gstrRandNo
                Logger.WriteLog(LogCategory.DebugMsg, "Encrypting Query " & strSQl)
                strSQl = CommonCryptoEngine.EncryptSql(strSQl, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.DebugMsg, "Encrypted Query is " & strSQl)

            End If


            dtStockTable = GetDataTable(strSQl, gcDatabaseType)

            If dtStockTable IsNot Nothing Then
                ' PrintRecord is called only when at least one row came back, so an empty result
                ' prints nothing.
                If dtStockTable.Rows.Count > 0 Then
                    PrintRecord(dtStockTable, Me, True, Nothing, Nothing, False, True, False)
                End If


            End If
        Catch ex As Exception
            ' Errors are passed to LD_UnhandledException with this form rather than being
            ' rethrown.
            Dim o As Object = ex
            LD_UnhandledException(o, Me)
            ex = o
        End Try
    End Sub


End Class
