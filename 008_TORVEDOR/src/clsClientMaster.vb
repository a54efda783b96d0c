' Builds, without running it, an SQL text that looks up a client-code value for records whose
' email or mobile number matches a given value, and picks one of three query shapes by an integer
' selector. Fixed clauses are pasted in from StringResources by number. Between them sit literal
' joins and filters built here from the caller's PAN, client code, contact value and optional
' family value, each with its single quotes doubled. When the optional flag is "Y", a random
' number is appended, the text is logged and passed to CommonCryptoEngine.EncryptSql, and that
' result is returned instead, with the random value left readable in randomnum. Errors go to the
' connection's catchoperation handler.
Imports CCMService.Common
Imports Resources

Partial Public Class clsClientMaster

    ''' <summary>
    ''' Holds the random suffix from the last call that asked for encrypted SQL. Each such call
    ''' overwrites it and other calls leave it unchanged, so a caller must read it after that call
    ''' and before the next one.
    ''' </summary>
    Public randomnum As String

    ''' <summary>
    ''' A tnAngleselection other than 1, 2 or 3 leaves the SQL empty. If gcksinsql is "Y", only the
    ''' resource text and the random suffix are then encrypted. tcEmailMobileflag is compared with
    ''' "Email" case-sensitively, so any other value, including "email", takes the mobile branch.
    ''' </summary>
    Public Function getDuplicateEmailMobile(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, _
                                            ByVal tcEmailMobileflag As String, ByVal tcEmailMobiledata As String, _
                                            ByVal tcPannumber As String, ByVal tcClientcode As String, ByVal tncommonclientnumber As String, ByVal tcEmailMobilefamily As String, _
                                            Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            ' Logs the method name with the selector, for example "In Method :
            ' getDuplicateEmailMobile 2".
            loclsconnect.WriteLog("In Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " " & CStr(tnAngleselection))
            Select Case tnAngleselection

                Case 1
                    lcsql = ""
                    lcsql = lcsql & "select lcl.cdhnYN trclientcode from ldcmst lcm "
                    If tcEmailMobileflag = "Email" Then
                        ' Joins on the first email only when it contains "@" and is not one of the
                        ' listed placeholder addresses. Otherwise the second email is used, even
                        ' if it is empty.
                        lcsql = lcsql & " left join cdhLSTDTL lcl on  lcl.creccode1 = case when lcm.cemail1 like '%@%' and lcm.cemail1 not in('!234@NOT.COM','de!@#copy.com','test@test.com','n/a@n/a.com') then lcm.cemail1 else lcm.cemail2 end "
                    Else
                        ' Mobile matching joins on the phone column instead of an email column.
                        lcsql = lcsql & " left join cdhLSTDTL lcl on lcl.cactm in (lcm.cphres) "
                    End If
                    lcsql = lcsql & StringResources.ReadString(235550)
                    lcsql = lcsql & StringResources.ReadString(235669)
                    lcsql = lcsql & StringResources.ReadString(235718)
                    lcsql = lcsql & StringResources.ReadString(235795)
                    lcsql = lcsql & StringResources.ReadString(235965)
                    lcsql = lcsql & StringResources.ReadString(236056)
                    lcsql = lcsql & StringResources.ReadString(236230)
                    lcsql = lcsql & StringResources.ReadString(236317)
                    ' PAN and client code are right-padded with spaces to 10 characters before
                    ' quotes are doubled, so "AB12" is compared as "AB12" followed by six spaces.
                    ' Longer values are not cut.
                    lcsql = lcsql & " lcm.cpannumber='" & tcPannumber.PadRight(10, " "c).Replace("'", "''") & StringResources.ReadString(751)
                    lcsql = lcsql & " lcm.cdhnclientcodekey='" & tcClientcode.PadRight(10, " "c).Replace("'", "''") & StringResources.ReadString(751)
                    If tcEmailMobileflag = "Email" Then
                        lcsql = lcsql & " lce.temp_email='" & tcEmailMobiledata.Trim().ToUpper().Replace("'", "''") & StringResources.ReadString(751)
                        ' An empty family value adds no family filter. A Nothing value makes
                        ' ToString throw, and the Catch hands that exception to catchoperation.
                        If tcEmailMobilefamily.ToString <> "" Then
                            lcsql = lcsql & StringResources.ReadString(236760) & tcEmailMobilefamily.Replace("'", "''") & StringResources.ReadString(751)
                        End If
                    Else
                        lcsql = lcsql & " lcl.cactm='" & tcEmailMobiledata.Trim().ToUpper().Replace("'", "''") & StringResources.ReadString(751)
                        If tcEmailMobilefamily.ToString <> "" Then
                            lcsql = lcsql & StringResources.ReadString(236940) & tcEmailMobilefamily.Replace("'", "''") & StringResources.ReadString(751)
                        End If
                    End If

                Case 2
                    ' Selector 2 wraps a distinct subquery and, unlike selector 1, adds no family
                    ' filter even when a family value is passed.
                    lcsql = "select cl.cdhnYN trclientcode from ( "
                    lcsql = lcsql & " select distinct  cstatus, tcfamilynumber,cpannumber,cdhnclientcodekey"
                    lcsql = lcsql & StringResources.ReadString(237233)
                    lcsql = lcsql & StringResources.ReadString(237308)
                    lcsql = lcsql & StringResources.ReadString(237433)
                    If tcEmailMobileflag = "Email" Then
                        lcsql = lcsql & StringResources.ReadString(237530)
                    Else
                        lcsql = lcsql & StringResources.ReadString(237641)
                    End If
                    lcsql = lcsql & StringResources.ReadString(237756)
                    lcsql = lcsql & StringResources.ReadString(237811)
                    lcsql = lcsql & StringResources.ReadString(237882)
                    lcsql = lcsql & StringResources.ReadString(237981)
                    lcsql = lcsql & StringResources.ReadString(238082)
                    lcsql = lcsql & StringResources.ReadString(237882)
                    lcsql = lcsql & StringResources.ReadString(238173)
                    lcsql = lcsql & StringResources.ReadString(238282)
                    lcsql = lcsql & StringResources.ReadString(237882)
                    lcsql = lcsql & StringResources.ReadString(238369)
                    lcsql = lcsql & StringResources.ReadString(238474)
                    lcsql = lcsql & StringResources.ReadString(238604)
                    lcsql = lcsql & StringResources.ReadString(238766)
                    lcsql = lcsql & StringResources.ReadString(237882)
                    lcsql = lcsql & StringResources.ReadString(238849)
                    lcsql = lcsql & " and cl.cpannumber='" & tcPannumber.PadRight(10, " "c).Replace("'", "''") & StringResources.ReadString(751)
                    lcsql = lcsql & " and cl.cdhnclientcodekey='" & tcClientcode.PadRight(10, " "c).Replace("'", "''") & StringResources.ReadString(751)
                    If tcEmailMobileflag = "Email" Then
                        lcsql = lcsql & " lce.temp_email='" & tcEmailMobiledata.Trim().ToUpper().Replace("'", "''") & StringResources.ReadString(751)
                    Else
                        lcsql = lcsql & " lcl.cactm='" & tcEmailMobiledata.Trim().ToUpper().Replace("'", "''") & StringResources.ReadString(751)
                    End If

                Case 3
                    ' Selector 3 filters on the client code only; the PAN argument is not used in
                    ' this branch.
                    lcsql = lcsql & "select  cm.cdhnYN trclientcode From Ldcmst lcm"
                    lcsql = lcsql & StringResources.ReadString(239235)
                    lcsql = lcsql & StringResources.ReadString(239371)
                    lcsql = lcsql & StringResources.ReadString(239486)
                    lcsql = lcsql & StringResources.ReadString(239656)
                    If tcEmailMobileflag = "Email" Then
                        lcsql = lcsql & StringResources.ReadString(239786)
                    Else
                        lcsql = lcsql & StringResources.ReadString(239895)
                    End If
                    lcsql = lcsql & StringResources.ReadString(237756)
                    lcsql = lcsql & StringResources.ReadString(237811)
                    lcsql = lcsql & StringResources.ReadString(240010)
                    lcsql = lcsql & StringResources.ReadString(237981)
                    lcsql = lcsql & StringResources.ReadString(240109)
                    lcsql = lcsql & StringResources.ReadString(240010)
                    lcsql = lcsql & StringResources.ReadString(240200)
                    lcsql = lcsql & StringResources.ReadString(238282)
                    lcsql = lcsql & StringResources.ReadString(240010)
                    lcsql = lcsql & StringResources.ReadString(238369)
                    lcsql = lcsql & StringResources.ReadString(240309)
                    lcsql = lcsql & StringResources.ReadString(240443)
                    lcsql = lcsql & StringResources.ReadString(238766)
                    lcsql = lcsql & StringResources.ReadString(240010)
                    lcsql = lcsql & StringResources.ReadString(238849)
                    lcsql = lcsql & " and lcm.cdhnclientcodekey='" & tcClientcode.PadRight(10, " "c).Replace("'", "''") & StringResources.ReadString(751)
                    If tcEmailMobileflag = "Email" Then
                        lcsql = lcsql & " lce.temp_email='" & tcEmailMobiledata.Trim().ToUpper().Replace("'", "''") & StringResources.ReadString(751)
                    Else
                        lcsql = lcsql & " lcl.cactm='" & tcEmailMobiledata.Trim().ToUpper().Replace("'", "''") & StringResources.ReadString(751)
                    End If
            End Select

            ' Only the exact string "Y" triggers encryption. Nothing (the default) or "y" returns
            ' the plain SQL.
            If gcksinsql = "Y" Then
                ' Rnd returns a Single in the range [0, 1), so randomnum holds text such as
                ' "0.7055475", which is appended after the resource text.
                randomnum = CStr(Rnd())
                lcsql = lcsql & StringResources.ReadString(2146) & randomnum
                ' The plain text is logged before encryption and the encrypted text after it, so
                ' both forms appear in the debug log.
                Logger.WriteLog(LogCategory.Debug, "Sql Check duplicate bfr creating ck:" & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "N")
                Logger.WriteLog(LogCategory.Debug, "Sql Check duplicate After creating ck:" & lcsql)
            End If
            ' Assigning to the function name sets the return value. If an exception occurs
            ' earlier, this line is skipped and the function returns Nothing once catchoperation
            ' has run.
            getDuplicateEmailMobile = lcsql
        Catch ex As Exception
            ' The exception is not rethrown, so callers must check for Nothing rather than wait
            ' for an exception.
            loclsconnect.catchoperation(ex)
        End Try
    End Function

End Class
