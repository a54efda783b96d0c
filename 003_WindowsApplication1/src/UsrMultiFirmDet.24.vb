' Fills a lookup editor of payment options from the MF_UPI_PARAM table the first time its window
' handle is created. When that editor is validated, its chosen code is copied into the first row
' of the bank details grid.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub leMFOptofUPI_HandleCreated(sender As Object, e As EventArgs) Handles leMFOptofUPI.HandleCreated
        Dim SqlQuer As String = ""
        Dim strErr As String = ""
        Try
            With sender
                ' The query runs only while no data source is bound, so re-creating the handle
                ' does not reload the list.
                If .Properties.DataSource Is Nothing Then
                    SqlQuer = ""
                    SqlQuer += "SELECT mp.param_id code, "
                    SqlQuer += "mp.opt_of_upi_name Description "
                    SqlQuer += "from MF_UPI_PARAM mp  "
                    SqlQuer += "WHERE 1=1 "
                    SqlQuer += "order by Description"
                    ' For database type 1 the text gets a random trailing SQL comment and is
                    ' logged before being encrypted.
                    If CCMS.CCommon.dbType = 1 Then
                        CCMS.CCommon.sqlNonce = CStr(Rnd())
                        SqlQuer = SqlQuer & " -- " & CCMS.CCommon.sqlNonce
                        Logger.WriteLog(LogCategory.Debug, "Query : " & SqlQuer)
                        SqlQuer = CommonCryptoEngine.EncryptSql(SqlQuer, "ENCRYPTION_PASSWORD_PLACEHOLDER")
                    End If
                    ' These column names, and the value and display members, must match the
                    ' query's aliases.
                    .Properties.Columns.Clear()
                    .Properties.Columns.Add(New LookUpColumnInfo("Code", 10, "CCMS_Master"))
                    .Properties.Columns.Add(New LookUpColumnInfo("Description", 10, "CCMS_Master"))
                    Dim dtList = CCMS.CDataAccess.fillComboBox(SqlQuer, CCMS.CCommon.connString, CCMS.CCommon.dbUser, CCMS.CCommon.dbServers(0), strErr, CCMS.CCommon.dbType)
                    ' A failure reported through strErr becomes an exception and is logged, which
                    ' leaves the data source unset so the next handle creation tries again.
                    If strErr <> "" Then Throw New Exception(strErr)
                    .Properties.DataSource = dtList.DefaultView
                    .Properties.ValueMember = "Code"
                    .Properties.DisplayMember = "Description"
                    .Properties.ShowHeader = False
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            CCMS.CCommon.LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub leMFOptofUPI_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leMFOptofUPI.Validating
        Try
            If CCMS.CCommon.loginInfo.options_ = "" Then
                Exit Sub
            End If
            ' The grid cell is written only when both a bank name and an option are present; row
            ' handle 0 is the first row.
            If leMFbankname.Text <> "" Then
                If leMFOptofUPI.Text <> "" Then
                    grVwMFBankDetails.SetRowCellValue(0, "Code", leMFOptofUPI.EditValue)
                End If
            End If
        Catch ex As Exception
            ' Errors are only logged and e.Cancel is never set, so focus can always leave the
            ' editor.
            CCMS.CCommon.LogError(ex, Nothing)
        End Try
    End Sub

End Class
