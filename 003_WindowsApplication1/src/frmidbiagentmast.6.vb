' Handles two things on the agent master form: F1 opens the help topic that matches the open mode
' of the sending form, and leaving the agent code field in add mode validates the code. Validation
' first rejects a blank code, then one found by AlreadyKey, then one that AgentCodeExist finds in
' the database, and it returns focus to the field on each failure. The fields mOpenMode and
' mbBrowse decide whether validation runs at all. Option Compare Text makes the string comparisons
' in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common
Partial Public Class frmidbiagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Validation runs only while this equals cAdd.
    ''' </summary>
    Private mOpenMode As String
    ''' <summary>
    ''' While True, leaving the agent code field performs no checks.
    ''' </summary>
    Private mbBrowse As Boolean

    Private Sub frmidbiagentmast_KeyDown(sender As Object, e As KeyEventArgs)

        Try


            If e.KeyCode = Keys.F1 Then
                ' sender is typed Object, so pOpenMode is read by late binding at run time. If the
                ' sender has no such member, the exception is logged by the Catch below. Only the
                ' first matching Case runs.
                Select Case sender.pOpenMode
                    Case cModule
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Invoice_Type_Maintenance")

                    Case cPayment
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Year_Setup_Maintenance")

                    Case cClientLevy
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Client_Levy_Maintenance")

                    Case cTransType
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Transaction_Type_Maintenance")

                    Case cExchangeRate
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Exchange_Rate_Maintenance")

                    Case cDebitCreditNotes
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Credit_Note_Expense_Maintenance")

                    Case cDocsReceived
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Documents_Recieved")

                    ' Three modes share one help topic.
                    Case cClient, cClientSetup, cClientMast
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Client_Registration")

                    Case cClientLevy
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Client_Levy_Linen_Maintenance")

                    Case cClientType
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Client_Type_Maintenance")

                    Case cCOAMaintenance
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Chart_of_Account_Maintenance")

                    Case cAreaMaint
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Area_Maintenance")

                    Case cProduct
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Product_Maintenance")

                    Case cAgentMast
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Agent_Master")

                    Case cTemplate
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Template_Maintenance")

                    Case cContractOfAgency
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Contract_of_Agency_Maintenance")

                    Case cAgencyLetter
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Agency_agreement_Letter")

                    Case cOracleCustMapping
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Oracle_Module_Cust_Agent_Mapping")

                    Case cTraining
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Training_Documents")

                    Case cPaymentMode
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Payment_Mode_Maintenance")

                    Case cCOAPeriod
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Chart_of_Account_Periods_Maintenance")

                    Case cReceiptType
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Receipt_Type_Maintenance")

                    Case cClientMainSub
                        Help.ShowHelp(Me, Application.StartupPath & gcFileChmScreen, HelpNavigator.TopicId, "Panel_Client_Main_Subs")

                End Select
            End If
        Catch ex As Exception
            ' Errors are logged and not rethrown, so a failed help lookup never ends the key
            ' handler with an exception.
            LogError(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Validated fires after focus has already left the field, so each failure calls Focus to send
    ''' the user back. The checks run in order and stop at the first failure: blank, then
    ''' AlreadyKey, then the database lookup.
    ''' </summary>
    Private Sub ctxtAgentCode_Validated(sender As Object, e As EventArgs)
        If mbBrowse = False Then
            If mOpenMode = cAdd Then
                ' Whitespace-only input counts as blank because of the Trim.
                If ctxtAgentCode.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show(ClsMsg.BlankField, "<title prefix>" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtAgentCode.Focus()
                    Exit Sub
                ElseIf AlreadyKey(ctxtAgentCode.Text) = True Then
                    XtraMessageBox.Show(ClsMsg.RecordAlreadyExist, "<title prefix>" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtAgentCode.Focus()
                    Exit Sub
                Else
                    ' AgentCodeExist shows its own message when it returns False, so this branch
                    ' only refocuses.
                    If AgentCodeExist(ctxtAgentCode.Text) = False Then
                        ctxtAgentCode.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False when at least one row matches the code, after showing a message and focusing
    ''' the field. Returns True when no row is found, meaning the code is free to add.
    ''' </summary>
    Public Function AgentCodeExist(cAgentCode As String) As Boolean
        Dim dt As DataTable
        Dim strSql As Object
        Dim strErr As String = ""
        strSql = ""
        strSql = strSql & "<agent query>"
        ' The code is trimmed and each single quote is doubled so it stays one SQL string literal.
        ' For example, " O'B " becomes O''B.
        strSql = strSql & ("<agent code condition>" & cAgentCode.Trim().Replace("'", "''") & "<query end>")
        ' In this database mode, a fresh Rnd value is stored in the shared gsRandom and appended
        ' after a separator. The SQL is then written to the debug log, encrypted, and logged again
        ' in its encrypted form.
        If gsDbMode = "<encrypt flag>" Then
            gsRandom = CStr(Rnd())
            strSql = strSql & ("<random separator>" & gsRandom)
            Logger.WriteLog(LogCategory.Debug, "<plain sql log prefix>" & strSql)
            strSql = CommonCryptoEngine.EncryptSql(CStr(strSql), "<sql encryption key>")
            Logger.WriteLog(LogCategory.Debug, "<encrypted sql log prefix>" & strSql)
        End If
        ' strErr receives any error text from the data layer, but this method never reads it.
        dt = ClsDataAccess.GetDataTable(CStr(strSql), gsConnString, gsDbUser, gsDbSchema(0), strErr, gsDbMode)
        ' Any returned row, not only an exact single match, is treated as the code already
        ' existing.
        If dt.Rows.Count > 0 Then
            XtraMessageBox.Show("<agent code exists message>", "<title prefix>" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtAgentCode.Focus()
            Return False
        Else
            Return True
        End If
    End Function
End Class
