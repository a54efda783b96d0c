' Loads reference-log rows created between the two date pickers, sorted by creation time, and
' shows them in the view-log grid. ExecuteQuery reports failure through strErrMsg, which is shown
' in a message box. On success the table is kept in dtASHREfLogin and bound to grconViewLog. The
' grid's columns are set up only when rows come back. Option Compare Text makes this file's string
' comparisons case-insensitive.
Option Compare Text

Imports TORVEDOR.clsDllCCM
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns
Imports CCMService.Common

Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the latest search result; the grid binds to its DefaultView, so replacing this table
    ''' changes what the grid shows at the next rebind.
    ''' </summary>
    Dim dtASHREfLogin As DataTable
    ''' <summary>
    ''' Check-box editor that is given to the CHECK_BOX column each time rows load; this method only
    ''' reads it.
    ''' </summary>
    Dim rpichkViewLog As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Private Sub ASHREfLogin()

        Try
            Dim strErrMsg As String = ""
            Dim strQuery As String = ""
            strQuery = ""
            strQuery = strQuery & " SELECT CS_CON_NUM, CA_CRT_DT, CA_CRT_BY_PRSN,  "
            strQuery = strQuery & vbCrLf & " CS_SRC_CDE, CA_ASH_RFRNC,   "
            strQuery = strQuery & vbCrLf & " CS_ASH_TYPE, CS_ASH_ACTN_CDE, CA_ACTN_MSG,   "
            strQuery = strQuery & vbCrLf & " CS_DLVRY_CHNL, CS_DLVRY_CHNL_VALUE  "
            strQuery = strQuery & vbCrLf & " FROM CBS_TBL_TASH_REF_LOG "
            ' The DateTime values are embedded as invariant-culture ISO text, so the
            ' literal does not depend on the current culture's date format.
            strQuery = strQuery & vbCrLf & " Where CA_CRT_DT >= '" & dtFromDate.DateTime.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' "
            ' Both bounds are inclusive, so a row stamped at exactly either picker's second is
            ' kept; picker times are cut to whole seconds by the format string.
            strQuery = strQuery & vbCrLf & " And CA_CRT_DT <= '" & dtTodate.DateTime.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' "

            strQuery = strQuery & vbCrLf & "  Order By CA_CRT_DT  "

            If GS_LOGIN_USRNAME = "PADADH" Then
                GS_LOGIN_NO = Rnd()
                strQuery = strQuery & " AND LR_LOGIN_NO=" & GS_LOGIN_NO
                Call Logger.WriteLog(LogCategory.Information, "THIS METHOD IS CALLED IN scrn_loginreport_distribute : " & strQuery)
                strQuery = CommonCryptoEngine.EncryptSql(strQuery, "SQL_ENCRYPTION_KEY")
                Call Logger.WriteLog(LogCategory.Information, "THIS METHOD IS CALLED IN scrn_loginreport_distribute : " & strQuery)
            End If

            ' The provider, the connection setting, the first gUserID entry and the login name all
            ' go to ExecuteQuery; errors come back in strErrMsg rather than as exceptions.
            dtASHREfLogin = ExecuteQuery(strQuery, gProviderName, gDNS, gUserID(0), strErrMsg, GS_LOGIN_USRNAME)

            ' Either an error message or a missing table stops the load before the grid is
            ' touched, so the grid keeps showing its previous rows.
            If strErrMsg <> "" OrElse dtASHREfLogin Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show(strErrMsg)
                Exit Sub
            End If

            ' The grid is rebound on every search; column setup below runs only when rows
            ' come back.
            grconViewLog.DataSource = dtASHREfLogin.DefaultView
            ' An empty result still replaces the grid's rows but leaves the column setup
            ' untouched.
            If dtASHREfLogin.Rows.Count > 0 Then


                grconViewLog.DataSource = dtASHREfLogin.DefaultView

                setGridProperties(grvwViewLog)
                grvwViewLog.OptionsBehavior.Editable = True
                setGridProperties(grvwViewLog)
                grvwViewLog.Columns("CHECK_BOX").ColumnEdit = rpichkViewLog
                ' Columns here are found by position, so changing the column order of the bound
                ' table changes which columns get these widths and read-only flags.
                grvwViewLog.Columns(0).Width = 100
                grvwViewLog.Columns(0).OptionsColumn.ReadOnly = True
                grvwViewLog.Columns(1).Width = 150
                grvwViewLog.Columns(1).OptionsColumn.ReadOnly = True
                grvwViewLog.Columns("CA_CRT_BY_PRSN").Visible = False
                grvwViewLog.Columns("CS_SRC_CDE").Visible = False
                grvwViewLog.Columns(2).OptionsColumn.ReadOnly = True
                grvwViewLog.Columns(3).Width = 100
                grvwViewLog.Columns(3).OptionsColumn.ReadOnly = True
                grvwViewLog.Columns(4).Width = 150
                grvwViewLog.Columns(4).OptionsColumn.ReadOnly = True
                grvwViewLog.Columns(5).OptionsColumn.ReadOnly = True
                grvwViewLog.Columns(5).Width = 100
                grvwViewLog.Columns(6).OptionsColumn.ReadOnly = True
                grvwViewLog.Columns(6).Width = 150
                grvwViewLog.Columns(8).Width = 100


                grvwViewLog.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
            End If

        Catch ex As Exception
            ' Any exception is logged with this form and the method returns without telling the
            ' user.
            Call WriteExceptionLog(ex, Me)
        End Try
    End Sub

End Class
