' Builds and runs a per-account detail query, prepares the send-SMS screen on load, and handles
' Escape and F1 keys. ClientDetails picks one of seven account-type queries, each keyed on a
' quoted account number, optionally encrypts it, and hands it to DBQueryHelper.getData. Load
' configures the toolbar, the checkbox repository item, the date range, the lookups, the provider
' and the auto-refresh timer, and it sets KeyPreview so the KeyDown handler sees keys first.
' Option Compare Text makes every string comparison here case-insensitive, so menu item names, tab
' names and gs_DBType match regardless of case.
Option Compare Text
Imports CCMService
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmSendSMS : Inherits DevExpress.XtraEditors.XtraForm : Implements IMenuDetails
    Dim _cfn As LDcommonFunctions
    Dim _Tool As LDToolBar
    ''' <summary>
    ''' Repository checkbox that Load configures to store decimal 1 for checked and 0 for unchecked.
    ''' </summary>
    Dim chk As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' Provider id read from leSMSProvider.EditValue in Load after the first provider row is
    ''' selected.
    ''' </summary>
    Dim SMSID As Integer
    ''' <summary>
    ''' Set to True in Load together with chkMessageEdit.
    ''' </summary>
    Dim GlobalMsgEdit As Boolean

    ''' <summary>
    ''' Returns account details for one account number. naccounttype is a string compared against
    ''' integer cases, so VB converts it to a number: "1" selects case 1 and "4" selects case 4. A
    ''' numeric value outside 1 to 7 leaves ls_sql empty. The outer joins (+) keep the account row
    ''' even when there is no address or custody-type row, and CLIENT_NAME or CUSTOMER_TYPE_DESC
    ''' then come back null.
    ''' </summary>
    Public Function ClientDetails(ByVal ncomclno As String, ByVal naccounttype As String) As DataTable
        Dim ls_sql As String = ""
        Dim ls_msg As String = ""
        Dim _dt As New DataTable
        ' Doubles any single quote and wraps the value in quotes, so O'Neil becomes 'O''Neil'. The
        ' value is concatenated into the WHERE clause, not bound as a parameter.
        Dim ls_clno As String = "'" & Replace(ncomclno, "'", "''") & "'"

        Select Case naccounttype
            Case 1% 'Client
                ' Only this case resets ls_sql. The other cases append, which gives the same
                ' result because ls_sql starts empty.
                ls_sql = ""
                ls_sql &= "SELECT a.account_i CLIENT_NO, d.shrt_name CLIENT_NAME, "
                ls_sql &= " a.area_cd AREA_CD, "
                ls_sql &= " a.branch_cd BRANCH_CD, "
                ls_sql &= " a.trader_cd TRADER_CD, "
                ls_sql &= " a.area_man_cd AREAMANAGER_CD, "
                ls_sql &= " a.bros_man_cd BROKERAGEMANAGER_CD, "
                ls_sql &= " a.relation_cd RELATION_CD, "
                ls_sql &= " a.place_i PLACE_I, "
                ls_sql &= " a.class_cd CLASS_CODE, "
                ls_sql &= " a.cust_type_cd CUSTOMER_TYPE_CD, "
                ls_sql &= " e.cust_type_desc CUSTOMER_TYPE_DESC, "
                ls_sql &= " a.introduced_by INTRODUCED_BY_ID "
                ls_sql &= " FROM client_brok_dtl_vw a, client_addr_dtl d, client_custody_type_vw e "
                ls_sql &= " WHERE a.account_i = d.account_i (+) "
                ls_sql &= " AND a.account_i = e.account_i (+) "
                ls_sql &= " AND a.account_i =  " & ls_clno
            Case 2% 'Client Branch
                ls_sql &= "SELECT a.account_i CLIENT_NO, d.shrt_name CLIENT_NAME, "
                ls_sql &= " a.area_cd AREA_CD, "
                ls_sql &= " a.branch_cd BRANCH_CD, "
                ls_sql &= " a.trader_cd TRADER_CD, "
                ls_sql &= " a.area_man_cd AREAMANAGER_CD, "
                ls_sql &= " a.bros_man_cd BROKERAGEMANAGER_CD, "
                ls_sql &= " a.relation_cd RELATION_CD, "
                ls_sql &= " a.place_i PLACE_I, "
                ls_sql &= " a.class_cd CLASS_CODE, "
                ls_sql &= " a.cust_type_cd CUSTOMER_TYPE_CD, "
                ls_sql &= " e.cust_type_desc CUSTOMER_TYPE_DESC, "
                ls_sql &= " a.introduced_by INTRODUCED_BY_ID "
                ls_sql &= " FROM client_brok_dtl_vw a, client_addr_dtl d, client_custody_type_vw e "
                ls_sql &= " WHERE a.account_i = d.account_i (+) "
                ls_sql &= " AND a.account_i = e.account_i (+) "
                ls_sql &= " AND a.account_i =  " & ls_clno
            Case 3% 'Emp/BusDev
                ls_sql &= "SELECT a.account_i CLIENT_NO, d.shrt_name CLIENT_NAME, "
                ls_sql &= " a.area_cd AREA_CD, "
                ls_sql &= " a.branch_cd BRANCH_CD, "
                ls_sql &= " a.trader_cd TRADER_CD, "
                ls_sql &= " a.area_man_cd AREAMANAGER_CD, "
                ls_sql &= " a.bros_man_cd BROKERAGEMANAGER_CD, "
                ls_sql &= " a.relation_cd RELATION_CD, "
                ls_sql &= " a.place_i PLACE_I, "
                ls_sql &= " a.class_cd CLASS_CODE, "
                ls_sql &= " a.cust_type_cd CUSTOMER_TYPE_CD, "
                ls_sql &= " e.cust_type_desc CUSTOMER_TYPE_DESC, "
                ls_sql &= " a.introduced_by INTRODUCED_BY_ID "
                ls_sql &= " FROM client_brok_dtl_vw a, client_addr_dtl d, client_custody_type_vw e "
                ls_sql &= " WHERE a.account_i = d.account_i (+) "
                ls_sql &= " AND a.account_i = e.account_i (+) "
                ls_sql &= " AND a.account_i =  " & ls_clno
            Case 4% 'Agent
                ls_sql &= "SELECT a.account_i CLIENT_NO, d.shrt_name CLIENT_NAME, "
                ls_sql &= " a.area_cd AREA_CD, "
                ls_sql &= " a.branch_cd BRANCH_CD, "
                ls_sql &= " a.trader_cd TRADER_CD, "
                ls_sql &= " a.area_man_cd AREAMANAGER_CD, "
                ls_sql &= " a.bros_man_cd BROKERAGEMANAGER_CD, "
                ls_sql &= " a.relation_cd RELATION_CD, "
                ls_sql &= " a.place_i PLACE_I, "
                ls_sql &= " a.class_cd CLASS_CODE, "
                ls_sql &= " a.cust_type_cd CUSTOMER_TYPE_CD, "
                ls_sql &= " e.cust_type_desc CUSTOMER_TYPE_DESC, "
                ls_sql &= " a.introduced_by INTRODUCED_BY_ID "
                ' Unlike the other cases, this one qualifies the main view with the ROCEAN schema.
                ls_sql &= " FROM ROCEAN.client_brok_dtl_vw a, client_addr_dtl d, "
                ls_sql &= " client_custody_type_vw e "
                ls_sql &= " WHERE a.account_i = d.account_i (+) "
                ls_sql &= " AND a.account_i = e.account_i (+) "
                ls_sql &= " AND a.account_i =  " & ls_clno
            Case 5% 'InternalTrader
                ls_sql &= "SELECT a.account_i CLIENT_NO, d.shrt_name CLIENT_NAME, "
                ls_sql &= " a.area_cd AREA_CD, "
                ls_sql &= " a.branch_cd BRANCH_CD, "
                ls_sql &= " a.trader_cd TRADER_CD, "
                ls_sql &= " a.area_man_cd AREAMANAGER_CD, "
                ls_sql &= " a.bros_man_cd BROKERAGEMANAGER_CD, "
                ls_sql &= " a.relation_cd RELATION_CD, "
                ls_sql &= " a.place_i PLACE_I, "
                ls_sql &= " a.class_cd CLASS_CODE, "
                ls_sql &= " a.cust_type_cd CUSTOMER_TYPE_CD, "
                ls_sql &= " e.cust_type_desc CUSTOMER_TYPE_DESC, "
                ls_sql &= " a.introduced_by INTRODUCED_BY_ID "
                ls_sql &= " FROM client_brok_dtl_vw a, client_addr_dtl d, client_custody_type_vw e "
                ls_sql &= " WHERE a.account_i = d.account_i (+) "
                ls_sql &= " AND a.account_i = e.account_i (+) "
                ls_sql &= " AND a.account_i =  " & ls_clno
            Case 6% 'ExternalTrader 
                ls_sql &= "SELECT a.account_i CLIENT_NO, d.shrt_name CLIENT_NAME, "
                ls_sql &= " a.area_cd AREA_CD, "
                ls_sql &= " a.branch_cd BRANCH_CD, "
                ls_sql &= " a.trader_cd TRADER_CD, "
                ls_sql &= " a.area_man_cd AREAMANAGER_CD, "
                ls_sql &= " a.bros_man_cd BROKERAGEMANAGER_CD, "
                ls_sql &= " a.relation_cd RELATION_CD, "
                ls_sql &= " a.place_i PLACE_I, "
                ls_sql &= " a.class_cd CLASS_CODE, "
                ls_sql &= " a.cust_type_cd CUSTOMER_TYPE_CD, "
                ls_sql &= " e.cust_type_desc CUSTOMER_TYPE_DESC, "
                ls_sql &= " a.introduced_by INTRODUCED_BY_ID "
                ls_sql &= " FROM client_brok_dtl_vw a, client_addr_dtl d,  "
                ls_sql &= " client_custody_type_vw e  "
                ls_sql &= " WHERE a.account_i = d.account_i (+) "
                ls_sql &= " AND a.account_i = e.account_i (+) "
                ls_sql &= " AND a.account_i =  " & ls_clno
            Case 7%
                ' This case alone uses DISTINCT, so duplicate rows produced by the joins collapse
                ' to one.
                ls_sql &= "SELECT DISTINCT a.account_i CLIENT_NO, d.shrt_name CLIENT_NAME, "
                ls_sql &= " a.area_cd AREA_CD, "
                ls_sql &= " a.branch_cd BRANCH_CD, "
                ls_sql &= " a.trader_cd TRADER_CD, "
                ls_sql &= " a.area_man_cd AREAMANAGER_CD, "
                ls_sql &= " a.bros_man_cd BROKERAGEMANAGER_CD, "
                ls_sql &= " a.relation_cd RELATION_CD, "
                ls_sql &= " a.place_i PLACE_I, "
                ls_sql &= " a.class_cd CLASS_CODE, "
                ls_sql &= " a.cust_type_cd CUSTOMER_TYPE_CD, "
                ls_sql &= " e.cust_type_desc CUSTOMER_TYPE_DESC, "
                ls_sql &= " a.introduced_by INTRODUCED_BY_ID "
                ls_sql &= " FROM client_brok_dtl_vw a, client_addr_dtl d, client_custody_type_vw e "
                ls_sql &= " WHERE a.account_i = d.account_i (+) "
                ls_sql &= " AND a.account_i = e.account_i (+) "
                ls_sql &= " AND a.account_i =  " & ls_clno
        End Select
        ' With OracleDataAccess the SQL gets a random suffix and is then encrypted. With any other
        ' gs_DBType the plain text goes to getData unchanged.
        If gs_DBType = "OracleDataAccess" Then
            ' Rnd returns a Single in [0,1), and its string form is kept in the shared
            ' gs_RandomKey. The suffix makes the text to be encrypted differ from call to call.
            gs_RandomKey = CStr(Rnd())
            ' The suffix must be appended before EncryptSql so that it becomes part of the
            ' encrypted text.
            ls_sql = ls_sql & "-" & gs_RandomKey
            ' Logs the plain SQL with its suffix; the second log after encryption records the
            ' ciphertext.
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQL, "CLIENT PHONE DETAILS" & ls_sql)
            ls_sql = CCMService.Common.CommonCryptoEngine.EncryptSql(ls_sql, "CCM")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQL, "CLIENT PHONE DETAILS" & ls_sql)
        End If

        ' Runs the final SQL, whether plain or encrypted, with the global connection settings and
        ' the first entry of ga_DBParams.
        _dt = DBQueryHelper.getData(ls_sql, gs_ConnectionString, gs_DBUser, ga_DBParams(0), ls_msg, gs_DBType)
        Return _dt
    End Function

    ''' <summary>
    ''' KeyPreview, set in Load, routes keys here before the focused control handles them.
    ''' Exceptions from either branch go to gcFinExcep.
    ''' </summary>
    Private Sub frmSendSMS_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape does not close the form. After a Yes confirmation it resets the screen: Close
            ' is disabled, New is enabled, both grids lose their data and columns, the provider
            ' text and default-message box are cleared, and the first tab is shown.
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Close form ?", Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    ' Items are typed as Object, so ItemName and Enabled are resolved late-bound
                    ' at run time.
                    For Each bar As Object In brMainMenu.Items
                        If bar.ItemName = "m_Fle_Close" Then
                            bar.Enabled = False
                        ElseIf bar.ItemName = "m_Fle_New" Then
                            bar.Enabled = True
                        End If
                    Next
                    grconSMSDetail.DataSource = Nothing
                    grconViewLog.DataSource = Nothing
                    grvwSMSDetail.Columns.Clear()
                    grvwViewLog.Columns.Clear()
                    leSMSProvider.Text = ""
                    chkDefaultMessage.Checked = False
                    tbpage.SelectedTabPageIndex = 0
                End If
                ' Exits so that the Escape path never reaches the F1 check below.
                Exit Sub
            End If

            If e.KeyCode = Keys.F1 Then
                ' Each of three tab names maps to a help topic id in CCM.chm next to the
                ' executable. Any other tab gives no help on F1.
                Select Case tbpage.SelectedTabPage.Name
                    Case "tbConnection"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCM.chm", HelpNavigator.TopicId, "9002")
                    Case "tbLog"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCM.chm", HelpNavigator.TopicId, "9003")
                    Case "tbSet"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCM.chm", HelpNavigator.TopicId, "9004")
                End Select
            End If
        Catch ex As Exception
            gcFinExcep(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The position and width are set before the Try, so a failure there is not passed to
    ''' gcFinExcep. The calls below depend on their order: lookups and providers are loaded before a
    ''' provider row is selected and SMSID is read.
    ''' </summary>
    Private Sub frmSendSMS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.Width = 960
        Me.KeyPreview = True
        Try
            ' Button list passed to LD_ToolBar in this order, including the empty entry between
            ' New and Save.
            Dim ar_Tool As New ArrayList
            Dim ls_text As String = ""
            With ar_Tool
                .Add("New")
                .Add("")
                .Add("Save")
                .Add("Exit")
            End With

            _Tool.LD_ToolBar(Me, brMainMenu, Bar1, ar_Tool)

            _cfn.LD_DisableCloseButton(Me.Handle)

            ' Enables every menu item except Close and copies each ItemName into Tag.
            For Each bar As Object In brMainMenu.Items
                If bar.ItemName = "m_Fle_Close" Then
                    bar.Enabled = False
                Else
                    bar.Enabled = True
                End If

                bar.Tag = bar.ItemName
            Next

            gcSetupRepositoryItms()

            ' Grid values are stored as decimals. A null or grayed cell shows as unchecked and
            ' maps to 0.
            chk.ValueChecked = 1D
            chk.ValueUnchecked = 0D
            chk.NullStyle = StyleIndeterminate.Unchecked
            chk.NullText = 0D
            chk.ValueGrayed = 0D

            ' Both dates start at today without a time part. The To date is locked, so only the
            ' From date can be edited.
            dtFromDate.DateTime = (Now).Date
            dtTodate.DateTime = (Now).Date
            Me.dtTodate.Enabled = False

            gcloadLookup()

            chkMessageEdit.Checked = True
            GlobalMsgEdit = True

            gcloadSMSprovider()

            ' Selects the first provider. If the list is empty, EditValue is Nothing and converts
            ' to 0 in SMSID.
            leSMSProvider.ItemIndex = 0
            SMSID = leSMSProvider.EditValue

            'load and start timer for auto-refresh screen
            chkAutoRefresh.CheckState = CheckState.Checked

            ' The box was checked just above, so both blocks run: Start re-enables the timer, and
            ' setting Enabled again leaves it running.
            If chkAutoRefresh.Checked = True Then
                tmAutoRefresh.Enabled = False
                tmAutoRefresh.Start()
            End If

            If chkAutoRefresh.Checked = True Then
                tmAutoRefresh.Enabled = True
            End If

            tbpage.SelectedTabPageIndex = 0

            dtFromDate.Focus()

            ' Sets the Formload entry of WaitForm.Instance to False as the last load step. An
            ' exception earlier skips this line.
            WaitForm.Instance("Formload", Nothing) = False
        Catch ex As Exception
            gcFinExcep(ex, Me)
        End Try
    End Sub
End Class
