' Fills the state and city boxes of a CDSL address section from a postal pincode when the pincode
' box loses focus. One Validating handler serves thirteen pin and zip boxes. It passes the box's
' text and control name to checkcdslstatecitypin. That function reads the matching city box,
' queries the post office master tables and writes the first row's state and district back into
' the pair of boxes tied to that control name. With gcDSN set to SQLSERVER, each query is tagged
' with a random nonce held in gcQueryNonce and encrypted before GetDataTable runs it. Option
' Compare Text makes every control-name, DSN and empty-string comparison here case-insensitive.
Option Compare Text
Imports System.Data.Common
Imports System.Net.Mail
Imports System.Security.AccessControl
Imports Renci.SshNet
Imports CCMService.Common
Imports DevExpress.XtraEditors
Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' sender is an Object, so its Text and Name are resolved late-bound at run time. e.Cancel is
    ''' never set, so focus leaves the box even when no lookup happens or the lookup fails.
    ''' </summary>
    Private Sub validatecdslstatecitypin(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslshpincode.Validating, ntxtcdslthpincode.Validating, ctxtcdslguardianpincode.Validating, ctxtcdslnomineepin.Validating, ctxtcdslnmguardianpin.Validating, ctxtcdslcorrpincode.Validating, ctxtcdslpermanentpin.Validating, ctxtcdslforeignzip.Validating, ctxtcdslnriindianpin.Validating, ctxtcdsl2ndnompin.Validating, ctxtcdsl2ndnmguarpin.Validating, ctxtcdsl3rdnompin.Validating, ctxtcdsl3rdnmguarpin.Validating
        Try
            ' With no account name in the global data manager there is no lookup at all, and any
            ' state and city already typed are left unchanged.
            If gobjGlobalDataManager.caccountname = "" Then
                Exit Sub
            End If
            ' An empty pincode leaves the state and city boxes untouched rather than clearing
            ' them.
            If sender.Text = "" Then
                Exit Sub
            End If
            Dim resstate As Object
            ' The control name is the only thing that decides which state and city boxes the
            ' lookup writes into.
            resstate = checkcdslstatecitypin(sender.Text, sender.Name)
        Catch ex As Exception
            ' Errors are passed to funsendingerror and swallowed here, so validation never throws
            ' back into the form.
            funsendingerror(ex, Nothing)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Runs at most two lookups: first by pincode narrowed by the city already typed, then by
    ''' pincode alone if the first finds nothing. The state and district from the first returned row
    ''' then overwrite the boxes paired with lccontrolname. A control name matching none of the
    ''' branches gets an unfiltered lookup and writes nothing.
    ''' </summary>
    Function checkcdslstatecitypin(ByVal lcpincode As String, ByVal lccontrolname As String)
        Dim lcqstr As String, lcstate As String, lccity As String, lcval As String
        Dim lcpin As String, lcdstable As DataTable
        Dim lcstatecode As String, lccitycode As String
        lccitycode = "" : lcstatecode = ""
        lcstate = "" : lccity = ""
        Dim lccurrentcity As String = ""
        Try
            ' Picks the city box that belongs to the same address section as the pincode box. Its
            ' text narrows the first query.
            If lccontrolname = "ctxtcdslshpincode" Then
                lccurrentcity = ctxtcdslshcity.Text.ToString().Trim()
            ElseIf lccontrolname = "ntxtcdslthpincode" Then
                lccurrentcity = ctxtcdslthcity.Text.ToString().Trim()
            ElseIf lccontrolname = "ctxtcdslpermanentpin" Then
                lccurrentcity = ctxtcdslpermanentcity.Text.ToString().Trim()
            ElseIf lccontrolname = "ctxtcdslforeignzip" Then
                lccurrentcity = ctxtcdslforeigncity.Text.ToString().Trim()
            ElseIf lccontrolname = "ctxtcdslcorrpincode" Then
                lccurrentcity = ctxtcdslcorrcity.Text.ToString().Trim()
            ElseIf lccontrolname = "ctxtcdslnomineepin" Then
                lccurrentcity = ctxtcdslnomineecity.Text.ToString().Trim()
            ElseIf lccontrolname = "ctxtcdslnmguardianpin" Then
                lccurrentcity = ctxtcdslnmguardiancity.Text.ToString().Trim()
            ElseIf lccontrolname = "ctxtcdsl2ndnompin" Then
                lccurrentcity = ctxtcdsl2ndnomcity.Text.ToString().Trim()
            ElseIf lccontrolname = "ctxtcdsl2ndnmguarpin" Then
                lccurrentcity = ctxtcdsl2ndnmguarcity.Text.ToString().Trim()
            ElseIf lccontrolname = "ctxtcdsl3rdnompin" Then
                lccurrentcity = ctxtcdsl3rdnomcity.Text.ToString().Trim()
            ElseIf lccontrolname = "ctxtcdsl3rdnmguarpin" Then
                lccurrentcity = ctxtcdsl3rdnmguarcity.Text.ToString().Trim()
            ElseIf lccontrolname = "ctxtcdslguardianpincode" Then
                lccurrentcity = ctxtcdslguardiancity.Text.ToString().Trim()
            ElseIf lccontrolname = "ctxtcdslnriindianpin" Then
                lccurrentcity = ctxtcdslnriindiancity.Text.ToString().Trim()
            End If
            lcqstr = ""
            lcqstr = lcqstr & "select a.ZipCode, initcap(b.state_name) as statename, upper(Dist) districts, city_ncitycode_pk ,state_nstatecode_pk,a.Locality,a.PreviousPinCodeName "
            lcqstr = lcqstr & "    from PostOfficeMaster a "
            lcqstr = lcqstr & "   inner join PostOfficeStateMaster b "
            lcqstr = lcqstr & "      on a.state_nstatecode_pk=b.state_nstatecode_pk "
            lcqstr = lcqstr & "   inner join PostOfficeCityMaster c "
            lcqstr = lcqstr & "       	on a.city_ncitycode_pk=c.city_ncitycode_pk "
            ' Single quotes are doubled before the pincode is placed inside the literal. For
            ' example, O'1 becomes 'O''1'.
            lcqstr = lcqstr & "     where a.ZipCode = '" & Replace(lcpincode, "'", "''") & "'"
            ' The pattern has a leading wildcard only, so it matches districts that end with the
            ' typed city. City Pune matches Dist values Pune or West Pune, but not Pune Rural.
            If lccurrentcity.ToString().Trim() <> "" Then
                lcqstr = lcqstr & "  and Dist like '%" & Replace(lccurrentcity, "'", "''") & "'"
            End If

            ' The nonce follows "--", a SQL line comment, so it does not change what the server
            ' executes. It does make the text that is logged and encrypted differ between calls.
            ' Both the plain and the encrypted text are written to the information log.
            If gcDSN = "SQLSERVER" Then
                gcQueryNonce = CStr(Rnd())
                lcqstr = lcqstr & "--" & gcQueryNonce
                Logger.WriteLog(LogCategory.Information, "Before Encryption: " & lcqstr)
                lcqstr = CommonCryptoEngine.EncryptSql(lcqstr, "<sql-encryption-key>")
                Logger.WriteLog(LogCategory.Information, "After Encryption: " & lcqstr)
            End If

            lcdstable = GetDataTable(lcqstr, gcDSN)
            ' A typed city that matches no district for this pincode falls back to a pincode-only
            ' query. When the city box was empty, this second query is the same as the first.
            If lcdstable.Rows.Count = 0 Then

                lcqstr = ""
                lcqstr = lcqstr & "select a.ZipCode, initcap(b.state_name) as statename, upper(Dist) districts, city_ncitycode_pk ,state_nstatecode_pk,a.Locality,a.PreviousPinCodeName "
                lcqstr = lcqstr & "    from PostOfficeMaster a "
                lcqstr = lcqstr & "   inner join PostOfficeStateMaster b "
                lcqstr = lcqstr & "      on a.state_nstatecode_pk=b.state_nstatecode_pk "
                lcqstr = lcqstr & "   inner join PostOfficeCityMaster c "
                lcqstr = lcqstr & "       	on a.city_ncitycode_pk=c.city_ncitycode_pk "
                lcqstr = lcqstr & "     where a.ZipCode = '" & Replace(lcpincode, "'", "''") & "'"

                ' The second query gets a fresh nonce and its own encryption, in the same way as
                ' the first.
                If gcDSN = "SQLSERVER" Then
                    gcQueryNonce = CStr(Rnd())
                    lcqstr = lcqstr & "--" & gcQueryNonce
                    Logger.WriteLog(LogCategory.Information, "Before Encryption: " & lcqstr)
                    lcqstr = CommonCryptoEngine.EncryptSql(lcqstr, "<sql-encryption-key>")
                    Logger.WriteLog(LogCategory.Information, "After Encryption: " & lcqstr)
                End If

                lcdstable = GetDataTable(lcqstr, gcDSN)
            End If


                ' Only the first row is used, even when the pincode maps to several post offices
                ' or districts. State and city are both read from it.
                If lcdstable.Rows.Count > 0 Then
                    Dim lccityname As String = ""
                    Dim lcstatename As String = ""
                    lccityname = lcdstable.Rows(0)("districts").ToString().Trim()
                    lcstatename = lcdstable.Rows(0)("statename").ToString.Trim
                    ' A blank district or state stops the function before any box is written, so a
                    ' partial state-and-city pair is never filled in.
                    If lccityname = "" Then
                        XtraMessageBox.Show("No city found from the pincode.Kindly enter the city and add it to database", "City Check")
                        Exit Function
                    End If
                    If lcstatename = "" Then
                        Dim res = XtraMessageBox.Show("No State found from the pincode.Kindly enter the state and add it to database", "State Check")
                        Exit Function
                    End If
                    ' Each branch writes state and district into the boxes of the section whose
                    ' pincode was validated. This overwrites whatever the user had typed in the
                    ' city box, including the value that filtered the query.
                    If lccontrolname = "ctxtcdslshpincode" Then
                        ctxtcdslshstate.Text = lcdstable.Rows(0)("statename").ToString.Trim
                        ctxtcdslshcity.Text = lcdstable.Rows(0)("districts").ToString.Trim
                    ElseIf lccontrolname = "ntxtcdslthpincode" Then
                        ctxtcdslthstate.Text = lcdstable.Rows(0)("statename").ToString.Trim
                        ctxtcdslthcity.Text = lcdstable.Rows(0)("districts").ToString.Trim
                    ElseIf lccontrolname = "ctxtcdslpermanentpin" Then
                        ctxtcdslpermanentstate.Text = lcdstable.Rows(0)("statename").ToString.Trim
                        ctxtcdslpermanentcity.Text = lcdstable.Rows(0)("districts").ToString.Trim
                    ElseIf lccontrolname = "ctxtcdslforeignzip" Then
                        ctxtcdslforeignstate.Text = lcdstable.Rows(0)("statename").ToString.Trim
                        ctxtcdslforeigncity.Text = lcdstable.Rows(0)("districts").ToString.Trim
                    ElseIf lccontrolname = "ctxtcdslcorrpincode" Then
                        ctxtcdslcorrstate.Text = lcdstable.Rows(0)("statename").ToString.Trim
                        ctxtcdslcorrcity.Text = lcdstable.Rows(0)("districts").ToString.Trim
                    ElseIf lccontrolname = "ctxtcdslnomineepin" Then
                        ctxtcdslnomineestate.Text = lcdstable.Rows(0)("statename").ToString.Trim
                        ctxtcdslnomineecity.Text = lcdstable.Rows(0)("districts").ToString.Trim
                    ElseIf lccontrolname = "ctxtcdslnmguardianpin" Then
                        ctxtcdslnmguardianstate.Text = lcdstable.Rows(0)("statename").ToString.Trim
                        ctxtcdslnmguardiancity.Text = lcdstable.Rows(0)("districts").ToString.Trim
                    ElseIf lccontrolname = "ctxtcdsl2ndnompin" Then
                        ctxtcdsl2ndnomstate.Text = lcdstable.Rows(0)("statename").ToString.Trim
                        ctxtcdsl2ndnomcity.Text = lcdstable.Rows(0)("districts").ToString.Trim
                    ElseIf lccontrolname = "ctxtcdsl2ndnmguarpin" Then
                        ctxtcdsl2ndnmguardianstate.Text = lcdstable.Rows(0)("statename").ToString.Trim
                        ctxtcdsl2ndnmguarcity.Text = lcdstable.Rows(0)("districts").ToString.Trim
                    ElseIf lccontrolname = "ctxtcdsl3rdnompin" Then
                        ctxtcdsl3rdnomstate.Text = lcdstable.Rows(0)("statename").ToString.Trim
                        ctxtcdsl3rdnomcity.Text = lcdstable.Rows(0)("districts").ToString.Trim
                    ElseIf lccontrolname = "ctxtcdsl3rdnmguarpin" Then
                        ctxtcdsl3rdnmguardianstate.Text = lcdstable.Rows(0)("statename").ToString.Trim
                        ctxtcdsl3rdnmguarcity.Text = lcdstable.Rows(0)("districts").ToString.Trim
                    ElseIf lccontrolname = "ctxtcdslguardianpincode" Then
                        ctxtcdslguardianstate.Text = lcdstable.Rows(0)("statename").ToString.Trim
                        ctxtcdslguardiancity.Text = lcdstable.Rows(0)("districts").ToString.Trim
                    ElseIf lccontrolname = "ctxtcdslnriindianpin" Then
                        ' The NRI Indian address state is written to lecdslnriindianstate, which
                        ' has a different prefix from the other state boxes.
                        lecdslnriindianstate.Text = lcdstable.Rows(0)("statename").ToString.Trim
                        ctxtcdslnriindiancity.Text = lcdstable.Rows(0)("districts").ToString.Trim
                    End If

                ElseIf lcdstable.Rows.Count > 1 Then
                    Dim result = XtraMessageBox.Show("Multiple rows found based on Pincode, Kindly enter details for City and State manually")
                    Exit Function
                End If
        Catch ex As Exception
            ' Any failure in building, encrypting or running the query, or in filling the boxes,
            ' ends here. No message is shown to the user and the function returns nothing.
            funsendingerror(ex, Nothing)
        End Try
    End Function

End Class
