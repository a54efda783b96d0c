' Fills a lookup editor with live applicant types, checks an entered employee code against the
' maker table, and rebuilds each holder's full name as per PAN from its first, middle and last
' name boxes. Both database paths share one pattern: build the SQL text, and when gstrDBStatus is
' 1 append gstrRandomNo, log the plain query, encrypt it, then pass it to GetDataTableWithEAMError
' against garrDBServers(0). The name handlers write only the combined text boxes and read the name
' boxes, so their order does not matter. Option Compare Text makes every string "=" here,
' including the sender.Name and "True" checks, case-insensitive.
Option Compare Text

Imports CCMService.Common
Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Loads data only while DataSource is Nothing, so a recreated handle does not query again or
    ''' add the two columns a second time. The sender is used late-bound through With, so it must
    ''' expose a DevExpress-style Properties object.
    ''' </summary>
    Private Sub lefhkraAppType_HandleCreated(sender As Object, e As EventArgs) Handles lefhkraAppType.HandleCreated
        Dim strQuery As String = ""
        Dim strEAMNo As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    strQuery = strQuery + " Select * from TmKRAApplicantType where IntFlag=1"
                    strQuery = strQuery + " and vchStatusName = 'Live'"
                    strQuery = strQuery + " and tiActiveOrNot = 1"

                    ' The random suffix is appended and the query logged before encryption, so the
                    ' log holds readable SQL.
                    If gstrDBStatus = 1 Then
                        gstrRandomNo = CStr(Rnd())
                        strQuery = strQuery & "" & gstrRandomNo
                        Logger.WriteLog(LogCategory.Query, "" & strQuery)
                        strQuery = CommonCryptoEngine.EncryptSql(strQuery, "YOUR_SQL_ENCRYPTION_KEY")
                    End If

                    ' The editor binds to the DefaultView of the returned table, and ValueMember
                    ' and DisplayMember below must match its column names.
                    .Properties.DataSource = ClsCntrlCCM.GetDataTableWithEAMError(strQuery, gstrCCMConnection, gstrCCMSchema, garrDBServers(0), strEAMNo, gstrDBStatus).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("vchName", 10, "vchName"))
                    Dim col2 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("intAppID", 10, "<b>App. Type ID</b>"))

                    .Properties.ValueMember = "intAppID"
                    .Properties.DisplayMember = "vchName"
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.ImmediatePopup = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' If no columns existed before, index 0 is the vchName column added first, so
                    ' the popup shows only the ID column while the closed editor still shows the
                    ' name through DisplayMember.
                    .Properties.Columns(0).Visible = False
                End If
            End With

        Catch ex As Exception
            ' The exception is logged and swallowed, and a failure before DataSource is set leaves
            ' it Nothing, so the next HandleCreated tries again.
            ErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when garrAppSettings(16) equals "True", matched without regard to case. Single
    ''' quotes are doubled so the code stays inside the SQL literal, for example O'K becomes 'O''K'.
    ''' With no matching row the box is cleared, but e.Cancel is never set, so focus still leaves
    ''' the box.
    ''' </summary>
    Private Sub ctxtIPVEMPCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtIPVEMPCode.Validating
        If garrAppSettings(16) = "True" Then
            Dim strQueryCCM As String = ""
            Dim strEAMNo As String = ""
            Dim dtMenu As DataTable
            strQueryCCM = "Select  EmployeeCode from pmMaker where EmployeeCode = '" & ctxtIPVEMPCode.Text.Trim.Replace("'", "''") & "'"

            If gstrDBStatus = 1 Then
                gstrRandomNo = CStr(Rnd())
                strQueryCCM = strQueryCCM & "" & gstrRandomNo
                Logger.WriteLog(LogCategory.Query, "" & strQueryCCM)
                strQueryCCM = CommonCryptoEngine.EncryptSql(strQueryCCM, "YOUR_SQL_ENCRYPTION_KEY")
            End If

            dtMenu = ClsCntrlCCM.GetDataTableWithEAMError(strQueryCCM, gstrCCMConnection, gstrCCMSchema, garrDBServers(0), strEAMNo, gstrDBStatus)

            If dtMenu.Rows.Count = 0 Then
                MessageShow("Please Enter Correct Employee Code.!!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                ctxtIPVEMPCode.Text = ""
            Else

            End If
        Else
        End If
    End Sub

    Private Sub ctxtshfnameaspan_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtshfnameaspan.Validated,
                                                                                                        ctxtthfnameaspan.Validated,
                                                                                                        ctxtfhfnameaspan.Validated
        ' The sender's Name picks which holder to rebuild. With an empty middle name, first "A"
        ' and last "C" give "A C", while middle "B" gives "A B C". An empty first name leaves a
        ' leading space, as in " C".
        If sender.Name = ctxtsoledetails.strProAppNameID Then
            If ctxtfhmnameaspan.Text.Trim = "" Then
                ctxtldnameasperPAN.Text = ctxtfhfnameaspan.Text.Trim & " " & ctxtfhlnameaspan.Text.Trim
            Else
                ctxtldnameasperPAN.Text = ctxtfhfnameaspan.Text.Trim & " " & ctxtfhmnameaspan.Text.Trim & IIf(ctxtfhmnameaspan.Text.Trim = "", "", " ") & ctxtfhlnameaspan.Text.Trim
            End If
        ElseIf sender.Name = ctxtsecapplholder1.strProAppNameID Then
            If ctxtshmnameaspan.Text.Trim = "" Then
                ctxtldshnameasperPAN.Text = ctxtshfnameaspan.Text.Trim & " " & ctxtshlnameaspan.Text.Trim
            Else
                ctxtldshnameasperPAN.Text = ctxtshfnameaspan.Text.Trim & " " & ctxtshmnameaspan.Text.Trim & IIf(ctxtshmnameaspan.Text.Trim = "", "", " ") & ctxtshlnameaspan.Text.Trim
            End If
        ElseIf sender.Name = ctxtthirdapplholder1.strProAppNameID Then
            If ctxtthmnameaspan.Text.Trim = "" Then
                ctxtldthnameasperPAN.Text = ctxtthfnameaspan.Text.Trim & " " & ctxtthlnameaspan.Text.Trim
            Else
                ctxtldthnameasperPAN.Text = ctxtthfnameaspan.Text.Trim & " " & ctxtthmnameaspan.Text.Trim & IIf(ctxtthmnameaspan.Text.Trim = "", "", " ") & ctxtthlnameaspan.Text.Trim
            End If

        End If
    End Sub

    ''' <summary>
    ''' Handles the last and middle name boxes, while the first name boxes go to the handler above.
    ''' The IIf adds the second space only when a middle name exists, so "A", "" and "C" give "A C"
    ''' without a double space.
    ''' </summary>
    Private Sub LDMiddlenameaspan_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtfhlnameaspan.Validated,
                                                                                                           ctxtfhmnameaspan.Validated,
                                                                                                           ctxtshlnameaspan.Validated,
                                                                                                           ctxtshmnameaspan.Validated,
                                                                                                           ctxtthlnameaspan.Validated,
                                                                                                           ctxtthmnameaspan.Validated
        ' Each holder's two branches build the same text, so the match only decides which combined
        ' box, first, second or third holder, is refreshed.
        If sender.Name = ctxtfhlnameaspan.Name Then
            ctxtldnameasperPAN.Text = ctxtfhfnameaspan.Text.Trim & " " & ctxtfhmnameaspan.Text.Trim & IIf(ctxtfhmnameaspan.Text.Trim = "", "", " ") & ctxtfhlnameaspan.Text.Trim
        ElseIf sender.Name = ctxtfhmnameaspan.Name Then
            ctxtldnameasperPAN.Text = ctxtfhfnameaspan.Text.Trim & " " & ctxtfhmnameaspan.Text.Trim & IIf(ctxtfhmnameaspan.Text.Trim = "", "", " ") & ctxtfhlnameaspan.Text.Trim
        ElseIf sender.Name = ctxtshlnameaspan.Name Then
            ctxtldshnameasperPAN.Text = ctxtshfnameaspan.Text.Trim & " " & ctxtshmnameaspan.Text.Trim & IIf(ctxtshmnameaspan.Text.Trim = "", "", " ") & ctxtshlnameaspan.Text.Trim
        ElseIf sender.Name = ctxtshmnameaspan.Name Then
            ctxtldshnameasperPAN.Text = ctxtshfnameaspan.Text.Trim & " " & ctxtshmnameaspan.Text.Trim & IIf(ctxtshmnameaspan.Text.Trim = "", "", " ") & ctxtshlnameaspan.Text.Trim
        ElseIf sender.Name = ctxtthmnameaspan.Name Then
            ctxtldthnameasperPAN.Text = ctxtthfnameaspan.Text.Trim & " " & ctxtthmnameaspan.Text.Trim & IIf(ctxtthmnameaspan.Text.Trim = "", "", " ") & ctxtthlnameaspan.Text.Trim
        ElseIf sender.Name = ctxtthlnameaspan.Name Then
            ctxtldthnameasperPAN.Text = ctxtthfnameaspan.Text.Trim & " " & ctxtthmnameaspan.Text.Trim & IIf(ctxtthmnameaspan.Text.Trim = "", "", " ") & ctxtthlnameaspan.Text.Trim
        End If
    End Sub

End Class
