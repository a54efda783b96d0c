' Loads the FATCA lookup editors' lists from the database the first time each editor's window
' handle is created. Both handlers follow the same path: they skip the MOBILE platform and load
' only when the editor has no data source yet. They then build a query, encrypt it on SCANPAD
' devices and fetch a table through gf_GetDataTable, and finally configure columns and keyboard
' behaviour. Option Compare Text makes string tests such as gv_Platform = "MOBILE"
' case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils

Partial Public Class UsrFATCADetMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves the three exchange-list editors, so it works on sender through late-bound
    ''' Object calls rather than naming a specific control.
    ''' </summary>
    Private Sub leFatcaExchangeList_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaExchangeList.HandleCreated, leFatcaSHExchangeList.HandleCreated, leFatcaTHExchangeList.HandleCreated
        If gv_Platform = "MOBILE" Then Exit Sub
        Dim sql As String = ""
        Dim EN As String = ""
        Try
            Dim lle As Object = sender
            ' The data-source check makes loading happen once per editor, so a re-created handle
            ' does not add duplicate columns.
            If lle.Properties.DataSource Is Nothing Then
                sql = sql & "SELECT  TA_CODE CODE,  TA_ALIAS_NAME NAME   "
                sql = sql & vbCrLf & "FROM  FATCA_EXCHANGE_RELATIONSHIP "
                sql = sql & vbCrLf & "WHERE  FER_STATUS = 'A'  order by TA_ALIAS_NAME"
                If gv_Device = "SCANPAD" Then
                    gv_RandomStr = Rnd()
                    ' On SCANPAD the query gets a quote plus a fresh Rnd value appended after
                    ' ORDER BY before encryption, overwriting the shared gv_RandomStr.
                    sql = sql & "'" & gv_RandomStr
                    Logger.WriteLog(LogCategory.INF, "SQL before encryption: " & sql)
                    sql = CommonCryptoEngine.EncryptSql(sql, True)
                    Logger.WriteLog(LogCategory.INF, "SQL after encryption: " & sql)
                End If
                lle.Properties.DataSource = gf_GetDataTable(sql, gv_ServiceUrl, gv_UserID, gv_DbNames(0), EN, gv_Device).DefaultView
                lle.Properties.AllowMouseWheel = False
                lle.Properties.SearchMode = SearchMode.AutoComplete
                lle.Properties.ShowDropDown = ShowDropDown.Never
                lle.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                lle.Properties.Columns.Add(New LookUpColumnInfo("CODE", 8, "Code"))
                lle.Properties.Columns.Add(New LookUpColumnInfo("NAME", 8, "NAME"))
                lle.Properties.ValueMember = "CODE"
                lle.Properties.DisplayMember = "NAME"
                ' The selected value is CODE while the editor shows NAME; hiding the NAME column
                ' leaves only Code visible in the list.
                lle.Properties.Columns("NAME").Visible = False
            End If
            lle = Nothing
        Catch ex As Exception
            ' Any failure, including a failed fetch, goes to gs_ErrorHandler, and the editor keeps
            ' a null data source, so the next handle creation retries.
            gs_ErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same loading pattern for the three FFI-flag editors, reading PARA_BOOL rows named
    ''' FATCA_FFI_FLAG.
    ''' </summary>
    Private Sub leFatcaFFIFlag_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaFFIFlag.HandleCreated, leFatcaSHFFIFlag.HandleCreated, leFatcaTHFFIFlag.HandleCreated
        If gv_Platform = "MOBILE" Then Exit Sub
        Dim sql As String = ""
        Dim EN As String = ""
        Try
            Dim lle As Object = sender
            If lle.Properties.DataSource Is Nothing Then
                sql = sql & "SELECT  BOOLEAN_FLG CODE, MEMO FIELD_NAME   "
                sql = sql & vbCrLf & "FROM PARA_BOOL"
                sql = sql & vbCrLf & "WHERE NAME = 'FATCA_FFI_FLAG' ORDER BY MEMO"
                If gv_Device = "SCANPAD" Then
                    gv_RandomStr = Rnd()
                    sql = sql & "'" & gv_RandomStr
                    Logger.WriteLog(LogCategory.INF, "SQL before encryption: " & sql)
                    sql = CommonCryptoEngine.EncryptSql(sql, True)
                    Logger.WriteLog(LogCategory.INF, "SQL after encryption: " & sql)
                End If
                lle.Properties.DataSource = gf_GetDataTable(sql, gv_ServiceUrl, gv_UserID, gv_DbNames(0), EN, gv_Device).DefaultView
                lle.Properties.AllowMouseWheel = False
                lle.Properties.SearchMode = SearchMode.AutoComplete
                lle.Properties.ShowDropDown = ShowDropDown.Never
                lle.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                lle.Properties.Columns.Add(New LookUpColumnInfo("FIELD_NAME", 8, "Name"))
                ' Value and display both use FIELD_NAME, so the stored value is the MEMO text
                ' rather than BOOLEAN_FLG.
                lle.Properties.ValueMember = "FIELD_NAME"
                lle.Properties.DisplayMember = "FIELD_NAME"
            End If
            lle = Nothing
        Catch ex As Exception
            gs_ErrorHandler(ex, Nothing)
        End Try
    End Sub

End Class
