' Compares the client's general-info addresses with the NSDL address sets and ticks the matching
' "same as" boxes, filters keystrokes in the holder, nominee and guardian grid editors, and runs a
' bank account check on the focused bank row. Option Compare Text makes every string = and <> in
' this file case-insensitive, so the address checks below treat "MG Road" and "mg road" as equal.
' The key filters pass each character to clsValidate.CustomValidationRule and cancel it when it is
' rejected. The bank check first loads the client's LDAPID, then brackets each ekycdata call with
' loUsrLDDetails.checkconnection(True/False), and writes the stored or new response back into the
' grid row.
Option Compare Text

#Region " Imports "
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports ClientLevel
Imports ekyc
#End Region

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Client id held on this form instance; checkforDialogOpenVerify reads it through the global
    ''' gfrmClientMaster rather than through Me.
    ''' </summary>
    Friend cSelectedClientid As String
    ''' <summary>
    ''' butcheckppveriy calls getnsdlclientdetails through this field, so it must be assigned before
    ''' the verify button is pressed.
    ''' </summary>
    Dim lclsclientmaster As clsClientMaster
    ''' <summary>
    ''' Passed to CCMInitconnection and to both ekycdata calls in butcheckppveriy, so it must be set
    ''' before that handler runs.
    ''' </summary>
    Dim clicole As Cliole
    ''' <summary>
    ''' Runs the penny-drop lookup and the bank response call in butcheckppveriy; must be assigned
    ''' before that handler runs.
    ''' </summary>
    Dim veriobj As ekycdata

