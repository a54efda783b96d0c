' Loads up to three nominee records for the value passed as ccomclno and shows each one in its own
' group of editors on the form. For each record it calls getnomineedetail with a selector of 6, 7
' or 8. It turns the returned XML into a DataTable with ConvertXMLToDataTableNomineeData, then
' copies the first row's columns into that group's nominee, guardian, date and minor controls. The
' first record is held in the class-level dtnominee field, while the other two use local tables.
' The groups are filled in order, and if the first lookup returns an empty table or filling the
' first group fails, the method stops before the second and third lookups run. Option Compare Text
' makes string comparisons in this file ignore case.
Option Compare Text

Imports CCMService.Common
Imports TORVEDOR.LDcommonFunctions
Imports TORVEDOR.LDnomineedetails

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills controls but returns nothing and clears none of them first, so a group whose lookup
    ''' comes back Nothing or empty keeps whatever its controls held before the call.
    ''' </summary>
    Public Sub ShowLdrecord(ByVal ccomclno As String)

        Dim i As Integer = 0
        Dim strNomineedetail As String = ""
        Dim strFormName As String = ""


        Dim obj As New LDcommonFunctions
        Dim dtslnom As DataTable
        Dim dtqunom As DataTable

        ' The outer handler catches failures from all three lookups and conversions and from
        ' filling the second and third groups; errors while filling the first group are caught by
        ' their own handler below and never reach this one.
        Try
            'first nominee Show
            strNomineedetail = getnomineedetail(CustomerId, 6, ccomclno, "", SessionKey)
            ' Selector 6 is the first of three selectors (6, 7, 8) passed to the same call; the
            ' result is kept in dtnominee, a member of the class, so it stays readable after this
            ' method returns.
            dtnominee = ConvertXMLToDataTableNomineeData(strNomineedetail, SessionKey)

            ' When the conversion yields Nothing, this whole block is skipped and execution moves
            ' on to the second lookup instead of stopping.
            If dtnominee IsNot Nothing Then
                If dtnominee.Rows.Count > 0 Then
                    ' A missing column or a failed conversion while copying the first row is
                    ' caught here, logged, and ends the method; fields assigned before the failing
                    ' line keep their new values, and the later groups are not queried.
                    Try

                        'first nominee Show
                        ctxtldnomineename.Text = dtnominee.Rows(0)("Nomine_Name").ToString().Trim()
                        ' Every column is read from row 0 only, so any further rows are ignored; a
                        ' DBNull column becomes an empty string through ToString, and Trim drops
                        ' surrounding spaces, so a stored "  ABC " shows as "ABC".
                        ctxtldnomineeaddress1.Text = dtnominee.Rows(0)("Nom_Address1").ToString().Trim()
                        ctxtldnomineeaddress2.Text = dtnominee.Rows(0)("Nom_Address2").ToString().Trim()
                        ctxtldnomineeaddress3.Text = dtnominee.Rows(0)("Nom_Address3").ToString().Trim()
                        ctxtldnomineecountry.Text = dtnominee.Rows(0)("Nom_Country").ToString().Trim()
                        ' The state value is written to both EditValue and Text of the lookup
                        ' editor, while relation and ID proof below set EditValue alone.
                        leldnomineestate.EditValue = dtnominee.Rows(0)("Nom_State").ToString().Trim()
                        leldnomineestate.Text = dtnominee.Rows(0)("Nom_State").ToString().Trim()
                        ctxtldnomineecity.Text = dtnominee.Rows(0)("Nom_City").ToString().Trim()
                        ctxtldnomineefax.Text = dtnominee.Rows(0)("Nom_Fax").ToString().Trim()
                        ' Sensitive fields follow one pattern: the trimmed stored value goes into
                        ' Properties.AccessibleDescription, and Text shows what ShowMaskingData
                        ' returns for it, with the first argument naming the kind of value
                        ' ("MobileNo", "PANNo", "AadhaarNumber", "EmailId"). Because Text holds
                        ' the ShowMaskingData result, the value as stored is kept on the control
                        ' only in AccessibleDescription.
                        ctxtldnomineemobile.Properties.AccessibleDescription = dtnominee.Rows(0)("Nom_Mobile_No").ToString().Trim()
                        ' The order of each pair of assignments varies (description first here,
                        ' Text first for the email below), but both read the same column, so
                        ' either order gives the same result.
                        ctxtldnomineemobile.Text = ShowMaskingData("MobileNo", dtnominee.Rows(0)("Nom_Mobile_No").ToString().Trim())
                        ctxtldnomineepager.Text = dtnominee.Rows(0)("Nom_pager").ToString().Trim()
                        ctxtldnomineepan.Properties.AccessibleDescription = dtnominee.Rows(0)("Nom_pan").ToString().Trim()
                        ctxtldnomineepan.Text = ShowMaskingData("PANNo", dtnominee.Rows(0)("Nom_pan").ToString().Trim())
                        ctxtldnomuid.Properties.AccessibleDescription = dtnominee.Rows(0)("Nom_UID").ToString().Trim()
                        ctxtldnomuid.Text = ShowMaskingData("AadhaarNumber", dtnominee.Rows(0)("Nom_UID").ToString().Trim())
                        ctxtldnomineepin.Text = dtnominee.Rows(0)("Nom_Pin").ToString().Trim()
                        ctxtldnomineeprefix.Text = dtnominee.Rows(0)("Nom_Prefix").ToString().Trim()
                        leldnomineerelation.EditValue = dtnominee.Rows(0)("Nom_Relation").ToString().Trim()
                        ctxtldnomineetel1.Text = dtnominee.Rows(0)("Nom_Tel1").ToString().Trim()
                        ctxtldnomineetel2.Text = dtnominee.Rows(0)("Nom_Tel2").ToString().Trim()
                        ctxtldnomineetel3.Text = dtnominee.Rows(0)("Nom_Tel3").ToString().Trim()
                        ctxtldnomvid.Text = dtnominee.Rows(0)("Nom_VID").ToString().Trim()
                        ctxtldnomsharepercentage.Text = dtnominee.Rows(0)("Nom_Sh_Percentage").ToString().Trim()
                        leldnomidproof.EditValue = dtnominee.Rows(0)("Nom_Idproof").ToString().Trim()
                        ctxtldnomemailid.Text = ShowMaskingData("EmailId", dtnominee.Rows(0)("Nom_Email").ToString().Trim())
                        ctxtldnomemailid.Properties.AccessibleDescription = dtnominee.Rows(0)("Nom_Email").ToString().Trim
                        ctxtldnomRelId.Text = dtnominee.Rows(0)("Nom_relid").ToString().Trim()
                        ctxtidproofno.Text = dtnominee.Rows(0)("Nominne_Id_Proof_No").ToString().Trim()
                        ' Guardian columns (Nom_gu_*) come from the same row as the nominee, so
                        ' one record carries both the nominee's and the guardian's details.
                        ctxtldguardianaddr1.Text = dtnominee.Rows(0)("Nom_gu_Address1").ToString().Trim()
                        ctxtldguardianaddr2.Text = dtnominee.Rows(0)("Nom_gu_Address2").ToString().Trim()
                        ctxtldguardianaddr3.Text = dtnominee.Rows(0)("Nom_gu_Address3").ToString().Trim()
                        ctxtldguardiancountry.Text = dtnominee.Rows(0)("Nom_gu_Country").ToString().Trim()
                        leldguardianstate.EditValue = dtnominee.Rows(0)("Nom_gu_State").ToString().Trim()
                        leldguardianstate.Text = dtnominee.Rows(0)("Nom_gu_State").ToString().Trim()
                        ctxtldguardiancity.Text = dtnominee.Rows(0)("Nom_gu_City").ToString().Trim()
                        ctxtldguardianfax.Text = dtnominee.Rows(0)("Nom_gu_Fax").ToString().Trim()
                        ctxtldguardianmobile.Text = ShowMaskingData("MobileNo", dtnominee.Rows(0)("Nom_gu_Mobile_No").ToString().Trim())
                        ctxtldguardianmobile.Properties.AccessibleDescription = dtnominee.Rows(0)("Nom_gu_Mobile_No").ToString().Trim
                        ctxtldguardianname.Text = dtnominee.Rows(0)("Nom_gu_Name").ToString().Trim()
                        ctxtldguardianpager.Text = dtnominee.Rows(0)("Nom_gu_pager").ToString().Trim()
                        ctxtldguardianpan.Text = ShowMaskingData("PANNo", dtnominee.Rows(0)("Nom_gu_pan").ToString().Trim())
                        ctxtldguardianpan.Properties.AccessibleDescription = dtnominee.Rows(0)("Nom_gu_pan").ToString().Trim()

                        ctxtldguruid.Text = ShowMaskingData("AadhaarNumber", dtnominee.Rows(0)("Nom_gu_uid").ToString().Trim())
                        ctxtldguruid.Properties.AccessibleDescription = dtnominee.Rows(0)("Nom_gu_uid").ToString()
                        ctxtldguardianpin.Text = dtnominee.Rows(0)("Nom_gu_Pin").ToString().Trim()
                        ctxtldguardiantel1.Text = dtnominee.Rows(0)("Nom_gu_Tel1").ToString().Trim()
                        ctxtldguardiantel2.Text = dtnominee.Rows(0)("Nom_gu_Tel2").ToString().Trim()
                        ctxtldguardiantel3.Text = dtnominee.Rows(0)("Nom_gu_Tel3").ToString().Trim()
                        ctxtldguardianprefix.Text = dtnominee.Rows(0)("nom_gu_prefix").ToString().Trim()
                        ctxtldguarvid.Text = dtnominee.Rows(0)("Nom_gu_VID").ToString().Trim()
                        ctxtldguaremail.Text = ShowMaskingData("EmailId", dtnominee.Rows(0)("Nom_gu_Email").ToString().Trim())
                        ctxtldguaremail.Properties.AccessibleDescription = dtnominee.Rows(0)("Nom_gu_Email").ToString().Trim()
                        ctxtldgurRelId.Text = dtnominee.Rows(0)("Nom_gu_relid").ToString().Trim()
                        ctxtldguarsharepercentage.Text = dtnominee.Rows(0)("Nom_gusharperce").ToString().Trim()

                        ' Minor flag mapping: DBNull leaves the box unchecked, a value equal to 0
                        ' unchecks it, and any other value checks it; for example, 1 gives Checked
                        ' and 0 gives Unchecked.
                        If IsDBNull(dtnominee.Rows(0)("ld_nominee_minor")) Then
                            chkldnomineeminor.CheckState = CheckState.Unchecked
                        Else
                            ' The column object is compared with 0 at run time according to its
                            ' actual type, so a value that cannot be compared with a number raises
                            ' an exception, which the handler around this block catches.
                            If dtnominee.Rows(0)("ld_nominee_minor") = 0 Then
                                chkldnomineeminor.CheckState = CheckState.Unchecked
                            Else
                                chkldnomineeminor.CheckState = CheckState.Checked

                            End If
                        End If
                        ' IsDate decides the branch: a real date, or text that parses as one, is
                        ' assigned to the date editor, while DBNull or unparsable text leaves the
                        ' editor's text empty instead of raising an error.
                        If IsDate(dtnominee.Rows(0)("nom_dob")) Then
                            ddpldnomineedob.DateTime = dtnominee.Rows(0)("nom_dob")
                        Else
                            ddpldnomineedob.Text = ""
                        End If
                        ' The guardian's date of birth follows the same rule, independently of the
                        ' nominee's.
                        If IsDate(dtnominee.Rows(0)("Nom_gu_DOB")) Then
                            ddpldguardiandob.DateTime = dtnominee.Rows(0)("Nom_gu_DOB")
                        Else
                            ddpldguardiandob.Text = ""
                        End If
                    Catch ex As Exception
                        LogException(ex, Nothing)
                        Exit Sub
                    End Try
                Else
                    ' An empty first table ends the method here, so with zero rows the second and
                    ' third groups are neither queried nor filled.
                    Exit Sub
                End If
            End If


            dtslnom = Nothing
            ' Selector 7 fetches the second group's record with the same customer, ccomclno and
            ' empty fourth argument as the first lookup, so only the selector tells the three
            ' lookups apart.
            strNomineedetail = getnomineedetail(CustomerId, 7, ccomclno, "", SessionKey)
            dtslnom = ConvertXMLToDataTableNomineeData(strNomineedetail, SessionKey)

            ' Unlike the first group, a Nothing or empty second table does not end the method; the
            ' second group is left as it was and the third lookup still runs.
            If dtslnom IsNot Nothing Then
                If dtslnom.Rows.Count > 0 Then
                    ' The same column names as in the first group are mapped onto the second
                    ' group's controls, with the same masking pattern for mobile, PAN, UID and
                    ' email. Any exception in this block goes to the outer handler, which logs it
                    ' and skips the third group.
                    ctxtldshnomname.Text = dtslnom.Rows(0)("Nomine_Name").ToString().Trim()
                    ctxtldshnomadd1.Text = dtslnom.Rows(0)("Nom_Address1").ToString().Trim()
                    ctxtldshnomadd2.Text = dtslnom.Rows(0)("Nom_Address2").ToString().Trim()
                    ctxtldshnomadd3.Text = dtslnom.Rows(0)("Nom_Address3").ToString().Trim()
                    ctxtldshnomcountry.Text = dtslnom.Rows(0)("Nom_Country").ToString().Trim()
                    ctxtldshnompin.Text = dtslnom.Rows(0)("Nom_Pin").ToString().Trim()
                    leldshnomstate.EditValue = dtslnom.Rows(0)("Nom_State").ToString().Trim()
                    leldshnomstate.Text = dtslnom.Rows(0)("Nom_State").ToString().Trim()
                    ctxtldshnomcity.Text = dtslnom.Rows(0)("Nom_City").ToString().Trim()
                    ctxtldshnomfax.Text = dtslnom.Rows(0)("Nom_Fax").ToString().Trim()
                    ctxtldshnommobile.Properties.AccessibleDescription = dtslnom.Rows(0)("Nom_Mobile_No").ToString().Trim()
                    ctxtldshnommobile.Text = ShowMaskingData("MobileNo", dtslnom.Rows(0)("Nom_Mobile_No").ToString().Trim())
                    ctxtldshnompager.Text = dtslnom.Rows(0)("Nom_pager").ToString().Trim()
                    ctxtldshnompan.Text = ShowMaskingData("PANNo", dtslnom.Rows(0)("Nom_pan").ToString().Trim())
                    ctxtldshnompan.Properties.AccessibleDescription = dtslnom.Rows(0)("Nom_pan").ToString().Trim()
                    ctxtldshnomuid.Text = ShowMaskingData("AadhaarNumber", dtslnom.Rows(0)("Nom_UID").ToString().Trim())
                    ctxtldshnomuid.Properties.AccessibleDescription = dtslnom.Rows(0)("Nom_UID").ToString().Trim()
                    ctxtldshnomprefix.Text = dtslnom.Rows(0)("Nom_Prefix").ToString().Trim()
                    leldshnomrelation.EditValue = dtslnom.Rows(0)("Nom_Relation").ToString().Trim()
                    ctxtldshnomtel1.Text = dtslnom.Rows(0)("Nom_Tel1").ToString().Trim()
                    ctxtldshnomtel2.Text = dtslnom.Rows(0)("Nom_Tel2").ToString().Trim()
                    ctxtldshnomtel3.Text = dtslnom.Rows(0)("Nom_Tel3").ToString().Trim()
                    ctxtidprof2.Text = dtslnom.Rows(0)("Nominne_Id_Proof_No").ToString().Trim()
                    ctxtldshnomemailid.Text = ShowMaskingData("EmailId", dtslnom.Rows(0)("Nom_Email").ToString().Trim())
                    ctxtldshnomemailid.Properties.AccessibleDescription = dtslnom.Rows(0)("Nom_Email").ToString().Trim()
                    ctxtldshnomrelid.Text = dtslnom.Rows(0)("Nom_relid").ToString().Trim()
                    ctxtldshnomsharepercentage.Text = dtslnom.Rows(0)("Nom_Sh_Percentage").ToString().Trim()
                    ctxtldshnomvid.Text = dtslnom.Rows(0)("Nom_VID").ToString().Trim()
                    leldshnomidproof.EditValue = dtslnom.Rows(0)("Nom_Idproof").ToString().Trim()
                    ' Here the date fields are set partway through the column copy rather than at
                    ' the end; this does not change the result, because each control is set from
                    ' its own column.
                    If IsDate(dtslnom.Rows(0)("nom_dob")) Then
                        ddpldshnomdob.DateTime = dtslnom.Rows(0)("nom_dob")
                    Else
                        ddpldshnomdob.Text = ""
                    End If
                    If IsDate(dtslnom.Rows(0)("Nom_gu_DOB")) Then
                        ddpshguardob.DateTime = dtslnom.Rows(0)("Nom_gu_DOB")
                    Else
                        ddpshguardob.Text = ""
                    End If
                    ctxtldshguarrelid.Text = dtslnom.Rows(0)("nom_gu_relid").ToString().Trim()
                    ctxtldshguaradd1.Text = dtslnom.Rows(0)("Nom_gu_Address1").ToString().Trim()
                    ctxtldshguaradd2.Text = dtslnom.Rows(0)("Nom_gu_Address2").ToString().Trim()
                    ctxtldshguaradd3.Text = dtslnom.Rows(0)("Nom_gu_Address3").ToString().Trim()
                    ctxtldshguarcountry.Text = dtslnom.Rows(0)("Nom_gu_Country").ToString().Trim()
                    leldshguarstate.EditValue = dtslnom.Rows(0)("Nom_gu_State").ToString().Trim()
                    leldshguarstate.Text = dtslnom.Rows(0)("Nom_gu_State").ToString().Trim()
                    ctxtldshguarcity.Text = dtslnom.Rows(0)("Nom_gu_City").ToString().Trim()
                    ctxtldshguarfax.Text = dtslnom.Rows(0)("Nom_gu_Fax").ToString().Trim()
                    ctxtldshguarmobile.Text = ShowMaskingData("MobileNo", dtslnom.Rows(0)("Nom_gu_Mobile_No").ToString().Trim())
                    ctxtldshguarmobile.Properties.AccessibleDescription = dtslnom.Rows(0)("Nom_gu_Mobile_No").ToString().Trim
                    ctxtldshguarname.Text = dtslnom.Rows(0)("Nom_gu_Name").ToString().Trim()
                    ctxtldshguarpager.Text = dtslnom.Rows(0)("Nom_gu_pager").ToString().Trim()
                    ctxtldshguarapan.Text = ShowMaskingData("PANNo", dtslnom.Rows(0)("Nom_gu_pan").ToString().Trim())
                    ctxtldshguarapan.AccessibleDescription = dtslnom.Rows(0)("Nom_gu_pan").ToString().Trim()
                    ctxtldshguaruid.Text = ShowMaskingData("AadhaarNumber", dtslnom.Rows(0)("Nom_gu_uid").ToString().Trim())
                    ctxtldshguaruid.Properties.AccessibleDescription = dtslnom.Rows(0)("Nom_gu_uid").ToString().Trim()
                    ctxtldshguarsharper.Text = dtslnom.Rows(0)("Nom_gusharperce").ToString().Trim()
                    ctxtldshguarpin.Text = dtslnom.Rows(0)("Nom_gu_Pin").ToString().Trim()
                    ctxtldshguartel1.Text = dtslnom.Rows(0)("Nom_gu_Tel1").ToString().Trim()
                    ctxtldshguartel2.Text = dtslnom.Rows(0)("Nom_gu_Tel2").ToString().Trim()
                    ctxtldshguartel3.Text = dtslnom.Rows(0)("Nom_gu_Tel3").ToString().Trim()
                    ctxtldshguarprefix.Text = dtslnom.Rows(0)("nom_gu_prefix").ToString().Trim()
                    ctxtldshguaremail.Text = ShowMaskingData("EmailId", dtslnom.Rows(0)("Nom_gu_Email").ToString().Trim())
                    ctxtldshguaremail.Properties.AccessibleDescription = dtslnom.Rows(0)("Nom_gu_Email").ToString().Trim()
                    ctxtldshguarvid.Text = dtslnom.Rows(0)("Nom_gu_VID").ToString().Trim()

                    ' Same minor-flag rule as the first group: DBNull or 0 unchecks the second
                    ' group's box, and any other value checks it.
                    If IsDBNull(dtslnom.Rows(0)("ld_nominee_minor")) Then
                        chkldshnomineeminor.CheckState = CheckState.Unchecked
                    Else
                        If dtslnom.Rows(0)("ld_nominee_minor") = 0 Then
                            chkldshnomineeminor.CheckState = CheckState.Unchecked
                        Else
                            chkldshnomineeminor.CheckState = CheckState.Checked

                        End If
                    End If

                End If
            End If
            dtqunom = Nothing
            ' Selector 8 fetches the third group's record, held in the local dtqunom.
            strNomineedetail = getnomineedetail(CustomerId, 8, ccomclno, "", SessionKey)
            dtqunom = ConvertXMLToDataTableNomineeData(strNomineedetail, SessionKey)

            ' If the table is Nothing or has no rows, the third group is left unchanged and the
            ' method returns.
            If dtqunom IsNot Nothing Then
                If dtqunom.Rows.Count > 0 Then
                    ctxtldthnomname.Text = dtqunom.Rows(0)("Nomine_Name").ToString().Trim()
                    ctxtldthnomadd1.Text = dtqunom.Rows(0)("Nom_Address1").ToString().Trim()
                    ctxtldthnomadd2.Text = dtqunom.Rows(0)("Nom_Address2").ToString().Trim()
                    ctxtldthnomadd3.Text = dtqunom.Rows(0)("Nom_Address3").ToString().Trim()
                    ctxtldthnomcountry.Text = dtqunom.Rows(0)("Nom_Country").ToString().Trim()
                    leldthnomstate.EditValue = dtqunom.Rows(0)("Nom_State").ToString().Trim()
                    leldthnomstate.Text = dtqunom.Rows(0)("Nom_State").ToString().Trim()
                    ctxtldthnomcity.Text = dtqunom.Rows(0)("Nom_City").ToString().Trim()
                    ctxtldthnomfax.Text = dtqunom.Rows(0)("Nom_Fax").ToString().Trim()
                    ' Masked display in Text and stored value in AccessibleDescription, as in the
                    ' earlier groups; a change to this pattern has to be repeated in all three
                    ' groups to keep them consistent.
                    ctxtldthnommobile.Text = ShowMaskingData("MobileNo", dtqunom.Rows(0)("Nom_Mobile_No").ToString().Trim())
                    ctxtldthnommobile.Properties.AccessibleDescription = dtqunom.Rows(0)("Nom_Mobile_No").ToString().Trim()
                    ctxtldthnompager.Text = dtqunom.Rows(0)("Nom_pager").ToString().Trim()
                    ctxtldthnompan.Text = ShowMaskingData("PANNo", dtqunom.Rows(0)("Nom_pan").ToString().Trim())
                    ctxtldthnompan.Properties.AccessibleDescription = dtqunom.Rows(0)("Nom_pan").ToString().Trim()
                    ctxtldthnomuid.Text = ShowMaskingData("AadhaarNumber", dtqunom.Rows(0)("Nom_UID").ToString().Trim())
                    ctxtldthnomuid.Properties.AccessibleDescription = dtqunom.Rows(0)("Nom_UID").ToString().Trim()
                    ctxtidproof3.Text = dtqunom.Rows(0)("Nominne_Id_Proof_No").ToString().Trim()
                    ctxtldthnompin.Text = dtqunom.Rows(0)("Nom_Pin").ToString().Trim()
                    ctxtldthnomprefix.Text = dtqunom.Rows(0)("Nom_Prefix").ToString().Trim()
                    leldthnomrelation.EditValue = dtqunom.Rows(0)("Nom_Relation").ToString().Trim()
                    ctxtldthnomtel1.Text = dtqunom.Rows(0)("Nom_Tel1").ToString().Trim()
                    ctxtldthnomtel2.Text = dtqunom.Rows(0)("Nom_Tel2").ToString().Trim()
                    ctxtldthnomtel3.Text = dtqunom.Rows(0)("Nom_Tel3").ToString().Trim()
                    ctxtldthnomemail.Text = ShowMaskingData("EmailId", dtqunom.Rows(0)("Nom_Email").ToString().Trim())
                    ctxtldthnomemail.Properties.AccessibleDescription = dtqunom.Rows(0)("Nom_Email").ToString().Trim()
                    ctxtldthnomsharepercentage.Text = dtqunom.Rows(0)("Nom_Sh_Percentage").ToString().Trim()
                    ctxtldthnomvid.Text = dtqunom.Rows(0)("Nom_VID").ToString().Trim()
                    leldthnomproof.EditValue = dtqunom.Rows(0)("Nom_Idproof").ToString().Trim()
                    ctxtldthnomrelid.Text = dtqunom.Rows(0)("Nom_relid").ToString().Trim()
                    ctxtldthguarvid.Text = dtqunom.Rows(0)("Nom_gu_VID").ToString().Trim()
                    ctxtldthguaradd1.Text = dtqunom.Rows(0)("Nom_gu_Address1").ToString().Trim()
                    ctxtldthguaradd2.Text = dtqunom.Rows(0)("Nom_gu_Address2").ToString().Trim()
                    ctxtldthguaradd3.Text = dtqunom.Rows(0)("Nom_gu_Address3").ToString().Trim()
                    ctxtldthguarcountry.Text = dtqunom.Rows(0)("Nom_gu_Country").ToString().Trim()
                    leldthguarstate.EditValue = dtqunom.Rows(0)("Nom_gu_State").ToString().Trim()
                    leldthguarstate.Text = dtqunom.Rows(0)("Nom_gu_State").ToString().Trim()
                    ctxtldthguarcity.Text = dtqunom.Rows(0)("Nom_gu_City").ToString().Trim()
                    ctxtldthguarfax.Text = dtqunom.Rows(0)("Nom_gu_Fax").ToString().Trim()
                    ctxtldthguarmobile.Text = ShowMaskingData("MobileNo", dtqunom.Rows(0)("Nom_gu_Mobile_No").ToString().Trim())

                    ctxtldthguarmobile.Properties.AccessibleDescription = dtqunom.Rows(0)("Nom_gu_Mobile_No").ToString().Trim()
                    ctxtldthguarname.Text = dtqunom.Rows(0)("Nom_gu_Name").ToString().Trim()
                    ctxtldthguarpager.Text = dtqunom.Rows(0)("Nom_gu_pager").ToString().Trim()
                    ctxtldthguarpan.Text = ShowMaskingData("PANNo", dtqunom.Rows(0)("Nom_gu_pan").ToString().Trim())
                    ctxtldthguarpan.Properties.AccessibleDescription = dtqunom.Rows(0)("Nom_gu_pan").ToString().Trim()
                    ctxtldthguaruid.Text = ShowMaskingData("AadhaarNumber", dtqunom.Rows(0)("Nom_gu_uid").ToString().Trim())
                    ctxtldthguaruid.Properties.AccessibleDescription = dtqunom.Rows(0)("Nom_gu_uid").ToString().Trim()
                    ctxtldthguarpin.Text = dtqunom.Rows(0)("Nom_gu_Pin").ToString().Trim()
                    ctxtldthguartel1.Text = dtqunom.Rows(0)("Nom_gu_Tel1").ToString().Trim()
                    ctxtldthguartel2.Text = dtqunom.Rows(0)("Nom_gu_Tel2").ToString().Trim()
                    ctxtldthguartel3.Text = dtqunom.Rows(0)("Nom_gu_Tel3").ToString().Trim()
                    ctxtldthguarprefix.Text = dtqunom.Rows(0)("nom_gu_prefix").ToString().Trim()
                    ctxtldthguaremail.Text = ShowMaskingData("EmailId", dtqunom.Rows(0)("Nom_gu_Email").ToString().Trim())
                    ctxtldthguaremail.Properties.AccessibleDescription = dtqunom.Rows(0)("Nom_gu_Email").ToString().Trim()
                    ctxtldthnomrelid.Text = dtqunom.Rows(0)("Nom_relid").ToString().Trim()
                    ctxtldthguarrelid.Text = dtqunom.Rows(0)("nom_gu_relid").ToString().Trim()
                    ctxtldthguarsharepercentage.Text = dtqunom.Rows(0)("Nom_gusharperce").ToString().Trim()
                    ' Dates of birth use the same IsDate rule: parsable values are assigned, while
                    ' DBNull or unparsable ones blank the editor.
                    If IsDate(dtqunom.Rows(0)("nom_dob")) Then
                        ddpldthnomdob.DateTime = dtqunom.Rows(0)("nom_dob")
                    Else
                        ddpldthnomdob.Text = ""
                    End If
                    If IsDate(dtqunom.Rows(0)("Nom_gu_DOB")) Then
                        ddpldthguardob.DateTime = dtqunom.Rows(0)("Nom_gu_DOB")
                    Else
                        ddpldthguardob.Text = ""
                    End If

                    ' Minor flag for the third group: DBNull or 0 gives Unchecked, and anything
                    ' else gives Checked.
                    If IsDBNull(dtqunom.Rows(0)("ld_nominee_minor")) Then
                        chkldthnomineeminor.CheckState = CheckState.Unchecked
                    Else
                        If dtqunom.Rows(0)("ld_nominee_minor") = 0 Then
                            chkldthnomineeminor.CheckState = CheckState.Unchecked
                        Else
                            chkldthnomineeminor.CheckState = CheckState.Checked

                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            ' Errors from any lookup or conversion, or from the second and third groups, are
            ' logged here with Nothing as the second argument. The method then returns normally,
            ' so the caller gets no signal that loading stopped partway.
            LogException(ex, Nothing)
        End Try

    End Sub


End Class
