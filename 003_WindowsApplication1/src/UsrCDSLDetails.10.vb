' Fills the state and city boxes from the MAIN_ADDRESS table when a user leaves one of the pin
' code boxes on the CDSL details control. One Validating handler serves every pin code box and
' passes the box's text and name to checkcdslstatecitypin. That function maps the control name to
' its paired city box and queries by pin code, also filtering by city if that box has text. Only
' when that first query finds no row does it query again by pin code alone and write the first
' row's state and city back into the matching pair of boxes. Option Compare Text makes the
' control-name comparisons below case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports CCMService.Common
Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl


    ''' <summary>
    ''' Shared by thirteen pin code boxes. It never sets e.Cancel, so the lookup only fills fields
    ''' and never holds focus in the box. The result of the lookup is not used.
    ''' </summary>
    Private Sub ctxtcdslshpincode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtcdslshpincode.Validating, ntxtcdslthpincode.Validating, ctxtcdslguardianpincode.Validating, ctxtcdslnomineepin.Validating, ctxtcdslnmguardianpin.Validating, ctxtcdslcorrpincode.Validating, ctxtcdslpermanentpin.Validating, ctxtcdslforeignzip.Validating, ctxtcdslnriindianpin.Validating, ctxtcdsl2ndnompin.Validating, ctxtcdsl2ndnmguarpin.Validating, ctxtcdsl3rdnompin.Validating, ctxtcdsl3rdnmguarpin.Validating
        Try

            ' Skips the lookup while no process id is set on the main form, and for a blank box,
            ' so clearing a pin code triggers no query.
            If frmCCMService.objPassport.sprocessid = "" Then Exit Sub
            If sender.text = "" Then Exit Sub
            Dim lsret = checkcdslstatecitypin(sender.text, sender.name)

        Catch ex As Exception
            ' Any error goes to the main form's common handler rather than out of the event, so
            ' focus can still move on.
            Call frmCCMService.Catchmessage(ex, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Called with the pin text and the sender's Name. sender.name is matched against upper-case
    ''' literals, which works only because of Option Compare Text. A name that matches no branch
    ''' still runs both queries, but writes nothing back.
    ''' </summary>
    Function checkcdslstatecitypin(ByVal lcpincode As String, ByVal lccontrolname As String)
        Dim lcCheckCity As String = ""
        Dim lcmsg As String = ""
        Dim dtStatecitypin As DataTable = Nothing
        Dim lcaddressstate As String = ""
        Dim lcaddresscity As String = ""
        Dim lcComboAddress As String = ""
        Dim lcComboAddressTag As String = ""


        Try
            ' Picks the city box that belongs to the same address group as the pin box. Its
            ' trimmed text, if any, narrows the first query.
            If lccontrolname = "CTXTCDSLSHPINCODE" Then
                lcComboAddress = ctxtcdslshcity.Text.ToString().Trim()
            ElseIf lccontrolname = "NTXTCDSLTHPINCODE" Then
                lcComboAddress = ctxtcdslthcity.Text.ToString().Trim()
            ElseIf lccontrolname = "CTXTCDSLPERMANENTPIN" Then
                lcComboAddress = ctxtcdslpermanentcity.Text.ToString().Trim()
            ElseIf lccontrolname = "CTXTCDSLFOREIGNZIP" Then
                lcComboAddress = ctxtcdslforeigncity.Text.ToString().Trim()
            ElseIf lccontrolname = "CTXTCDSLCORRPINCODE" Then
                lcComboAddress = ctxtcdslcorrcity.Text.ToString().Trim()
            ElseIf lccontrolname = "CTXTCDSLNOMINEEPIN" Then
                lcComboAddress = ctxtcdslnomineecity.Text.ToString().Trim()
            ElseIf lccontrolname = "CTXTCDSLNMGUARDIANPIN" Then
                lcComboAddress = ctxtcdslnmguardiancity.Text.ToString().Trim()
            ElseIf lccontrolname = "CTXTCDSL2NDNOMPIN" Then
                lcComboAddress = ctxtcdsl2ndnomcity.Text.ToString().Trim()
            ElseIf lccontrolname = "CTXTCDSL2NDNMGUARPIN" Then
                lcComboAddress = ctxtcdsl2ndnmguarcity.Text.ToString().Trim()
            ElseIf lccontrolname = "CTXTCDSL3RDNOMPIN" Then
                lcComboAddress = ctxtcdsl3rdnomcity.Text.ToString().Trim()
            ElseIf lccontrolname = "CTXTCDSL3RDNMGUARPIN" Then
                lcComboAddress = ctxtcdsl3rdnmguarcity.Text.ToString().Trim()
            ElseIf lccontrolname = "CTXTCDSLGUARDIANPINCODE" Then
                lcComboAddress = ctxtcdslguardiancity.Text.ToString().Trim()
            ElseIf lccontrolname = "CTXTCDSLNRIINDIANPIN" Then
                lcComboAddress = ctxtcdslnriindiancity.Text.ToString().Trim()
            End If

            ' The pin code is stored in TWO_DIGIT_CODE. State comes from FOUR_DIGIT_CODE and city
            ' from LONG_NAME. Single quotes are doubled before concatenation, so a city typed as
            ' D'Souza becomes D''Souza inside the literal.
            lcCheckCity = String.Empty
            lcCheckCity &= " SELECT LONG_NAME,FOUR_DIGIT_CODE  FROM  MAIN_ADDRESS "
            lcCheckCity &= " WHERE MENU_KOD ='QUESTDF' "
            lcCheckCity &= " AND   LEVEL1_ID  = 'STATE' "
            lcCheckCity &= " AND   LEVEL2_ID  = 'CITY'  "
            lcCheckCity &= " AND   LEVEL3_ID  = 'PINCODE' "
            lcCheckCity = lcCheckCity & " AND   TWO_DIGIT_CODE = '" & Replace(lcpincode, "'", "''") & "' "

            ' With an empty city box the first query has no LONG_NAME filter. In that case any row
            ' for the pin code counts as a match.
            If lcComboAddress.ToString().Trim() <> "" Then
                lcCheckCity = lcCheckCity & " AND   LONG_NAME  = '" & Replace(lcComboAddress, "'", "''") & "' "
            End If


            ' When encryption is switched on, a random token from Rnd is appended after the SQL
            ' text. The plain text is logged at debug level, then the whole string is encrypted.
            ' CreateDatatable receives the same flag, presumably so it knows the text is
            ' encrypted.
            If frmCCMService.lcencryptionenable = 1 Then
                'Encryption changes
                frmCCMService.token = Rnd()

                lcCheckCity = lcCheckCity & ", TOKEN - " & frmCCMService.token
                Logger.WriteLog(LogCategory.Debug, "In SQL :: " & lcCheckCity)
                lcCheckCity = CommonCryptoEngine.EncryptSql(lcCheckCity, "<encryption-key>")
            End If

            dtStatecitypin = frmCCMService.CreateDatatable(lcCheckCity, frmCCMService.lcencryptionenable)

            dtStatecitypin.Dispose()

            ' The boxes are filled only from this second query. If the first query finds a row,
            ' for example because the typed city already matches the pin code, the boxes keep what
            ' the user entered.
            If dtStatecitypin.Rows.Count = 0 Then
                ' Rebuilt without the LONG_NAME filter, so a pin code typed next to a mismatched
                ' city still resolves. For example, pin 110001 with a wrong city returns nothing
                ' the first time, then the pin's own rows the second time.
                lcCheckCity = ""
                lcCheckCity &= " SELECT LONG_NAME,FOUR_DIGIT_CODE  FROM  MAIN_ADDRESS "
                lcCheckCity &= " WHERE MENU_KOD ='QUESTDF' "
                lcCheckCity &= " AND   LEVEL1_ID  = 'STATE' "
                lcCheckCity &= " AND   LEVEL2_ID  = 'CITY'  "
                lcCheckCity &= " AND   LEVEL3_ID  = 'PINCODE' "
                lcCheckCity = lcCheckCity & " AND   TWO_DIGIT_CODE = '" & Replace(lcpincode, "'", "''") & "' "


                ' Same encryption path as the first query. Each query gets its own fresh token.
                If frmCCMService.lcencryptionenable = 1 Then
                    'Encryption changes
                    frmCCMService.token = Rnd()

                    lcCheckCity = lcCheckCity & ", TOKEN - " & frmCCMService.token
                    Logger.WriteLog(LogCategory.Debug, "In SQL :: " & lcCheckCity)
                    lcCheckCity = CommonCryptoEngine.EncryptSql(lcCheckCity, "<encryption-key>")
                End If

                dtStatecitypin = frmCCMService.CreateDatatable(lcCheckCity, frmCCMService.lcencryptionenable)
                dtStatecitypin.Dispose()

                ' Only the first returned row is used, whatever the row count.
                If dtStatecitypin.Rows.Count > 0 Then
                    lcaddressstate = dtStatecitypin.Rows(0)("FOUR_DIGIT_CODE").ToString().Trim()
                    lcaddresscity = dtStatecitypin.Rows(0)("LONG_NAME").ToString().Trim()

                    ' A matching row with a blank state or city shows a message and leaves every
                    ' box unchanged.
                    If lcaddressstate = "" Then
                        XtraMessageBox.Show("Please enter vaild state code.", "CCMService")
                        Exit Function
                    End If

                    If lcaddresscity = "" Then
                        Dim lcmsg3 As DialogResult
                        lcmsg3 = XtraMessageBox.Show("Please enter vaild city.", "CCMService")
                        Exit Function
                    End If
                    ' Overwrites both the state and city boxes of the group the pin belongs to.
                    ' Any city the user typed is replaced by the table's LONG_NAME.
                    If lccontrolname = "CTXTCDSLSHPINCODE" Then
                        ctxtcdslshstate.Text = dtStatecitypin.Rows(0)("four_digit_code").ToString().Trim()
                        ctxtcdslshcity.Text = dtStatecitypin.Rows(0)("long_name").ToString().Trim()
                    ElseIf lccontrolname = "NTXTCDSLTHPINCODE" Then
                        ctxtcdslthstate.Text = dtStatecitypin.Rows(0)("four_digit_code").ToString().Trim()
                        ctxtcdslthcity.Text = dtStatecitypin.Rows(0)("long_name").ToString().Trim()
                    ElseIf lccontrolname = "CTXTCDSLPERMANENTPIN" Then
                        ctxtcdslpermanentstate.Text = dtStatecitypin.Rows(0)("four_digit_code").ToString().Trim()
                        ctxtcdslpermanentcity.Text = dtStatecitypin.Rows(0)("long_name").ToString().Trim()
                    ElseIf lccontrolname = "CTXTCDSLFOREIGNZIP" Then
                        ctxtcdslforeignstate.Text = dtStatecitypin.Rows(0)("four_digit_code").ToString().Trim()
                        ctxtcdslforeigncity.Text = dtStatecitypin.Rows(0)("long_name").ToString().Trim()
                    ElseIf lccontrolname = "CTXTCDSLCORRPINCODE" Then
                        ctxtcdslcorrstate.Text = dtStatecitypin.Rows(0)("four_digit_code").ToString().Trim()
                        ctxtcdslcorrcity.Text = dtStatecitypin.Rows(0)("long_name").ToString().Trim()
                    ElseIf lccontrolname = "CTXTCDSLNOMINEEPIN" Then
                        ctxtcdslnomineestate.Text = dtStatecitypin.Rows(0)("four_digit_code").ToString().Trim()
                        ctxtcdslnomineecity.Text = dtStatecitypin.Rows(0)("long_name").ToString().Trim()
                    ElseIf lccontrolname = "CTXTCDSLNMGUARDIANPIN" Then
                        ctxtcdslnmguardianstate.Text = dtStatecitypin.Rows(0)("four_digit_code").ToString().Trim()
                        ctxtcdslnmguardiancity.Text = dtStatecitypin.Rows(0)("long_name").ToString().Trim()
                    ElseIf lccontrolname = "CTXTCDSL2NDNOMPIN" Then
                        ctxtcdsl2ndnomstate.Text = dtStatecitypin.Rows(0)("four_digit_code").ToString().Trim()
                        ctxtcdsl2ndnomcity.Text = dtStatecitypin.Rows(0)("long_name").ToString().Trim()
                    ElseIf lccontrolname = "CTXTCDSL2NDNMGUARPIN" Then
                        ctxtcdsl2ndnmguardianstate.Text = dtStatecitypin.Rows(0)("four_digit_code").ToString().Trim()
                        ctxtcdsl2ndnmguarcity.Text = dtStatecitypin.Rows(0)("long_name").ToString().Trim()
                    ElseIf lccontrolname = "CTXTCDSL3RDNOMPIN" Then
                        ctxtcdsl3rdnomstate.Text = dtStatecitypin.Rows(0)("four_digit_code").ToString().Trim()
                        ctxtcdsl3rdnomcity.Text = dtStatecitypin.Rows(0)("long_name").ToString().Trim()
                    ElseIf lccontrolname = "CTXTCDSL3RDNMGUARPIN" Then
                        ctxtcdsl3rdnmguardianstate.Text = dtStatecitypin.Rows(0)("four_digit_code").ToString().Trim()
                        ctxtcdsl3rdnmguarcity.Text = dtStatecitypin.Rows(0)("long_name").ToString().Trim()
                    ElseIf lccontrolname = "CTXTCDSLGUARDIANPINCODE" Then
                        ctxtcdslguardianstate.Text = dtStatecitypin.Rows(0)("four_digit_code").ToString().Trim()
                        ctxtcdslguardiancity.Text = dtStatecitypin.Rows(0)("long_name").ToString().Trim()
                    ElseIf lccontrolname = "CTXTCDSLNRIINDIANPIN" Then
                        ' The NRI Indian address is the one group whose state control is named
                        ' with the le prefix rather than ctxt.
                        lecdslnriindianstate.Text = dtStatecitypin.Rows(0)("four_digit_code").ToString().Trim()
                        ctxtcdslnriindiancity.Text = dtStatecitypin.Rows(0)("long_name").ToString().Trim()
                    End If

                ElseIf dtStatecitypin.Rows.Count > 1 Then

                    XtraMessageBox.Show("For a City more than one pincode available")
                    Exit Function
                End If
            End If
        Catch ex As Exception
            ' Errors from building or running either query land here. The function then ends
            ' without updating any box.
            Call frmCCMService.Catchmessage(ex, Nothing)
        End Try
    End Function

End Class
