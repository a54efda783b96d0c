' Loads one client's stored details and copies them onto the form and its two detail panels,
' loUsrGenInfo and loUsrLDDetails. filClntMstr builds a query from the client number and the
' current user id, optionally tags and encrypts it, and fetches a DataTable through
' clsExecute.fctGetData. Only the first row is used, and only when IsFromAdd is False.
' Identity-document fields are filled only for certain leAcType values. Sensitive values keep
' their raw text in AccessibleDescription and show a masked form in Text. Option Compare Text
' makes every string comparison here case-insensitive, including the client-type and empty-string
' checks.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils.Serializing.Helpers
Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts.Wizard
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports.UI
Imports System.ServiceModel
Imports DevExpress.Data.Filtering.Helpers
Imports DevExpress.XtraEditors.Filtering.Templates

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Variables Declaration "

    Friend clientcode As String
    ''' <summary>
    ''' Holds the fetched rows only while filClntMstr runs; the method disposes the table and sets
    ''' it to Nothing before returning, so no other code can read the result afterwards.
    ''' </summary>
    Dim mdsSearchResult As DataTable
    ''' <summary>
    ''' Status-bar item whose caption receives the client's status column.
    ''' </summary>
    Dim bsiMode As BarStaticItem
    ''' <summary>
    ''' When True, filClntMstr leaves every field untouched even if a row is found; only the final
    ''' client-code check still runs.
    ''' </summary>
    Friend IsFromAdd As Boolean

    ''' <summary>
    ''' Receives the client type code, but only when it matches one of four type constants; for any
    ''' other type the previous value is kept.
    ''' </summary>
    Dim mbytClTypeID As String


#End Region


    ''' <summary>
    ''' Fills the form for the client number held in mnpcommonclientnumber; any error is handed to
    ''' ManageException rather than raised to the caller.
    ''' </summary>
    Private Sub filClntMstr()
        Dim lsTemQry As String = ""
        Dim iErrMsg As String = ""
        Try
            lsTemQry = String.Empty
            ' The client number and then gv_CurrentUserId are joined straight into the SQL text.
            lsTemQry = lsTemQry & "SELECT mnpcommonclientnumber, mnpcommonclienttype, mnpcommonclientstatus, cliententity.fct_client_name(gi.mnpgenindiviualid),"
            lsTemQry = lsTemQry & " mnpgencleintname, mnpgenindiviualid, mnpgencurrentcsidname, to_char(mnpgenaccountopeneddate,'dd/MM/YYYY'), mnpgenlddetailcode from  cliententity.mnpclientgeninfo gi where mnpcommonclientnumber='" & mnpcommonclientnumber & " "
            lsTemQry = lsTemQry & ""
            lsTemQry = lsTemQry & "" & gv_CurrentUserId & ""
            ' Only when the flag equals 1 is the text tagged, logged and encrypted; the same flag
            ' is passed to fctGetData so that call receives the matching mode.
            If EncryptionEnabled = 1 Then
                ' Rnd returns a value in [0, 1), so each call appends a different number behind
                ' the marker comment. The log line is written before encryption and so records the
                ' readable text.
                randomNumber = Rnd()
                lsTemQry = lsTemQry & " /*SCLNTMST0101*/ " & randomNumber
                Logger.WriteLog(LogCategory.ActivityLogandErrorLogFile, "filClntMstr: calling function filClntMstr with input parameter randomNumber: " & lsTemQry)
                lsTemQry = CommonCryptoEngine.EncryptSql(lsTemQry, "ENCRYPTION_KEY_PLACEHOLDER")
            End If

            mdsSearchResult = clsExecute.fctGetData(lsTemQry, gv_CommonConnectionString, gv_DatabaseProvider, gv_ConnectionParameters(0), iErrMsg, EncryptionEnabled)

            With mdsSearchResult
                ' With zero rows nothing on the form changes; with several rows only row 0 is
                ' used.
                If .Rows.Count > 0 Then
                    If IsFromAdd = False Then
                        loUsrGenInfo.ctxtGenfirstname.Text = .Rows(0)("mnpgenindiviualfirstname").ToString.Trim
                        loUsrGenInfo.ctxtGenmiddlename.Text = .Rows(0)("mnpgenindiviualmiddlename").ToString.Trim
                        loUsrGenInfo.ctxtGenlastname.Text = .Rows(0)("mnpgenindiviuallastname").ToString.Trim
                        ' Builds the display name from the trimmed parts and adds the second space
                        ' only when a middle name exists. For example, "Asha", "" and "Rao" give
                        ' "Asha Rao", while "Asha", "K" and "Rao" give "Asha K Rao".
                        ctxtclientname.Text = loUsrGenInfo.ctxtGenfirstname.Text.Trim & " " & loUsrGenInfo.ctxtGenmiddlename.Text.Trim & IIf(loUsrGenInfo.ctxtGenmiddlename.Text.Trim = "", "", " ") & loUsrGenInfo.ctxtGenlastname.Text.Trim
                        loUsrGenInfo.ctxtGenmobileno.Text = .Rows(0)("mnpgencontactmobileno").ToString.Trim
                        loUsrGenInfo.ctxtGenisdstdno.Text = .Rows(0)("mnpgentelephonestd").ToString.Trim
                        ' The unmasked PAN stays only in AccessibleDescription, and Text shows the
                        ' masked form, so code that needs the real value must read the
                        ' description.
                        loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription = .Rows(0)("mnpgenpancardnumber").ToString.Trim

                        loUsrGenInfo.ctxtGenpan.Text = MaskSensitiveValue("39", .Rows(0)("mnpgenpancardnumber").ToString.Trim)
                        loUsrGenInfo.ctxtGenofficeno.Text = .Rows(0)("mnpgentelephoneoffice").ToString.Trim
                        loUsrGenInfo.ctxtGenfax.Text = .Rows(0)("mnpgentelephonefax").ToString.Trim

                        loUsrGenInfo.ctxtGencorreline1.Text = .Rows(0)("mnpgencrespaddressline1").ToString
                        loUsrGenInfo.ctxtGencorreline2.Text = .Rows(0)("mnpgencrespaddressline2").ToString
                        loUsrGenInfo.ctxtGencorreline3.Text = .Rows(0)("mnpgencrespaddressline3").ToString
                        loUsrGenInfo.ctxtGencorrecity.Text = .Rows(0)("mnpgencrespcity").ToString
                        loUsrGenInfo.ctxtGencorrepin.Text = .Rows(0)("mnpgencrespaddresspincode").ToString.Trim
                        loUsrGenInfo.ctxtGencorrecountry.Text = .Rows(0)("mnpgencrespcountry").ToString

                        ' Same pattern as the PAN: the raw email goes in the description and the
                        ' masked email in the text box.
                        loUsrGenInfo.ctxtGencorreemail.Properties.AccessibleDescription = .Rows(0)("mnpgencontactemailid").ToString.Trim
                        loUsrGenInfo.ctxtGencorreemail.Text = MaskSensitiveValue("44", .Rows(0)("mnpgencontactemailid").ToString.Trim)

                        ' The permanent-address boxes are filled from the correspondence columns,
                        ' so both address sections show the same values after loading.
                        loUsrGenInfo.ctxtGenpermline1.Text = .Rows(0)("mnpgencrespaddressline1").ToString
                        loUsrGenInfo.ctxtGenpermline2.Text = .Rows(0)("mnpgencrespaddressline2").ToString
                        loUsrGenInfo.ctxtGenpermline3.Text = .Rows(0)("mnpgencrespaddressline3").ToString
                        loUsrGenInfo.ctxtGenpermcity.Text = .Rows(0)("mnpgencrespcity").ToString
                        loUsrGenInfo.ctxtGenpermpin.Text = .Rows(0)("mnpgencrespaddresspincode").ToString
                        loUsrGenInfo.ctxtGenpermcountry.Text = .Rows(0)("mnpgencrespcountry").ToString


                        loUsrGenInfo.ctxtGenCommonBranch.Text = .Rows(0)("mnpcommonclientbranchname").ToString
                        ' Name fields are locked after a load, so the loaded name cannot be edited
                        ' here.
                        loUsrGenInfo.ctxtGenfirstname.Enabled = False
                        loUsrGenInfo.ctxtGenmiddlename.Enabled = False
                        loUsrGenInfo.ctxtGenlastname.Enabled = False
                        ctxtclientname.Enabled = False
                        ' Always True at this point, because the enclosing block already requires
                        ' IsFromAdd to be False.
                        If IsFromAdd = False Then
                            If Not IsDBNull(.Rows(0)("mnpgendateofbirth")) Then
                                loUsrGenInfo.ddpgendob.DateTime = .Rows(0)("mnpgendateofbirth")
                            Else
                                loUsrGenInfo.ddpgendob.Text = ""
                            End If
                        End If

                        ' A DBNull column converts to an empty string, which clears the date; any
                        ' other value is assigned as the date of birth.
                        If .Rows(0)("mnpgendateofbirth").ToString.Trim = "" Then
                            loUsrGenInfo.ddpgendob.Text = ""
                        Else
                            loUsrGenInfo.ddpgendob.DateTime = IIf(IsDBNull(.Rows(0)("mnpgendateofbirth")), "5/5/1950", .Rows(0)("mnpgendateofbirth"))
                        End If
                        bsiMode.Caption = .Rows(0)("mnpcommonclientstatus")

                        ' Both EditValue and Text get the state value, so the lookup shows the
                        ' text even when the value has no matching lookup entry.
                        loUsrGenInfo.leGencorrestate.EditValue = .Rows(0)("mnpgencrespaddressstate").ToString.Trim
                        loUsrGenInfo.leGencorrestate.Text = .Rows(0)("mnpgencrespaddressstate").ToString.Trim

                        loUsrGenInfo.leGenpermstate.EditValue = .Rows(0)("mnpgencrespaddressstate").ToString.Trim
                        loUsrGenInfo.leGenpermstate.Text = .Rows(0)("mnpgencrespaddressstate").ToString.Trim

                        ' The four comparisons are case-insensitive under Option Compare Text, and
                        ' Or evaluates every operand.
                        If .Rows(0)("mnpcommonclienttype").ToString = mct_India Or .Rows(0)("mnpcommonclienttype").ToString = mct_NRI_RPIO_PO Or .Rows(0)("mnpcommonclienttype").ToString = mct_NRI_PINS Or .Rows(0)("mnpcommonclienttype").ToString = mct_NRI_OCI Then
                            mbytClTypeID = .Rows(0)("mnpcommonclienttype").ToString
                        End If

                        ' Only account types 1, 3, 5 and 7 load the passport, licence, voter and
                        ' contact fields; for example, 3 fills them and 2 leaves them as they
                        ' were.
                        If leAcType.EditValue = 1 Or leAcType.EditValue = 3 Or leAcType.EditValue = 5 Or leAcType.EditValue = 7 Then
                            loUsrLDDetails.ctxtldpassportnumber.Text = .Rows(0)("mnpcommonpassportnumber").ToString.Trim
                            loUsrLDDetails.ctxtldplaceofissueofpassport.Text = .Rows(0)("mnpcommonpassportplaceofissue").ToString.Trim
                            ' IsDate rejects DBNull and non-date values, so such dates clear the
                            ' editor instead of failing on assignment; the same guard repeats for
                            ' each date below.
                            If Not IsDate(.Rows(0)("mnpcommonpassportissueddate")) Then
                                loUsrLDDetails.ddpldpassportissueddate.Text = ""
                            Else
                                loUsrLDDetails.ddpldpassportissueddate.DateTime = .Rows(0)("mnpcommonpassportissueddate")
                            End If
                            If Not IsDate(.Rows(0)("mnpcommonpassportexpirydate")) Then
                                loUsrLDDetails.ddpldpassportexpirydate.Text = ""
                            Else
                                loUsrLDDetails.ddpldpassportexpirydate.DateTime = .Rows(0)("mnpcommonpassportexpirydate")
                            End If


                            loUsrLDDetails.ctxtlddrivinglicensenumber.Text = .Rows(0)("mnpcommondrivinglicensenumber").ToString.Trim
                            loUsrLDDetails.ctxtlddrivinglicenseplaceofissue.Text = .Rows(0)("mnpgenplaceofissueofdl").ToString.Trim
                            If Not IsDate(.Rows(0)("mnpcommondrivinglicenseissueddate")) Then
                                loUsrLDDetails.ddplddrivinglicenseissueddate.Text = ""
                            Else
                                loUsrLDDetails.ddplddrivinglicenseissueddate.DateTime = .Rows(0)("mnpcommondrivinglicenseissueddate")
                            End If
                            If Not IsDate(.Rows(0)("mnpcommondrivinglicenseexpirydate")) Then
                                loUsrLDDetails.ddplddrivinglicenseexpirydate.Text = ""
                            Else
                                loUsrLDDetails.ddplddrivinglicenseexpirydate.DateTime = .Rows(0)("mnpcommondrivinglicenseexpirydate")
                            End If

                            loUsrLDDetails.ctxtldvoterid.Text = .Rows(0)("mnpcommonvoteridnumber").ToString.Trim
                            If Not IsDate(.Rows(0)("mnpcommonvoteridissueddate")) Then
                                loUsrLDDetails.ddpldvoteridissueddate.Text = ""
                            Else
                                loUsrLDDetails.ddpldvoteridissueddate.DateTime = .Rows(0)("mnpcommonvoteridissueddate")
                            End If
                            loUsrLDDetails.ctxtvoteridissuedplace.Text = .Rows(0)("mnpcommonvoteridissuedplace").ToString.Trim
                            loUsrLDDetails.ctxtcontactinfotelephone1.Text = .Rows(0)("mnpcommoncontactinfotelephoneno1").ToString.Trim
                            loUsrLDDetails.ctxtcontactinfotelephone2.Text = .Rows(0)("mnpcommoncontactinfotelephoneno2").ToString.Trim
                            loUsrLDDetails.ctxtcontactinfotelephone3.Text = .Rows(0)("mnpcommoncontactinfotelephoneno3").ToString.Trim
                            loUsrLDDetails.ctxtldindividualfirstname.Text = .Rows(0)("mnpcommonindividualfirstname").ToString.Trim
                            loUsrLDDetails.ctxtldindividualmiddlename.Text = .Rows(0)("mnpcominindividualmiddlename").ToString.Trim
                            loUsrLDDetails.ctxtldindividuallastname.Text = .Rows(0)("mnpcommonindividuallastname").ToString.Trim

                            ' The mobile number follows the same raw-in-description,
                            ' masked-in-text rule as the PAN and email.
                            loUsrLDDetails.ctxtldcontactinfomobile.Properties.AccessibleDescription = .Rows(0)("mnpgencontactmobileno").ToString.Trim
                            loUsrLDDetails.ctxtldcontactinfomobile.Text = MaskSensitiveValue("31", .Rows(0)("mnpgencontactmobileno").ToString.Trim)
                            loUsrLDDetails.ctxtldcontactinfofaxnumber.Text = .Rows(0)("mnpcommonpermaddresstelephoneexp").ToString.Trim

                            loUsrLDDetails.ctxtldcontactinfoemail.Properties.AccessibleDescription = .Rows(0)("mnpgencontactemailid").ToString.Trim
                            loUsrLDDetails.ctxtldcontactinfoemail.Text = MaskSensitiveValue("44", .Rows(0)("mnpgencontactemailid").ToString.Trim)
                            ' The DP code and id are copied without trimming, unlike most fields
                            ' above.
                            loUsrLDDetails.ctxtdpcode.Text = .Rows(0)("mnpcommondpcode").ToString
                            loUsrLDDetails.ctxtdpid.Text = .Rows(0)("mnpcommondpid").ToString

                        End If
                    End If
                Else

                End If
            End With
            ' Runs even when no row was found or IsFromAdd is True; an empty client code disables
            ' the code box.
            If clientcode = "" Then ctxtClientCode.Enabled = False
            ' The table is released right after use, so the form keeps no copy of the result.
            mdsSearchResult.Dispose()
            mdsSearchResult = Nothing
        Catch ex As Exception
            ' Failures in query building, fetching or copying all arrive here; any fields set
            ' before the failure keep their new values.
            ManageException(ex, Nothing)
        End Try
    End Sub

End Class
