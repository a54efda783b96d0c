' Loads NSDL POA mapping records into a master grid and the authorisation rows for one record into
' a detail grid, and fills the detail grid's in-cell editors with their choice lists.
' LoadDataCollection fills dtDisplay, and the navigator steps through that table by row index. On
' each step it reloads the record and calls LoadAuthSigData with the row's first-column id.
' LoadAuthSigData binds the detail grid and attaches the repository editors whose items
' FillCriteriaForSelection builds. AdditionMode_ is shared state: it blocks navigation while
' adding or editing, and it trims the master query's column list in add mode. Option Compare Text
' makes string comparisons such as Select Case value case-insensitive.
Option Compare Text

Imports DevExpress.XtraGrid
Imports DevExpress.Spreadsheet
Imports DevExpress.Spreadsheet.Functions

Partial Public Class frmNsdlPoaMap
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Master rows in the order branchcode, clientid; navigator positions are indexes into this
    ''' table.
    ''' </summary>
    Private dtDisplay As DataTable
    ''' <summary>
    ''' Detail rows for the current master record; replaced on every LoadAuthSigData call.
    ''' </summary>
    Private dtAuthDisplay As DataTable
    ''' <summary>
    ''' Compared with constAdd and constEdit to decide whether navigation may reload data and which
    ''' columns the master query returns.
    ''' </summary>
    Private AdditionMode_ As String
    ''' <summary>
    ''' Editors for the detail grid columns; they are attached in LoadAuthSigData and
    ''' FillCriteriaForSelection and filled by the latter.
    ''' </summary>
    Private repositoryItemDE1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Private repositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private riGridLookUpEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private riTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private riComboBox4 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox

    ''' <summary>
    ''' Computes the target index from the current position: First gives 0, Last gives Count-1, Prev
    ''' and Next step by one. Any other button keeps the current position and reloads it. For
    ''' example, Prev at position 0 gives -1, which fails the range check, so nothing loads. The
    ''' audit entry is still registered, even in add or edit mode.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            If AdditionMode_ <> constAdd And AdditionMode_ <> constEdit Then
                Dim i As Integer = DNFillDisplay.Position
                Select Case e.Button.ButtonType.ToString
                    Case "First" : i = 0
                    Case "Last" : i = dtDisplay.Rows.Count - 1
                    Case "Prev" : i = i - 1
                    Case "Next" : i = i + 1
                End Select
                If i >= 0 And i <= dtDisplay.Rows.Count - 1 Then
                    LoadDataCollection(dtDisplay.Rows(i).Item(0).ToString)
                    LoadAuthSigData(CInt(dtDisplay.Rows(i).Item(0).ToString))
                End If
            End If
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, ModuleId.nsdlpoa)
        Catch ex As Exception
            CommonFunctions.ShowRightsMessage(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The selected values are fixed literals, so the autoid filter only decides how many identical
    ''' rows come back.
    ''' </summary>
    Private Sub LoadAuthSigData(ByVal iAutoID As Integer)
        Try
            ' Unbinding first leaves the grid empty if the query below throws.
            grConAuthSign.DataSource = Nothing
            Dim sSqlCmd As String = ""
            Dim sqlstr As String
            sqlstr = ""
            sqlstr = sqlstr & "  select 'Direct Authorisation' as ""Authority"", " & vbCrLf
            sqlstr = sqlstr & "  'Normal Transfer' as ""Trans. Type"", " & vbCrLf
            sqlstr = sqlstr & "  'Open/Close/Modify/Transfer/Pledge' as ""Select Functionality"", " & vbCrLf
            sqlstr = sqlstr & "  'Isin' as ""Criteria For Selection"", " & vbCrLf
            sqlstr = sqlstr & "  '' as ""Criteria Value"", " & vbCrLf
            sqlstr = sqlstr & "  '31-Jan-2024' as ""Date From"", " & vbCrLf
            sqlstr = sqlstr & "  '' as ""Date To"" " & vbCrLf
            sqlstr = sqlstr & "  from dp_nsdl_outwd_poamap where  autoid = " & iAutoID & " " & vbCrLf
            sqlstr = sqlstr & "  order by 1"
            dtAuthDisplay = DataAccess.GetDataTable(sqlstr, CommonFunctions.ConnectionString, CommonFunctions.DatabaseType, CommonFunctions.ServerNames(0), sSqlCmd, Nothing)


            ' Column indexes 0 to 6 follow the order of the select list. Adding or reordering
            ' columns there shifts which editor each column gets. Both date columns share one date
            ' editor.
            If dtAuthDisplay.Rows.Count > 0 Then
                grConAuthSign.DataSource = dtAuthDisplay.DefaultView
                grVwAuthSign.OptionsBehavior.Editable = False
                SetGridLayout(grVwAuthSign)
                With Me.grVwAuthSign
                    .Columns(0).ColumnEdit = repositoryItemComboBox1
                    .Columns(1).ColumnEdit = repositoryItemComboBox2
                    .Columns(2).ColumnEdit = riComboBox4
                    .Columns(3).ColumnEdit = riGridLookUpEdit2
                    .Columns(4).ColumnEdit = riTextEdit2
                    .Columns(5).ColumnEdit = repositoryItemDE1
                    .Columns(6).ColumnEdit = repositoryItemDE1
                End With

            Else
                ' The 1=0 filter returns no rows but keeps an Authority column, so the grid shows
                ' an empty schema. Column editors are not reassigned in this case.
                sqlstr = ""
                sqlstr = sqlstr & "  select 'Direct Authorisation' as ""Authority"" " & vbCrLf
                sqlstr = sqlstr & "  from dp_nsdl_outwd_poamap where 1=0 " & vbCrLf & "  order by 1"
                dtAuthDisplay = DataAccess.GetDataTable(sqlstr, CommonFunctions.ConnectionString, CommonFunctions.DatabaseType, CommonFunctions.ServerNames(0), sSqlCmd, Nothing)
                grConAuthSign.DataSource = dtAuthDisplay.DefaultView
            End If

        Catch ex As Exception
            CommonFunctions.ShowRightsMessage(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on RefreshData and rebuilds dtDisplay, which resets what navigator indexes refer to.
    ''' </summary>
    Private Sub LoadDataCollection() Handles Me.RefreshData
        ' The hold code maps to a fixed literal through CASE; any other hold value, or no matching
        ' sbdetails row, yields NULL. The left outer joins keep mapping rows that have no branch,
        ' account or POA holder match.
        Dim sSqlCmd As String = "select a.autoid,a.branchcode,b.branch_description,a.ClientID,a.ClientType,a.ClientName," & _
"a.clientcode,a.clientclosuredate,sbd_fullname,sbd_pan,d.tm_id ,case when  c.hold = 'S' then '0003526128'  " & _
"when c.hold = 'F' then '0003526129'  when c.hold = 'T' then '0003526130' end," & _
"a.BoRejCode,a.ClientLitExpPOARefNo,a.SettorClientPOA,a.AuthSigners,a.SBD_Number  , " & _
" i.bmm_Entityname as ""NSDL POA Holder Name"", " & _
 "j.bmm_Entityname as ""NSDL Charging Owner Name"", " & _
              "b.branch_overridensdlpoa"
        ' Everything appended here is missing in add mode, so code that reads these trailing
        ' columns by index must not run while adding.
        If AdditionMode_ <> constAdd Then
            sSqlCmd = sSqlCmd & ",isnull(a.biometricid,'')"
            ' Status B shows Blocked, Z shows Closed, and anything else, including NULL, shows
            ' Opened. The audit text joins the user, a style-6 date with its spaces turned into
            ' dashes, and a 12-hour time. The modified text stays blank when no modify date is
            ' set.
            sSqlCmd = sSqlCmd & ",isnull(a.reactivate,''),   " & _
                        "isnull(a.sb_cda_address,''), case when SBD_STATUS = 'B' then 'Blocked' else (case when SBD_STATUS = 'Z' then 'Closed' else 'Opened' end) end as SBD_STATUS, " & _
                        "sbd_createdby + ' ' +   replace(convert(varchar(11),   a.sbd_createdt, 6), ' ', '-') + ' ' +    " & _
                        "fun_convertTo12HrsTime(sbd_createdt) as SbdCreated, " & _
                        "case when isnull(sbd_Modifiedt, '') = '' then '' else isnull(sbd_Modifiedby, '') + ' ' +" & _
                        "replace(convert(varchar(11), isnull(a.sbd_Modifiedt, ''), 6), ' ', '-') + '     ' + " & _
                        "fun_convertTo12HrsTime(sbd_Modifiedt) end as SbdModified, a.clientClosureReason, a.clientMapSebiPanNo, isnull(contactperson,'') " & _
                        ",	isnull(a.sbd_mappedDate, '')"
        End If
        sSqlCmd = sSqlCmd & " from dp_nsdl_outwd_poamap a "
        sSqlCmd = sSqlCmd & " left outer join branchmaster b on a.branchcode=b.branch_code"
        sSqlCmd = sSqlCmd & "   left outer join sbdetails c on a.SBD_Number=c.sbd_number and a.clienttype=c.sb_type "
        sSqlCmd = sSqlCmd & " left outer join dpmaster d on c.sbd_dpm_id=d.dpm_id "
        sSqlCmd = sSqlCmd & "   left outer join beneficiarymaster_Major i on B_nsdl_Poa1 = i.bmm_clientid "
        sSqlCmd = sSqlCmd & "   left outer join beneficiarymaster_Major j on B_nsdl_Poa2 = j.bmm_clientid "
        sSqlCmd = sSqlCmd & " order by a.branchcode,a.clientid"
        dtDisplay = ReturnDataTable(sSqlCmd)
        grConBOMap.DataSource = dtDisplay.DefaultView
    End Sub
    ''' <summary>
    ''' Chooses which detail-grid editor to refill from the key in value, which is never changed
    ''' despite ByRef. Every branch sets Space as the close-up key and hides the text box, so each
    ''' cell can only be filled by picking from the list. Each branch then re-attaches its editor to
    ''' its grid column.
    ''' </summary>
    Private Sub FillCriteriaForSelection(ByRef value As String)
        Dim sSqlCmd As String = ""
        Dim var As String = ""
        Dim UID As String = ""
        Dim ExtraValue As Integer = 0
        Try
            Select Case value
                Case constSelectionTypeText
                    Me.repositoryItemComboBox2.Items.Clear()
                    Me.repositoryItemComboBox2.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(ConstIsinID, ConstIsinID, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(constLatinName, constLatinName, 1)})
                    Me.repositoryItemComboBox2.CloseUpKey = New DevExpress.Utils.KeyShortcut([System].Windows.Forms.Keys.Space)
                    Me.repositoryItemComboBox2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    grVwAuthSign.Columns(1).ColumnEdit = repositoryItemComboBox2
                Case constAuthority

                    ' The list depends on the holder-name boxes. With neither filled, only
                    ' constNormal is offered. A second holder adds ConstSeperated. A filled third
                    ' holder gives all three choices whatever the second box holds.
                    Me.repositoryItemComboBox1.Items.Clear()
                    Me.repositoryItemComboBox1.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(constNormal, constNormal, 0)})
                    If ctxtSecondHolderName.Text <> "" Then
                        Me.repositoryItemComboBox1.Items.Clear()
                        Me.repositoryItemComboBox1.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(constNormal, constNormal, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(ConstSeperated, ConstSeperated, 1)})
                    End If
                    If ctxtThirdHolderName.Text <> "" Then
                        Me.repositoryItemComboBox1.Items.Clear()
                        Me.repositoryItemComboBox1.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(constNormal, constNormal, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(ConstSeperated, ConstSeperated, 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(constJoint, constJoint, 3)})
                    End If
                    Me.repositoryItemComboBox1.CloseUpKey = New DevExpress.Utils.KeyShortcut([System].Windows.Forms.Keys.Space)
                    Me.repositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

                    grVwAuthSign.Columns(0).ColumnEdit = repositoryItemComboBox1
                Case constCriteria
                    ' Takes the first character of the focused row's Authority cell as the account
                    ' type, so "Direct Authorisation" gives "D". It falls back to "D" when no data
                    ' row is focused or the cell is empty.
                    ExtraValue = Me.grVwAuthSign.FocusedRowHandle
                    If ExtraValue >= 0 AndAlso Me.grVwAuthSign.GetRowCellValue(ExtraValue, "Authority").ToString <> "" Then
                        UID = Me.grVwAuthSign.GetRowCellValue(ExtraValue, "Authority").ToString.Substring(0, 1)
                    End If
                    If UID = "" Then
                        UID = "D"
                    End If
                    Dim dtAddrType As DataTable = Nothing
                    sSqlCmd = ""
                    sSqlCmd = sSqlCmd & " SELECT DISTINCT(  sbd_fullname ) + ' - ' +   ltrim(rtrim(a.sbd_number)) " & vbCrLf
                    sSqlCmd = sSqlCmd & " as BO_Name, a.sbd_number BO_ID " & vbCrLf
                    ' Single quotes in the type are doubled before it is embedded in the SQL text.
                    ' Only accounts with status 2 or 3 are listed.
                    sSqlCmd = sSqlCmd & " FROM sbdetails A WHERE   a.sb_type='" & UID.Replace("'", "''") & "'" & _
                    "and sbd_status in (2,3) " & " order by BO_id"
                    dtAddrType = DataAccess.GetDataTable(sSqlCmd, CommonFunctions.ConnectionString, CommonFunctions.DatabaseType, CommonFunctions.ServerNames(0), var, Nothing)

                    ' A result with rows is bound with ConstBoId as both the value and the display
                    ' member. An empty result clears the lookup. A Nothing result leaves the
                    ' previous list in place.
                    If dtAddrType IsNot Nothing Then
                        If dtAddrType.Rows.Count > 0 Then
                            With Me.riGridLookUpEdit2
                                .ValueMember = ConstBoId
                                .DisplayMember = ConstBoId
                                .DataSource = dtAddrType.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            End With
                            grVwAuthSign.Columns(3).ColumnEdit = riGridLookUpEdit2
                        Else
                            Me.riGridLookUpEdit2.DataSource = Nothing
                        End If
                    End If
                    dtAddrType = Nothing
                Case constD

                    ' Offers two choices for the functionality column, column 2.
                    Me.riComboBox4.Items.Clear()
                    Me.riComboBox4.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(constOpen, constOpen, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(constEntry, constEntry, 1)})
                    Me.riComboBox4.CloseUpKey = New DevExpress.Utils.KeyShortcut([System].Windows.Forms.Keys.Space)
                    Me.riComboBox4.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    grVwAuthSign.Columns(2).ColumnEdit = riComboBox4

            End Select
        Catch ex As Exception
            CommonFunctions.ShowRightsMessage(ex, Me)
        End Try
    End Sub
End Class
