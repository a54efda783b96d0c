' Fills DevExpress lookup editors with rows from master tables, loading each one the first time
' its window handle is created. Each handler builds a SELECT, wraps it for the Oracle gateway when
' that gateway is active, runs it through CDbUtilities.SelectQuery, and binds the resulting
' DefaultView. It then sets the columns and the display and value members. All handlers read
' shared connection settings from GlobalVariables and write GlobalVariables.RandomKey. Option
' Compare Text makes string comparisons such as the gateway-name check case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common

Partial Public Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves three lookup editors, so it refers only to sender. Each editor gets its
    ''' own data source and column set.
    ''' </summary>
    Private Sub lefhnsdlisdcode_HandleCreated(sender As Object, e As EventArgs) Handles lefhnsdlisdcode.HandleCreated, lethnsdlisdcode.HandleCreated, leshnsdlisdcode.HandleCreated
        Dim strSql As String = ""
        Dim ds As String = ""
        Try
            ' sender is late-bound, so it must expose Properties with DataSource, Columns and the
            ' members used below. If it does not, the runtime error lands in the Catch.
            With sender
                ' A handle can be created more than once. Without this guard each recreation would
                ' requery and add the Name column again.
                If Not .Properties.DataSource Is Nothing Then Exit Sub
                strSql = strSql & " select isd_cntry_name," & _
                                      " isd_cntry_code " & _
                                  " from isd_cntry_master order by isd_cntry_name "
                ' Because of Option Compare Text, "oracle" or "Oracle" also takes this branch.
                If GlobalVariables.GateWayName = "ORACLE" Then
                    GlobalVariables.RandomKey = CStr(Rnd())
                    ' A fresh Rnd() value is appended as an SQL line comment, so the statement
                    ' text differs on each call. The value is also kept in the shared
                    ' GlobalVariables.RandomKey, which every call overwrites. The log writes
                    ' around the encryption record the plain and encrypted forms.
                    strSql = strSql & " --" & GlobalVariables.RandomKey
                    CCMService.Common.Logger.WriteLog(LogCategory.DebugLog, "Sql : " & strSql)
                    strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "SELECT")
                    CCMService.Common.Logger.WriteLog(LogCategory.DebugLog, "Encrypted Sql : " & strSql)
                End If
                ' Only the first entry of ServerNames is used. The editor binds to the DefaultView
                ' of the returned table.
                .Properties.DataSource = CDbUtilities.SelectQuery(strSql, GlobalVariables.ConnectionString, GlobalVariables.DatabaseName, GlobalVariables.ServerNames(0), ds, GlobalVariables.GateWayName).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo("isd_cntry_name", 40, "Name"))
                ' Display and value are both the country code, so the editor shows the code while
                ' the dropdown lists only names.
                .Properties.DisplayMember = "isd_cntry_code"
                .Properties.ValueMember = "isd_cntry_code"
                .Properties.ShowHeader = False
                .Properties.BestFit()
                .Properties.SearchMode = SearchMode.AutoComplete
            End With
        Catch ex As Exception
            ' If the failure happens before DataSource is assigned, it stays Nothing, and a later
            ' handle creation tries the load again.
            GlobalVariables.HandleError(ex, Nothing)
        End Try
    End Sub

    Private Sub lefhnsdlpanflag_HandleCreated(sender As Object, e As EventArgs) Handles lefhnsdlpanflag.HandleCreated, lethnsdlpanflag.HandleCreated, leshnsdlpanflag.HandleCreated
        Dim strSql As String = ""
        Dim ds As String = ""
        Try
            With sender
                ' Same single-load guard, which keeps duplicate PAN columns from being added.
                If Not .Properties.DataSource Is Nothing Then Exit Sub
                strSql = strSql & " select pan_flag," & _
                                       " pan_flag_desc " & _
                                  " from pan_flag_master order by pan_flag_desc"

                If GlobalVariables.GateWayName = "ORACLE" Then
                    GlobalVariables.RandomKey = CStr(Rnd())
                    strSql = strSql & " --" & GlobalVariables.RandomKey
                    CCMService.Common.Logger.WriteLog(LogCategory.DebugLog, "Sql : " & strSql)
                    strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "SELECT")
                    CCMService.Common.Logger.WriteLog(LogCategory.DebugLog, "Encrypted Sql : " & strSql)
                End If
                .Properties.DataSource = CDbUtilities.SelectQuery(strSql, GlobalVariables.ConnectionString, GlobalVariables.DatabaseName, GlobalVariables.ServerNames(0), ds, GlobalVariables.GateWayName).DefaultView
                ' The dropdown shows the description and the code. The editor displays the
                ' description but stores pan_flag as its value.
                .Properties.Columns.Add(New LookUpColumnInfo("pan_flag_desc", 100, "PAN Flag Name"))
                .Properties.Columns.Add(New LookUpColumnInfo("pan_flag", 3, "PAN Flag Code"))
                .Properties.DisplayMember = "pan_flag_desc"
                .Properties.ValueMember = "pan_flag"
                .Properties.ShowHeader = False
                .Properties.BestFit()
                .Properties.SearchMode = SearchMode.AutoComplete
            End With
        Catch ex As Exception
            GlobalVariables.HandleError(ex, Nothing)
        End Try
    End Sub

    Private Sub lemodeofoperation_HandleCreated(sender As Object, e As EventArgs) Handles lemodeofoperation.HandleCreated
        Dim strSql As String = ""
        Dim ds As String = ""
        Try
            With sender
                If Not .Properties.DataSource Is Nothing Then Exit Sub
                strSql = strSql & " select fh_mode_name," & _
                                      " fh_mode_id " & _
                                  " from first_holder_mode_master "
                ' The ORDER BY has to be appended before the Oracle branch adds its trailing "--"
                ' comment, or the comment would swallow it.
                strSql = strSql & " order by fh_mode_name"
                If GlobalVariables.GateWayName = "ORACLE" Then
                    GlobalVariables.RandomKey = CStr(Rnd())
                    strSql = strSql & " --" & GlobalVariables.RandomKey
                    CCMService.Common.Logger.WriteLog(LogCategory.DebugLog, "Sql : " & strSql)
                    strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "SELECT")
                    CCMService.Common.Logger.WriteLog(LogCategory.DebugLog, "Encrypted Sql : " & strSql)
                End If
                .Properties.DataSource = CDbUtilities.SelectQuery(strSql, GlobalVariables.ConnectionString, GlobalVariables.DatabaseName, GlobalVariables.ServerNames(0), ds, GlobalVariables.GateWayName).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo("fh_mode_name", 40, "Name"))
                .Properties.Columns.Add(New LookUpColumnInfo("fh_mode_id", 3, "Id"))
                .Properties.DisplayMember = "fh_mode_name"
                ' The selected value is fh_mode_id, while the text shown is fh_mode_name.
                .Properties.ValueMember = "fh_mode_id"
                .Properties.ShowHeader = False
                .Properties.BestFit()
                .Properties.SearchMode = SearchMode.AutoComplete
            End With
        Catch ex As Exception
            GlobalVariables.HandleError(ex, Nothing)
        End Try
    End Sub

End Class
