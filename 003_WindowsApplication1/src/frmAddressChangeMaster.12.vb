' Backs an address-change form: one routine fills the NSDL address, contact, state, branch and
' income controls for the client code in ctxtclientcode, and a navigator handler steps through the
' rows held in m_DsAddressChange. Option Compare Text makes every string comparison below
' case-insensitive, including the mode checks, the Y flag and the navigator button names.
' Navigation depends on strMode and is ignored in add or edit mode. A single KeyPress handler runs
' each listed editor through clsValidate and swallows any character it rejects.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports System.Net.Mail
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.Charts.Model
Imports TORVEDOR.clsClientMaster
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting.Shape
Imports TORVEDOR.clsGlobaltables
Imports System.Collections.Concurrent

Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rows that the navigator steps through; column 0 of each row is the key handed to
    ''' FTUIAddressChangeMaster.
    ''' </summary>
    Private m_DsAddressChange As DataTable
    Private m_strAddtype As String
    ''' <summary>
    ''' Passed as text into the NSDL detail query.
    ''' </summary>
    Private m_iniStat As Integer
    ''' <summary>
    ''' "A" or "E" blocks record navigation.
    ''' </summary>
    Private strMode As String
    ''' <summary>
    ''' Produces the SQL text for the NSDL lookup; it must be set before FillNSDLDetails runs.
    ''' </summary>
    Private obj As TORVEDOR.clsClientMaster

    Private Sub FillNSDLDetails(ByVal cmbflg As String)
        Try
            Dim dsTemp As New DataTable
            Dim sql As String = ""
            Dim query As String = ""
            ' Comparing a String with Nothing using = also matches an empty string, so both exit
            ' without querying.
            If cmbflg = Nothing Then
                Exit Sub
            End If

            ' The query is keyed on the trimmed client code and on m_iniStat converted to text.
            sql = obj.getnsdlclientdetails(MainClass.levelclient, 2, ctxtclientcode.Text.Trim, CStr(m_iniStat), MainClass.gConnection)
            dsTemp = LoadsqlTempDirect(sql, MainClass.gConnection)

            ' Only the first returned row is used, and any further rows are ignored.
            If dsTemp.Rows.Count > 0 Then
                ctxtnsdladdress1.Text = Trim(dsTemp.Rows(0)("p1").ToString())
                ctxtnsdladdress2.Text = Trim(dsTemp.Rows(0)("p2").ToString())
                ctxtnsdladdress3.Text = Trim(dsTemp.Rows(0)("p3").ToString())
                ctxtnsdlcity.Text = Trim(dsTemp.Rows(0)("p_city").ToString())
                ctxtnsdlpin.Text = Trim(dsTemp.Rows(0)("p_pincode").ToString())
                ctxtnsdltelephone.Text = Trim(dsTemp.Rows(0)("p_telephone").ToString())
                ctxtnsdlfax.Text = Trim(dsTemp.Rows(0)("p_fax").ToString())
                ctxtnsdlmobile.Text = Trim(dsTemp.Rows(0)("p_mobile").ToString())
                ctxtnsdlemail.Text = Trim(dsTemp.Rows(0)("p_email").ToString())
                ctxtnsdlforeignaddress1.Text = Trim(dsTemp.Rows(0)("foreign1").ToString())
                ctxtnsdlforeignaddress2.Text = Trim(dsTemp.Rows(0)("foreign2").ToString())
                ctxtnsdlforeignaddress3.Text = Trim(dsTemp.Rows(0)("foreign3").ToString())
                ctxtnsdlforeigncity.Text = Trim(dsTemp.Rows(0)("foreign4").ToString())
                ctxtnsdlforeignpin.Text = Trim(dsTemp.Rows(0)("foreign_pincode").ToString())
                ctxtnsdlforeignphone.Text = Trim(dsTemp.Rows(0)("foreign_phone").ToString())
                ctxtnsdlforeignfax.Text = Trim(dsTemp.Rows(0)("foreign_fax").ToString())
                ' Both EditValue and Text are set on each lookup; the permanent state is
                ' upper-cased, but the foreign state keeps its stored case.
                lensdlstate.EditValue = dsTemp.Rows(0)("p_state").ToString.ToUpper.Trim
                lensdlstate.Text = dsTemp.Rows(0)("p_state").ToString.ToUpper.Trim
                lensdlforeignstate.EditValue = dsTemp.Rows(0)("foreign_state").ToString.Trim
                lensdlforeignstate.Text = dsTemp.Rows(0)("foreign_state").ToString.Trim
                ctxtnsdlGstNumber.Text = dsTemp.Rows(0)("tax_detail").ToString.Trim
                lensdlservicebranch.EditValue = dsTemp.Rows(0)("service_branch").ToString.Trim
                lensdlservicebranch.Text = dsTemp.Rows(0)("service_branch").ToString.Trim
                ' The value and the displayed text come from two different columns, income_detail
                ' and annual_incomedet.
                leNSDLAnnualIncome.EditValue = dsTemp.Rows(0)("income_detail").ToString()
                leNSDLAnnualIncome.Text = dsTemp.Rows(0)("annual_incomedet").ToString.Trim
                ctxtnsdlfatherhusband.Text = dsTemp.Rows(0)("mother_name").ToString.Trim

                ' Under Option Compare Text, both "y" and "Y" select YES, and anything else,
                ' including blank, selects NO.
                If dsTemp.Rows(0)("indicate2").ToString.Trim = "Y" Then
                    lensdlforeignpreference.EditValue = "YES"
                    lensdlforeignpreference.Text = "YES"
                Else
                    lensdlforeignpreference.EditValue = "NO"
                    lensdlforeignpreference.Text = "NO"
                End If

            Else
                ' When no NSDL row exists, the fields are filled by FillcorrAddfromNSDLinAddMaster
                ' instead.
                FillcorrAddfromNSDLinAddMaster()
            End If
            dsTemp.Dispose()
            dsTemp = Nothing
        Catch ex As Exception
            ' Errors are logged against this form and not rethrown, so the fields may be left
            ' partly filled.
            MainClass.ErrorLog(ex, Me)
        End Try
    End Sub

    Private Sub DnFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DnFillDisplay.ButtonClick
        Try
            ' In add or edit mode the click does nothing, so the record being entered is not
            ' replaced.
            If strMode = "A" Or strMode = "E" Then
                Exit Sub
            End If
            ' The new position is computed from the navigator's current Position.
            Dim iButtonPosition As Integer = DnFillDisplay.Position
            Dim strButtonText As String = e.Button.ButtonType.ToString

            ' Any button type not listed keeps the current position, which reloads the same row.
            Select Case strButtonText
                Case "First"
                    iButtonPosition = 0
                Case "Last"
                    iButtonPosition = m_DsAddressChange.Rows.Count - 1
                Case "Next"
                    iButtonPosition = iButtonPosition + 1
                Case "Prev"
                    iButtonPosition = iButtonPosition - 1
            End Select

            ' An out-of-range target is dropped silently. For example, with 5 rows, Next from
            ' position 4 gives 5, and Prev from 0 gives -1; both fail this check.
            If iButtonPosition >= 0 And iButtonPosition <= m_DsAddressChange.Rows.Count - 1 Then
                ' After the selected record is loaded, DissableForm is called.
                FTUIAddressChangeMaster(m_DsAddressChange.Rows(iButtonPosition).Item(0).ToString)
                DissableForm()
            End If
        Catch ex As Exception
            MainClass.ErrorLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' A shared handler for every listed editor, so each of them is checked one keystroke at a
    ''' time.
    ''' </summary>
    Private Sub ValidateKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtGenpermpin.KeyPress, ctxtGenpermcity.KeyPress, ctxtGenpermline3.KeyPress, ctxtGenpermline2.KeyPress, ctxtGenpermline1.KeyPress, ctxtGenisdstdno.KeyPress, ctxtGenFax.KeyPress, ctxtGenResno.KeyPress, ctxtGenReferredby.KeyPress, ctxtGenMobileNo.KeyPress, ctxtGenOfficeno.KeyPress, ctxtGencorreline1.KeyPress, ctxtGencorreline2.KeyPress, ctxtGencorreline3.KeyPress, ctxtGencorrecity.KeyPress, ctxtGencorrepin.KeyPress, ctxtldbccemailaddress.KeyPress, ctxtldccemailaddress.KeyPress, ctxtGencorreemail.KeyPress, ctxtcdslpermanentaddr1.KeyPress, ctxtcdslpermanentaddr2.KeyPress, ctxtcdslpermanentaddr3.KeyPress, ctxtcdslpermanentcity.KeyPress, ctxtcdslpermanentpin.KeyPress, ctxtcdslcorraddress1.KeyPress, ctxtcdslcorraddress3.KeyPress, ctxtcdslcorrcity.KeyPress, ctxtcdslcorrpincode.KeyPress, ctxtcdslcorrfax.KeyPress, ctxtcdslcorremail.KeyPress, ctxtcdslcorrtelephone.KeyPress, ctxtcdslforeignfax.KeyPress, ctxtcdslforeigncountry.KeyPress, ctxtcdslforeignzip.KeyPress, ctxtcdslforeigncity.KeyPress, ctxtcdslforeignphone.KeyPress, ctxtcdslforeignaddress3.KeyPress, ctxtcdslforeignaddress2.KeyPress, ctxtcdslforeignaddress1.KeyPress, ctxtnsdlforeigncity.KeyPress, ctxtnsdlforeignpin.KeyPress, ctxtnsdlcity.KeyPress, ctxtnsdlpin.KeyPress, ctxtnsdlmobile.KeyPress, ctxtnsdlemail.KeyPress, ctxtnsdltelephone.KeyPress, ctxtnsdlfax.KeyPress, ctxtnsdlforeignphone.KeyPress, ctxtnsdlforeignfax.KeyPress, lensdlforeignpreference.KeyPress, ctxtnsdlforeignaddress3.KeyPress, ctxtnsdlforeignaddress2.KeyPress, ctxtnsdlforeignaddress1.KeyPress, ctxtnsdladdress3.KeyPress, ctxtnsdladdress2.KeyPress, ctxtnsdladdress1.KeyPress, ctxtcdslperfax.KeyPress, ctxtgstnumber.KeyPress, leservicebranch.KeyPress, ctxtcdslGstNumber.KeyPress, lecdslservicebranch.KeyPress, ctxtnsdlGstNumber.KeyPress, lensdlservicebranch.KeyPress, lensdlforeignstate.KeyPress, leGenpermstate.KeyPress, ctxtGenpermcountry.KeyPress, leGencorrestate.KeyPress, ctxtGencorrecountry.KeyPress, ctxtcdslcorrisdcode.KeyPress, ctxtcdslEmailforSMS.KeyPress, ctxtmothername.KeyPress, ctxtcdslfatherhusbandname.KeyPress, ctxtnsdlfatherhusband.KeyPress, ctxtGenfathername.KeyPress
        Try
            ' A new validator is created for each keystroke, and the parent control's text is
            ' passed to Validate as context.
            Dim _ValidCtrl As New clsValidate.CustomValidationRule
            Dim _objVer As Boolean = _ValidCtrl.Validate(sender, e.KeyChar, CStr(sender.Parent.Text), "", False)
            If _objVer = False Then
                ' Setting KeyChar to ChrW(0) cancels the keystroke, so the rejected character
                ' never reaches the editor.
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            ' If validation throws, the exception is logged and the key is allowed through.
            MainClass.ErrorLog(ex, Me)
        End Try
    End Sub

End Class
