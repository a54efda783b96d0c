' Checks client-master edits: it matches a GSTIN's first two characters against a state code
' looked up by state name, loads registered-address markers, pin code and building names for the
' current client, and records each changed field with a per-field flag. Every query goes through
' the same step: when EncryptionFlag is "Y", a fresh random token is appended after a separator,
' the query is logged, and the result is encrypted before mValidate or lousrDal runs it. Option
' Compare Text makes every = and <> between strings here case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports System.Text
Imports System.Security.Cryptography
Imports CCMService.Common
Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs the single-value lookups in checkgstno and checksamegstin, so it must be assigned
    ''' before either is called.
    ''' </summary>
    Private mValidate As clsValidate
    ''' <summary>
    ''' Each flag is set to True by AreAllFieldsValid when the field with the matching identifier
    ''' changed; nothing here sets them back to False.
    ''' </summary>
    Private bool_F2 As Boolean
    Private bool_2_l2_clnt_num As Boolean
    Private bool_date_of_entry As Boolean
    Private bool_clnt_name1 As Boolean
    Private bool_guardian As Boolean
    Private bool_dob_doi As Boolean
    Private bool_sechld_cat As Boolean
    Private bool_Cont_pers As Boolean
    Private bool_Regn_Add_State As Boolean
    Private bool_Regn_Add_CC As Boolean
    Private bool_Regn_Add_City As Boolean
    Private bool_Email_Id As Boolean
    Private bool_Telephone_O_R As Boolean
    Private bool_phone_o_r2 As Boolean
    Private bool_intrl_Email_Id As Boolean
    Private bool_Fax As Boolean
    Private bool_Status_cat As Boolean
    Private bool_Mobile_Phone As Boolean
    Private bool_Mobile_phone2 As Boolean
    ''' <summary>
    ''' Set by AreAllFieldsValid when a required field is blank.
    ''' </summary>
    Private issomecolumnempty As Boolean
    ''' <summary>
    ''' These three are filled by checksamegstin from the marker text in the permanent address first
    ''' line.
    ''' </summary>
    Private permntAddempty As Boolean
    Private samecommAndcorr As Boolean
    Private samecommAndreg As Boolean
    Private strPlot_Number As String
    Private strBuilding_Name As String
    ''' <summary>
    ''' Receives one record per changed field from AreAllFieldsValid, so it must be created before
    ''' that method runs.
    ''' </summary>
    Private sbModifyDetails As StringBuilder

    ''' <summary>
    ''' Builds a random number in [0, 1) as text: the top 53 bits of 8 random bytes are divided by
    ''' 2^53, so all-zero bits give "0" and all-one bits give a value just below 1.
    ''' </summary>
    Private Shared Function NewQueryToken() As String
        Dim bytes(7) As Byte
        Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
            rng.GetBytes(bytes)
        End Using
        Dim value As ULong = BitConverter.ToUInt64(bytes, 0) >> 11
        ' CStr uses the current culture, so the decimal separator in the token depends on the
        ' machine.
        Return CStr(value / 9007199254740992.0R)
    End Function

#Enable Warning BC42105 ' Function doesn't return a value on all code paths. Are you missing a 'Return' statement?
#Enable Warning BC42105 ' Function doesn't return a value on all code paths. Are you missing a 'Return' statement?
    ''' <summary>
    ''' Returns True only when the first two characters of gstno equal the looked-up state code,
    ''' e.g. "27ABCDE1234F1Z5" against "27"; a gstno shorter than two characters makes Substring
    ''' throw.
    ''' </summary>
    Public Function checkgstno(gstno As String) As Boolean
        Dim cursta As String = ""
        Dim stateCode As String = ""
        Dim QueryString As String = ""
        Dim Result As String = ""
        Dim funRetVal As Boolean = False
        ' The correspondence state wins when one is chosen; otherwise the permanent state's
        ' display text is used.
        If lousraddressDetails.lecorrstate.EditValue.Trim <> "" Then
            cursta = lousraddressDetails.lecorrstate.Text
        Else
            cursta = lousraddressDetails.lepermstate.Text
        End If
        QueryString = ""
        ' Single quotes are doubled so the state name cannot close the literal, and the LIKE
        ' pattern matches the name anywhere in ls_gng_state.
        QueryString = "Select ls_gng_state_cd from lsstgn where ls_gng_state like  '%" & cursta.Replace("'", "''") & "%'"
        If GlobalModule.EncryptionFlag = "Y" Then
            GlobalModule.QueryToken = NewQueryToken()
            QueryString = QueryString & "QUERY_TOKEN_SEPARATOR" & GlobalModule.QueryToken
            Logger.WriteLog(CCMService.Common.LogCategory.Error, "QueryString(With Out Encryption)-" & QueryString)
            QueryString = CommonCryptoEngine.EncryptSql(QueryString, "ENCRYPTION_KEY_PLACEHOLDER")
            Logger.WriteLog(CCMService.Common.LogCategory.Error, "QueryString-" & QueryString)
        End If

        stateCode = mValidate.GetRecord(QueryString, CInt(GlobalModule.EncryptionFlag))
        If gstno.Substring(0, 2) = stateCode Then
            funRetVal = True
        Else
            funRetVal = False
        End If
        Return funRetVal
    End Function
    Private Sub checksamegstin()
        Dim dt As DataTable
        Dim QueryString As String = ""
        Dim Result As String = ""
        ' All outputs are reset first, so values from an earlier call never survive an early exit
        ' or an empty result.
        permntAddempty = False
        samecommAndcorr = False
        samecommAndreg = False
        strPlot_Number = ""
        strBuilding_Name = ""
        QueryString = "Select Cl_Regn_Add_Pin_Code,cl_Perm_Add_line1,cl_Perm_Add_line2,cl_Perm_Add_line3 from clmast where cl_clnt_num= " & CurrentCommonClientNumber & ""
        If GlobalModule.EncryptionFlag = "Y" Then
            GlobalModule.QueryToken = NewQueryToken()
            QueryString = QueryString & "QUERY_TOKEN_SEPARATOR" & GlobalModule.QueryToken
            Logger.WriteLog(CCMService.Common.LogCategory.Error, "QueryString(With Out Encryption)-" & QueryString)
            QueryString = CommonCryptoEngine.EncryptSql(QueryString, "ENCRYPTION_KEY_PLACEHOLDER")
            Logger.WriteLog(CCMService.Common.LogCategory.Error, "QueryString-" & QueryString)
        End If

        dt = lousrDal.GetData(QueryString, GlobalModule.oraConnectionString, GlobalModule.oraUsername, GlobalModule.oraPassword(0), Result, GlobalModule.EncryptionFlag)
        ' With no rows, the flags stay False and strPlot_Number stays empty, but the building
        ' lookup still runs; with more than one row, a message is shown and the method returns
        ' before the building lookup.
        If dt.Rows.Count > 0 Then
            If dt.Rows.Count = 1 Then
                ' The marker is compared after trimming and upper-casing; the first match wins,
                ' and any other text leaves all three flags False.
                If dt.Rows(0)("cl_Perm_Add_line1").ToString().Trim().ToUpper() = "NA" Then
                    permntAddempty = True
                ElseIf dt.Rows(0)("cl_Perm_Add_line1").ToString().Trim().ToUpper() = "SAME AS COMMUNICATIONS ADDRESS" Then
                    samecommAndcorr = True
                ElseIf dt.Rows(0)("cl_Perm_Add_line1").ToString().Trim().ToUpper() = "SAME AS REGISTERED ADDRESS" Then
                    samecommAndreg = True
                End If
                strPlot_Number = dt.Rows(0)("Cl_Regn_Add_Pin_Code").ToString().Trim().ToUpper()
            Else
                Dim result1 As DialogResult = GlobalModule.ShowMessage("Multiple PAN/GSTIN details entered earlier are mapped to this CIN No. Please contact IT team/Development", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                Exit Sub
            End If
        End If
        Dim QueryString1 As String = ""
        strBuilding_Name = ""
        QueryString1 = QueryString1 & "Select "
        ' The pin code comes from a subquery on clmast, so the building names follow the stored
        ' registered pin code rather than any value on the form.
        QueryString1 = QueryString1 & " Distinct BuildingName from vw_PincodePlot_Details where  PinCode=(select cl_Regn_Add_Pin_Code from clmast where cl_clnt_num= " & CurrentCommonClientNumber & ")"
        If GlobalModule.EncryptionFlag = "Y" Then
            GlobalModule.QueryToken = NewQueryToken()
            QueryString1 = QueryString1 & "QUERY_TOKEN_SEPARATOR" & GlobalModule.QueryToken
            Logger.WriteLog(CCMService.Common.LogCategory.Error, "QueryString(With Out Encryption)-" & QueryString1)
            QueryString1 = CommonCryptoEngine.EncryptSql(QueryString1, "ENCRYPTION_KEY_PLACEHOLDER")
            Logger.WriteLog(CCMService.Common.LogCategory.Error, "QueryString-" & QueryString1)
        End If

        strBuilding_Name = mValidate.GetRecord(QueryString1, CInt(GlobalModule.EncryptionFlag))
    End Sub

    Private Function AreAllFieldsValid(fieldIdentifier As String, fielanbeDexName As String, ChangedFieldValue As String, oldFieldValue As String, cllnNum As Integer, Optional moreValidations As Boolean = False) As Boolean
        Try
            ' When moreValidations is set, a blank value after trimming shows a message, sets
            ' issomecolumnempty and returns False without recording anything.
            If moreValidations Then
                If Microsoft.VisualBasic.Trim(ChangedFieldValue) = "" Then
                    Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(fielanbeDexName + " is missing ", "Information")
                    issomecolumnempty = True
                    Return False
                End If
            End If
            ' Values are trimmed and compared case-insensitively, so changing "abc" to "ABC " is
            ' not recorded as a change.
            If Microsoft.VisualBasic.Trim(oldFieldValue) <> Microsoft.VisualBasic.Trim(ChangedFieldValue) Then

                ' A change to Cl_Fax from 111 to 222 for client 42 gives
                ' "Cl_Fax^^<name>^^111^^222^^42^^", followed by RECORD_SEPARATOR.
                Dim text As String = fieldIdentifier.Trim() & "^^" & fielanbeDexName.Trim() & "^^" & oldFieldValue.Trim() & "^^" & ChangedFieldValue.Trim() & "^^" & cllnNum & "^^"

                sbModifyDetails.Append(text)
                sbModifyDetails.Append("RECORD_SEPARATOR")
                ' An identifier that none of these branches match is still recorded, but no flag
                ' is set for it.
                If fieldIdentifier = "Cl_F2" Then
                    bool_F2 = True
                ElseIf fieldIdentifier = "cl_2_l2_clnt_num" Then
                    bool_2_l2_clnt_num = True
                ElseIf fieldIdentifier = "cl_date_of_entry" Then
                    bool_date_of_entry = True
                ElseIf fieldIdentifier = "cl_clnt_name1" Then
                    bool_clnt_name1 = True
                ElseIf fieldIdentifier = "cl_guardian" Then
                    bool_guardian = True
                ElseIf fieldIdentifier = "cl_dob_doi" Then
                    bool_dob_doi = True
                ElseIf fieldIdentifier = "cl_2nd_holder_cat" Then
                    bool_sechld_cat = True
                ElseIf fieldIdentifier = "cl_Cont_pers" Then
                    bool_Cont_pers = True
                ElseIf fieldIdentifier = "cl_Regn_Add_State" Then
                    bool_Regn_Add_State = True
                ElseIf fieldIdentifier = "cl_Regn_Add_CC" Then
                    bool_Regn_Add_CC = True
                ElseIf fieldIdentifier = "cl_Regn_Add_City" Then
                    bool_Regn_Add_City = True
                ElseIf fieldIdentifier = "Cl_Email_Id" Then
                    bool_Email_Id = True
                ElseIf fieldIdentifier = "Cl_Telephone_O_R" Then
                    bool_Telephone_O_R = True
                ElseIf fieldIdentifier = "cl_phone_o_r2" Then
                    bool_phone_o_r2 = True
                ElseIf fieldIdentifier = "cl_intrl_Email_Id" Then
                    bool_intrl_Email_Id = True
                ElseIf fieldIdentifier = "Cl_Fax" Then
                    bool_Fax = True
                ElseIf fieldIdentifier = "Cl_Status_cat" Then
                    bool_Status_cat = True
                ElseIf fieldIdentifier = "Cl_Mobile_Phone" Then
                    bool_Mobile_Phone = True
                ElseIf fieldIdentifier = "Cl_Mobile_phone2" Then
                    bool_Mobile_phone2 = True
                End If
            End If

            ' True is returned whether or not the value changed; only the blank check returns
            ' False.
            Return True
        Catch ex As Exception
            ' After the message, control leaves the Try block without a Return, so the caller
            ' receives the default value False.
            GlobalModule.DetailedMessage(ex, Me)
        End Try
    End Function
End Class