#Region "Verify before Updation"

    ''' <summary>
    ''' Each check ticks a box only when every compared part matches after trimming. Boxes are only
    ''' ever set to True here and never cleared, so a box that is already ticked stays ticked even
    ''' when the addresses differ.
    ''' </summary>
    Private Sub setpartyinsertdetailsvaluesverify()
        ' Only client master modes 4, 5, 6 and 7 run the comparison; in any other mode the method
        ' changes nothing.
        If gnClientMasterMode = 4 Or gnClientMasterMode = 5 Or gnClientMasterMode = 6 Or gnClientMasterMode = 7 Then
            ' Both the permanent and the correspondence checks against the first NSDL address
            ' include country and state. The later checks compare only the three lines, city and
            ' pin. If both sides are entirely blank, every part is equal and the box is ticked.
            If loUsrGenInfo.ctxtGenpermline1.Text.Trim = loUsrNSDLDetails.ctxtnsdladdress1.Text.Trim And
                loUsrGenInfo.ctxtGenpermline2.Text.Trim = loUsrNSDLDetails.ctxtnsdladdress2.Text.Trim And
                loUsrGenInfo.ctxtGenpermline3.Text.Trim = loUsrNSDLDetails.ctxtnsdladdress3.Text.Trim And
                loUsrGenInfo.ctxtGenpermcity.Text.Trim = loUsrNSDLDetails.ctxtnsdlcity.Text.Trim And
                loUsrGenInfo.ctxtGenpermcountry.Text.Trim = loUsrNSDLDetails.lensdlcountry.Text.ToString.Trim And
                loUsrGenInfo.leGenpermstate.Text.Trim = loUsrNSDLDetails.lensdlstate.Text.Trim And
                loUsrGenInfo.ctxtGenpermpin.Text.Trim = loUsrNSDLDetails.ctxtnsdlpin.Text.Trim Then
                ' Example: permanent line1 " 12 Park St" against NSDL line1 "12 park st" counts as
                ' a match, because Trim drops the spaces and text comparison ignores case.
                loUsrNSDLDetails.chknsdladdresssameaspermanent.Checked = True
            End If
            ' Both the permanent and the correspondence boxes can end up ticked when the two
            ' general addresses are identical.
            If loUsrGenInfo.ctxtGencorreline1.Text.Trim = loUsrNSDLDetails.ctxtnsdladdress1.Text.Trim And
                loUsrGenInfo.ctxtGencorreline2.Text.Trim = loUsrNSDLDetails.ctxtnsdladdress2.Text.Trim And
                loUsrGenInfo.ctxtGencorreline3.Text.Trim = loUsrNSDLDetails.ctxtnsdladdress3.Text.Trim And
                loUsrGenInfo.ctxtGencorrecity.Text.Trim = loUsrNSDLDetails.ctxtnsdlcity.Text.Trim And
                loUsrGenInfo.ctxtGencorrecountry.Text.Trim = loUsrNSDLDetails.lensdlcountry.Text.ToString.Trim And
                loUsrGenInfo.leGencorrestate.Text.Trim = loUsrNSDLDetails.lensdlstate.Text.Trim And
                loUsrGenInfo.ctxtGencorrepin.Text.Trim = loUsrNSDLDetails.ctxtnsdlpin.Text.Trim Then
                loUsrNSDLDetails.chknsdladdresssameascorre.Checked = True
            End If
            ' The ctxtnsdlsh... set is compared without country or state, so the same street, city
            ' and pin in different states still match.
            If loUsrGenInfo.ctxtGenpermline1.Text.Trim = loUsrNSDLDetails.ctxtnsdlshaddr1.Text.Trim And
                loUsrGenInfo.ctxtGenpermline2.Text.Trim = loUsrNSDLDetails.ctxtnsdlshaddr2.Text.Trim And
                loUsrGenInfo.ctxtGenpermline3.Text.Trim = loUsrNSDLDetails.ctxtnsdlshaddr3.Text.Trim And
                loUsrGenInfo.ctxtGenpermcity.Text.Trim = loUsrNSDLDetails.ctxtnsdlshcity.Text.Trim And
                loUsrGenInfo.ctxtGenpermpin.Text.Trim = loUsrNSDLDetails.ctxtnsdlshpin.Text.Trim Then
                loUsrNSDLDetails.chknsdlshaddrsameaspermnt.Checked = True
            End If
            If loUsrGenInfo.ctxtGencorreline1.Text.Trim = loUsrNSDLDetails.ctxtnsdlshaddr1.Text.Trim And
                loUsrGenInfo.ctxtGencorreline2.Text.Trim = loUsrNSDLDetails.ctxtnsdlshaddr2.Text.Trim And
                loUsrGenInfo.ctxtGencorreline3.Text.Trim = loUsrNSDLDetails.ctxtnsdlshaddr3.Text.Trim And
                loUsrGenInfo.ctxtGencorrecity.Text.Trim = loUsrNSDLDetails.ctxtnsdlshcity.Text.Trim And
                loUsrGenInfo.ctxtGencorrepin.Text.Trim = loUsrNSDLDetails.ctxtnsdlshpin.Text.Trim Then
                loUsrNSDLDetails.chknsdlshaddrsameascorre.Checked = True
            End If
            If loUsrGenInfo.ctxtGenpermline1.Text.Trim = loUsrNSDLDetails.ctxtnsdlthaddr1.Text.Trim And
                loUsrGenInfo.ctxtGenpermline2.Text.Trim = loUsrNSDLDetails.ctxtnsdlthaddr2.Text.Trim And
                loUsrGenInfo.ctxtGenpermline3.Text.Trim = loUsrNSDLDetails.ctxtnsdlthaddr3.Text.Trim And
                loUsrGenInfo.ctxtGenpermcity.Text.Trim = loUsrNSDLDetails.ctxtnsdlthcity.Text.Trim And
                loUsrGenInfo.ctxtGenpermpin.Text.Trim = loUsrNSDLDetails.ctxtnsdlthpin.Text.Trim Then
                loUsrNSDLDetails.chknsdlthaddrsameaspermnt.Checked = True
            End If
            If loUsrGenInfo.ctxtGencorreline1.Text.Trim = loUsrNSDLDetails.ctxtnsdlthaddr1.Text.Trim And
                loUsrGenInfo.ctxtGencorreline2.Text.Trim = loUsrNSDLDetails.ctxtnsdlthaddr2.Text.Trim And
                loUsrGenInfo.ctxtGencorreline3.Text.Trim = loUsrNSDLDetails.ctxtnsdlthaddr3.Text.Trim And
                loUsrGenInfo.ctxtGencorrecity.Text.Trim = loUsrNSDLDetails.ctxtnsdlthcity.Text.Trim And
                loUsrGenInfo.ctxtGencorrepin.Text.Trim = loUsrNSDLDetails.ctxtnsdlthpin.Text.Trim Then
                loUsrNSDLDetails.chknsdlthaddrsameascorre.Checked = True
            End If
            If loUsrGenInfo.ctxtGenpermline1.Text.Trim = loUsrNSDLDetails.ctxtnsdlnomineeaddress1.Text.Trim And
                loUsrGenInfo.ctxtGenpermline2.Text.Trim = loUsrNSDLDetails.ctxtnsdlnomineeaddress2.Text.Trim And
                loUsrGenInfo.ctxtGenpermline3.Text.Trim = loUsrNSDLDetails.ctxtnsdlnomineeaddress3.Text.Trim And
                loUsrGenInfo.ctxtGenpermcity.Text.Trim = loUsrNSDLDetails.ctxtnsdlnomineecity.Text.Trim And
                loUsrGenInfo.ctxtGenpermpin.Text.Trim = loUsrNSDLDetails.ctxtnsdlnomineepin.Text.Trim Then
                loUsrNSDLDetails.chknsdlnmaddraspermnt.Checked = True
            End If
            If loUsrGenInfo.ctxtGencorreline1.Text.Trim = loUsrNSDLDetails.ctxtnsdlnomineeaddress1.Text.Trim And
                loUsrGenInfo.ctxtGencorreline2.Text.Trim = loUsrNSDLDetails.ctxtnsdlnomineeaddress2.Text.Trim And
                loUsrGenInfo.ctxtGencorreline3.Text.Trim = loUsrNSDLDetails.ctxtnsdlnomineeaddress3.Text.Trim And
                loUsrGenInfo.ctxtGencorrecity.Text.Trim = loUsrNSDLDetails.ctxtnsdlnomineecity.Text.Trim And
                loUsrGenInfo.ctxtGencorrepin.Text.Trim = loUsrNSDLDetails.ctxtnsdlnomineepin.Text.Trim Then
                loUsrNSDLDetails.chknsdlnmaddrascorre.Checked = True
            End If
            ' The foreign address fields are compared against the permanent and correspondence
            ' addresses in the same way as the other sets.
            If loUsrGenInfo.ctxtGenpermline1.Text.Trim = loUsrNSDLDetails.ctxtnsdlforeignaddress1.Text.Trim And
                loUsrGenInfo.ctxtGenpermline2.Text.Trim = loUsrNSDLDetails.ctxtnsdlforeignaddress2.Text.Trim And
                loUsrGenInfo.ctxtGenpermline3.Text.Trim = loUsrNSDLDetails.ctxtnsdlforeignaddress3.Text.Trim And
                loUsrGenInfo.ctxtGenpermcity.Text.Trim = loUsrNSDLDetails.ctxtnsdlforeigncity.Text.Trim And
                loUsrGenInfo.ctxtGenpermpin.Text.Trim = loUsrNSDLDetails.ctxtnsdlforeignpin.Text.Trim Then
                loUsrNSDLDetails.chknsdlforcorrsameasperm.Checked = True
            End If
            If loUsrGenInfo.ctxtGencorreline1.Text.Trim = loUsrNSDLDetails.ctxtnsdlforeignaddress1.Text.Trim And
                loUsrGenInfo.ctxtGencorreline2.Text.Trim = loUsrNSDLDetails.ctxtnsdlforeignaddress2.Text.Trim And
                loUsrGenInfo.ctxtGencorreline3.Text.Trim = loUsrNSDLDetails.ctxtnsdlforeignaddress3.Text.Trim And
                loUsrGenInfo.ctxtGencorrecity.Text.Trim = loUsrNSDLDetails.ctxtnsdlforeigncity.Text.Trim And
                loUsrGenInfo.ctxtGencorrepin.Text.Trim = loUsrNSDLDetails.ctxtnsdlforeignpin.Text.Trim Then
                loUsrNSDLDetails.chknsdlforcorrsameascorre.Checked = True
            End If
            ' The guardian address is the last set checked; the order of these blocks does not
            ' matter, because each one sets only its own checkbox.
            If loUsrGenInfo.ctxtGenpermline1.Text.Trim = loUsrNSDLDetails.ctxtnsdlnmguardianaddress1.Text.Trim And
                loUsrGenInfo.ctxtGenpermline2.Text.Trim = loUsrNSDLDetails.ctxtnsdlnmguardianaddress2.Text.Trim And
                loUsrGenInfo.ctxtGenpermline3.Text.Trim = loUsrNSDLDetails.ctxtnsdlnmguardianaddress3.Text.Trim And
                loUsrGenInfo.ctxtGenpermcity.Text.Trim = loUsrNSDLDetails.ctxtnsdlnmguardiancity.Text.Trim And
                loUsrGenInfo.ctxtGenpermpin.Text.Trim = loUsrNSDLDetails.ctxtnsdlnmguardianpin.Text.Trim Then
                loUsrNSDLDetails.chknsdlnmguardaddraspermnt.Checked = True
            End If
            If loUsrGenInfo.ctxtGencorreline1.Text.Trim = loUsrNSDLDetails.ctxtnsdlnmguardianaddress1.Text.Trim And
                loUsrGenInfo.ctxtGencorreline2.Text.Trim = loUsrNSDLDetails.ctxtnsdlnmguardianaddress2.Text.Trim And
                loUsrGenInfo.ctxtGencorreline3.Text.Trim = loUsrNSDLDetails.ctxtnsdlnmguardianaddress3.Text.Trim And
                loUsrGenInfo.ctxtGencorrecity.Text.Trim = loUsrNSDLDetails.ctxtnsdlnmguardiancity.Text.Trim And
                loUsrGenInfo.ctxtGencorrepin.Text.Trim = loUsrNSDLDetails.ctxtnsdlnmguardianpin.Text.Trim Then
                loUsrNSDLDetails.chknsdlnmguardaddrascorre.Checked = True
            End If
        End If
    End Sub
#End Region

#Region "Key press Validation Verify"

    'First Holder Fields Keypress Verify
    Private Sub mainscreenkeypressValidationverify(sender As Object, e As KeyPressEventArgs) Handles repolensdlHOLDERname.KeyPress,
        repolensdlHOLDERMAPIN.KeyPress,
        repolensdlHOLDERISDCode.KeyPress,
        repolensdlHOLDERMOBILE.KeyPress,
        repolensdlHOLDEREMAIL.KeyPress,
        repolensdlHOLDERFATHERHUSBAND.KeyPress,
        repolensdlHOLDERNOOFAUTHSIGN.KeyPress,
        repolensdlHOLDERADD1.KeyPress,
        repolensdlHOLDERADD2.KeyPress,
        repolensdlHOLDERADD3.KeyPress,
        repolensdlHOLDERCITY.KeyPress,
        repolensdlHOLDERPIN.KeyPress,
        repolensdlHOLDEROTHEREMAIL.KeyPress,
        repolecdslholderPanVerCode.KeyPress,
        repolecdslholderaicode.KeyPress,
        repolecdslholdertitle.KeyPress,
        repolecdslholdersuffix.KeyPress,
        repolecdslholderitcircle.KeyPress,
        repolecdslholderfname.KeyPress,
        repolecdslholdermname.KeyPress,
        repolecdslholderlname.KeyPress,
        repolecdslholderlfahusname.KeyPress,
        repolecdslholderadd1.KeyPress,
        repolecdslholderadd2.KeyPress,
        repolecdslholderadd3.KeyPress,
        repolecdslholderPin.KeyPress,
        repolecdslholderCity.KeyPress,
        repolecdslholderPan.KeyPress,
        repolecdslholderEmail.KeyPress,
        repolecdslholderISD.KeyPress,
        repolecdslholderPhone.KeyPress,
        repolecdslholderUID.KeyPress
        ' Any exception raised inside the validator is caught and discarded, so the key is then
        ' accepted unchanged.
        Try
            ' A fresh validator is built on every key press, so it carries no state from earlier
            ' keys.
            Dim validator As New clsValidate.CustomValidationRule()
            ' Sender is late-bound, so its current text, trimmed, goes to the validator together
            ' with the pending character. repolensdlHOLDERname is also wired to
            ' repolensdlnomguarkeypressverify, so both handlers validate its keys.
            Dim isValid As Boolean = validator.Validate(sender, e.KeyChar, sender.Text.Trim & "", "desc.", False)
            If Not isValid Then
                ' Replacing the key with Chr(0) stops the rejected character from reaching the
                ' editor.
                e.KeyChar = Chr(0)

                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Pressing F2 in the reason editor opens the common search dialog and puts the chosen code
    ''' into that editor.
    ''' </summary>
    Private Sub checkforDialogOpenVerify(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles repolecdslholderreason.KeyDown
        Dim loFrmSearch As New frmCommonSearch
        Try
            ' The lookup is skipped when no client is selected. Under text comparison only an
            ' exactly empty string passes here; a Nothing id is also treated as equal to "".
            If gfrmClientMaster.cSelectedClientid = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                ' Doubling single quotes keeps the id inside the SQL literal, for example O'X
                ' becomes BENEID = 'O''X'.
                pcSearchcriteria = "BENEID = '" & Replace(gc_selectedClientid, "'", "''") & "'"
                Dim liRes As DialogResult = loFrmSearch.ShowDialog(Me)
                ' The shared criterion is cleared right after the modal dialog closes, so it
                ' applies only to this search.
                pcSearchcriteria = ""
                If loFrmSearch.pcSearchRetString <> "" Then
                    ' The search result is a "~"-separated string, and only the first field is
                    ' kept. For example, "R01~Closed by client" puts "R01" into the editor.
                    Dim str As String() = Split(loFrmSearch.pcSearchRetString, "~", -1, CompareMethod.Text)
                    sender.text = str(0).ToString
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Flow: open the connection, load the client's LDAPID, read the focused bank row, then look
    ''' for an earlier penny-drop result. If one exists it is reused; otherwise a new bank
    ''' verification is requested. Either way, AUTHTRAN, the response code and the response date are
    ''' written back into that grid row.
    ''' </summary>
    Private Sub butcheckppveriy(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repobuteditverify.ButtonPressed
        Dim connstr As Object
        Dim cccmout As String
        Dim lnResult As Object
        Try
            connstr = ldconnectionstring()
            ' Opens the connection using the shared tcSqlsource, tcSqluser and tcSqlUsercredential
            ' values.
            cccmout = clicole.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
            Dim index As Integer = loUsrLDDetails.grVwldbankdetails.FocusedRowHandle
            ' The arguments 6, "", "", 1 select the query whose result must carry an LDAPID column
            ' for the selected client.
            Dim ls_get_ldclient_details As String = lclsclientmaster.getnsdlclientdetails(gc_selectedClientid, 6, "", "", 1)
            Dim poutDatatable = GetDataTable(ls_get_ldclient_details, goRefCursorParam)
            ' Without an LDAP row the check stops with a message, because ldapid is needed for the
            ' bank request.
            If poutDatatable.Rows.Count = 0 Then
                Dim dr = DevExpress.XtraEditors.XtraMessageBox.Show("Ldap Account Not Found. Open Ldap Account to Verify payment Account option")
                Exit Sub
            End If
            ' Only the first returned row is used, even when the query returns several rows.
            Dim ldapid = poutDatatable.Rows(0)("LDAPID").ToString.Trim
            ' A negative handle means no row has focus, and then nothing is checked. This test
            ' runs only after the LDAP lookup.
            If index < 0 Then
                Exit Sub
            End If
            ' NSDL and CDSL account numbers and the IFSC code all come from the same focused row
            ' and are trimmed before use.
            Dim lcaccnumberNSDL As String = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(index, "NSDLBANKACC").ToString().Trim
            Dim lcaccnumberCDSL As String = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(index, "CDSLBANKACC").ToString().Trim
            Dim lcIfsc As String = loUsrLDDetails.grVwldbankdetails.GetRowCellValue(index, "IFSCCODE").ToString().Trim
            ' Every veriobj call is wrapped in checkconnection(True, ...) before it and
            ' checkconnection(False, ...) after it, with the same label.
            lnResult = loUsrLDDetails.checkconnection(True, "getClientNSDLdetails")
            ' Both account numbers are used to find an earlier verification result.
            Dim lsPennyDt As DataTable = veriobj.getPennydropcount(clicole, lcaccnumberNSDL, lcaccnumberCDSL, True, "")
            loUsrLDDetails.checkconnection(False, "getClientNSDLdetails")
            ' A Nothing result and an empty table both count as not yet verified.
            If lsPennyDt Is Nothing OrElse lsPennyDt.Rows.Count = 0 Then
                Dim ls_errorboid As String = String.Empty
                lnResult = loUsrLDDetails.checkconnection(True, "getClientNSDLdetails")
                ' ls_errorboid starts empty and is later shown in the message. The LDAP id and
                ' IFSC are sent together with both account numbers, tagged "Company Verification".
                Dim ls_dtTbl As DataTable = veriobj.getbankresponce(clicole, lcaccnumberNSDL, lcaccnumberCDSL, lcIfsc, ldapid, ls_errorboid, True, True, "Company Verification")
                lnResult = loUsrLDDetails.checkconnection(False, "getClientNSDLdetails")
                ' The message is shown before the grid is updated, and it appears even when the
                ' response table comes back empty.
                Dim dr = DevExpress.XtraEditors.XtraMessageBox.Show("Data Updated in table with Response Code .Response : " & ls_errorboid, "Response", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The response column RESCODE goes into the grid column RESPONSECODE; AUTHTRAN and
                ' RESPONSEDATE keep their names.
                If ls_dtTbl IsNot Nothing AndAlso ls_dtTbl.Rows.Count > 0 Then
                    loUsrLDDetails.grVwldbankdetails.SetRowCellValue(index, "AUTHTRAN", ls_dtTbl.Rows(0)("AUTHTRAN"))
                    loUsrLDDetails.grVwldbankdetails.SetRowCellValue(index, "RESPONSECODE", ls_dtTbl.Rows(0)("RESCODE"))
                    loUsrLDDetails.grVwldbankdetails.SetRowCellValue(index, "RESPONSEDATE", ls_dtTbl.Rows(0)("RESPONSEDATE"))
                End If
            Else
                ' When an earlier result exists, no new request is sent; the first stored row's
                ' values are copied into the grid instead.
                Dim dr = DevExpress.XtraEditors.XtraMessageBox.Show("Bank Account No Already Verified", "Bank Account Varification", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                loUsrLDDetails.grVwldbankdetails.SetRowCellValue(index, "AUTHTRAN", lsPennyDt.Rows(0)("AUTHTRAN"))
                loUsrLDDetails.grVwldbankdetails.SetRowCellValue(index, "RESPONSECODE", lsPennyDt.Rows(0)("RESCODE"))
                loUsrLDDetails.grVwldbankdetails.SetRowCellValue(index, "RESPONSEDATE", lsPennyDt.Rows(0)("RESPONSEDATE"))
            End If
        Catch ex As Exception
            ' Unlike the other handlers here, this one does not call HandleException; it rethrows
            ' the exception with its original stack trace.
            Throw
        End Try
    End Sub
#End Region

#Region "Nominee and Guardian keypress Verify "
    'nsdl holder, cdsl and nsdl nominee, guardian
    Private Sub repolensdlnomguarkeypressverify(sender As Object, e As KeyPressEventArgs) Handles repolensdlHOLDERname.KeyPress,
        repolensdlnomname.KeyPress,
        repolensdlnomadd1.KeyPress,
        repolensdlnomadd2.KeyPress,
        repolensdlnomadd3.KeyPress,
        repolensdlnomPin.KeyPress,
        repolensdlnomCity.KeyPress,
        repolensdlnomMobile.KeyPress,
        repolensdlnomPhone.KeyPress,
        repolensdlnomEmail.KeyPress,
        repolensdlNompershare.KeyPress,
        repolensdlnomUID.KeyPress,
        repolensdlnomVID.KeyPress,
        repolensdlguarname.KeyPress,
        repolensdlguaradd1.KeyPress,
        repolensdlguaradd2.KeyPress,
        repolensdlguaradd3.KeyPress,
        repolensdlguarPin.KeyPress,
        repolensdlguarCity.KeyPress,
        repolensdlguarMobile.KeyPress,
        repolensdlguarPhone.KeyPress,
        repolensdlguarEmail.KeyPress,
        repolenomfname.KeyPress,
        repolenommname.KeyPress,
        repolenomlname.KeyPress,
        repolenomadd1.KeyPress,
        repolenomadd2.KeyPress,
        repolenomadd3.KeyPress,
        repolenomPin.KeyPress,
        repolenomCity.KeyPress,
        repolenomPan.KeyPress,
        repolenomEmail.KeyPress,
        repolenomFax.KeyPress,
        repolenomISD.KeyPress,
        repolenomPhone.KeyPress,
        repolenomUID.KeyPress,
        repolenomguarfname.KeyPress,
        repolenomguarmname.KeyPress,
        repolenomguarlname.KeyPress,
        repolenomguaradd1.KeyPress,
        repolenomguaradd2.KeyPress,
        repolenomguaradd3.KeyPress,
        repolenomguarPin.KeyPress,
        repolenomguarCity.KeyPress,
        repolenomguarPan.KeyPress,
        repolenomguarEmail.KeyPress,
        repolenomguarFax.KeyPress,
        repolenomguarISD.KeyPress,
        repolenomguarPhone.KeyPress,
        repolenomguarUID.KeyPress
        ' Same validation as the holder key handler, but exceptions are reported through
        ' HandleException instead of being ignored.
        Try
            Dim validator As New clsValidate.CustomValidationRule()
            ' The trimmed current text and the pending key go to the validator with the same
            ' "desc." and False arguments used for the holder fields.
            Dim isValid As Boolean = validator.Validate(sender, e.KeyChar, sender.Text.Trim & "", "desc.", False)
            If Not isValid Then
                ' A rejected key is replaced with Chr(0), so nothing is inserted into the nominee
                ' or guardian editor.
                e.KeyChar = Chr(0)

                Exit Sub
            End If
        Catch ex As Exception
            ' HandleException is given Nothing as its second argument, and the key stays unchanged
            ' after the error.
            HandleException(ex, Nothing)
        End Try
    End Sub

#End Region

End Class
