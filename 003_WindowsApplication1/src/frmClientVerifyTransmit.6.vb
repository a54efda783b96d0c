' Loads the data for the client verification form: it builds an Oracle query from global settings,
' loads it into dtVerifyClient, and binds that table to the main grid. When gblUser matches the
' fixed user value, it fills CLIENT_NAME one row at a time and shows two extra columns. Column
' captions, the summary labels and the button states are set after the main grid is bound. Three
' more queries then fill the read-only back office, CDSL and NSDL grids. Option Compare Text makes
' every string "=" in this file case-insensitive, so the gblUser and gblQueue tests match any
' letter case.
Option Compare Text

Imports System.Net.WebRequestMethods
Imports System.Security.Cryptography
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports System.Data.OleDb
Imports CCMService.Entity
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Types
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Authentication
Imports System.ServiceModel

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid

Partial Public Class frmClientVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The steps run in order inside one Try. If any step throws, ShowErrMessage reports it and the
    ''' steps after it do not run, so the grids and labels those steps would set keep their earlier
    ''' contents.
    ''' </summary>
    Private Sub LoadVerificationGridData()
        Try
            Dim strSQL As String
            Dim strError As String = Nothing
            ' Chooses between two query shapes based on the queue. Both shapes select the same
            ' leading columns and end with the same ORDER BY.
            If gblQueue = "BRIMELIN" Then
                strSQL = "SELECT CLIENT_GUARDIAN_ID, PAID_BY_EST, HUD_1_AMT, DEBT_RECEIVED_AMT, DRAFTMASTERID, "
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL = ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                ' The sort puts rows with the same CCM_ID together, then orders them by guardian
                ' and by HUD_1_AMT.
                strSQL &= " ORDER BY CCM_ID, CLIENT_GUARDIAN_ID, HUD_1_AMT"
            Else
                ' In this branch, several fragments are added only when gblUser matches the fixed
                ' user value. These include the source of the PAYMENT_TYPE and DEBT_CURRENT_AMT
                ' columns, which the grid code below expects for that user.
                strSQL = "SELECT CLIENT_GUARDIAN_ID, PAID_BY_EST, HUD_1_AMT, DEBT_RECEIVED_AMT, DRAFTMASTERID, "
                If gblSettings(16) = "" Then strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                If gblUser = "BRIMELIN" Then strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                If gblUser = "BRIMELIN" Then
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                End If
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                If gblUser = "BRIMELIN" Then
                    strSQL &= ""
                    strSQL &= ""
                End If
                strSQL &= ""
                strSQL &= "SELECT CLIENT_GUARDIAN_ID, PAID_BY_EST, HUD_1_AMT, DEBT_RECEIVED_AMT, DRAFTMASTERID, "
                If gblSettings(16) = "" Then strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                If gblUser = "BRIMELIN" Then strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                If gblUser = "BRIMELIN" Then
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= ""
                End If
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                strSQL &= ""
                If gblUser = "BRIMELIN" Then
                    strSQL &= ""
                    strSQL &= ""
                End If
                ' Adds the extra clauses and the BuildFilter output only when the environment is
                ' Production and setting 16 also matches, so other environments run the query
                ' without them.
                If gblEnvironment = AppEnvironment.Production And gblSettings(16) = "" Then
                    strSQL &= ""
                    strSQL &= ""
                    strSQL &= BuildFilter("", "")
                End If
                ' This ORDER BY is appended after any filter clauses, so it stays the last clause
                ' of the statement.
                strSQL &= " ORDER BY CCM_ID, CLIENT_GUARDIAN_ID, HUD_1_AMT"
            End If
            ' Each query in this method repeats the same pattern when gblEncryptSQL is 1. Rnd()
            ' returns a Single in [0, 1), so the suffix differs on each call and the encrypted
            ' text differs even for the same query. gblRandomKey is shared global state, and every
            ' query overwrites it.
            If gblEncryptSQL = 1 Then
                gblRandomKey = CStr(Rnd())
                strSQL = strSQL & "" & gblRandomKey
                Logger.WriteLog(LogCategory.Debug, "" & strSQL)
                ' The plain statement is logged at Debug level before encryption and the encrypted
                ' form after it, so a debug log shows both.
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "")
                Logger.WriteLog(LogCategory.Debug, "" & strSQL)
            End If
            ' gblEncryptSQL is passed along with the statement, so the data layer receives the
            ' same flag that decided whether the text was encrypted.
            dtVerifyClient = clsDBO.OracleDataTable(strSQL, gblConnString, gblSessionID, gblServiceURL(0), strError, gblEncryptSQL)
            ' The per-row name lookup runs only for the matching user and only when the query
            ' returned a table.
            If gblUser = "BRIMELIN" AndAlso Not dtVerifyClient Is Nothing Then
                Dim mGuardianID As String
                Dim mVerifyID As String
                Dim mOldValue As String
                Dim mClientName As String
                ' The range runs from 0 to Rows.Count - 1, so an empty table skips the loop.
                For cnt = 0 To dtVerifyClient.Rows.Count() - 1
                    mGuardianID = dtVerifyClient.Rows(cnt).Item("CLIENT_GUARDIAN_ID").ToString()
                    mVerifyID = dtVerifyClient.Rows(cnt).Item("CCM_ID").ToString()
                    mOldValue = dtVerifyClient.Rows(cnt).Item("HUD_1_AMT").ToString()
                    ' mVerifyID is a String compared with the number 2, so Visual Basic converts
                    ' it to a number for the test. Only rows whose CCM_ID equals 2 get a name
                    ' lookup.
                    If (mVerifyID = 2) Then
                        strSQL = String.Empty
                        ' Single quotes in the guardian ID are doubled before it is placed inside
                        ' the quoted literal. mVerifyID is 2 at this point, so it goes into the
                        ' PAID_BY_EST test unquoted, as a number.
                        strSQL = strSQL & "SELECT TO_CHAR(CLIENT_NAME) AS CLIENT_NAME FROM TBLCLIENTMASTER  WHERE CLIENT_GUARDIAN_ID = '" & mGuardianID.Trim().Replace("'", "''") & "' AND PAID_BY_EST = " & mVerifyID.Trim() & " AND TRANSACTION_CODE = 'TN' "
                        If gblEncryptSQL = 1 Then
                            gblRandomKey = CStr(Rnd())
                            strSQL = strSQL & "" & gblRandomKey
                            Logger.WriteLog(LogCategory.Debug, "" & strSQL)
                            strSQL = CommonCryptoEngine.EncryptSql(strSQL, "")
                            Logger.WriteLog(LogCategory.Debug, "" & strSQL)
                        End If
                        ' GetRecord runs the lookup statement and returns the value that becomes
                        ' the row's CLIENT_NAME. The flag is passed in the same way as for the
                        ' main query.
                        Dim objValidate As New clsValidate
                        mClientName = objValidate.GetRecord(strSQL, gblEncryptSQL)
                        ' The looked-up client name is written into CLIENT_NAME and replaces the
                        ' value read from the query.
                        dtVerifyClient.Rows(cnt).Item("CLIENT_NAME") = mClientName
                    End If
                Next
            End If
            ' The grid is bound and configured only when rows came back. A null or empty result
            ' clears the DataSource instead, so the column setup below never runs against missing
            ' columns.
            If Not dtVerifyClient Is Nothing Then
                If dtVerifyClient.Rows.Count > 0 Then
                    grConVerifyClient.DataSource = dtVerifyClient.DefaultView
                    ' BeginUpdate and EndUpdate bracket the column changes so the grid is redrawn
                    ' once, at EndUpdate.
                    grConVerifyClient.BeginUpdate()
                    With grVwVerifyClient
                        ' The grid columns are looked up by name after DataSource is set. Each of
                        ' these names must therefore exist in the returned table.
                        .Columns("CLIENT_GUARDIAN_ID").OptionsColumn.AllowEdit = False
                        .Columns("PAID_BY_EST").OptionsColumn.AllowEdit = False
                        .Columns("CLIENT_NAME").Visible = True
                        ' This overrides the AllowEdit = False set two lines above. The later
                        ' setting wins, so PAID_BY_EST is editable while CLIENT_GUARDIAN_ID,
                        ' HUD_1_AMT and DEBT_RECEIVED_AMT are locked.
                        .Columns("PAID_BY_EST").OptionsColumn.AllowEdit = True
                        .Columns("CLIENT_NAME").Caption = "NEW CLIENT"
                        .Columns("ITEM_NAME").Visible = True
                        .Columns("CCM_ID").Visible = False
                        .Columns("CATEGORY_NAME").Visible = True
                        If gblUser = "BRIMELIN" Then
                            .Columns("PAYMENT_TYPE").Visible = True
                            .Columns("DEBT_CURRENT_AMT").Visible = True
                        End If
                        .Columns("HUD_1_AMT").Visible = True
                        .Columns("HUD_1_AMT").OptionsColumn.AllowEdit = False
                        .Columns("DEBT_RECEIVED_AMT").Visible = True
                        .Columns("DEBT_RECEIVED_AMT").OptionsColumn.AllowEdit = False
                        .Columns("DRAFTMASTERID").Visible = False
                        .Columns("DRAFT_ID").Visible = False
                        .Columns("SUB_ITEM_NAME").Visible = False
                        .Columns("DEBT_SCHEDULED_AMT").Visible = False

                        ' Fixes the left-to-right order of the visible columns, from 0 to 6. The
                        ' matching user also gets PAYMENT_TYPE at 7 and DEBT_CURRENT_AMT at 8.
                        .Columns("CLIENT_GUARDIAN_ID").VisibleIndex = 0
                        .Columns("PAID_BY_EST").VisibleIndex = 1
                        .Columns("CLIENT_NAME").VisibleIndex = 2
                        .Columns("ITEM_NAME").VisibleIndex = 3
                        .Columns("CATEGORY_NAME").VisibleIndex = 4
                        .Columns("HUD_1_AMT").VisibleIndex = 5
                        .Columns("DEBT_RECEIVED_AMT").VisibleIndex = 6
                        If gblUser = "BRIMELIN" Then
                            .Columns("PAYMENT_TYPE").VisibleIndex = 7
                            .Columns("DEBT_CURRENT_AMT").VisibleIndex = 8
                        End If
                        .ShowFindPanel()
                        .OptionsMenu.EnableColumnMenu = True
                    End With
                    ' Users can sort, filter and group, but they cannot drag columns out of the
                    ' order set above.
                    Dim co As GridOptionsCustomization = grVwVerifyClient.OptionsCustomization
                    co.AllowColumnMoving = False
                    co.AllowSort = True
                    co.AllowFilter = True
                    co.AllowGroup = True
                    'Use checked list filter popups
                    Dim i As Integer
                    ' Gives every column a checklist filter popup, including hidden columns such
                    ' as CCM_ID and DRAFT_ID.
                    For i = 0 To grVwVerifyClient.Columns.Count - 1
                        grVwVerifyClient.Columns(i).OptionsFilter.FilterPopupMode =
                        FilterPopupMode.CheckedList
                    Next
                    ' Enable multiple row selection
                    With grVwVerifyClient.OptionsSelection
                        ' Row-based multi-select lets the user pick several clients at once.
                        .MultiSelect = True
                        .MultiSelectMode = GridMultiSelectMode.RowSelect
                    End With
                    grVwVerifyClient.OptionsView.ShowAutoFilterRow = True
                    grConVerifyClient.EndUpdate()
                Else
                    grConVerifyClient.DataSource = Nothing
                End If
            Else
                grConVerifyClient.DataSource = Nothing
            End If
            Dim strRowCount As String
            ' A null table reports "0". An empty table also reports "0" through Rows.Count.
            strRowCount = If(dtVerifyClient Is Nothing, "0", dtVerifyClient.Rows.Count.ToString())
            lblText1.Text = "Number of Clients that belong to this CCM : " & strRowCount
            ' The second label and mncount are both reset to 0 here, so the displayed count and
            ' the counter start in step after each load.
            lblText2.Text = "Number of Clients that will move to New CCM : " & CStr(0)
            mncount = 0
            ' After a load, Refresh is disabled while Save, Excel and Exit are enabled.
            cmdRefresh.Enabled = False
            cmdSave.Enabled = True
            cmdExcel.Enabled = True
            cmdExit.Enabled = True
            ' Captions are set on the DataTable columns themselves. The CLIENT_NAME caption
            ' matches the one set on the grid column earlier. PAYMENT_TYPE and DEBT_CURRENT_AMT
            ' are captioned only for the matching user, because only that user's query selects
            ' them.
            If Not dtVerifyClient Is Nothing Then
            dtVerifyClient.Columns("CLIENT_GUARDIAN_ID").Caption = ""
            dtVerifyClient.Columns("PAID_BY_EST").Caption = ""
            dtVerifyClient.Columns("").Caption = ""
            dtVerifyClient.Columns("CLIENT_NAME").Caption = "NEW CLIENT"
            dtVerifyClient.Columns("CLIENT_GUARDIAN_ID").Caption = ""
            dtVerifyClient.Columns("DEBT_SCHEDULED_AMT").Caption = ""
            dtVerifyClient.Columns("ITEM_NAME").Caption = ""
            dtVerifyClient.Columns("CCM_ID").Caption = ""
            dtVerifyClient.Columns("CATEGORY_NAME").Caption = ""
            dtVerifyClient.Columns("HUD_1_AMT").Caption = ""
            dtVerifyClient.Columns("DEBT_RECEIVED_AMT").Caption = ""
            If gblUser = "BRIMELIN" Then
                dtVerifyClient.Columns("PAYMENT_TYPE").Caption = ""
                dtVerifyClient.Columns("DEBT_CURRENT_AMT").Caption = ""
            End If
            End If
            ' The three queries that follow each start from an empty strSQL, apply the same
            ' optional encryption, load a table through GetDataTable, and bind it read-only.
            strSQL = String.Empty
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            If gblEncryptSQL = 1 Then
                gblRandomKey = CStr(Rnd())
                strSQL = strSQL & "" & gblRandomKey
                Logger.WriteLog(LogCategory.Debug, "" & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "")
                Logger.WriteLog(LogCategory.Debug, "" & strSQL)
            End If
            ' dtBackOffice is used right after loading without a null check, so a null result
            ' would raise an exception and end up in the Catch.
            dtBackOffice = GetDataTable(strSQL, gblEncryptSQL)
            GrConLDBackOffice.DataSource = dtBackOffice.DefaultView
            GrVwLDBackOffice.OptionsBehavior.Editable = False
            ' FormatGridView is applied after the DataSource is bound, so it works on the columns
            ' generated from this table.
            FormatGridView(GrVwLDBackOffice)
            strSQL = String.Empty
            strSQL = ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            If gblEncryptSQL = 1 Then
                gblRandomKey = CStr(Rnd())
                strSQL = strSQL & "" & gblRandomKey
                Logger.WriteLog(LogCategory.Debug, "" & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "")
                Logger.WriteLog(LogCategory.Debug, "" & strSQL)
            End If
            ' The CDSL grid follows the same steps as the back office grid: load, bind the
            ' DefaultView, make it read-only, then format it.
            dtCDSL = GetDataTable(strSQL, gblEncryptSQL)
            GrConLDCDSL.DataSource = dtCDSL.DefaultView
            GrVwLDCDSL.OptionsBehavior.Editable = False
            FormatGridView(GrVwLDCDSL)
            strSQL = String.Empty
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            strSQL &= ""
            If gblEncryptSQL = 1 Then
                gblRandomKey = CStr(Rnd())
                strSQL = strSQL & "" & gblRandomKey
                Logger.WriteLog(LogCategory.Debug, "" & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "")
                Logger.WriteLog(LogCategory.Debug, "" & strSQL)
            End If
            ' The NSDL grid is the last step of the method. A failure in either earlier grid load
            ' means this one is not refreshed.
            dtNSDL = GetDataTable(strSQL, gblEncryptSQL)
            GrConLDNSDL.DataSource = dtNSDL.DefaultView
            GrVwLDNSDL.OptionsBehavior.Editable = False
            FormatGridView(GrVwLDNSDL)
        Catch ex As Exception
            ' The exception is shown against this form, and the method then returns normally to
            ' its caller.
            ShowErrMessage(ex, Me)
        End Try
    End Sub
End Class
