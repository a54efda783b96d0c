' Checks the two CKYC declaration date editors against v_mst and fills several lookup editors with
' rcm rows when their handles are first created. Each handler builds an SQL string and runs it
' through BALFactory.GetSubscriberTableData with the shared com_ connection, timeout and debug
' settings. When com_DebugMode is 1, the handler appends com_ParameterSeprator and a random
' number, logs the plain text, and then encrypts the string with CommonCryptoEngine.EncryptSql
' before sending it. Option Compare Text makes the string equality tests in this file compare
' case-insensitively. Exceptions go to com_LogError instead of reaching the event caller.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPrinting
Imports System.DateTime
Imports CCMService
Imports CCMService.Common
Imports System.Security.Cryptography

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Fields"
#End Region


    Private Sub ddpshkycDeclarationDate_Validating(sender As Object, e As CancelEventArgs) Handles ddpshkycDeclarationDate.Validating
        Try
            Dim ls_DueQuery As String = "", ldt_Due_Query_Result As DataTable, ls_Due_Ref_Name As String = ""
            ' No query runs while the session has no period or the editor is blank. e.Cancel is
            ' never set in this handler, so validation never keeps focus in the editor.
            If com_Session.PeriodID = "" Or sender.EditValue.ToString = "" Then
                Exit Sub
            End If
            ls_DueQuery = ""

            ' The editor text goes straight into the literal with single quotes doubled, and
            ' TO_DATE reads it as day/month/year, so 05/03 in the first five characters means the
            ' fifth day of the third month.
            ls_DueQuery = ls_DueQuery & " select v_mst.*  from v_mst where v_mst.CKYCDeclarationDate=TO_DATE('" & ddpshkycDeclarationDate.Text.Replace("'", "''") & "','dd/mm/yyyy')"
            ' In debug mode the text is logged before encryption, so the log holds the readable
            ' query while the data layer receives the encrypted form.
            If com_DebugMode = 1 Then
                com_seqnum = Rnd()
                ls_DueQuery = ls_DueQuery & com_ParameterSeprator & com_seqnum
                Logger.WriteLog(LogCategory.Debug, "MainForm-gcapproval-(Sql) " & ls_DueQuery)
                ls_DueQuery = CommonCryptoEngine.EncryptSql(ls_DueQuery, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            End If
            ' ls_Due_Ref_Name is passed to the data layer along with the query and the com_
            ' connection settings.
            ldt_Due_Query_Result = BALFactory.GetSubscriberTableData(ls_DueQuery, com_ConnectionBit, com_dbconnection, com_CommandTimeOut(0), ls_Due_Ref_Name, com_DebugMode)
            ' Only the first returned row is checked. If Today's Timestamp is earlier than Expiry
            ' Date, the empty branch does nothing. If it is equal or later, the user sees the
            ' message. When no row matches, Rows(0) throws and the catch below logs the exception.
            If DateTime.Compare(ldt_Due_Query_Result.Rows(0).Item("Today's Timestamp"), ldt_Due_Query_Result.Rows(0).Item("Expiry Date")) < 0 Then
            Else
                Dim dr As DialogResult = XtraMessageBox.Show("Password has been expired, please change the password", "INFORMATION")
                ' gbullogin is resolved on sender at run time through late binding, so this line
                ' compiles whatever the editor type is.
                sender.gbullogin()
                Exit Sub
            End If
        Catch ex As Exception
            com_LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the previous handler step for step. The only difference is that the SQL reads the
    ''' date text from ddpthkycDeclarationDate.
    ''' </summary>
    Private Sub ddpthkycDeclarationDate_Validating(sender As Object, e As CancelEventArgs) Handles ddpthkycDeclarationDate.Validating
        Try
            Dim ls_DueQuery As String = "", ldt_Due_Query_Result As DataTable, ls_Due_Ref_Name As String = ""
            If com_Session.PeriodID = "" Or sender.EditValue.ToString = "" Then
                Exit Sub
            End If
            ls_DueQuery = ""

            ls_DueQuery = ls_DueQuery & " select v_mst.*  from v_mst where v_mst.CKYCDeclarationDate=TO_DATE('" & ddpthkycDeclarationDate.Text.Replace("'", "''") & "','dd/mm/yyyy')"
            If com_DebugMode = 1 Then
                com_seqnum = Rnd()
                ls_DueQuery = ls_DueQuery & com_ParameterSeprator & com_seqnum
                Logger.WriteLog(LogCategory.Debug, "MainForm-gcapproval-(Sql) " & ls_DueQuery)
                ls_DueQuery = CommonCryptoEngine.EncryptSql(ls_DueQuery, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            End If
            ldt_Due_Query_Result = BALFactory.GetSubscriberTableData(ls_DueQuery, com_ConnectionBit, com_dbconnection, com_CommandTimeOut(0), ls_Due_Ref_Name, com_DebugMode)

            ' Same rule as in the first handler: the message and the gbullogin call happen once
            ' the timestamp reaches or passes the expiry date.
            If DateTime.Compare(ldt_Due_Query_Result.Rows(0).Item("Today's Timestamp"), ldt_Due_Query_Result.Rows(0).Item("Expiry Date")) < 0 Then
            Else
                Dim dr As DialogResult = XtraMessageBox.Show("Password has been expired, please change the password", "INFORMATION")
                sender.gbullogin()
                Exit Sub
            End If
        Catch ex As Exception
            com_LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves three lookup editors, and sender is used late-bound. The DataSource check
    ''' means each editor queries only once, so a recreated handle keeps the first result.
    ''' </summary>
    Private Sub lefhkraupdatetype_HandleCreated(sender As Object, e As EventArgs) Handles lefhkraupdatetype.HandleCreated, leshkraupdatetype.HandleCreated, lethkraupdatetype.HandleCreated
        Dim ls_SQL As String = "", ls_err As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    ' rcm_name is aliased as rcm_fer_id, which becomes the display member, while
                    ' rcm_id stays the stored value.
                    ls_SQL = ls_SQL & " select rcm_id as rcm_id,rcm_name as rcm_fer_id from rcm where RCM_PGR_ID = '108'"
                    If com_DebugMode = 1 Then
                        com_seqnum = Rnd()
                        ls_SQL = ls_SQL & com_ParameterSeprator & com_seqnum
                        Logger.WriteLog(LogCategory.Debug, "MainForm-gcapproval-(Sql) " & ls_SQL)
                        ls_SQL = CommonCryptoEngine.EncryptSql(ls_SQL, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                    End If
                    ' The editor binds to the DefaultView of the returned table, not to the table
                    ' itself.
                    .Properties.DataSource = BALFactory.GetSubscriberTableData(ls_SQL, com_ConnectionBit, com_dbconnection, com_CommandTimeOut(0), ls_err, com_DebugMode).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("rcm_id", 10, "ID"))
                    .Properties.Columns.Add(New LookUpColumnInfo("rcm_fer_id", 10, "Value"))
                    .Properties.DisplayMember = "rcm_fer_id"
                    .Properties.ValueMember = "rcm_id"
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Column 0 is the rcm_id column added just above. Hiding it leaves only the
                    ' Value text in the popup.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            com_LogError(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' The editor loads only while DataSource is Nothing, so it is filled once per control
    ''' instance.
    ''' </summary>
    Private Sub leCKYCGender_HandleCreated(sender As Object, e As EventArgs) Handles leCKYCGender.HandleCreated
        Dim ls_SQL As String = "", ls_err As String = ""
        Try
            If Me.leCKYCGender.Properties.DataSource Is Nothing Then
                ' The aliases swap the meaning of the names: rcm_fer_id holds rcm_id and
                ' rcm_pgr_id holds rcm_name.
                ls_SQL = ls_SQL & " select rcm_id as rcm_fer_id, rcm_name as rcm_pgr_id"
                ls_SQL = ls_SQL & " from rcm where RCM_PGR_ID = '447'"

                If com_DebugMode = 1 Then
                    com_seqnum = Rnd()
                    ls_SQL = ls_SQL & com_ParameterSeprator & com_seqnum
                    Logger.WriteLog(LogCategory.Debug, "MainForm-gcapproval-(Sql) " & ls_SQL)
                    ls_SQL = CommonCryptoEngine.EncryptSql(ls_SQL, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                End If
                With Me.leCKYCGender
                    .Properties.DataSource = BALFactory.GetSubscriberTableData(ls_SQL, com_ConnectionBit, com_dbconnection, com_CommandTimeOut(0), ls_err, com_DebugMode).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("rcm_pgr_id", 10, "Value"))
                    .Properties.DisplayMember = "rcm_pgr_id"
                    ' Display and value members are both the name column, so EditValue stores the
                    ' name text rather than the rcm_id.
                    .Properties.ValueMember = "rcm_pgr_id"
                    ' Pressing Space closes the popup.
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            com_LogError(ex, Nothing)
        End Try

    End Sub

    Private Sub leRiskAssessmenttype_HandleCreated(sender As Object, e As EventArgs) Handles leRiskAssessmenttype.HandleCreated
        Dim ls_SQL As String = "", ls_err As String = ""
        Try
            If Me.leRiskAssessmenttype.Properties.DataSource Is Nothing Then
                ' Five rcm groups are merged into one list. UNION drops rows that repeat exactly
                ' across groups, so a name listed with the same id in two groups appears once.
                ls_SQL = ls_SQL & " select rcm_id as rcm_fer_id, rcm_name as rcm_pgr_id from rcm where rcm_pgr_id = '114'"
                ls_SQL = ls_SQL & " union select rcm_id as rcm_fer_id, rcm_name as rcm_pgr_id from rcm where rcm_pgr_id = '786'"
                ls_SQL = ls_SQL & " union select rcm_id as rcm_fer_id, rcm_name as rcm_pgr_id from rcm where rcm_pgr_id = '832'"
                ls_SQL = ls_SQL & " union select rcm_id as rcm_fer_id, rcm_name as rcm_pgr_id from rcm where rcm_pgr_id = '460'"
                ls_SQL = ls_SQL & " union select rcm_id as rcm_fer_id, rcm_name as rcm_pgr_id from rcm where rcm_pgr_id = '1096'"
                If com_DebugMode = 1 Then
                    com_seqnum = Rnd()
                    ls_SQL = ls_SQL & com_ParameterSeprator & com_seqnum
                    Logger.WriteLog(LogCategory.Debug, "MainForm-gcapproval-(Sql) " & ls_SQL)
                    ls_SQL = CommonCryptoEngine.EncryptSql(ls_SQL, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                End If
                With Me.leRiskAssessmenttype
                    .Properties.DataSource = BALFactory.GetSubscriberTableData(ls_SQL, com_ConnectionBit, com_dbconnection, com_CommandTimeOut(0), ls_err, com_DebugMode).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("rcm_pgr_id", 10, "Value"))
                    .Properties.DisplayMember = "rcm_pgr_id"
                    ' As with gender, the value member is the name text, so two ids sharing a name
                    ' cannot be told apart through EditValue.
                    .Properties.ValueMember = "rcm_pgr_id"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                End With
            End If
        Catch ex As Exception
            ' A failed query or bind leaves DataSource as Nothing, so the load is tried again the
            ' next time a handle is created.
            com_LogError(ex, Nothing)
        End Try
    End Sub
End Class
