' Sets up three lookup editors when their window handles are created, filling each drop-down from
' a query run through DBAccess.FillData, and ties a check box to whether the BOID text box can be
' typed in. When TFMCommonCls.blnIsRemoteServerUsed is 1, each query gets a random
' TRANSREQ_TRANSREFNO condition appended, is logged, and is then encrypted before being sent, and
' the same flag is passed on to FillData. Every handler overwrites the shared
' TFMCommonCls.gStrRndNumber, so it holds the number from whichever lookup loaded last. Exceptions
' go to TFMCommonCls.HandleException instead of propagating.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' sender is used late-bound, so the Properties calls resolve at run time. The empty DataSource
    ''' check means a recreated handle neither queries again nor adds duplicate columns.
    ''' </summary>
    Private Sub lensdlcommunication_HandleCreated(sender As Object, e As EventArgs) Handles lensdlcommunication.HandleCreated
        Dim strSelectCommnIdsql As String = ""
        Dim strErrMsg As String = ""

        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    ' The two fragments are joined into one query string before the optional
                    ' condition is added.
                    strSelectCommnIdsql &= "nsdlcommunsqlquery"
                    strSelectCommnIdsql &= "nsdlcommunsqlcondition"

                    If TFMCommonCls.blnIsRemoteServerUsed = 1 Then
                        ' Rnd returns a Single from 0 up to but not including 1, and that value
                        ' becomes the reference number in the query.
                        TFMCommonCls.gStrRndNumber = Rnd()
                        strSelectCommnIdsql = strSelectCommnIdsql & " AND TRANSREQ_TRANSREFNO=" & TFMCommonCls.gStrRndNumber
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DEBUG, "Query With Random No:-" & strSelectCommnIdsql)
                        ' Encryption comes last, so the log line above records the unencrypted
                        ' query.
                        strSelectCommnIdsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSelectCommnIdsql, "ENCRYPTION_KEY_PLACEHOLDER")
                    End If

                    ' The column field names must match the fields in the returned table, or the
                    ' popup columns show nothing.
                    .Properties.Columns.Add(New LookUpColumnInfo("188", 40, "Value"))
                    .Properties.Columns.Add(New LookUpColumnInfo("190", 3, "Code"))
                    .Properties.DataSource = DBAccess.FillData(strSelectCommnIdsql, TFMCommonCls.gStrConnString, TFMCommonCls.gStrDbProvider, TFMCommonCls.gArrDbDetails(0), strErrMsg, TFMCommonCls.blnIsRemoteServerUsed).DefaultView
                    ' The field "188" is stored as EditValue, and "190" is the text shown in the
                    ' editor.
                    .Properties.ValueMember = "188"
                    .Properties.DisplayMember = "190"
                    .Properties.ImmediatePopup = False
                    ' BestFit runs after binding so the columns size to the loaded rows.
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            TFMCommonCls.HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Both branches enable the box and clear it. Only ReadOnly differs, so a BOID can be typed
    ''' only while the check box is checked.
    ''' </summary>
    Private Sub chkNSDlInsta_Click(sender As Object, e As EventArgs) Handles chkNSDlInsta.Click

        If chkNSDlInsta.CheckState = CheckState.Unchecked Then
            ctxtnsdlboid.Enabled = True
            ctxtnsdlboid.ReadOnly = True
            ctxtNsdlBoId.Text = ""
        Else
            ctxtnsdlboid.Enabled = True
            ctxtnsdlboid.ReadOnly = False
            ctxtNsdlBoId.Text = ""
        End If

    End Sub

    Private Sub ctxtnsdlboid_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles ctxtnsdlboid.Validating
        ' With Option Compare Text, this comparison against "" is not case-sensitive. The prompt
        ' appears only when the box is checked and the BOID is empty.
        If chkNSDlInsta.CheckState = CheckState.Checked And ctxtnsdlboid.Text = "" Then 'form validation
            Dim dlgResult As DialogResult = XtraMessageBox.Show("Please Enter BOID")
            ' Focus is sent back to the BOID box so the user can enter the value.
            Dim blnFocused As Boolean = ctxtnsdlboid.Focus
        End If

    End Sub

    ''' <summary>
    ''' Unlike the communication lookup, this handler has no DataSource guard, so it queries again
    ''' each time the handle is created. Clearing the columns keeps repeated runs from stacking
    ''' them.
    ''' </summary>
    Private Sub leNSDLNomineeStatement_HandleCreated(sender As Object, e As EventArgs) Handles leNSDLNomineeStatement.HandleCreated

        Dim strSelectCommnIdsql As String = ""
        Dim strErrMsg As String = ""

        Try
            strSelectCommnIdsql = "nsdlnomineenomineesqlquery"

            If TFMCommonCls.blnIsRemoteServerUsed = 1 Then

                TFMCommonCls.gStrRndNumber = Rnd()

                strSelectCommnIdsql = strSelectCommnIdsql & " AND TRANSREQ_TRANSREFNO=" & TFMCommonCls.gStrRndNumber

                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DEBUG, "Query With Random No:-" & strSelectCommnIdsql)
                strSelectCommnIdsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSelectCommnIdsql, "ENCRYPTION_KEY_PLACEHOLDER")

            End If

            With sender
                .Properties.DataSource = DBAccess.FillData(strSelectCommnIdsql, TFMCommonCls.gStrConnString, TFMCommonCls.gStrDbProvider, TFMCommonCls.gArrDbDetails(0), strErrMsg, TFMCommonCls.blnIsRemoteServerUsed).DefaultView
                .Properties.Columns.Clear()
                .Properties.Columns.Add(New LookUpColumnInfo("291", 10, "Value"))
                .Properties.ValueMember = "291"
                ' HideTextEditor stops typing, so a value can only be picked from the popup. Field
                ' "292" is displayed but is not one of the popup columns.
                .Properties.DisplayMember = "292"
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                .Properties.ImmediatePopup = False
                .Properties.SearchMode = SearchMode.AutoComplete
            End With
        Catch ex As Exception
            TFMCommonCls.HandleException(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Follows the same steps as the nominee lookup, using fields "347" and "348".
    ''' </summary>
    Private Sub leNSDLReasonBSDAmod_HandleCreated(sender As Object, e As EventArgs) Handles leNSDLReasonBSDAmod.HandleCreated

        Dim strSelectCommnIdsql As String = ""
        Dim strErrMsg As String = ""

        Try
            strSelectCommnIdsql = "nsdlreasonbsdaModsqlquery"

            If TFMCommonCls.blnIsRemoteServerUsed = 1 Then

                TFMCommonCls.gStrRndNumber = Rnd()

                strSelectCommnIdsql = strSelectCommnIdsql & " AND TRANSREQ_TRANSREFNO=" & TFMCommonCls.gStrRndNumber

                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DEBUG, "Query With Random No:-" & strSelectCommnIdsql)
                strSelectCommnIdsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSelectCommnIdsql, "ENCRYPTION_KEY_PLACEHOLDER")

            End If

            With sender
                ' The data source is bound before the columns are rebuilt, and Columns.Clear
                ' removes any columns left from an earlier handle creation.
                .Properties.DataSource = DBAccess.FillData(strSelectCommnIdsql, TFMCommonCls.gStrConnString, TFMCommonCls.gStrDbProvider, TFMCommonCls.gArrDbDetails(0), strErrMsg, TFMCommonCls.blnIsRemoteServerUsed).DefaultView
                .Properties.Columns.Clear()
                .Properties.Columns.Add(New LookUpColumnInfo("347", 10, "Value"))
                .Properties.ValueMember = "347"
                .Properties.DisplayMember = "348"
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                .Properties.ImmediatePopup = False
                .Properties.SearchMode = SearchMode.AutoComplete
            End With
        Catch ex As Exception
            TFMCommonCls.HandleException(ex, Nothing)
        End Try

    End Sub

End Class
