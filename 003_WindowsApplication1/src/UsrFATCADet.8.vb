' Clears and locks a slot's reason fields once its tax number is entered, and checks a CRS
' declaration pick against the client's stored declaration and expiry dates. Both are Validating
' handlers shared by several editors. They read the sender late-bound and branch on its Name or
' identity to find the matching controls. Option Compare Text makes every string = and <> here
' ignore case, so the name tests also match names in other casing. The declaration check fetches
' rows through FnReturnDatatable and uses QuoteColumnAlias to turn the picker's text into a column
' alias.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.Globalization

Partial Public Class UsrFATCADet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves all twelve tax-number boxes. It picks the slot by the sending control's
    ''' Name (the third-holder boxes by the control itself), not by which handler clause fired.
    ''' </summary>
    Private Sub ctxtFatcaTaxPayID1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtFatcaTaxPayID1.Validating, ctxtFatcaTaxPayID2.Validating, ctxtFatcaTaxPayID3.Validating, ctxtFatcaTaxPayID4.Validating, ctxtFatcaSHTaxPayID1.Validating, ctxtFatcaSHTaxPayID2.Validating, ctxtFatcaSHTaxPayID3.Validating, ctxtFatcaSHTaxPayID4.Validating, ctxtFatcaTHTaxPayID1.Validating, ctxtFatcaTHTaxPayID2.Validating, ctxtFatcaTHTaxPayID3.Validating, ctxtFatcaTHTaxPayID4.Validating

        ' Convert.ToString turns Nothing into an empty string, so an empty or unset box skips all
        ' clearing and leaves any reason and remark already chosen for its slot in place.
        If Convert.ToString(sender.EditValue) <> "" Then

            ' Each matching branch blanks the slot's reason lookup, both EditValue and Text, and
            ' empties and disables its remark box. Nothing in this handler enables the remark box
            ' again if the number is later removed. The first-holder branches pick their slot by
            ' the names 902 to 905.
            If sender.Name = "902" Then
                leTaxPayReason1.EditValue = ""
                leTaxPayReason1.Text = ""
                ctxtFatcaTaxpay1remark.Text = ""
                ctxtFatcaTaxpay1remark.Enabled = False
            ElseIf sender.Name = "903" Then
                leTaxPayReason2.EditValue = ""
                leTaxPayReason2.Text = ""
                ctxtFatcaTaxpay2remark.Text = ""
                ctxtFatcaTaxpay2remark.Enabled = False
            ElseIf sender.Name = "904" Then
                leTaxPayReason3.EditValue = ""
                leTaxPayReason3.Text = ""
                ctxtFatcaTaxpay3remark.Text = ""
                ctxtFatcaTaxpay3remark.Enabled = False
            ElseIf sender.Name = "905" Then
                leTaxPayReason4.EditValue = ""
                leTaxPayReason4.Text = ""
                ctxtFatcaTaxpay4remark.Text = ""
                ctxtFatcaTaxpay4remark.Enabled = False
            End If

            ' The SH block tests the names "IL02", "IL04", "IL06" and "IL09". The TH block tests
            ' the third-holder boxes themselves.
            If sender.Name = "IL02" Then
                leSHTaxPayReason1.EditValue = ""
                leSHTaxPayReason1.Text = ""
                ctxtSHFatcaTaxpay1remark.Text = ""
                ctxtSHFatcaTaxpay1remark.Enabled = False
            ElseIf sender.Name = "IL04" Then
                leSHTaxPayReason2.EditValue = ""
                leSHTaxPayReason2.Text = ""
                ctxtSHFatcaTaxpay2remark.Text = ""
                ctxtSHFatcaTaxpay2remark.Enabled = False
            ElseIf sender.Name = "IL06" Then
                leSHTaxPayReason3.EditValue = ""
                leSHTaxPayReason3.Text = ""
                ctxtSHFatcaTaxpay3remark.Text = ""
                ctxtSHFatcaTaxpay3remark.Enabled = False
            ElseIf sender.Name = "IL09" Then
                leSHTaxPayReason4.EditValue = ""
                leSHTaxPayReason4.Text = ""
                ctxtSHFatcaTaxpay4remark.Text = ""
                ctxtSHFatcaTaxpay4remark.Enabled = False
            End If

            ' These tests compare references, so they match the third-holder boxes whatever their
            ' Name is set to.
            If sender Is ctxtFatcaTHTaxPayID1 Then
                leTHTaxPayReason1.EditValue = ""
                leTHTaxPayReason1.Text = ""
                ctxtTHFatcaTaxpay1remark.Text = ""
                ctxtTHFatcaTaxpay1remark.Enabled = False
            ElseIf sender Is ctxtFatcaTHTaxPayID2 Then
                leTHTaxPayReason2.EditValue = ""
                leTHTaxPayReason2.Text = ""
                ctxtTHFatcaTaxpay2remark.Text = ""
                ctxtTHFatcaTaxpay2remark.Enabled = False
            ElseIf sender Is ctxtFatcaTHTaxPayID3 Then
                leTHTaxPayReason3.EditValue = ""
                leTHTaxPayReason3.Text = ""
                ctxtTHFatcaTaxpay3remark.Text = ""
                ctxtTHFatcaTaxpay3remark.Enabled = False
            ElseIf sender Is ctxtFatcaTHTaxPayID4 Then
                leTHTaxPayReason4.EditValue = ""
                leTHTaxPayReason4.Text = ""
                ctxtTHFatcaTaxpay4remark.Text = ""
                ctxtTHFatcaTaxpay4remark.Enabled = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Shared by ddpCRSDeclaration, ddpSHCRSDeclaration and ddpTHCRSDeclaration. Each has its own
    ''' branch, picked by the sender's Name.
    ''' </summary>
    Private Sub ddpCRSDeclaration_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ddpCRSDeclaration.Validating, ddpSHCRSDeclaration.Validating, ddpTHCRSDeclaration.Validating
        Try

            Dim sSQL As String = ""
            ' No query runs when no client is loaded or the picker is empty.
            If CLIENT_NO = "" Or Convert.ToString(sender.EditValue) = "" Then Exit Sub
            Dim dt As DataTable
            Dim sWhere As String = ""
            ' The three names differ, so at most one branch runs per call. Each branch builds the
            ' query, encrypts it for version 1, fetches it, compares the dates, and on failure
            ' warns and resets.
            If sender.Name = "ddpCRSDeclaration" Then
                sSQL = ""
                ' The picker's text, passed through QuoteColumnAlias, becomes the alias of the
                ' TRUE/FALSE column computed from the two dates. sWhere stays empty and is passed
                ' unchanged to FnReturnDatatable.
                sSQL = sSQL & "Select CLIENTID,To_Char(DD_SUB,'DD/MM/YYYY') DD_SUB ,  CASE WHEN CRS_DECLARATION_DATE > CRS_EXPIRED_DATE THEN 'TRUE' ELSE 'FALSE' END  " & QuoteColumnAlias(ddpCRSDeclaration.Text) & "  , DEC_DATE,To_Char(CRS_DECLARATION_DATE,'DD/MM/YYYY') CRS_DECLARATION_DATE,To_Char(CRS_EXPIRED_DATE,'DD/MM/YYYY') CRS_EXPIRED_DATE FROM LDCS_CLIENT_PERSONAL"
                ' For CLIENT_VERSION 1, a semicolon and a fresh Rnd value are appended, which also
                ' overwrites the shared sDbsSrand field. The text is logged and then encrypted
                ' with EncryptSql before it is sent. Other versions send the plain text.
                If CLIENT_VERSION = 1 Then
                    sDbsSrand = Rnd()
                    sSQL = sSQL & ";" & sDbsSrand
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.WriteLog, "Maintenance pw : " & sSQL)
                    sSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
                End If
                ' An empty table makes Rows(0) throw. A DBNull date makes CStr throw, and text not
                ' in dd/MM/yyyy makes ParseExact throw a FormatException. Each of these lands in
                ' the Catch block.
                dt = FnReturnDatatable(sSQL, CONNECTION_STRING, CONNECTION_STRING_AUTHEN, XML_PATH(0), sWhere, CLIENT_VERSION)
                ' Only the first returned row is compared. To_Char gives DD/MM/YYYY text, which is
                ' parsed with that exact pattern whatever the current culture.
                If DateTime.ParseExact(CStr(dt.Rows(0)("CRS_DECLARATION_DATE")), "dd/MM/yyyy", CultureInfo.InvariantCulture) > DateTime.ParseExact(CStr(dt.Rows(0)("CRS_EXPIRED_DATE")), "dd/MM/yyyy", CultureInfo.InvariantCulture) Then
                    ' A declaration dated 10/02 against an expiry of 01/02 in the same year parses
                    ' as the tenth against the first of February and is rejected. Equal dates
                    ' pass, because the test is strictly greater.
                    Dim WC As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("บันทึกะกัดวันหมดอายุ", "คำเตือน")
                    ' Reset is called late-bound on the sender and e.Cancel is left False, so this
                    ' validation does not hold focus in the picker.
                    sender.Reset()
                    Exit Sub
                End If
            End If
            ' Same steps as the first branch, for ddpSHCRSDeclaration and using its own text as
            ' the alias.
            If sender.Name = "ddpSHCRSDeclaration" Then
                sSQL = ""
                sSQL = sSQL & "Select CLIENTID,To_Char(DD_SUB,'DD/MM/YYYY') DD_SUB ,  CASE WHEN CRS_DECLARATION_DATE > CRS_EXPIRED_DATE THEN 'TRUE' ELSE 'FALSE' END  " & QuoteColumnAlias(ddpSHCRSDeclaration.Text) & "  , DEC_DATE,To_Char(CRS_DECLARATION_DATE,'DD/MM/YYYY') CRS_DECLARATION_DATE,To_Char(CRS_EXPIRED_DATE,'DD/MM/YYYY') CRS_EXPIRED_DATE FROM LDCS_CLIENT_PERSONAL"
                If CLIENT_VERSION = 1 Then
                    sDbsSrand = Rnd()
                    sSQL = sSQL & ";" & sDbsSrand
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.WriteLog, "Maintenance pw : " & sSQL)
                    sSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
                End If
                dt = FnReturnDatatable(sSQL, CONNECTION_STRING, CONNECTION_STRING_AUTHEN, XML_PATH(0), sWhere, CLIENT_VERSION)
                If DateTime.ParseExact(CStr(dt.Rows(0)("CRS_DECLARATION_DATE")), "dd/MM/yyyy", CultureInfo.InvariantCulture) > DateTime.ParseExact(CStr(dt.Rows(0)("CRS_EXPIRED_DATE")), "dd/MM/yyyy", CultureInfo.InvariantCulture) Then
                    Dim WC As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("บันทึกะกัดวันหมดอายุ", "คำเตือน")
                    sender.Reset()
                    Exit Sub
                End If
            End If
            ' Same steps for the third-holder picker.
            If sender.Name = "ddpTHCRSDeclaration" Then
                sSQL = ""
                sSQL = sSQL & "Select CLIENTID,To_Char(DD_SUB,'DD/MM/YYYY') DD_SUB ,  CASE WHEN CRS_DECLARATION_DATE > CRS_EXPIRED_DATE THEN 'TRUE' ELSE 'FALSE' END  " & QuoteColumnAlias(ddpTHCRSDeclaration.Text) & "  , DEC_DATE,To_Char(CRS_DECLARATION_DATE,'DD/MM/YYYY') CRS_DECLARATION_DATE,To_Char(CRS_EXPIRED_DATE,'DD/MM/YYYY') CRS_EXPIRED_DATE FROM LDCS_CLIENT_PERSONAL"
                If CLIENT_VERSION = 1 Then
                    sDbsSrand = Rnd()
                    sSQL = sSQL & ";" & sDbsSrand
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.WriteLog, "Maintenance pw : " & sSQL)
                    sSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
                End If
                dt = FnReturnDatatable(sSQL, CONNECTION_STRING, CONNECTION_STRING_AUTHEN, XML_PATH(0), sWhere, CLIENT_VERSION)
                If DateTime.ParseExact(CStr(dt.Rows(0)("CRS_DECLARATION_DATE")), "dd/MM/yyyy", CultureInfo.InvariantCulture) > DateTime.ParseExact(CStr(dt.Rows(0)("CRS_EXPIRED_DATE")), "dd/MM/yyyy", CultureInfo.InvariantCulture) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("บันทึกะกัดวันหมดอายุ", "คำเตือน")
                    sender.Reset()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            ' Any failure in building, fetching or parsing goes to ErrorHandler. Reset is skipped
            ' on that path, so the picker keeps its value.
            ErrorHandler(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Wraps text in double quotes so it can serve as a quoted SQL identifier. Embedded double
    ''' quotes and null characters are dropped rather than escaped; for example, the text ab"c comes
    ''' back as "abc" with the outer quotes included. Nothing is treated as empty text.
    ''' </summary>
    Private Shared Function QuoteColumnAlias(ByVal sText As String) As String
        If sText Is Nothing Then sText = ""
        Return """" & sText.Replace("""", "").Replace(ControlChars.NullChar, "") & """"
    End Function

End Class
