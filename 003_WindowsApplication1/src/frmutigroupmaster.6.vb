' Manages a form's group-rights screen, where the string field m_gpFlag switches between two
' modes. When it is empty, the menu tree is read-only and clicking a node filters the roles grid
' to that menu. When it is set, tree checks are allowed and the group name is checked for
' duplicates. Before a cell in the roles grid opens for editing, the code cancels the edit if a
' conflicting module is still shown as assigned. The profile lookup loads its list when its window
' handle is created, and the query is encrypted first when the primary connection is "W".
Option Compare Text

Imports System.Security.Cryptography
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports clientlevel

Partial Public Class frmutigroupmaster
    Inherits DevExpress.XtraEditors.XtraForm

    Dim m_gpFlag As String

    Private Delegate Sub LoadGroupsCallback()
    Private Delegate Sub LoadMenusCallback()
    Private Delegate Sub LoadRolesCallback()
    Private Delegate Sub LoadUsersCallback()
    Private Delegate Sub LoadProfilesCallback()
    Private Delegate Sub BindTreeCallback()
    Private Delegate Sub BindGridCallback()
    Private Delegate Sub RefreshControlsCallback()
    Private Delegate Sub ClearControlsCallback()

    ''' <summary>
    ''' Walks the subtree depth-first and writes a flag into each descendant's CEN cell. Checked and
    ''' indeterminate children get 1, others get 0. The node passed in is not itself updated.
    ''' </summary>
    Private Sub UpdateChildNode(ByVal node As DevExpress.XtraTreeList.Nodes.TreeListNode)
        Dim n As Integer
        Try
            For n = 0 To node.Nodes.Count - 1
                ' A partly checked parent counts as granted, so its CEN becomes 1 when only some
                ' of its children are checked.
                If (node.Nodes(n).CheckState = CheckState.Checked) Or (node.Nodes(n).CheckState = CheckState.Indeterminate) Then
                    node.Nodes(n).SetValue("CEN", 1)
                Else
                    node.Nodes(n).SetValue("CEN", 0)
                End If
                UpdateChildNode(node.Nodes(n))
            Next
        Catch ex As Exception
            HandleException(ex, Me)
        Finally
        End Try

    End Sub
    Private Sub tlMenuRights_BeforeCheckNode(sender As Object, e As DevExpress.XtraTreeList.CheckNodeEventArgs) Handles tlMenuRights.BeforeCheckNode
        ' With no group flag set, every check change is undone, which keeps the tree display-only.
        If (m_gpFlag = "") Then
            e.State = e.PrevState
        End If
    End Sub
    Private Sub tlMenuRights_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlMenuRights.Click
        Try
            ' Filtering happens only in the read-only mode; while a group is being edited, clicks
            ' leave the grid unfiltered.
            If (m_gpFlag <> "") Then
                Exit Sub
            End If
            Dim menuID As Integer = Me.tlMenuRights.FocusedNode(CON_MENUID)
            Dim exist As Integer = Me.tlMenuRights.FocusedNode(CON_CEN)
            ' Existing column filters are cleared first so the menu filter replaces, rather than
            ' narrows, an earlier one.
            grvwRoles.ClearColumnsFilter()
            Dim col = grvwRoles.Columns(CON_MENUID)
            If (col IsNot Nothing) Then
                ' The filter value is the focused node's menuID.
                Dim filter = New DevExpress.XtraGrid.Columns.ColumnFilterInfo(CON_MENUID + " = " & menuID)
                Dim ind = grvwRoles.ActiveFilter.Add(col, filter)
            End If

        Catch ex As Exception
            HandleException(ex, Me)
        Finally
        End Try
    End Sub
    Private Sub validate_GroupID(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGroupID.Validating
        Try
            ' Duplicate-name checking is skipped unless a group is being edited.
            If (m_gpFlag = "") Then
                Exit Sub
            End If
            ' Single quotes in the typed name are doubled so the name stays inside the SQL string
            ' literal.
            Dim Str As String = "SELECT GRP_DESCN FROM MS_TUT_GROUP WHERE GRP_DESCN = '" & ctxtGroupID.Text.Trim().Replace("'", "''") & "'"

            Dim clsValidate As New clsValidate
            Dim gpDesc As String = clsValidate.GetRecord(Str, 0)
            ' Any non-empty result means a group with that description already exists.
            If gpDesc <> "" Then
                XtraMessageBox.Show("Same Group name already exists", Me.Text)
                ctxtGroupID.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub


    Private Sub SetFilters()
        Try
            grvwRoles.ClearColumnsFilter()
            ' Restricts the roles grid to rows whose DROPDOWNDISPLAY is 1; if the column is
            ' missing, the grid is left unfiltered.
            Dim col = grvwRoles.Columns("DROPDOWNDISPLAY")
            If (col IsNot Nothing) Then
                Dim filter = New DevExpress.XtraGrid.Columns.ColumnFilterInfo("DROPDOWNDISPLAY = 1")
                grvwRoles.ActiveFilter.Add(col, filter)

            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    Private Sub grvwRoles_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grvwRoles.ShowingEditor

        ' Uses the view's underlying table, so the later Select searches all rows, including those
        ' hidden by the grid's active filter.
        Dim tmpDataTable = TryCast(TryCast(Me.grvwRoles.DataSource, DataView).Table, DataTable)

        Dim getRow() As DataRow

        Dim strMtr As String = ""

        ' Applies only when the focused MENU_ID ends in 0, for example 120 but not 121.
        If Microsoft.VisualBasic.Right(Me.grvwRoles.GetRowCellValue(Me.grvwRoles.FocusedRowHandle, "MENU_ID"), 1) = 0 Then


            ' The caption is trimmed and upper-cased before being matched against the fixed list
            ' below.
            Dim strInputMod As String = UCase(Me.grvwRoles.GetRowCellValue(Me.grvwRoles.FocusedRowHandle, "MENU_CAPTION").ToString.Trim)

            ' Each caption group maps to one module code; a caption not in the list leaves strMtr
            ' empty, and no check is made.
            If (strInputMod = "MANAGEMENT REPORT") OrElse (strInputMod = "COMMUNICATION") OrElse (strInputMod = "FILE IMPORT") OrElse (strInputMod = "VENDORWISE PAYMENT") Then
                strMtr = "MCDB"
            ElseIf (strInputMod = "BP IMPORT") OrElse (strInputMod = "NSDC IMPORT") Then
                strMtr = "FOB"
            ElseIf (strInputMod = "PCFDC IMPORT") Then
                strMtr = "GOLD"
            ElseIf (strInputMod = "PD ENTRY") Then
                strMtr = "JADC"
            ElseIf (strInputMod = "CONSUMER DATA MASTER") OrElse (strInputMod = "APPLICATION") OrElse (strInputMod = "CASH RECEIPT") OrElse (strInputMod = "DISPATCH") Then
                strMtr = "XA_UTILI"
            ElseIf (strInputMod = "ARREARS") Then
                strMtr = "XA_SALES"
            ElseIf (strInputMod = "SNR TCS DUES") OrElse (strInputMod = "TCS-REC") OrElse (strInputMod = "GOVT EXGRATIA") Then
                strMtr = "XA_MSERVE"
            ElseIf (strInputMod = "TYPE OF OPERATION") OrElse (strInputMod = "TOPOFTENBILLSALEPARA1") OrElse (strInputMod = "TOPOFTENBILLSALEPARA2") Then
                strMtr = "XA_AUDIT"
            ElseIf (strInputMod = "POWER BREAK DOWN-IT") Then
                strMtr = "XA_REPT"
            ElseIf (strInputMod = "QTR_WISE_SALLEPAGE") OrElse (strInputMod = "CONNECTION MAINTENANCE") OrElse (strInputMod = "NEW SERVICE CONNECTION") Then
                strMtr = "XA_Work"
            End If

            If strMtr <> "" Then
                ' Looks for rows of the mapped module that are still marked DROPDOWNDISPLAY = 1.
                getRow = tmpDataTable.Select("MODULE_CODE = '" & strMtr & "' AND DROPDOWNDISPLAY = 1")
                If getRow.Length > 0 Then
                    Dim msgResult As DialogResult = XtraMessageBox.Show("Rights already assigned for " & getRow(0)("MODULE_NAME").ToString().Trim() & ". Remove them before selecting this option.", Me.Text)
                    ' Cancelling stops the cell editor from opening, so the focused row cannot be
                    ' changed until those rights are removed.
                    e.Cancel = True
                End If
            End If

        End If

    End Sub

    Private Sub cmbProfile_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leProfile.HandleCreated
        Dim Str As String = ""
        Dim strClob As String = ""
        Try
            With leProfile
                Str += "SELECT DISTINCT PROFILE_NAME "
                Str += "FROM MS_TUT_PROFILE "
                Str += "WHERE PROFILE_NAME IS NOT NULL "
                Str += "GROUP BY PROFILE_NAME "
                Str += "ORDER BY PROFILE_NAME"
                ' The query is only encrypted and logged for connection "W"; other connections
                ' receive the plain SQL.
                If PRIMARY_DB_CONNECTION = "W" Then
                    Dim nonceBytes(3) As Byte
                    Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
                        rng.GetBytes(nonceBytes)
                    End Using
                    ' Takes 32 random bits, keeps the top 24 by shifting right 8, and divides by
                    ' 2^24, giving a value in [0, 1). A raw value of 16777216 gives 65536 /
                    ' 16777216 = 0.00390625. CSng then rounds it to single precision.
                    g_SqlNonce = CStr(CSng((BitConverter.ToUInt32(nonceBytes, 0) >> 8) / 16777216.0))
                    ' The nonce goes after "--", making it an SQL line comment, so the query text
                    ' varies per call while its result stays the same.
                    Str = Str & " --" & g_SqlNonce
                    Logger.WriteLog(LogCategory.Debug, "SQL Query : " & Str)
                    Str = CommonCryptoEngine.EncryptSql(Str, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "Encrypted SQL : " & Str)
                End If
                ' HandleCreated can fire again if the handle is recreated, and this guard stops
                ' the PROFILE_NAME column being added twice.
                If .Properties.Columns.Count = 0 Then
                    Dim colIndex As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PROFILE_NAME", 40, "PROFILE_NAME"))
                End If
                .Properties.DataSource = GetRecords(Str, PRIMARY_DB_CONNECTION).DefaultView
                .Properties.DisplayMember = "PROFILE_NAME"
                ' The display and value members are the same field, so the selected value is the
                ' profile name itself.
                .Properties.ValueMember = "PROFILE_NAME"
                .Properties.ShowPopupShadow = False
                Dim PopupWidth As Integer = .Properties.BestFit()
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End With
        Catch ex As Exception
            HandleException(ex, Me)
        Finally
        End Try
    End Sub

End Class
