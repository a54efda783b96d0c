' Loads one client's CDSL master record from the database into the CDSL controls of the
' address-change form, covering the correspondence, permanent and foreign addresses, contact
' numbers, family links and mailing or statement flags. FillCDSLClientDetails builds its query
' from the form's client code box and the cnstrClientId field, then copies the first returned row
' into the editors. When no row comes back, it calls ClearCDSLSegment to empty the segment
' instead. Option Compare Text makes every = and <> between strings in this file case-insensitive,
' so a flag stored in lower case still matches cTrue, cFalse, cZeroStr or FixedValue.cNo.
Option Compare Text

Imports TORVEDOR
Imports LdSchil.ConvertDataToJson

Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Client id sent to the CDSL query as text; it has to be set before FillCDSLClientDetails
    ''' runs, because the method reads this field rather than a parameter.
    ''' </summary>
    Dim cnstrClientId As Integer
    ''' <summary>
    ''' Inside FillCDSLClientDetails this field is hidden by the parameter of the same name, so that
    ''' method never reads it.
    ''' </summary>
    Dim cnstrClientCode As String

    ''' <summary>
    ''' The parameter only decides whether anything is loaded. The lookup itself takes the code from
    ''' ctxtclientcode and the id from cnstrClientId.
    ''' </summary>
    Private Sub FillCDSLClientDetails(ByVal cnstrClientCode As String)
        Try
            Dim dtClientDetails As New DataTable
            Dim sqlStr As String = ""
            Dim dispFlag As String = ""

            ' In VB a String compared to Nothing with = is also true for an empty string, so both
            ' a Nothing and a blank code leave every control untouched.
            If cnstrClientCode = Nothing Then
                Exit Sub
            Else
                dtClientDetails = Nothing
                sqlStr = objclsClientMaster.getcdslclientdetails(gDPId, 2, ctxtclientcode.Text.Trim, CStr(cnstrClientId), gDbConnection)
                dtClientDetails = fnGetDataTable(sqlStr, gDbConnection)


                ' Only row 0 is read and any further rows are ignored. Each column is located by
                ' passing the table name and a field key to fCDSLSchema, whose result indexes the
                ' row.
                If dtClientDetails.Rows.Count > 0 Then

                    ' FillCDSLLookup runs ahead of every EditValue assignment below, so anything
                    ' it does to those editors happens before their values are set.
                    Call FillCDSLLookup()

                    ctxtcdslcorraddress1.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "corradd1")).ToString())
                    ctxtcdslcorraddress2.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "corradd2")).ToString())
                    ctxtcdslcorraddress3.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "corradd3")).ToString())
                    ctxtcdslcorrcity.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "corrcity")).ToString())
                    ctxtcdslcorrstate.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "corrstate")).ToString())
                    ' Countries are upper-cased and written to both Text and EditValue. The
                    ' permanent city and state are also upper-cased, while the correspondence city
                    ' and state keep their stored case.
                    lecdslcorrcountry.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "corrcountry")).ToString().ToUpper())
                    lecdslcorrcountry.EditValue = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "corrcountry")).ToString().ToUpper())

                    ctxtcdslcorrpincode.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "correcode")).ToString())
                    ctxtcdslcorrtelephone.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "corrtele")).ToString())
                    ctxtcdslcorrfax.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "corrfax")).ToString())
                    ctxtcdslcorremail.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "email")).ToString())

                    ctxtcdslpermanentaddr1.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "peradd1")).ToString())
                    ctxtcdslpermanentaddr2.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "peradd2")).ToString())
                    ctxtcdslpermanentaddr3.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "peradd3")).ToString())
                    ctxtcdslpermanentcity.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "percity")).ToString().ToUpper())
                    ctxtcdslpermanentstate.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "perstate")).ToString().ToUpper())
                    lecdslpermanentcountry.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "percountry")).ToString().ToUpper())
                    lecdslpermanentcountry.EditValue = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "percountry")).ToString().ToUpper())
                    ctxtcdslpermanentpin.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "pincode")).ToString())
                    ctxtcdslperfax.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "perfax")).ToString())

                    ctxtcdslforeignaddress1.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "forignadd1")).ToString())
                    ctxtcdslforeignaddress2.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "forignadd2")).ToString())
                    ctxtcdslforeignaddress3.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "forignadd3")).ToString())
                    ctxtcdslforeigncountry.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "foriegncountry")).ToString())
                    ctxtcdslforeigncity.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "forigncity")).ToString())
                    ctxtcdslforeignstate.EditValue = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "forignstate")).ToString())
                    ctxtcdslforeignstate.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "forignstate")).ToString())
                    ctxtcdslforeignfax.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "forignfax")).ToString())
                    ctxtcdslforeignphone.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "forignphone")).ToString())
                    ctxtcdslforeignzip.Text = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "forignzip")).ToString())
                    ctxtcdslGstNumber.Text = dtClientDetails.Rows(0)(fCDSLSchema("client_master", "GstNumber")).ToString().Trim()
                    lecdslservicebranch.EditValue = dtClientDetails.Rows(0)(fCDSLSchema("client_master", "servicebranch")).ToString().Trim()
                    lecdslservicebranch.Text = dtClientDetails.Rows(0)(fCDSLSchema("client_master", "servicebranch")).ToString().Trim()

                    ' The two properties come from different columns: the displayed text is
                    ' incomecode, and the edit value is annualincome, which is not trimmed.
                    leCDSLAnnualIncome.Text = dtClientDetails.Rows(0)(fCDSLSchema("client_master", "incomecode")).ToString().Trim()
                    leCDSLAnnualIncome.EditValue = dtClientDetails.Rows(0)(fCDSLSchema("client_master", "annualincome")).ToString()

                    ctxtcdslfatherhusbandname.Text = dtClientDetails.Rows(0)(fCDSLSchema("client_master", "fatherhusbandname")).ToString()
                    ' The SMS box ends up checked only when allowhealthandservice is non-blank and
                    ' allowsms is anything other than cFalse. A blank allowhealthandservice always
                    ' leaves it unchecked, whatever allowsms holds.
                    If dtClientDetails.Rows(0)(fCDSLSchema("client_master", "allowhealthandservice")).ToString().Trim() <> "" Then
                        If dtClientDetails.Rows(0)(fCDSLSchema("client_master", "allowsms")).ToString().Trim() <> cFalse Then
                            chkcdslallwsms.CheckState = CheckState.Checked

                        Else
                            chkcdslallwsms.CheckState = CheckState.Unchecked
                        End If
                    Else
                        chkcdslallwsms.CheckState = CheckState.Unchecked

                    End If

                    ' The box is checked only when smartregflag equals cTrue, ignoring case.
                    ' Because And does not short-circuit, both comparisons are evaluated every
                    ' time.
                    If dtClientDetails.Rows(0)(fCDSLSchema("client_master", "smartregflag")).ToString().Trim() <> "" And dtClientDetails.Rows(0)(fCDSLSchema("client_master", "smartregflag")).ToString().Trim() = cTrue Then
                        chkSmartRegIndicator.CheckState = CheckState.Checked

                    Else
                        chkSmartRegIndicator.CheckState = CheckState.Unchecked

                    End If
                    lecdslEmailFamily.EditValue = dtClientDetails.Rows(0)(fCDSLSchema("client_master", "EmailFamily")).ToString().Trim()
                    lecdslEmailFamily.Text = dtClientDetails.Rows(0)(fCDSLSchema("client_master", "EmailFamily")).ToString().Trim()

                    lecdslmobilefamily.EditValue = dtClientDetails.Rows(0)(fCDSLSchema("client_master", "MobileFamily")).ToString().Trim()
                    lecdslmobilefamily.Text = dtClientDetails.Rows(0)(fCDSLSchema("client_master", "MobileFamily")).ToString().Trim()

                    ' IIf returns the CheckState boxed as an Object, which converts to the Boolean
                    ' Checked property: Checked (1) becomes True and Unchecked (0) becomes False.
                    chkcdslFamilyFlag.Checked = IIf(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "FamilyFlag")).ToString().Trim() = cTrue, CheckState.Checked, CheckState.Unchecked)
                    ' A stored ISD code equal to cZeroStr is shown as an empty box; any other
                    ' value is shown trimmed.
                    ctxtcdslcorrisdcode.Text = IIf(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "corrisdcode")).ToString().Trim() = cZeroStr, "", dtClientDetails.Rows(0)(fCDSLSchema("client_master", "corrisdcode")).ToString().Trim())

                    ctxtcdslEmailforSMS.Text = dtClientDetails.Rows(0)(fCDSLSchema("client_master", "emailforsms")).ToString().Trim()
                    ctxtcdslmobile2.Text = dtClientDetails.Rows(0)(fCDSLSchema("client_master", "mobile2")).ToString().Trim()
                    ctxtcdslmobile3.Text = dtClientDetails.Rows(0)(fCDSLSchema("client_master", "mobile3")).ToString().Trim()
                    ' This second assignment compares the trimmed value and gives the same
                    ' result as the trimmed check above.
                    chkSmartRegIndicator.Checked = IIf(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "smartregflag")).ToString().Trim() = cTrue, CheckState.Checked, CheckState.Unchecked)

                    ' The IsDBNull test must come first, because Trim is applied here to the raw
                    ' field, and converting DBNull to String raises an exception. Both a null and
                    ' a blank CasMode fall back to cZeroStr.
                    If Not IsDBNull(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "CasMode"))) Then
                        If (Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "CasMode"))) <> "") Then
                            leCasMode.EditValue = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "CasMode")))
                        Else
                            leCasMode.EditValue = cZeroStr
                        End If
                    Else
                        leCasMode.EditValue = cZeroStr
                    End If


                    ' Unlike CasMode, there is no fallback here: a null or blank AnnualReportflag
                    ' leaves leAnnualReport holding whatever it showed before this call.
                    If Not IsDBNull(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "AnnualReportflag"))) Then
                        If (Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "AnnualReportflag"))) <> "") Then
                            leAnnualReport.EditValue = Trim(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "AnnualReportflag")))
                        End If
                    End If

                    ' The box is checked when the flag equals either FixedValue.cNo or cTrue, and
                    ' unchecked for any other value. A null flag leaves the checkbox in its
                    ' previous state.
                    If Not IsDBNull(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "StatementFlag"))) Then
                        chkStatementFlag.Checked = IIf(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "StatementFlag")).ToString().Trim() = FixedValue.cNo Or dtClientDetails.Rows(0)(fCDSLSchema("client_master", "StatementFlag")).ToString().Trim() = cTrue, CheckState.Checked, CheckState.Unchecked)
                    End If

                    ' Uses the same rule as StatementFlag: FixedValue.cNo or cTrue checks the box,
                    ' and a null value leaves it as it was.
                    If Not IsDBNull(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "RTAEmailFlag"))) Then
                        chkRTAEmailFlag.Checked = IIf(dtClientDetails.Rows(0)(fCDSLSchema("client_master", "RTAEmailFlag")).ToString().Trim() = FixedValue.cNo Or dtClientDetails.Rows(0)(fCDSLSchema("client_master", "RTAEmailFlag")).ToString().Trim() = cTrue, CheckState.Checked, CheckState.Unchecked)
                    End If

                Else
                    ' An empty result clears the CDSL controls, so values from a previously loaded
                    ' client are not left showing.
                    Call ClearCDSLSegment()
                End If
                dtClientDetails.Dispose()
                dtClientDetails = Nothing
            End If
        Catch ex As Exception
            ' Any failure, including a column key that fCDSLSchema cannot resolve, ends the load
            ' here. Controls already filled before the failure keep their new values.
            Call ShowExceptionMessage(ex, Me)
        End Try
    End Sub

End Class
