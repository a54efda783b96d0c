' Fills a UPI option lookup and copies its chosen code into the bank-details grid. It also reads
' the default company row and stores its decrypted server, user and credential values, and opens
' or closes a wrapped connection on request. Option Compare Text makes every string comparison
' here case-insensitive, so gcOrgcode, lcUseConnection and the empty-text checks ignore letter
' case.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports CCMService.Common

Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' While this is empty, the lookup's Validating handler returns without writing to the grid.
    ''' </summary>
    Dim pcBankCode As String
    Dim ocmclsMaster As TORVEDOR.clsMasterLookup


    Shadows gcConn As clientlevel.Cliole

    ''' <summary>
    ''' Populates the lookup only on its first handle creation, when DataSource is still Nothing, so
    ''' a recreated handle does not add the two columns again.
    ''' </summary>
    Private Sub leMUPIOpt_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lemupiopt.HandleCreated

        Dim lcCode As String = ""
        Dim lcMessage As String = ""
        Try
            If sender.Properties.DataSource Is Nothing Then
                ' The returned text is run by ldDefault as the query whose rows fill the list.
                lcCode = Me.ocmclsMaster.getoptupi(psFinancialYearCode, 1, gcOrgcode)
                sender.Properties.Columns.Add(New LookUpColumnInfo("LogicalCode", 10, "Code"))
                sender.Properties.Columns.Add(New LookUpColumnInfo("Description", 10, "Name"))
                sender.Properties.DataSource = ldDefault(lcCode, gcConnString, gcDbType, gcDbList(0), lcMessage, gcOrgcode).DefaultView
                ' LogicalCode becomes the EditValue that Validating later writes into the grid.
                sender.Properties.ValueMember = "LogicalCode"
                sender.Properties.DisplayMember = "Description"
                sender.Properties.ShowFooter = False
                If sender.Properties.Columns.Count = 0 Then
                    sender.Properties.PopulateColumns()
                End If
                sender.Properties.SearchMode = SearchMode.AutoComplete

            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Writes to the grid only when a bank code is set and both the bank name and this lookup show
    ''' text.
    ''' </summary>
    Private Sub lemupiopt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lemupiopt.Validating
        Try
            If pcBankCode = "" Then

                Exit Sub
            End If
            If Me.leMFBankName.Text <> "" Then

                If Me.lemupiopt.Text <> "" Then
                    ' Row handle 0 is the grid's first row, so only that row receives the code.
                    Me.grvwMFBankDetails.SetRowCellValue(0, "LogicalCode", Me.lemupiopt.EditValue)

                End If

            End If

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    Public Function ldconnectionstring()
        Try
            Dim lcMessage As String = ""
            Dim ldtTable As New DataTable
            Dim lcqryString As String = ""
            ' Selects only companies flagged as the default.
            lcqryString = "SELECT * FROM MAS_COMPANY_MASTER where bcompanydefault='" + "1" + "'"

            ' For this one organisation code the query gets an extra compcode filter built from
            ' Rnd(), and the SQL is encrypted before ldDefault runs it.
            If gcOrgcode = "TALRATIA" Then
                lcRandom = CStr(Rnd())
                lcqryString = lcqryString & " and compcode='" & lcRandom
                Logger.WriteLog(LogCategory.Debug, "Origional Crppt Str CheckUserAuthentication=====================>>" & lcqryString)
                lcqryString = CommonCryptoEngine.EncryptSql(lcqryString, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "Crppt Str ConnectionUpdateMode=====================>>" & lcqryString)
            End If

            ' Only the first returned row is read; a table with no rows raises an exception inside
            ' the Try.
            ldtTable = ldDefault(lcqryString, gcConnString, gcDbType, gcDbList(0), lcMessage, gcOrgcode)
            If Not ldtTable Is Nothing Then

                ' The three decrypted values are assigned through the class name, not through this
                ' form instance.
                frmBankDetailMaster.tcSqlsource = CryptingEngine.Decrypt(CStr(ldtTable.Rows(0)("server")), "YOUR_SERVER_DECRYPTION_KEY")
                frmBankDetailMaster.tcSqluser = CryptingEngine.Decrypt(CStr(ldtTable.Rows(0)("server_user")), "YOUR_USER_DECRYPTION_KEY")
                frmBankDetailMaster.tcSqlUsercredential = CryptingEngine.Decrypt(CStr(ldtTable.Rows(0)("server_user_credential")), "YOUR_CREDENTIAL_DECRYPTION_KEY")


            End If
            ldtTable = Nothing
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Does nothing unless lcUseConnection is "Y". It opens only a Closed connection and closes
    ''' only an Open one, and it skips a Nothing inner connection, so repeated calls leave the state
    ''' unchanged.
    ''' </summary>
    Private Function OpenCloseConnection(lbOpen As Boolean, lcUseConnection As String)
        If lcUseConnection = "Y" Then
            If lbOpen Then
                If Me.gcConn.gcConn IsNot Nothing Then
                    If Me.gcConn.gcConn.State = System.Data.ConnectionState.Closed Then
                        Me.gcConn.gcConn.Open()
                    End If
                End If
            End If
            If Not lbOpen Then
                If Me.gcConn.gcConn IsNot Nothing Then
                    If Me.gcConn.gcConn.State = System.Data.ConnectionState.Open Then
                        Me.gcConn.gcConn.Close()
                    End If
                End If
            End If
        End If
    End Function

End Class
