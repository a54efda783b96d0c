' Loads the old and the new client values of one re-KYC request and shows them in the form's child
' controls. showAddressDetails asks m_clsRekycdetails.showaddressdetails for two queries (mode 1
' for old values, mode 2 for new), runs each through GlbSubNsCon.GetDatatable, copies row 0 of the
' new table into every section control whose change flag is set, and then passes both tables to
' showaddressDetailsupdate. showBankDetails follows the same two-query pattern for bank accounts,
' keeps the results in MoeditOlDt and MoeditNewDt, hands them to the bank control and shows the
' new rows in its grid as read-only columns. Both methods read moclientID, mnREKYCautoSlnoId and
' the flag fields, so these must be set before either is called. Any exception inside them is
' shown through ShowErrorMessage instead of being raised. Option Compare Text makes string
' comparisons such as the "Y" and "" checks case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmREKYCdetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Serial id of the re-KYC request; every query builder receives it together with moclientID,
    ''' so both methods load the same request.
    ''' </summary>
    Dim mnREKYCautoSlnoId As Integer

    Dim moclientID As String

    ''' <summary>
    ''' Each of the six flags below gates one block in showAddressDetails; when a flag is False its
    ''' user control is left with whatever it already held.
    ''' </summary>
    Dim mbMAddchangeflag As Boolean

    Dim mbemailaddchangeflag As Boolean

    Dim mbBasickycchangeflag As Boolean

    Dim mbFatcachangeflag As Boolean

    Dim mbAddresschangeflag As Boolean

    Dim mbotherchangeflag As Boolean

    ''' <summary>
    ''' Old bank rows from the last showBankDetails call, kept at form level so they stay available
    ''' after that method returns.
    ''' </summary>
    Dim MoeditOlDt As DataTable

    ''' <summary>
    ''' New bank rows from the last showBankDetails call; the bank grid is bound to this same table.
    ''' </summary>
    Dim MoeditNewDt As DataTable


    Sub showAddressDetails()

        Try
            Dim strquery As String = ""

            Dim strmessage As String = ""

            Dim oldaddDT, newaddDT As DataTable
            oldaddDT = New DataTable
            newaddDT = New DataTable

            ' Mode 1 builds the query for the values currently on record, which fill oldaddDT.
            strquery = m_clsRekycdetails.showaddressdetails(loccmclsconn, 1, mncommonclientnumber, moclientID, mnREKYCautoSlnoId, mcfirmnumber, gstrConnName)
            oldaddDT = GlbSubNsCon.GetDatatable(strquery, gOraConn, glbConnectionMode, glbConnectionSchema(0), strmessage, gstrConnName)

            strquery = ""

            ' Mode 2 builds the query for the requested values, which fill newaddDT.
            strquery = m_clsRekycdetails.showaddressdetails(loccmclsconn, 2, mncommonclientnumber, moclientID, mnREKYCautoSlnoId, mcfirmnumber, gstrConnName)
            newaddDT = GlbSubNsCon.GetDatatable(strquery, gOraConn, glbConnectionMode, glbConnectionSchema(0), strmessage, gstrConnName)

            ' Only the new table is checked here; the old table is read only inside the mobile and
            ' e-mail blocks.
            If newaddDT IsNot Nothing Then
                ' Select Case 1 always takes Case 1, so this acts as a plain block around the
                ' filling code.
                Select Case 1

                    Case 1

                        ' With no new row nothing is filled, but both tables are still passed to
                        ' showaddressDetailsupdate below.
                        If newaddDT.Rows.Count > 0 Then
                            If mbMAddchangeflag = True Then
                                lousrEkycMobile.ctxtNewMobile.Text = newaddDT.Rows(0)("newmobilenumber").ToString
                                lousrEkycMobile.ctxtOldmobile.Text = oldaddDT.Rows(0)("oldmobilenumber").ToString

                                lousrEkycMobile.leMobilelfamily.EditValue = newaddDT.Rows(0)("newfamily").ToString

                                ' Any non-empty family value ticks the checkbox; nothing here
                                ' clears it, so a tick from an earlier load stays when the value
                                ' is empty.
                                If lousrEkycMobile.leMobilelfamily.EditValue <> "" Then
                                    lousrEkycMobile.chkFamilyflag.Checked = True
                                End If

                            End If

                            If mbemailaddchangeflag = True Then

                                lousrEkycEmail.ctxtNewEmail.Text = newaddDT.Rows(0)("newe_mail").ToString
                                lousrEkycEmail.ctxtOldEmail.Text = oldaddDT.Rows(0)("newe_mail").ToString

                                lousrEkycEmail.leEmailfamily.EditValue = newaddDT.Rows(0)("newfamily").ToString

                                If lousrEkycEmail.leEmailfamily.EditValue <> "" Then
                                    lousrEkycEmail.chkFamilyflag.Checked = True
                                End If

                                ' Trimmed and compared without case, so "Y", "y" or " y " all tick
                                ' e-confirmation and any other value clears it.
                                If newaddDT.Rows(0)("newe_confirmation").ToString.Trim = "Y" Then
                                    lousrEkycEmail.chkEconfirmation.Checked = True
                                Else
                                    lousrEkycEmail.chkEconfirmation.Checked = False
                                End If

                            End If

                            If mbBasickycchangeflag = True Then

                                lousrEkycbasickyc.ctxtFullName.Text = newaddDT.Rows(0)("newcliname").ToString
                                lousrEkycbasickyc.leKycNationality.EditValue = newaddDT.Rows(0)("newnationality").ToString
                                lousrEkycbasickyc.ctxtNationalityOther.Text = newaddDT.Rows(0)("newnationalotherspecify").ToString
                                lousrEkycbasickyc.ctxtOtherOccupation.Text = newaddDT.Rows(0)("newoccupationothspecify").ToString
                                ' Some lookup values are trimmed before assignment, so a value
                                ' stored with trailing spaces still matches its lookup key.
                                lousrEkycbasickyc.leFatherSpouseFlag.EditValue = newaddDT.Rows(0)("new_fatherspouseflag").ToString.Trim
                                lousrEkycbasickyc.leResidentialStatus.EditValue = newaddDT.Rows(0)("newresidentialstatus").ToString
                                lousrEkycbasickyc.ctxtFatherHusbandName.Text = newaddDT.Rows(0)("newfatherorhusbandname").ToString
                                lousrEkycbasickyc.ctxtMothersName.Text = newaddDT.Rows(0)("newmothername").ToString
                                lousrEkycbasickyc.lefatherspouseprefix.EditValue = newaddDT.Rows(0)("newfatherspouseprefix").ToString.Trim
                                lousrEkycbasickyc.leMotherPrefix.EditValue = newaddDT.Rows(0)("newmotherprefix").ToString.Trim
                                lousrEkycbasickyc.leGender.EditValue = newaddDT.Rows(0)("newgender").ToString
                                lousrEkycbasickyc.leMaritalStatus.EditValue = newaddDT.Rows(0)("newmaritalstatus").ToString.Trim
                                lousrEkycbasickyc.leOccupation.EditValue = newaddDT.Rows(0)("newoccupation").ToString
                                lousrEkycbasickyc.ctxtAnnualIncome.Text = newaddDT.Rows(0)("newannualincome").ToString

                                lousrEkycbasickyc.lenomauthmode.EditValue = newaddDT.Rows(0)("nominee_auth").ToString
                            End If

                            If mbAddresschangeflag = True Then

                                lousrEkycAddress.ctxtcorraddline1.Text = newaddDT.Rows(0)("newcorraddressline1").ToString
                                lousrEkycAddress.ctxtcorraddline2.Text = newaddDT.Rows(0)("newcorraddressline2").ToString
                                lousrEkycAddress.ctxtcorraddline3.Text = newaddDT.Rows(0)("newcorraddressline3").ToString
                                lousrEkycAddress.lecorrstate.EditValue = newaddDT.Rows(0)("newcorrstate").ToString
                                lousrEkycAddress.ctxtcorrcountry.Text = newaddDT.Rows(0)("newcorrcountry").ToString
                                lousrEkycAddress.ctxtcorrcity.Text = newaddDT.Rows(0)("newcorrcity").ToString
                                lousrEkycAddress.ctxtcorrpin.Text = newaddDT.Rows(0)("newcorrpin").ToString
                                lousrEkycAddress.lecorraddproofcode.EditValue = newaddDT.Rows(0)("newcorraddproof").ToString

                                lousrEkycAddress.ctxtCorraddproofid.Text = newaddDT.Rows(0)("newcorraddproofid").ToString
                                ' An empty date leaves the picker at its previous value; a
                                ' non-empty string is converted implicitly to a Date, and one that
                                ' cannot be parsed throws, skipping every field after it and
                                ' landing in the Catch.
                                If newaddDT.Rows(0)("newcorradproofissuedate").ToString.Trim <> "" Then
                                    lousrEkycAddress.dtpcorrprfissuedate.DateTime = newaddDT.Rows(0)("newcorradproofissuedate").ToString
                                End If
                                If newaddDT.Rows(0)("newcorradproofexpirydate").ToString.Trim <> "" Then
                                    lousrEkycAddress.dtpcorrprfexpiredate.DateTime = newaddDT.Rows(0)("newcorradproofexpirydate").ToString
                                End If

                                lousrEkycAddress.ctxtpermaddline1.Text = newaddDT.Rows(0)("newpermaddressline1").ToString
                                lousrEkycAddress.ctxtpermaddline2.Text = newaddDT.Rows(0)("newpermaddressline2").ToString
                                lousrEkycAddress.ctxtpermaddline3.Text = newaddDT.Rows(0)("newpermaddressline3").ToString
                                lousrEkycAddress.lepermstate.EditValue = newaddDT.Rows(0)("newpermstate").ToString
                                lousrEkycAddress.ctxtpermcountry.Text = newaddDT.Rows(0)("newpermcountry").ToString
                                lousrEkycAddress.ctxtPermcity.Text = newaddDT.Rows(0)("newpermcity").ToString
                                lousrEkycAddress.ctxtperpin.Text = newaddDT.Rows(0)("newpermpin").ToString
                                lousrEkycAddress.lepermaddproofcode.EditValue = newaddDT.Rows(0)("newpermaddproof").ToString

                                lousrEkycAddress.ctxtpermaddproofid.Text = newaddDT.Rows(0)("newpermaddproofid").ToString
                                If newaddDT.Rows(0)("newpermadproofissuedate").ToString.Trim <> "" Then
                                    lousrEkycAddress.dtppermprfissuedate.DateTime = newaddDT.Rows(0)("newpermadproofissuedate").ToString
                                End If
                                If newaddDT.Rows(0)("newpermadproofexpirydate").ToString.Trim <> "" Then
                                    lousrEkycAddress.dtppermprfexpiredate.DateTime = newaddDT.Rows(0)("newpermadproofexpirydate").ToString
                                End If

                            End If

                            ' FATCA block: the net-worth date follows the same empty-string rule
                            ' as the address proof dates.
                            If mbFatcachangeflag = True Then

                                lousrEkycFatca.ctxtNetworth.Text = newaddDT.Rows(0)("newnetworth").ToString
                                If newaddDT.Rows(0)("newnetworthdate").ToString.Trim <> "" Then
                                    lousrEkycFatca.dtpNetworthdate.DateTime = newaddDT.Rows(0)("newnetworthdate").ToString
                                End If
                                lousrEkycFatca.ctxtTaxIdentificationNumber.Text = newaddDT.Rows(0)("newpannumber").ToString
                                lousrEkycFatca.ctxtFatcaCityOfBirth.Text = newaddDT.Rows(0)("newfcitybirth").ToString
                                lousrEkycFatca.lefatcaCountryOfBorth.EditValue = newaddDT.Rows(0)("newfcountrybirth").ToString
                                lousrEkycFatca.ctxtFatcatacresidence.Text = newaddDT.Rows(0)("newfcountrytaxresi").ToString
                            End If

                            If mbotherchangeflag = True Then
                                ' The birth date is only set when non-empty, as with the other
                                ' date pickers.
                                If newaddDT.Rows(0)("newBirthdate").ToString.Trim <> "" Then
                                    lousrEkycother.ddpdateofbrth.DateTime = newaddDT.Rows(0)("newBirthdate").ToString
                                End If
                                lousrEkycother.ctxtUID.Text = newaddDT.Rows(0)("newuid").ToString
                                lousrEkycother.leEducation.EditValue = newaddDT.Rows(0)("neweducation").ToString
                                lousrEkycother.leInternetTrading.EditValue = newaddDT.Rows(0)("newitnflag").ToString
                                lousrEkycother.leFeesCde.EditValue = newaddDT.Rows(0)("newfeecode").ToString
                            End If
                        End If

                End Select

            End If

            Dim blnflagshow As Boolean

            ' Called after filling, including when the new table was empty or when no flag was
            ' set.
            blnflagshow = showaddressDetailsupdate(oldaddDT, newaddDT)

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try

    End Sub

    Sub showBankDetails()

        Try
            Dim strquery As String = ""

            Dim strmessage As String = ""

            ' Mode 1 returns the client's bank accounts as currently on record.
            strquery = m_clsRekycdetails.showbankdetails(loccmclsconn, 1, mncommonclientnumber, moclientID, mnREKYCautoSlnoId, mcfirmnumber, gstrConnName)
            MoeditOlDt = GlbSubNsCon.GetDatatable(strquery, gOraConn, glbConnectionMode, glbConnectionSchema(0), strmessage, gstrConnName)

            strquery = ""

            ' Mode 2 returns the requested bank rows, each carrying a changeflag column.
            strquery = m_clsRekycdetails.showbankdetails(loccmclsconn, 2, mncommonclientnumber, moclientID, mnREKYCautoSlnoId, mcfirmnumber, gstrConnName)
            MoeditNewDt = GlbSubNsCon.GetDatatable(strquery, gOraConn, glbConnectionMode, glbConnectionSchema(0), strmessage, gstrConnName)

            ' The control gets the full new table as well as the changed subset built below.
            lousrEkycBank.newbankdt = MoeditNewDt
            ' The filter keeps rows whose changeflag is Y, E or M; for three rows flagged Y, N and
            ' M the changed table holds two rows. The Length check is needed because
            ' CopyToDataTable throws when there are no rows, so in that case the control gets
            ' Nothing instead.
            If MoeditNewDt.Select("changeflag in ('Y','E','M')").Length > 0 Then
                lousrEkycBank.newbankdtchange = MoeditNewDt.Select("changeflag in ('Y','E','M')").CopyToDataTable
            Else

                lousrEkycBank.newbankdtchange = Nothing

            End If


            ' The old rows are given to the control but are not bound to the grid.
            lousrEkycBank.oldbankdt = MoeditOlDt

            ' Each call to showBankDetails adds one more subscription of the control's
            ' CustomDrawCell to the grid view.
            AddHandler lousrEkycBank.GrVwMain.CustomDrawCell, AddressOf lousrEkycBank.CustomDrawCell

            ' Captions below are set by field name after binding, so they depend on the column
            ' names returned by the mode 2 query.
            lousrEkycBank.GrConMain.DataSource = MoeditNewDt

            lousrEkycBank.GrVwMain.Columns("changeflag").Caption = "Change Flag"
            lousrEkycBank.GrVwMain.Columns("sbclassgroup").Caption = "Sub Type"

            lousrEkycBank.GrVwMain.Columns("oldbank_name").Caption = "OLD Bank Name"
            lousrEkycBank.GrVwMain.Columns("oldbank_acc_no").Caption = "OLD Bank Acc No"
            lousrEkycBank.GrVwMain.Columns("oldmicr_no").Caption = "OLD Micr No"
            lousrEkycBank.GrVwMain.Columns("oldifsc_code").Caption = "OLD Ifsc Code"

            lousrEkycBank.GrVwMain.Columns("newbank_name").Caption = "NEW Bank Name"
            lousrEkycBank.GrVwMain.Columns("newbank_acc_no").Caption = "NEW Bank Acc No"
            lousrEkycBank.GrVwMain.Columns("newmicr_no").Caption = "NEW Micr No"
            lousrEkycBank.GrVwMain.Columns("newifsc_code").Caption = "NEW Ifsc Code"

            ' firstholder stays in the bound table and is only hidden from view.
            lousrEkycBank.GrVwMain.Columns("firstholder").Visible = False

            ' Every grid column is made read-only and non-editable, then sized to fit its content,
            ' so the bank rows can only be viewed here.
            For k As Integer = 0 To lousrEkycBank.GrVwMain.Columns.Count - 1
                lousrEkycBank.GrVwMain.Columns(k).OptionsColumn.ReadOnly = True
                lousrEkycBank.GrVwMain.Columns(k).OptionsColumn.AllowEdit = False
                lousrEkycBank.GrVwMain.Columns(k).BestFit()
            Next

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try

    End Sub

End Class
