' Loads one client's detail grids from the database, one query per grid, and sets up the parent
' client-master form's lookup editors afterwards. Each query follows the same steps: build the SQL
' text, optionally salt, log and encrypt it, fetch a DataTable through gFetchDataTable, copy any
' error into errMsg, and bind the table's DefaultView to a grid control. The parent form
' loFrmClntMaster is shared state: this code reads its role, category and first-name fields and
' calls UpdateLoadedTab and SetRepoGridLookupEdit on it. One query decides the brokerage type, and
' the five brokerage queries after it depend on that value, so that query must run first. Option
' Compare Text makes every = and <> string test below case-insensitive.
Option Compare Text

Imports TORVEDOR.vb_dll.App_Settings
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns
Imports TORVEDOR.vb_dll.CEN
Imports DevExpress.XtraEditors
Imports CCMService.Common


Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs every grid load in a fixed order and reports database errors through errMsg. Each
    ''' failed query overwrites errMsg, so the caller sees only the last error. An exception is not
    ''' written to errMsg; the Catch handles it and skips every load still to come.
    ''' </summary>
    Private Sub BindClientAndContactDetails(ByVal pClntCode As String, ByRef errMsg As String)
        Dim pSQL As String = String.Empty
        Dim pNameInitial As String = String.Empty
        ' Reused by every query without being cleared in this method, so it is the only channel
        ' between gFetchDataTable and errMsg.
        Dim pErrMsg As String = String.Empty
        ' Set from the first row of the firm query below. If that query returns no rows, it stays
        ' String.Empty. That choice decides which of two query shapes the five brokerage grids
        ' use.
        Dim pBrokerageType As String = String.Empty
        Dim pCount As Integer = 0
        ' Row handle from LocateByValue. A negative value means no matching row was found.
        Dim pRowHandle As Integer = 0
        Try
            Dim pdataTable As DataTable

            ' All editing rights and every database load sit inside this role test. When the test
            ' fails, only the lookup editors after End If are set up.
            If loFrmClntMaster.CurrentRoleName = "" Then
                grvwldjobbingbrokerage.OptionsBehavior.Editable = True
                grvwlddeliverybrokerage.OptionsBehavior.Editable = True
                grvwextrabrokerage.OptionsBehavior.Editable = True
                grvwldturnoverbrokerage.OptionsBehavior.Editable = True
                grvwldcarryforbrokerage.OptionsBehavior.Editable = True
                grVwldexchsettings.OptionsBehavior.Editable = True
                grVwldincome.OptionsBehavior.Editable = True
                grVwldnristatus.OptionsBehavior.Editable = True
                grvwldproductinformation.OptionsBehavior.Editable = True
                grvwldreportinfo.OptionsBehavior.Editable = True
                grVwldsegmentinformation.OptionsBehavior.Editable = True
                grVwDebarredEntity.OptionsBehavior.Editable = True
                grVwldsubbrk1and2.OptionsBehavior.Editable = True
                grVwldsubbrk3and4.OptionsBehavior.Editable = True
                grvwldreference.OptionsBehavior.Editable = True
                grvwldcommoditydet.OptionsBehavior.Editable = True
                '18112014 Bankdetails tab added
                If loFrmClntMaster.ClientCategory <> "" Then
                    grVwldbankdetails.OptionsBehavior.Editable = True
                End If
                ' The DP-details grid depends on the global gMasterLoginFlag, not on the client.
                If gMasterLoginFlag = "" Then grVwdpdetails.OptionsBehavior.Editable = True

                pSQL = String.Empty
                pSQL += ""
                pSQL += ""
                pSQL += ""
                ' The client code is joined into the SQL text as it stands, so its exact value
                ' decides which rows come back.
                pSQL = pSQL & "" & pClntCode & ""
                ' When gEncryptSqlFlag is 1, the query is salted, logged and encrypted before the
                ' fetch. The same flag is then passed to gFetchDataTable, so both sides agree on
                ' the format.
                If gEncryptSqlFlag = 1 Then
                    ' Rnd() gives a Single in [0, 1). Its string form is kept in the global
                    ' gSqlSaltValue, so the most recent query's salt stays visible to other code
                    ' after this method returns.
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    ' Logging happens before encryption, so the Query log holds the readable text
                    ' with its salt appended.
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    ' The encrypted string replaces pSQL entirely; from here on only the encrypted
                    ' form is sent.
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                ' Every query uses the same connection string, provider and first schema entry
                ' gDBSchema(0).
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                ' A non-empty error overwrites any earlier one in errMsg. Nothing here stops the
                ' later queries from running.
                If pErrMsg <> "" Then errMsg = pErrMsg
                ' The grid is bound only when rows come back. An empty result leaves the grid's
                ' previous DataSource in place. Rows.Count is read without a Nothing check, so a
                ' Nothing table raises an exception and sends control to the Catch.
                If pdataTable.Rows.Count > 0 Then grConldincome.DataSource = pdataTable.DefaultView
                ' Clears the local reference before the next query reuses the variable. It does
                ' not affect the DefaultView the grid now holds.
                pdataTable = Nothing
                ' Tells the parent form a tab has been loaded. Some loads below call it only when
                ' rows come back; this one calls it every time.
                loFrmClntMaster.UpdateLoadedTab("")

                pSQL = String.Empty
                pSQL += ""
                pSQL += ""
                pSQL += ""
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                If pdataTable IsNot Nothing Then
                    If pdataTable.Rows.Count > 0 Then
                        grConFirmname.DataSource = pdataTable.DefaultView
                        ' Firm details become read-only only when the result has rows. An empty
                        ' result leaves their editable state as it was.
                        grVwfirmdetails.OptionsBehavior.Editable = False
                    End If
                End If
                loFrmClntMaster.UpdateLoadedTab("")
                ' Searches from row handle 0 in the grid's third column (index 2) for the client
                ' code. The comparison follows the grid's own value matching, not Option Compare
                ' Text.
                pRowHandle = grVwfirmdetails.LocateByValue(0, grVwfirmdetails.Columns(2), pClntCode)
                ' Writes 1 into the located row, but only when a row was found. This marks the
                ' current client's own firm row.
                If Not pRowHandle < 0 Then grVwfirmdetails.SetRowCellValue(pRowHandle, grVwfirmdetails.Columns(""), 1)
                ' Left(text, 1) returns the first character, or an empty string when the
                ' first-name box is empty. The suffix is appended in either case, so pNameInitial
                ' is never Nothing.
                pNameInitial = Microsoft.VisualBasic.Left(loFrmClntMaster.loUsrGenInfo.ctxtGenfirstname.Text, 1) & ""

                pSQL = String.Empty
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL = pSQL & "" & pClntCode & ""
                ' This query is keyed on both the client code and the name initial built above.
                ' The general-info tab's first name must therefore be filled before this runs for
                ' the initial to matter.
                pSQL = pSQL & "" & pNameInitial & ""
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                ' Again no Nothing guard; only a table with rows replaces the debarred-entity
                ' grid's data.
                If pdataTable.Rows.Count > 0 Then grConDebarredEntity.DataSource = pdataTable.DefaultView
                pdataTable = Nothing
                loFrmClntMaster.UpdateLoadedTab("")

                pSQL = String.Empty
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                If pdataTable.Rows.Count > 0 Then grconldreportdetails.DataSource = pdataTable.DefaultView
                ' Slot 16 of the user-rights array controls this step. When its test passes, cells
                ' in row handles 2 and 3 of the report grid are overwritten right after binding.
                ' This assumes the report query returns at least four rows.
                If gUserRights(16) = "" Then
                    grvwldreportinfo.SetRowCellValue(2, "", "")
                    grvwldreportinfo.SetRowCellValue(3, "", "")
                End If
                pdataTable = Nothing
                loFrmClntMaster.UpdateLoadedTab("")

                pSQL = String.Empty
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL = pSQL & "" & pClntCode & ""
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                ' From here on, UpdateLoadedTab runs only when the query returns rows, unlike the
                ' earlier loads.
                If pdataTable.Rows.Count > 0 Then
                    grconexchangerelatedsettings.DataSource = pdataTable.DefaultView
                    loFrmClntMaster.UpdateLoadedTab("")
                End If
                pdataTable = Nothing

                pSQL = String.Empty
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL = pSQL & "" & pClntCode & ""
                pSQL += ""
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                If pdataTable.Rows.Count > 0 Then
                    grconldsegmentinformation.DataSource = pdataTable.DefaultView
                    loFrmClntMaster.UpdateLoadedTab("")
                End If
                pdataTable = Nothing

                pSQL = String.Empty
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL = pSQL & "" & pClntCode & ""
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                If pdataTable.Rows.Count > 0 Then
                    grConldexchbase.DataSource = pdataTable.DefaultView
                    loFrmClntMaster.UpdateLoadedTab("")
                End If
                pdataTable = Nothing

                pSQL = String.Empty
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL = pSQL & "" & pClntCode & ""
                pSQL += ""
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                If pdataTable.Rows.Count > 0 Then
                    grconldproductinformation.DataSource = pdataTable.DefaultView
                    loFrmClntMaster.UpdateLoadedTab("")
                    ' Writes into row handle 0 right after binding. This is safe only inside the
                    ' Rows.Count > 0 branch, which guarantees a first row exists.
                    grvwldproductinformation.SetRowCellValue(0, "", "")
                End If
                pdataTable = Nothing

                pSQL = String.Empty
                pSQL += ""
                pSQL += ""
                ' Keyed on the firm lookup's current EditValue, not on the client code. The firm
                ' lookup must hold the right firm before this runs.
                pSQL &= "" & leldfirmname.EditValue & ""
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                ' Only the first row's value is used, trimmed. If the query returns several rows,
                ' the rest are ignored.
                If pdataTable.Rows.Count > 0 Then pBrokerageType = pdataTable.Rows(0)("").ToString.Trim
                pdataTable = Nothing

                ' The brokerage type picks between two query texts for each of the five brokerage
                ' grids: delivery, jobbing, extra, turnover and carry-forward. Each pair differs
                ' only in extra clauses appended in the Else branch.
                If pBrokerageType = "" Then
                    pSQL = String.Empty
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL = pSQL & "" & pClntCode & ""
                    pSQL += ""
                Else
                    pSQL = String.Empty
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL = pSQL & "" & pClntCode & ""
                    pSQL += ""
                    pSQL += ""
                End If
                pSQL += ""
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                If pdataTable.Rows.Count > 0 Then
                    ' Delivery brokerage is bound only when rows come back. The lookup editor
                    ' after it is set up with the client code whether or not rows came back.
                    grconlddeliverybrokerage.DataSource = pdataTable.DefaultView
                    loFrmClntMaster.UpdateLoadedTab("")
                End If
                ' Configures a repository lookup for the brokerage grids using this client's code.
                ' It runs whether or not the delivery query returned rows.
                loFrmClntMaster.SetRepoGridLookupEdit("", pClntCode, "", "")
                pdataTable = Nothing

                If pBrokerageType = "" Then
                    pSQL = String.Empty
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL = pSQL & "" & pClntCode & ""
                    pSQL += ""
                Else
                    pSQL = String.Empty
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL = pSQL & "" & pClntCode & ""
                    pSQL += ""
                    pSQL += ""
                End If
                pSQL += ""
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                If pdataTable.Rows.Count > 0 Then
                    ' Unlike the other blocks, this one does not clear pdataTable afterwards. The
                    ' next query reassigns it anyway.
                    grconldjobbingbrokerage.DataSource = pdataTable.DefaultView
                    loFrmClntMaster.UpdateLoadedTab("")
                End If

                If pBrokerageType = "" Then
                    pSQL = String.Empty
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL = pSQL & "" & pClntCode & ""
                    pSQL += ""
                Else
                    pSQL = String.Empty
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL = pSQL & "" & pClntCode & ""
                    pSQL += ""
                    pSQL += ""
                End If
                pSQL += ""
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                If pdataTable.Rows.Count > 0 Then
                    grconldextrabrokerage.DataSource = pdataTable.DefaultView
                    loFrmClntMaster.UpdateLoadedTab("")
                End If
                pdataTable = Nothing

                If pBrokerageType = "" Then
                    pSQL = String.Empty
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL = pSQL & "" & pClntCode & ""
                    pSQL += ""
                Else
                    pSQL = String.Empty
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL = pSQL & "" & pClntCode & ""
                    pSQL += ""
                    pSQL += ""
                End If
                pSQL += ""
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                If pdataTable.Rows.Count > 0 Then
                    grconldturnoverbrokerage.DataSource = pdataTable.DefaultView
                    loFrmClntMaster.UpdateLoadedTab("")
                End If
                pdataTable = Nothing

                ' The carry-forward query places the client code earlier in the text than the
                ' other four brokerage queries do. It also appends more trailing parts in both
                ' branches.
                If pBrokerageType = "" Then
                    pSQL = String.Empty
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL = pSQL & "" & pClntCode & ""
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                Else
                    pSQL = String.Empty
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL = pSQL & "" & pClntCode & ""
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                    pSQL += ""
                End If
                pSQL += ""
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                If pdataTable.Rows.Count > 0 Then
                    grconldcarryforwardbrokerage.DataSource = pdataTable.DefaultView
                    loFrmClntMaster.UpdateLoadedTab("")
                End If
                pdataTable = Nothing

                pSQL = String.Empty
                pSQL += ""
                pSQL += ""
                pSQL = pSQL & "" & pClntCode & ""
                pSQL += ""
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                If pdataTable.Rows.Count > 0 Then
                    grConldnristatus.DataSource = pdataTable.DefaultView
                    loFrmClntMaster.UpdateLoadedTab("")
                    ' The NRI-status grid's editability is set a second time here, overriding the
                    ' value set at the top. It depends on the client-category lookup's Text or
                    ' EditValue. Or evaluates both sides, so both are read. EditValue is compared
                    ' as an Object, using the text comparison from Option Compare Text.
                    If lelduccclientcategory.Text = "" Or lelduccclientcategory.EditValue = "" Then
                        grVwldnristatus.OptionsBehavior.Editable = True
                    Else
                        grVwldnristatus.OptionsBehavior.Editable = False
                    End If
                End If
                pdataTable = Nothing

                pSQL = String.Empty
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                ' The sub-brokerage grids are keyed on the firm lookup, not the client. Both
                ' queries repeat the same structure and are guarded against a Nothing table.
                pSQL &= "" & leldfirmname.EditValue & ""
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                If pdataTable IsNot Nothing Then
                    ' Bound only when the table exists and has rows. Otherwise the grid keeps its
                    ' earlier data.
                    If pdataTable.Rows.Count > 0 Then grconldsubbrk1and2.DataSource = pdataTable.DefaultView
                End If
                pdataTable = Nothing

                pSQL = String.Empty
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL += ""
                pSQL &= "" & leldfirmname.EditValue & ""
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                If pdataTable IsNot Nothing Then
                    If pdataTable.Rows.Count > 0 Then grConldsubbrk3and4.DataSource = pdataTable.DefaultView
                End If
                pdataTable = Nothing

                pSQL = String.Empty
                pSQL += ""
                ' Appends sixteen values, 5 through 20 inclusive, each wrapped in the same fixed
                ' text. The size of the SQL text grows with this range.
                For pIndex As Integer = 5 To 20
                    pSQL = pSQL & "" & pIndex & ""
                Next
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                If pdataTable IsNot Nothing Then
                    If pdataTable.Rows.Count > 0 Then
                        grconldreference.DataSource = pdataTable.DefaultView
                        ' After binding, columns 0 and 2 of the reference grid are made read-only,
                        ' while the grid itself stays editable from the top of the method.
                        grvwldreference.Columns(0).OptionsColumn.AllowEdit = False
                        grvwldreference.Columns(2).OptionsColumn.AllowEdit = False
                    End If
                End If
                pdataTable = Nothing

                pSQL = String.Empty
                ' Assigning over the String.Empty from the line above makes that first assignment
                ' have no effect; the query starts from this text.
                pSQL = ""
                pSQL += ""
                pSQL += ""
                If gEncryptSqlFlag = 1 Then
                    gSqlSaltValue = CStr(Rnd())
                    pSQL = pSQL & "" & gSqlSaltValue
                    Logger.WriteLog(LogCategory.Query, "" & pSQL)
                    pSQL = CommonCryptoEngine.EncryptSql(pSQL, "")
                End If
                pdataTable = gFetchDataTable(pSQL, gConnectionString, gDBProvider, gDBSchema(0), pErrMsg, gEncryptSqlFlag)
                If pErrMsg <> "" Then errMsg = pErrMsg
                If pdataTable IsNot Nothing Then
                    If pdataTable.Rows.Count > 0 Then
                        grconldcommoditydet.DataSource = pdataTable.DefaultView
                        ' Sizes every commodity column to its content. This runs only when data
                        ' was bound, so an empty result keeps the old widths.
                        grvwldcommoditydet.BestFitColumns()
                    End If
                End If
                ' The commodity load finishes the role-gated section with one more lookup setup
                ' and a tab update.
                loFrmClntMaster.SetRepoGridLookupEdit("", "", "", "")
                loFrmClntMaster.UpdateLoadedTab("")
                pdataTable = Nothing
            End If

            ' These lookup setups run for every caller, whether or not the role test passed. Their
            ' arguments come from the client code and the firm lookup, so a client with no loaded
            ' grids still gets configured editors.
            loFrmClntMaster.SetRepoGridLookupEdit("", "", "", "")
            loFrmClntMaster.SetRepoGridLookupEdit("", "", "", "")
            loFrmClntMaster.SetRepoGridLookupEdit("", "", "", "")
            loFrmClntMaster.SetRepoGridLookupEdit("", "", "", "")
            loFrmClntMaster.SetRepoGridLookupEdit("", "", "", "")
            loFrmClntMaster.SetRepoGridLookupEdit("", "", "", "")
            loFrmClntMaster.SetRepoGridLookupEdit("", pClntCode, "", "")
            ' Calls ToString on the firm lookup's EditValue. If the lookup holds Nothing, this
            ' throws before the remaining setups and the final UpdateLoadedTab, and control goes
            ' to the Catch.
            loFrmClntMaster.SetRepoGridLookupEdit("", leldfirmname.EditValue.ToString.Trim, "", "")
            loFrmClntMaster.SetRepoGridLookupEdit("", "", "", "")
            loFrmClntMaster.SetRepoGridLookupEdit("", pClntCode, "", "")
            loFrmClntMaster.SetRepoGridLookupEdit("", "", "", "")
            loFrmClntMaster.UpdateLoadedTab("")

        Catch ex As Exception
            ' Any exception from a fetch, a grid call or a lookup setup ends the method here.
            ' errMsg is left with whatever the earlier queries wrote.
            gSubHandleExcptn(ex, Nothing)
        End Try

    End Sub
End Class
