' Loads one client's stored details from the database and copies the first returned row into the
' address, contact and client-detail panels of the modification form. Two small lookups run first:
' the first cell of one query sets categoryoncallon and the first cell of another sets
' lCUCCCLIENTCATEGORY. A larger query is then picked by LBFlag and mCucat, and it fills the shared
' moaddressconDataTable only while that field is Nothing. Option Compare Text makes every = string
' comparison here case-insensitive, so LBFlag "True" matches "TRUE" and a category of "stdemp"
' matches "STDEMP".
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports WindowsApplication1.CCMServiceWrapper
Imports WindowsApplication1.frmAddnewClient


Partial Public Class frmClmastModification
    Inherits XtraForm


    ''' <summary>
    ''' Depends on form state set before the call: CurrentCommonClientNumber, CurrentFirmNumber,
    ''' CurrentTransNumber, CurrentAccountType, LBFlag, mCucat, contactsave and the three section
    ''' checkboxes. Any exception, including an empty result table, goes to ErrorHandler and stops
    ''' the population part-way, so panels may be only partly filled.
    ''' </summary>
    Public Sub ShowAddressContactdetails()
        Dim lsSql As String = ""
        ' Stays empty and is passed as it is to GetDataTable in both branches.
        Dim lcStr As String = ""


        Try
            lsSql = ""


            ' First lookup: the client number is appended directly to the fixed query text, and
            ' the first cell of the result becomes categoryoncallon.
            lsSql = driver.frmClmastModification.ShowAddressContactdetails.Sql & CurrentCommonClientNumber.ToString()

            ' When databaseConnection is "ON" (in any letter case), every query in this method is
            ' changed the same way before it runs: a random suffix is added, the text is logged,
            ' it is passed through CommonCryptoEngine.EncryptSql, and the result is logged again.
            If databaseConnection = "ON" Then
                ' randno is a shared field, so after this method returns it holds the value
                ' appended to the last query built here.
                randno = Rnd()
                lsSql = lsSql + driver.frmClmastModification.ShowAddressContactdetails.Sql2_20 & randno

                Logger.WriteLog(LogCategory.Debug, driver.frmClmastModification.ShowAddressContactdetails.Sql2_21 & lsSql)


                lsSql = CommonCryptoEngine.EncryptSql(lsSql, driver.frmClmastModification.ShowAddressContactdetails.Sql2_22)

                Logger.WriteLog(LogCategory.Debug, driver.frmClmastModification.ShowAddressContactdetails.Sql2_23 & lsSql)
            End If


            ' Reading Rows(0) needs at least one returned row. If none come back, an exception is
            ' raised, and neither lCUCCCLIENTCATEGORY nor any panel is updated.
            Dim cust3 As System.Data.DataTable = DBCmd(lsSql, databaseConnection)
            ' The value is trimmed and upper-cased, so " abc " is stored as "ABC".
            categoryoncallon = cust3.Rows(0).Item(0).ToString.Trim.ToUpper()

            lsSql = ""
            ' Second lookup, built the same way but from Sql1. Its first cell is stored trimmed
            ' but not upper-cased.
            lsSql = driver.frmClmastModification.ShowAddressContactdetails.Sql1 & CurrentCommonClientNumber.ToString()

            If databaseConnection = "ON" Then
                randno = Rnd()
                lsSql = lsSql + driver.frmClmastModification.ShowAddressContactdetails.Sql2_20 & randno

                Logger.WriteLog(LogCategory.Debug, driver.frmClmastModification.ShowAddressContactdetails.Sql2_21 & lsSql)


                lsSql = CommonCryptoEngine.EncryptSql(lsSql, driver.frmClmastModification.ShowAddressContactdetails.Sql2_22)

                Logger.WriteLog(LogCategory.Debug, driver.frmClmastModification.ShowAddressContactdetails.Sql2_23 & lsSql)
            End If


            Dim cust4 As System.Data.DataTable = DBCmd(lsSql, databaseConnection)
            ' Later compared with "STDEMP" to choose the mobile field's length. Because of Option
            ' Compare Text, the original letter case does not change that result.
            lCUCCCLIENTCATEGORY = cust4.Rows(0).Item(0).ToString.Trim
            ' `And` evaluates both operands. The first query form is used only when LBFlag reads
            ' TRUE and mCucat is "B" (either case); every other combination takes the Else branch.
            If LBFlag.ToString().Trim = "TRUE" And mCucat = "B" Then

                lsSql = ""
                ' The query is built from fixed fragments in order, so changing the order of these
                ' lines changes the SQL text.
                lsSql = driver.frmClmastModification.ShowAddressContactdetails.Sql2


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_1


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_2


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_3


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_31


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_4


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_5


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_6


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_7


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_8


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_9

                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_10


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_11


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_12


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_13


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_14


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_15

                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_15_1

                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_15_2

                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_15_3

                ' The client number is the only per-client value placed before the firm filter in
                ' this form of the query.
                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_16 & CurrentCommonClientNumber.ToString

                ' CurrentFirmNumber is inserted twice, between fragments Sql2_17, Sql2_18 and
                ' Sql2_19, so both places get the same firm.
                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql2_17 & CurrentFirmNumber & driver.frmClmastModification.ShowAddressContactdetails.Sql2_18 & CurrentFirmNumber & driver.frmClmastModification.ShowAddressContactdetails.Sql2_19



                ' Same suffix, log, EncryptSql, log steps as the two lookups, using the Sql2_20 to
                ' Sql2_23 fragments.
                If databaseConnection = "ON" Then
                    randno = Rnd()
                    lsSql = lsSql + driver.frmClmastModification.ShowAddressContactdetails.Sql2_20 & randno

                    Logger.WriteLog(LogCategory.Debug, driver.frmClmastModification.ShowAddressContactdetails.Sql2_21 & lsSql)


                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, driver.frmClmastModification.ShowAddressContactdetails.Sql2_22)

                    Logger.WriteLog(LogCategory.Debug, driver.frmClmastModification.ShowAddressContactdetails.Sql2_23 & lsSql)
                End If

                ' The table is fetched only if none is cached. A second call keeps the rows from
                ' the first call even when the client numbers have changed. Setting
                ' moaddressconDataTable to Nothing beforehand is what makes this method query
                ' again.
                If moaddressconDataTable Is Nothing Then
                    ' Unlike the two lookups, which go through DBCmd, this query goes through
                    ' ccmServiceProvider with the connection string, session info and the first
                    ' LoginUserRecord entry.
                    moaddressconDataTable = ccmServiceProvider.GetDataTable(lsSql, mstrConstr, gstrSessionInfo, LoginUserRecord(0), lcStr, databaseConnection)
                End If
            Else


                lsSql = ""
                ' Second form of the main query. Its fixed fragments are separate from the Sql2
                ' set, although the population code below reads the same column names from either
                ' result.
                lsSql = driver.frmClmastModification.ShowAddressContactdetails.Sql3



                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_1


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_2


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_3


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_4


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_5


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_6


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_7


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_8


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_9


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_10


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_11


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_12


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_13


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_14


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_15


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_16


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_17


                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_18

                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_18_1

                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_18_2

                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_18_3

                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_18_4

                ' This form also filters by CurrentTransNumber, which the first form never uses,
                ' and then adds the client number and firm number once each.
                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_19 & CurrentTransNumber.ToString
                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_20 & CurrentCommonClientNumber.ToString
                lsSql = lsSql & driver.frmClmastModification.ShowAddressContactdetails.Sql3_21 & CurrentFirmNumber & driver.frmClmastModification.ShowAddressContactdetails.Sql3_22


                ' Same transformation as above, but it takes its suffix, log prefixes and
                ' EncryptSql second argument from the Sql3_23 to Sql3_26 fragments.
                If databaseConnection = "ON" Then
                    randno = Rnd()
                    lsSql = lsSql + driver.frmClmastModification.ShowAddressContactdetails.Sql3_23 & randno

                    Logger.WriteLog(LogCategory.Debug, driver.frmClmastModification.ShowAddressContactdetails.Sql3_24 & lsSql)


                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, driver.frmClmastModification.ShowAddressContactdetails.Sql3_25)

                    Logger.WriteLog(LogCategory.Debug, driver.frmClmastModification.ShowAddressContactdetails.Sql3_26 & lsSql)
                End If

                ' Same cache rule as the other branch: an existing table is never replaced here.
                If moaddressconDataTable Is Nothing Then
                    moaddressconDataTable = ccmServiceProvider.GetDataTable(lsSql, mstrConstr, gstrSessionInfo, LoginUserRecord(0), lcStr, databaseConnection)
                End If
            End If

            ' If moaddressconDataTable is still Nothing at this point, reading .Rows throws, and
            ' ErrorHandler is called without any panel being changed.
            With moaddressconDataTable
                ' Only the first row is read. Extra rows are ignored, and an empty table leaves
                ' every panel unchanged.
                If .Rows.Count > 0 Then
                    ' lcpannumber is set whenever a row exists, whichever section checkboxes are
                    ' ticked.
                    lcpannumber = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.cUCCPANNO).ToString.Trim
                    ' Address fields are overwritten only when the address section is selected.
                    ' Every value is trimmed, so a database null shows as an empty box.
                    If chkAddressDetails.Checked = True Then

                        lousraddressDetails.ctxtCorrAddress1.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.CORRADDR1).ToString.Trim
                        lousraddressDetails.ctxtCorrAddress2.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.CORRADDR2).ToString.Trim
                        lousraddressDetails.ctxtCorrAddress3.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.CORRADDR3).ToString.Trim
                        lousraddressDetails.ctxtCorrCountry.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.CORRFCOUNTRY).ToString.Trim
                        ' Each lookup editor gets the same trimmed value as both EditValue and
                        ' Text.
                        lousraddressDetails.lecorrstate.EditValue = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.CORRFSTATE).ToString.Trim
                        lousraddressDetails.lecorrstate.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.CORRFSTATE).ToString.Trim
                        lousraddressDetails.ctxtCorrCity.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.CORRCITY).ToString.Trim
                        lousraddressDetails.ctxtCorrPincode.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.CORRPINCODE).ToString.Trim
                        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''permanent address details populating''''''''''''''''''
                        lousraddressDetails.ctxtPerAddress1.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.PERMADDR1).ToString.Trim
                        lousraddressDetails.ctxtPerAddress2.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.PERMADDR2).ToString.Trim
                        lousraddressDetails.ctxtPerAddress3.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.PERMADDR3).ToString.Trim
                        lousraddressDetails.ctxtPerCountry.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.PERMFCOUNTRY).ToString.Trim
                        lousraddressDetails.lepermstate.EditValue = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.PERMFSTATE).ToString.Trim
                        lousraddressDetails.lepermstate.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.PERMFSTATE).ToString.Trim
                        lousraddressDetails.ctxtPerCity.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.PERMCITY).ToString.Trim
                        lousraddressDetails.ctxtPerPincode.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.PERMPINCODE).ToString.Trim
                        lousraddressDetails.ctxtGstNumber.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Gstin).ToString.Trim
                        lousraddressDetails.leServiceState.EditValue = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Gststate).ToString.Trim()
                        lousraddressDetails.leServiceState.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Gststate).ToString.Trim()
                        ' The service-state editor is disabled after it is filled, so the loaded
                        ' value cannot be changed in this panel.
                        lousraddressDetails.leServiceState.Enabled = False
                    End If
                    ' Contact fields are filled only when the contact section is ticked and
                    ' contactsave is False. Once contactsave is True, a reload leaves what is on
                    ' screen in place.
                    If chkContactDetails.Checked = True And contactsave = False Then
                        ' The mobile length is set before any text is assigned: 12 characters for
                        ' the STDEMP category, otherwise 10.
                        If lCUCCCLIENTCATEGORY.Trim = "STDEMP" Then

                            loUsrcontactDetails.ctxtMobile.Properties.MaxLength = 12
                        Else

                            loUsrcontactDetails.ctxtMobile.Properties.MaxLength = 10
                        End If

                        ' Mobile and email are handled further down; these four phone-type fields
                        ' are copied unchanged after trimming.
                        loUsrcontactDetails.ctxtFaxNo.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.FAXNO).ToString.Trim
                        loUsrcontactDetails.ctxtStdCode.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.STDCODE).ToString.Trim

                        loUsrcontactDetails.ctxtOfficeNo.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.OFFPHNO).ToString.Trim
                        loUsrcontactDetails.ctxtRegNo.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Cellphone).ToString.Trim

                        ' The trimmed database value is kept in AccessibleDescription, while Text
                        ' receives the output of gFunEncrypt. The two properties therefore hold
                        ' different forms of the same column.
                        loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.OFFEMAILID).ToString.Trim
                        loUsrcontactDetails.ctxtMobile.Text = gFunEncrypt(driver.frmClmastModification.ShowAddressContactdetails.Text, .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.OFFEMAILID).ToString.Trim)

                        ' Email follows the same pattern as mobile, using a different first
                        ' argument (Text1) for gFunEncrypt.
                        loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.EMAILID).ToString.Trim
                        loUsrcontactDetails.ctxtEmailId.Text = gFunEncrypt(driver.frmClmastModification.ShowAddressContactdetails.Text1, .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.EMAILID).ToString.Trim)

                        ' Relation, master PAN, e-confirmation, service type and family flag are
                        ' loaded only for account types 1, 3 and 5. For other types these controls
                        ' keep their previous contents.
                        If CurrentAccountType = 1 Or CurrentAccountType = 3 Or CurrentAccountType = 5 Then

                            ' EditValue gets the raw cell and not its string, so a database null
                            ' reaches the editor as DBNull. The Text line below gets an empty
                            ' string instead.
                            loUsrcontactDetails.leMobileRelation.EditValue = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Mobilerelation)
                            loUsrcontactDetails.leMobileRelation.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Mobilerelation).ToString.Trim
                            loUsrcontactDetails.leEmailRelation.EditValue = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Emailrelation)
                            loUsrcontactDetails.leEmailRelation.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Emailrelation).ToString.Trim
                            loUsrcontactDetails.leRelationship.EditValue = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.relationship).ToString.Trim
                            loUsrcontactDetails.leRelationship.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.relationship).ToString.Trim
                            loUsrcontactDetails.ctxtMasterPan.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.masterpan).ToString.Trim

                            ' The checkbox is ticked only when the stored value equals the Text2
                            ' fragment, ignoring case. Any other value, including empty, unticks
                            ' it.
                            If .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.EConfirm).ToString.Trim = driver.frmClmastModification.ShowAddressContactdetails.Text2 Then
                                loUsrcontactDetails.chkEconfirmation.Checked = True
                            Else
                                loUsrcontactDetails.chkEconfirmation.Checked = False
                            End If
                            loUsrcontactDetails.leTypeOfServices.EditValue = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.serviceType).ToString.Trim

                            loUsrcontactDetails.leTypeOfServices.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.serviceType).ToString.Trim


                            ' Same rule for the family flag, compared with the Text3 fragment.
                            If .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.flagFamily).ToString.Trim = driver.frmClmastModification.ShowAddressContactdetails.Text3 Then
                                loUsrcontactDetails.chkFamilyFlag.Checked = True
                            Else
                                loUsrcontactDetails.chkFamilyFlag.Checked = False
                            End If
                        End If

                    End If
                    ' Client personal details are overwritten only when the client-details section
                    ' is ticked.
                    If chkClientDetails.Checked = True Then
                        lousrClientDetails.ctxtFirstName.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.FirstName).ToString.Trim
                        lousrClientDetails.ctxtMiddleName.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.MiddleName).ToString.Trim
                        lousrClientDetails.ctxtLastName.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.LastName).ToString.Trim
                        lousrClientDetails.lePrefix.EditValue = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Prefix).ToString.Trim
                        lousrClientDetails.lePrefix.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Prefix).ToString.Trim
                        lousrClientDetails.leGender.EditValue = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Gender).ToString.Trim
                        lousrClientDetails.leGender.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Gender).ToString.Trim
                        lousrClientDetails.ctxtMothersMaidenName.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Text4).ToString.Trim
                        ' The PAN is split the same way as mobile and email: the raw value goes to
                        ' AccessibleDescription and the gFunEncrypt output goes to Text.
                        lousrClientDetails.ctxtPanNumber.Properties.AccessibleDescription = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.cUCCPANNO).ToString.Trim
                        lousrClientDetails.ctxtPanNumber.Text = gFunEncrypt(driver.frmClmastModification.ShowAddressContactdetails.Text5, .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.cUCCPANNO).ToString.Trim)
                        ' A null DOB becomes an empty string after ToString, so a missing birth
                        ' date takes this branch and clears the date box.
                        If .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.DOB).ToString.Trim = "" Then
                            lousrClientDetails.ddateofbirth.Text = ""
                        Else
                            ' Reached only for a non-empty DOB. The stored value is assigned
                            ' directly to DateTime, so it must convert to a date or an exception
                            ' goes to ErrorHandler.
                            lousrClientDetails.ddateofbirth.DateTime = IIf(IsDBNull(.Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.DOB)), driver.frmClmastModification.ShowAddressContactdetails.Text7, .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.DOB))
                        End If
                        lousrClientDetails.leMaritalStatus.EditValue = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Maritalstatus).ToString.Trim
                        lousrClientDetails.leMaritalStatus.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Maritalstatus).ToString.Trim

                        lousrClientDetails.leNationality.EditValue = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Nationality).ToString.Trim
                        lousrClientDetails.leNationality.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Nationality).ToString.Trim
                        lousrClientDetails.ctxtNationalityOther.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Nationalityother).ToString.Trim
                        lousrClientDetails.leOccupation.EditValue = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Occupation).ToString.Trim
                        lousrClientDetails.leOccupation.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Occupation).ToString.Trim
                        lousrClientDetails.ctxtOccupationOther.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.occupationOther).ToString.Trim

                        lousrClientDetails.lefatherprefix.EditValue = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.fathersprefix).ToString.Trim
                        lousrClientDetails.lefatherprefix.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.fathersprefix).ToString.Trim
                        lousrClientDetails.lefatherspouse.EditValue = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.FSNAME).ToString.Trim
                        lousrClientDetails.lefatherspouse.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.FSNAME).ToString.Trim
                        lousrClientDetails.ctxtFatherHusbandname.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.fathername).ToString.Trim
                        lousrClientDetails.ctxtNameasperpan.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.Nameasperpan).ToString.Trim
                        lousrClientDetails.lestockkaf.EditValue = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.STOCKKAF).ToString.Trim
                        lousrClientDetails.lestockkaf.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.STOCKKAF).ToString.Trim
                        lousrClientDetails.lestockkrastatus.EditValue = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.STOCKKYC).ToString.Trim()
                        lousrClientDetails.lestockkrastatus.Text = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.STOCKKYC).ToString.Trim()
                        ' The stored date is passed to EditValue as a trimmed string, not as a
                        ' date value.
                        lousrClientDetails.ddpstockkradate.EditValue = .Rows(0).Item(driver.frmClmastModification.ShowAddressContactdetails.KYCVERDATE).ToString.Trim

                    End If

                End If

            End With
        Catch ex As Exception
            ' ErrorHandler receives the exception with no extra context. Fields set before the
            ' failure keep their new values.
            ErrorHandler(ex, Nothing)
        End Try
    End Sub

End Class
