' Detects whether an email or mobile value entered for a depository holder already appears for the
' same holder code on a different client, and if so shows an information message and reports the
' conflict. The one function builds SQL text against ShareHolder, NSDL_Details, CDSL_Details and
' KRA_Entity and runs each query through clsValidate.GetRecord. When pmode is 1 it first logs and
' encrypts the text. It stops at the first query or cross-field check that finds a conflict. It
' reads the form's own controls and the panels reached through pFrmClientMaster, and writes the
' shared pRndID field. Option Compare Text makes every string comparison here case-insensitive, so
' "nsdl" matches "NSDL" and "na" matches "NA".
Option Compare Text

Imports System.ComponentModel
Imports System.Data.OracleClient
Imports System.DateTime
Imports System.Net.WebRequestMethods
Imports CCMService.Common

Imports DevExpress.Data.Filtering.Helpers
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Container
Imports CCMService.Entity

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Returns True only right after showing a conflict message. Returns False when no check fires,
    ''' when pcFlag is neither "Y" nor "N", when pcSegment is neither "NSDL" nor "CDSL", or when an
    ''' exception is caught. pcValue is compared with email columns for NSDL and mobile columns for
    ''' CDSL. pcHolderCode restricts matches to the same ShareHolder_cod, and pcHolderType chooses
    ''' the holder-specific checks and fills in the messages.
    ''' </summary>
    Private Function ValidateNSDLCDSL(ByVal pcFlag As String, ByVal pcSegment As String, ByVal pcValue As String, ByVal pcHolderCode As String, ByVal pcHolderType As String) As Boolean

        ' An exception from the query call, the encryption or any control access is logged in the
        ' Catch. The result then stays False, because True is assigned only immediately before
        ' each Exit Function.
        Try

            ' Default result. Each detected conflict overwrites it with True just before leaving.
            ValidateNSDLCDSL = False

            Dim loValidate = New clsValidate()
            Dim lsReturnVal As String = ""
            Dim lsQuery As String = ""

            ' The three queries in each segment run in a fixed order: ShareHolder row, then NSDL
            ' details, then CDSL details. The first non-empty result ends the function, so later
            ' queries and the holder-type checks run only when every earlier one found nothing.
            If pcFlag = "Y" Then
                If pcSegment = "NSDL" Then

                    ' isnull turns a null client code into an empty string, and the result is only
                    ' tested against "", so a null code counts as no match.
                    lsQuery = "select isnull(s.ClientM_Cod,'') "
                    ' The filters below touch only ShareHolder columns, so the two left joins do
                    ' not narrow this query. A client with several detail rows may be returned
                    ' more than once, which is harmless because only emptiness is tested.
                    lsQuery = lsQuery & " from ShareHolder s left join NSDL_Details ns on ns.ClientM_Cod=s.ClientM_Cod left join CDSL_Details cd on cd.ClientM_Cod=s.ClientM_Cod where 1=1"
                    lsQuery = lsQuery & " And s.ShareHolder_Email='" & Replace(pcValue, "'", "''") & "'"
                    lsQuery = lsQuery & " And s.ShareHolder_cod='" & Replace(pcHolderCode, "'", "''") & "'"
                    ' Excludes the client being edited, using its trimmed code, so the client's
                    ' own saved rows are not reported as duplicates.
                    lsQuery = lsQuery & " And s.ClientM_Cod<>'" & Replace(ctxtClientCode.Text.Trim, "'", "''") & "'"

                    ' With pmode 1 the plain query is written to the debug log and then encrypted
                    ' before GetRecord receives it. Any other pmode passes the plain text as
                    ' built. The same block follows every query in this function.
                    If pmode = 1 Then
                        pRndID = Rnd()
                        lsQuery &= " /*" & pRndID
                        Logger.WriteLog(LogCategory.Debug, "CCM (ValidateNSDLCDSL) with qry:: " & lsQuery)
                        lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "<sql-encryption-key>")
                    End If

                    lsReturnVal = loValidate.GetRecord(lsQuery, pmode)

                    ' Any non-empty first value returned, which is another client's code, is
                    ' treated as a conflict and shown to the user.
                    If lsReturnVal <> "" Then

                        Dim pdResult As DialogResult

                        ' The message combines the matching client code, the status text from the
                        ' NSDL panel and the holder type. The DialogResult is kept but never
                        ' tested.
                        pdResult = XtraMessageBox.Show("Client Data already available for '" & lsReturnVal & "', " & loUsrNSDLDetails.ctxtnsdlotherdetstatus.Text & " will be treated as " & pcHolderType & ".", "Information")
                        ValidateNSDLCDSL = True
                        Exit Function

                    End If

                    ''
                    lsQuery = "select distinct isnull(s.ClientM_Cod,'') "
                    ' Here and in the third query the filter is on a detail-table column, so that
                    ' left join acts like an inner join. distinct collapses repeated codes
                    ' produced by the joins.
                    lsQuery = lsQuery & " from ShareHolder s left join NSDL_Details ns on ns.ClientM_Cod=s.ClientM_Cod left join CDSL_Details cd on cd.ClientM_Cod=s.ClientM_Cod where 1=1"
                    ' Matches the email stored in NSDL_Details for the same holder code, catching
                    ' a duplicate recorded there even when the ShareHolder check above found none.
                    lsQuery = lsQuery & " And ns.nsdl_email_val='" & Replace(pcValue, "'", "''") & "'"
                    lsQuery = lsQuery & " And ns.ShareHolder_cod='" & Replace(pcHolderCode, "'", "''") & "'"
                    lsQuery = lsQuery & " And s.ClientM_Cod<>'" & Replace(ctxtClientCode.Text.Trim, "'", "''") & "'"

                    If pmode = 1 Then
                        pRndID = Rnd()
                        lsQuery &= " /*" & pRndID
                        Logger.WriteLog(LogCategory.Debug, "CCM (ValidateNSDLCDSL) with qry:: " & lsQuery)
                        lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "<sql-encryption-key>")
                    End If

                    lsReturnVal = loValidate.GetRecord(lsQuery, pmode)

                    If lsReturnVal <> "" Then

                        Dim pdResult As DialogResult

                        pdResult = XtraMessageBox.Show("Client Data already available for '" & lsReturnVal & "', " & loUsrNSDLDetails.ctxtnsdlotherdetstatus.Text & " will be treated as " & pcHolderType & ".", "Information")
                        ValidateNSDLCDSL = True
                        Exit Function

                    End If

                    ''
                    lsQuery = "select distinct isnull(s.ClientM_Cod,'') "
                    lsQuery = lsQuery & " from ShareHolder s left join NSDL_Details ns on ns.ClientM_Cod=s.ClientM_Cod left join CDSL_Details cd on cd.ClientM_Cod=s.ClientM_Cod where 1=1"
                    ' Last email lookup, against CDSL_Details. Its message says the status "will
                    ' also be treated" as the holder type and asks the user to verify.
                    lsQuery = lsQuery & " And cd.cdsl_email_val='" & Replace(pcValue, "'", "''") & "'"
                    lsQuery = lsQuery & " And cd.ShareHolder_cod='" & Replace(pcHolderCode, "'", "''") & "'"
                    lsQuery = lsQuery & " And s.ClientM_Cod<>'" & Replace(ctxtClientCode.Text.Trim, "'", "''") & "'"

                    If pmode = 1 Then
                        pRndID = Rnd()
                        lsQuery &= " /*" & pRndID
                        Logger.WriteLog(LogCategory.Debug, "CCM (ValidateNSDLCDSL) with qry:: " & lsQuery)
                        lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "<sql-encryption-key>")
                    End If

                    lsReturnVal = loValidate.GetRecord(lsQuery, pmode)

                    If lsReturnVal <> "" Then

                        XtraMessageBox.Show("Client Data already available for '" & lsReturnVal & "', " & loUsrNSDLDetails.ctxtnsdlotherdetstatus.Text & " will also be treated as " & pcHolderType & ". Please verify.", "Information")
                        ValidateNSDLCDSL = True
                        Exit Function

                    End If

                    ''

                    If pcHolderType = "First Holder" Then
                        ' The holder-specific checks run only when no other client matched and
                        ' this email box has text. They compare the AccessibleDescription values
                        ' of panel controls, not their displayed text.
                        If pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlshemail.Text.Trim <> "" Then
                            ' VB evaluates And before Or, so this is (ctxtnsdlshemail equals
                            ' ctxtGencorreemail And ctxtnsdlshpan differs from ctxtGenpan) Or
                            ' (ctxtnsdlshemail equals ctxtnsdlthemail And ctxtnsdlshpan differs
                            ' from ctxtnsdlthpan). These operators do not short-circuit, so every
                            ' operand is read. For example, equal emails with PANs ABC and XYZ
                            ' fire the message, while equal emails with equal PANs do not.
                            If pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlshemail.Properties.AccessibleDescription.Trim = pFrmClientMaster.loUsrGenInfo.ctxtGencorreemail.Properties.AccessibleDescription.Trim And pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlshpan.Properties.AccessibleDescription.Trim <> pFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim Or pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlshemail.Properties.AccessibleDescription.Trim = pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlthemail.Properties.AccessibleDescription.Trim And pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlshpan.Properties.AccessibleDescription.Trim <> pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlthpan.Properties.AccessibleDescription.Trim Then

                                Dim pdResult As DialogResult

                                pdResult = XtraMessageBox.Show("First Holder PAN Description cannot be same and must be different from the Correspondence Address Details for " & loUsrNSDLDetails.ctxtnsdlotherdetstatus.Text & pcHolderType & ". Please verify.", "Information")
                                ValidateNSDLCDSL = True
                                Exit Function
                            End If

                        End If
                    ElseIf pcHolderType = "Second Holder" Then
                        If pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlthemail.Text.Trim <> "" Then
                            ' The first pair uses ctxtnsdlthemail and ctxtnsdlthpan against the
                            ' general fields. The second pair is the same as in the first-holder
                            ' test, so an sh/th email clash with differing PANs fires for either
                            ' holder type.
                            If pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlthemail.Properties.AccessibleDescription.Trim = pFrmClientMaster.loUsrGenInfo.ctxtGencorreemail.Properties.AccessibleDescription.Trim And pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlthpan.Properties.AccessibleDescription.Trim <> pFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim Or pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlshemail.Properties.AccessibleDescription.Trim = pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlthemail.Properties.AccessibleDescription.Trim And pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlshpan.Properties.AccessibleDescription.Trim <> pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlthpan.Properties.AccessibleDescription.Trim Then

                                Dim pdResult As DialogResult

                                pdResult = XtraMessageBox.Show("Second Holder PAN Description cannot be same and must be different from the Correspondence Address Details for " & loUsrNSDLDetails.ctxtnsdlotherdetstatus.Text & pcHolderType & ". Please verify.", "Information")
                                ValidateNSDLCDSL = True
                                Exit Function
                            End If

                        End If
                    End If


                ElseIf pcSegment = "CDSL" Then

                    ' Repeats the NSDL sequence with mobile-number columns in place of email
                    ' columns. Matching is by exact text, so the same number stored with different
                    ' spacing or a prefix is not found.
                    lsQuery = "select isnull(s.ClientM_Cod,'') "
                    lsQuery = lsQuery & " from ShareHolder s left join NSDL_Details ns on ns.ClientM_Cod=s.ClientM_Cod left join CDSL_Details cd on cd.ClientM_Cod=s.ClientM_Cod where 1=1"
                    lsQuery = lsQuery & " And s.ShareHolder_Mobile='" & Replace(pcValue, "'", "''") & "'"
                    lsQuery = lsQuery & " And s.ShareHolder_cod='" & Replace(pcHolderCode, "'", "''") & "'"
                    lsQuery = lsQuery & " And s.ClientM_Cod<>'" & Replace(ctxtClientCode.Text.Trim, "'", "''") & "'"

                    If pmode = 1 Then
                        pRndID = Rnd()
                        lsQuery &= " /*" & pRndID
                        Logger.WriteLog(LogCategory.Debug, "CCM (ValidateNSDLCDSL) with qry:: " & lsQuery)
                        lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "<sql-encryption-key>")
                    End If

                    lsReturnVal = loValidate.GetRecord(lsQuery, pmode)

                    If lsReturnVal <> "" Then

                        Dim pdResult As DialogResult

                        pdResult = XtraMessageBox.Show("Client Data with same Mobile Number already available for '" & lsReturnVal & "', " & loUsrNSDLDetails.ctxtnsdlotherdetstatus.Text & " will be treated as " & pcHolderType & ". Please check the Mobile Number.", "Information")
                        ValidateNSDLCDSL = True
                        Exit Function

                    End If

                    ''
                    lsQuery = "select distinct isnull(s.ClientM_Cod,'') "
                    lsQuery = lsQuery & " from ShareHolder s left join NSDL_Details ns on ns.ClientM_Cod=s.ClientM_Cod left join CDSL_Details cd on cd.ClientM_Cod=s.ClientM_Cod where 1=1"
                    ' Matches the mobile value stored in NSDL_Details for the same holder code,
                    ' excluding the current client.
                    lsQuery = lsQuery & " And ns.nsdl_mobile_val='" & Replace(pcValue, "'", "''") & "'"
                    lsQuery = lsQuery & " And ns.ShareHolder_cod='" & Replace(pcHolderCode, "'", "''") & "'"
                    lsQuery = lsQuery & " And s.ClientM_Cod<>'" & Replace(ctxtClientCode.Text.Trim, "'", "''") & "'"

                    If pmode = 1 Then
                        pRndID = Rnd()
                        lsQuery &= " /*" & pRndID
                        Logger.WriteLog(LogCategory.Debug, "CCM (ValidateNSDLCDSL) with qry:: " & lsQuery)
                        lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "<sql-encryption-key>")
                    End If

                    lsReturnVal = loValidate.GetRecord(lsQuery, pmode)

                    If lsReturnVal <> "" Then

                        Dim pdResult As DialogResult

                        pdResult = XtraMessageBox.Show("Client Data with same Mobile Number already available for '" & lsReturnVal & "', " & loUsrNSDLDetails.ctxtnsdlotherdetstatus.Text & " will be treated as " & pcHolderType & ". Please check the Mobile Number.", "Information")
                        ValidateNSDLCDSL = True
                        Exit Function

                    End If

                    ''
                    lsQuery = "select distinct isnull(s.ClientM_Cod,'') "
                    lsQuery = lsQuery & " from ShareHolder s left join NSDL_Details ns on ns.ClientM_Cod=s.ClientM_Cod left join CDSL_Details cd on cd.ClientM_Cod=s.ClientM_Cod where 1=1"
                    ' Last mobile lookup, against CDSL_Details. Its message asks the user to
                    ' verify the number.
                    lsQuery = lsQuery & " And cd.cdsl_mobile_val='" & Replace(pcValue, "'", "''") & "'"
                    lsQuery = lsQuery & " And cd.ShareHolder_cod='" & Replace(pcHolderCode, "'", "''") & "'"
                    lsQuery = lsQuery & " And s.ClientM_Cod<>'" & Replace(ctxtClientCode.Text.Trim, "'", "''") & "'"

                    If pmode = 1 Then
                        pRndID = Rnd()
                        lsQuery &= " /*" & pRndID
                        Logger.WriteLog(LogCategory.Debug, "CCM (ValidateNSDLCDSL) with qry:: " & lsQuery)
                        lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "<sql-encryption-key>")
                    End If

                    lsReturnVal = loValidate.GetRecord(lsQuery, pmode)

                    If lsReturnVal <> "" Then

                        Dim pdResult As DialogResult

                        pdResult = XtraMessageBox.Show("Client Data with same Mobile Number already available for '" & lsReturnVal & "', " & loUsrNSDLDetails.ctxtnsdlotherdetstatus.Text & " will also be treated as " & pcHolderType & ". Please verify the Mobile Number.", "Information")
                        ValidateNSDLCDSL = True
                        Exit Function

                    End If

                    ''

                    If pcHolderType = "First Holder" Then
                        ' Unlike the email guard, this guard tests the mobile box's
                        ' AccessibleDescription rather than its Text.
                        If pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlshmobile.Properties.AccessibleDescription.Trim <> "" Then
                            ' Grouped as (ctxtnsdlshmobile description equals ctxtGenmobileno
                            ' description And ctxtnsdlshpan differs from ctxtGenpan) Or
                            ' (ctxtnsdlshmobile Text equals ctxtnsdlthmobile Text And the sh/th
                            ' PANs differ). Only the second equality compares displayed text.
                            If pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlshmobile.Properties.AccessibleDescription.Trim = pFrmClientMaster.loUsrGenInfo.ctxtGenmobileno.Properties.AccessibleDescription.Trim And pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlshpan.Properties.AccessibleDescription.Trim <> pFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim Or pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlshmobile.Text.Trim = pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlthmobile.Text.Trim And pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlshpan.Properties.AccessibleDescription.Trim <> pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlthpan.Properties.AccessibleDescription.Trim Then

                                Dim pdResult As DialogResult

                                pdResult = XtraMessageBox.Show("First Holder PAN Description cannot be same and must be different from the Mobile Number Details for " & pcHolderType & ". Please verify the Mobile Number.", "Information")
                                ValidateNSDLCDSL = True
                                Exit Function
                            End If

                        End If
                    ElseIf pcHolderType = "Second Holder" Then
                        If pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlthmobile.Properties.AccessibleDescription.Trim <> "" Then
                            ' The first equality here compares ctxtnsdlthmobile's description with
                            ' ctxtGenmobileno's displayed Text. The sh/th pair compares
                            ' descriptions.
                            If pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlthmobile.Properties.AccessibleDescription.Trim = pFrmClientMaster.loUsrGenInfo.ctxtGenmobileno.Text.Trim And pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlthpan.Properties.AccessibleDescription.Trim <> pFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim Or pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlshmobile.Properties.AccessibleDescription.Trim = pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlthmobile.Properties.AccessibleDescription.Trim And pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlshpan.Properties.AccessibleDescription.Trim <> pFrmClientMaster.loUsrNSDLDetails.ctxtnsdlthpan.Properties.AccessibleDescription.Trim Then

                                Dim pdResult As DialogResult

                                pdResult = XtraMessageBox.Show("Second Holder PAN Description cannot be same and must be different from the Mobile Number Details for " & pcHolderType & ". Please verify the Mobile Number.", "Information")
                                ValidateNSDLCDSL = True
                                Exit Function
                            End If

                        End If
                    End If


                End If
            End If


            ' Reached only when the "Y" branch found no conflict. Because of Option Compare Text,
            ' "Y" and "N" cannot both match, so at most one of the two branches runs its checks.
            If pcFlag = "N" Then
                ' KRA lookups run only for these four account-type values. Any other leAcType
                ' value skips them and returns False.
                If leAcType.EditValue = 2 Or leAcType.EditValue = 3 Or leAcType.EditValue = 6 Or leAcType.EditValue = 7 Then
                    If pcSegment = "NSDL" Then
                        ' Returns the KRA entity name of another client's shareholder that has the
                        ' same email and holder code. The inner join means shareholders with no
                        ' matching KRA_Entity row never count.
                        lsQuery = "select isnull(E.ENTITY_NAME,'')  "
                        lsQuery = lsQuery & " from ShareHolder s inner join KRA_Entity E on E.KRA_CODE=s.KRA_CODE where 1=1"
                        lsQuery = lsQuery & " And s.ShareHolder_Email='" & Replace(pcValue, "'", "''") & "'"
                        lsQuery = lsQuery & " And s.ShareHolder_cod='" & Replace(pcHolderCode, "'", "''") & "'"
                        lsQuery = lsQuery & " And s.ClientM_Cod<>'" & Replace(ctxtClientCode.Text.Trim, "'", "''") & "'"

                        If pmode = 1 Then
                            pRndID = Rnd()
                            lsQuery &= " /*" & pRndID
                            Logger.WriteLog(LogCategory.Debug, "CCM (ValidateNSDLCDSL) with qry:: " & lsQuery)
                            lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "<sql-encryption-key>")
                        End If

                        ' The query runs regardless, but its result is acted on only when the
                        ' first-holder KRA entity box reads "NA".
                        lsReturnVal = loValidate.GetRecord(lsQuery, pmode)

                        If pFrmClientMaster.loUsrKRADetails.ctxtfhkraentity.Text = "NA" Then
                            If lsReturnVal <> "" Then

                                Dim pdResult As DialogResult

                                ' This message uses the CDSL panel status text even though the
                                ' segment is NSDL.
                                pdResult = XtraMessageBox.Show("Client Data already available for '" & lsReturnVal & "', " & loUsrCDSLDetails.ctxtcdslclstatus.Text & " will be treated as " & pcHolderType & ". Please check the KRA details.", "Information")
                                ValidateNSDLCDSL = True
                                Exit Function

                            End If
                        End If
                    ElseIf pcSegment = "CDSL" Then
                        ' CDSL counterpart of the KRA lookup, matching on ShareHolder_Mobile
                        ' instead of email.
                        lsQuery = "select isnull(E.ENTITY_NAME,'')  "
                        lsQuery = lsQuery & " from ShareHolder s inner join KRA_Entity E on E.KRA_CODE=s.KRA_CODE where 1=1"
                        lsQuery = lsQuery & " And s.ShareHolder_Mobile='" & Replace(pcValue, "'", "''") & "'"
                        lsQuery = lsQuery & " And s.ShareHolder_cod='" & Replace(pcHolderCode, "'", "''") & "'"
                        lsQuery = lsQuery & " And s.ClientM_Cod<>'" & Replace(ctxtClientCode.Text.Trim, "'", "''") & "'"

                        If pmode = 1 Then
                            pRndID = Rnd()
                            lsQuery &= " /*" & pRndID
                            Logger.WriteLog(LogCategory.Debug, "CCM (ValidateNSDLCDSL) with qry:: " & lsQuery)
                            lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "<sql-encryption-key>")
                        End If

                        lsReturnVal = loValidate.GetRecord(lsQuery, pmode)

                        ' As in the NSDL branch, a found entity name is reported only when the KRA
                        ' entity box reads "NA", compared case-insensitively.
                        If pFrmClientMaster.loUsrKRADetails.ctxtfhkraentity.Text = "NA" Then
                            If lsReturnVal <> "" Then

                                Dim pdResult As DialogResult

                                pdResult = XtraMessageBox.Show("Client Data with same Mobile Number already available for '" & lsReturnVal & "', " & loUsrCDSLDetails.ctxtcdslclstatus.Text & " will be treated as " & pcHolderType & ". Please verify the KRA details.", "Information")
                                ValidateNSDLCDSL = True
                                Exit Function

                            End If
                        End If

                    End If

                End If


            End If


        Catch ex As Exception

            ' Logs the exception with no extra context and shows no message, so the caller
            ' receives False, the same as when nothing was found.
            LogException(ex, Nothing)
        End Try

    End Function

End Class
