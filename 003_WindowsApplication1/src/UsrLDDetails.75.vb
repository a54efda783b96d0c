' Handles keyboard input for a client-details user control. Pressing F2 in one grid column opens a
' modal browse dialog that runs query text built from string-table entries. When the licence key
' is 1, that text is encrypted with a random key first. The chosen values are then written back
' into the grid row that had focus. A second handler is shared by many text boxes and grid
' editors: it runs each typed character through a validation rule and drops the rejected ones.
' Option Compare Text makes all string comparisons here case-insensitive, including the field-name
' check and the empty group ID test.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Opens the browse lookup only for the matching grid column and only on F2, then fills two
    ''' cells of the focused row from the dialog's result.
    ''' </summary>
    Private Sub RepositoryItemmicr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RepositoryItemmicr.KeyDown
        Try
            Dim lstr As String = String.Empty


            ' The focused column's field name is compared, without regard to case, against a
            ' string-table entry, so other columns ignore F2 here.
            If grVwldbankdetails.FocusedColumn.FieldName = StringTable.GetString(1437633) Then

                If e.KeyCode = Keys.F2 Then
                    ' The row handle is captured before the modal dialog opens, so the results go
                    ' back to the row that was focused when F2 was pressed.
                    Dim nRow As Integer = grVwldbankdetails.FocusedRowHandle
                    ' An empty group ID ends the handler before any query is built or dialog
                    ' shown; a value of only spaces is not treated as empty.
                    If CommonFP.ObjUserSecurity.GroupID = "" Then
                        Exit Sub
                    End If
                    ' The query text is the six string-table entries joined in this order, so the
                    ' order of these lines shapes the final text.
                    lstr = StringTable.GetString(1712088)
                    lstr = lstr + StringTable.GetString(1712456)
                    lstr = lstr + StringTable.GetString(1712569)
                    lstr = lstr + StringTable.GetString(1712670)
                    lstr = lstr + StringTable.GetString(1712808)
                    lstr = lstr + StringTable.GetString(1712913)

                    ' With licence key 1, a value from Rnd (a Single in the range 0 up to but not
                    ' including 1) is stored in the shared CommonFP.SqlKy, so it stays available
                    ' after this handler. It is added to the text, which is logged before
                    ' encryption; the log therefore holds the unencrypted form.
                    If CommonFP.LicenceKey = 1 Then
                        CommonFP.SqlKy = Rnd()
                        lstr = lstr + StringTable.GetString(38018) + CommonFP.SqlKy
                        Logger.WriteLog(LogCategory.Information, StringTable.GetString(38023) + lstr)
                        lstr = CommonCryptoEngine.EncryptSql(lstr, StringTable.GetString(38056))
                    End If

                    ' The Using block disposes the dialog when the block ends, including when an
                    ' exception leaves it early.
                    Using oblFind As New FrmCommonBrowse
                    oblFind.pcBrowFormCap = StringTable.GetString(1142649)
                    oblFind.Width = 100
                    oblFind.pcBrowQuery = lstr

                    oblFind.mbmultivalue = True
                    ' ShowDialog is modal and blocks until the dialog closes, so the return
                    ' strings read below are the user's final choice.
                    oblFind.ShowDialog(Me)
                    oblFind.Location = New Point(100, 200)

                    Dim items() As String
                    items = Split(oblFind.pcBrowRetString, StringTable.GetString(4386), , CompareMethod.Text)

                    ' An empty return string, as when nothing was chosen, leaves the row
                    ' unchanged. Otherwise both cells are set from the two trimmed return values.
                    If oblFind.pcBrowRetString <> "" Then

                        grVwldbankdetails.SetRowCellValue(nRow, StringTable.GetString(1437633), oblFind.pcBrowRetString.ToString().Trim())
                        grVwldbankdetails.SetRowCellValue(nRow, StringTable.GetString(1538955), oblFind.pcBrowRetStringifsc.ToString().Trim())
                    End If
                    End Using
                End If
            End If

        Catch ex As Exception
            ' Any failure in the lookup is reported through CommonFP.ErrorMessage with this
            ' control as owner instead of reaching the caller.
            CommonFP.ErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves every listed text box, lookup and grid repository editor, so every
    ''' control in the list shares the same keystroke validation.
    ''' </summary>
    Private Sub ntxtnetworth_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ntxtnetworth.KeyPress, ntxtmarktomarket.KeyPress, ntxtnetexposure.KeyPress, ntxtturnoverlimit.KeyPress, ntxtturnovertimes.KeyPress, ctxtdpcode.KeyPress, ctxtbsecustodian.KeyPress, ctxtcontheaderline1.KeyPress, ctxtnsecustodian.KeyPress, ctxtcontheaderline5.KeyPress, ctxtcontheaderline4.KeyPress, ctxtcontheaderline3.KeyPress, ctxtcontheaderline2.KeyPress, ntxtNBFCpaymentratio.KeyPress, ntxttotalsanctionedlimit.KeyPress, ntxtlimitfundingperscrip.KeyPress, ctxtldbankacno.KeyPress, ctxtldbankbranchcode.KeyPress, ctxtldbankmicrcode.KeyPress, ctxtldpassportnumber.KeyPress, ctxtldregistrationno.KeyPress, ctxtlddrivinglicensenumber.KeyPress, ctxtldrationcardno.KeyPress, ctxtldvoterid.KeyPress, ctxtldclientexchangecode.KeyPress, ctxtldplaceofissueofpassport.KeyPress, ctxtlddrivinglicenseplaceofissue.KeyPress, ctxtldregistrationplace.KeyPress, ctxtldregauthority.KeyPress, ctxtvoteridissuedplace.KeyPress, ctxtldrationcardissuedplace.KeyPress, ctxtldcustodiansebi.KeyPress, ctxtldfundsmanagercode.KeyPress, ctxtldbccemailaddress.KeyPress, ctxtldnonindividualcladd1.KeyPress, ctxtldnonindividualclientname.KeyPress, ctxtcontactinfotelephone1.KeyPress, ctxtldcontactpersonfornonindclient.KeyPress, ctxtcontactinfoisdstdno.KeyPress, ctxtcontactinfotelephone2.KeyPress, ctxtcontactinfotelephone3.KeyPress, ctxtldcontactinfofaxnumber.KeyPress, ctxtldcontactinfoemail.KeyPress, ctxtldcontactinfopangirno.KeyPress, ctxtldnonindividualcladd2.KeyPress, ctxtldnonindividualclcountry.KeyPress, ctxtldnonindividualclpin.KeyPress, ctxtldnonindividualclcity.KeyPress, ctxtldnonindividualcladd3.KeyPress, ctxtldnonindividualclemail.KeyPress, ctxtldnonindividualclpangir.KeyPress, ctxtldnonindividualclmobile.KeyPress, ctxtldnonindividualclfax.KeyPress, ctxtldnonindividualcltelephone.KeyPress, ctxtldnonindividualcldesignation.KeyPress, ctxtldreferencecode2.KeyPress, ctxtldreferencecode3.KeyPress, ctxtldreferencecode1.KeyPress, ctxtldsmsdetails1.KeyPress, ctxtldnseexfocustodian.KeyPress, ctxtldbseexfocustodian.KeyPress, ctxtldsmsdetails2.KeyPress, ctxtldindividualfirstname.KeyPress, ctxtldsmsdetails3.KeyPress, ctxtldindividuallastname.KeyPress, ctxtldindividualmiddlename.KeyPress, RepositoryItemdpcode.KeyPress, RepositoryItemmicr.KeyPress, RepositoryItemrtgs.KeyPress, RepositoryItemacnumber.KeyPress, RepositoryItemifsc.KeyPress, RepositoryItembankbranch.KeyPress, ctxtldnomineepan.KeyPress, ctxtldnomineename.KeyPress, ctxtldnomineepager.KeyPress, ctxtldnomineetel3.KeyPress, ctxtldnomineemobile.KeyPress, ctxtldnomineetel2.KeyPress, ctxtldnomineetel1.KeyPress, ctxtldnomineepin.KeyPress, ctxtldnomineeaddress3.KeyPress, ctxtldnomineeaddress2.KeyPress, ctxtldnomineeaddress1.KeyPress, ctxtldguardianpager.KeyPress, ctxtldguardianmobile.KeyPress, ctxtldguardianfax.KeyPress, ctxtldguardiantel3.KeyPress, ctxtldguardiantel2.KeyPress, ctxtldguardiantel1.KeyPress, ctxtldguardianpan.KeyPress, ctxtldguardianpin.KeyPress, ctxtldguardianaddr3.KeyPress, ctxtldguardianaddr2.KeyPress, ctxtldguardianprefix.KeyPress, ctxtldnomineefax.KeyPress, ctxtldguardianname.KeyPress, ctxtldguardianaddr1.KeyPress, ctxtldguardiancountry.KeyPress, ctxtldregioncode.KeyPress, ctxtldzonalcode.KeyPress, ctxtldshrelation.KeyPress, ctxtldshaddress3.KeyPress, ctxtldshname.KeyPress, ctxtldshpin.KeyPress, ctxtldshaddress2.KeyPress, ctxtldshaddress1.KeyPress, ctxtldshpan.KeyPress, ctxtldshcountry.KeyPress, ctxtldshtelephone2.KeyPress, ctxtldshmobile.KeyPress, ctxtldshpager.KeyPress, ctxtldshtelephone1.KeyPress, ctxtldshfax.KeyPress, ctxtldshtelephone3.KeyPress, ctxtldthcountry.KeyPress, ctxtldthpin.KeyPress, ctxtldthmobile.KeyPress, ctxtldthtel3.KeyPress, ctxtldthtel2.KeyPress, ctxtldthtel1.KeyPress, ctxtldthfax.KeyPress, ctxtldshpassportissuedplace.KeyPress, ctxtldshpassportno.KeyPress, ctxtldthpassportissuedplace.KeyPress, ctxtldshemail.KeyPress, ctxtldthpager.KeyPress, ctxtldotherbillprovider.KeyPress, ctxtldotherbillno.KeyPress, ctxtldcincode.KeyPress, ctxtldmasterpancode.KeyPress, ntxtldcorrisdno.KeyPress, ctxtldcorrtelephone.KeyPress, ctxtldcorrstd.KeyPress, ctxtldpartneruid.KeyPress, ctxtldguardiancity.KeyPress, ctxtldnomineecity.KeyPress, ctxtldguruid.KeyPress, ctxtldnomuid.KeyPress, RepositoryItembankupiid.KeyPress, leldnomineeprefix.KeyPress, ctxtldguarcountry.KeyPress, ctxtldguarCity.KeyPress, ctxtldnomineecountry.KeyPress, ctxtguardianname.KeyPress
        Try
            ' A fresh rule object is created for every keystroke, so it carries no state from one
            ' key to the next.
            Dim oblval As New clsValidate.CustomValidationRule
            ' The third argument comes from late binding. CallByName reads a property of the
            ' sender, then a property of that result, and appends a string-table suffix. A sender
            ' without those properties raises an exception, which the Catch below handles.
            Dim lbln As Boolean = oblval.Validate(sender, e.KeyChar, CallByName(CallByName(sender, StringTable.GetString(67182), CallType.Get), StringTable.GetString(1309660), CallType.Get) & StringTable.GetString(970285), StringTable.GetString(1367066), False)
            If lbln = False Then
                ' Replacing the character with Chr(0) keeps a rejected key from being entered into
                ' the control.
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            ' Errors are reported with Nothing as owner, unlike the F2 handler, which passes the
            ' control.
            CommonFP.ErrorMessage(ex, Nothing)
        End Try
    End Sub

End Class
