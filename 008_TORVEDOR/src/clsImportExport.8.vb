' Builds the text of an Oracle SQL query for a CKYC export from the caller's options and returns
' it either as plain text or in encrypted form. getExportCKYC assembles the query from literal
' column expressions and from fragments read out of StringResources by numeric key. The option,
' date-criteria, merge-code and POA arguments decide which fragments are appended, and in what
' order. Caller-supplied values are embedded with their single quotes doubled. No query is run
' here; the caller gets the text back, or Nothing after an exception, which is handed to the
' connection object's catchoperation.
Imports System.Data.OleDb
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports CCMService
Imports Resources

Partial Public Class clsImportExport

    ''' <summary>
    ''' Only tnAngleselection = 1 produces SQL. Any other value leaves the query empty, so the
    ''' result is an empty string, or an encrypted ",&lt;random&gt;" when gcksinsql is "CKSINSQL".
    ''' The string flags tbMergeClientcode and tbCkycPOA are compared as text, not parsed as
    ''' booleans.
    ''' </summary>
    Public Function getExportCKYC(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcCKYCoption As String, _
                                ByVal tcDateCriteria As String, ByVal tcKRAappdt As String, ByVal tcFromdate As String, ByVal tcTodate As String, ByVal tcucccategory As String, _
                                ByVal tbMergeClientcode As String, ByVal tbCkycPOA As String, ByVal gcksinsql As String) As String
        Try
            Dim locsql As String = String.Empty
            ' Logs the method name and the selection value through the caller's connection object
            ' before anything is built.
            loclsconnect.WriteLog("Function : " & MethodBase.GetCurrentMethod().Name & " Angle selection value  " & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    locsql = "SELECT C.MIDDLE_MEMBER_NAME CLIENTCODE,C.CLIENTCODE CKYCNO,D.REJREASON CKYC_REJECTIONREASON,"
                    ' This test is against the literal "true", so any other spelling, such as
                    ' "True", leaves the MERGECODE column out of the first select list.
                    If tbMergeClientcode = "true" Then
                        locsql &= "D.CKYCNUMBER MERGECODE,"
                    End If
                    ' Only the CLIENTNUM option adds the two processing date and time columns. It
                    ' also adds matching fragments after the fixed ones and switches to its own
                    ' date filter further down.
                    If tcCKYCoption = "CLIENTNUM" Then
                        locsql &= "E.PROCS_DATE CKYC_PROCS_DATE,"
                        locsql &= "E.PROCS_TIME CKYC_PROCS_TIME,"
                    End If
                    ' Every date column is rendered with to_char as DD/MM/YYYY and cast to
                    ' VARCHAR(10), which is exactly the length of such a value, for example
                    ' 05/03/2021.
                    locsql &= "A.PAN_GIR_NO PAN, CAST(to_char(A.KRA_VERI_DATE,'DD/MM/YYYY') AS VARCHAR(10)) KRAAPPROVALDT,A.CKYC_KIT_NO CKYCNO_KIT,"
                    locsql &= "A.FORM_60_61 FORM60,CAST(to_char(A.FATCA_SELF_CERT_DT,'DD/MM/YYYY') AS VARCHAR(10)) DECLARATIONDATE,"
                    locsql &= "A.NRI_NRE_POA_YN POA, CAST(to_char(A.NRI_EXPIRY_DATE,'DD/MM/YYYY') AS VARCHAR(10)) POAEXPIRY,"
                    ' Maps PAN status codes to text, for example 'SV' becomes 'Verification
                    ' Successful'. Any code not listed, including NULL, yields an empty string.
                    locsql &= "A.KRA_APP_REC_STAT KRASTATUS,CASE WHEN B.PANSTATUS ='PE' THEN 'Pending' WHEN B.PANSTATUS ='XX' THEN 'Rejected' WHEN B.PANSTATUS ='CV' THEN 'Used for other entity' WHEN B.PANSTATUS ='SV' "
                    locsql &= "THEN 'Verification Successful' when b.panstatus = 'PP' then 'Partial Success' ELSE '' END PANSTATUS,"
                    ' This CASE has no ELSE, so '000' gives 'Success', any other non-null code
                    ' gives '', and a NULL code matches neither branch and stays NULL.
                    locsql &= "CASE WHEN B.PANSTATCODE = '000' Then 'Success' WHEN B.PANSTATCODE <> '000' then '' END PANSTATUSCODE,"
                    locsql &= "CAST(to_char(E.CKYC_VERI_DATE,'DD/MM/YYYY') AS VARCHAR(10)) CKYCAPPROVALDT,A.CKYC_APP_REC_STAT CKYCSTATUS,"
                    ' The WHEN branches are tested in order, so rejection codes '331' and '348'
                    ' take priority over the record status. A row with code '331' shows the
                    ' duplicate text even when its status is 'AC'. A pending row less than 35 days
                    ' after SYSTEM_DATE (Oracle date subtraction gives days) gets ''.
                    locsql &= "CASE WHEN E.CKYC_REJ_REASON = '331' then 'DUPLICATE/MODIFICATION REQUEST-RECORD ALREADY EXISTS OR INCORRECT AADHAAR NO/VID' "
                    locsql &= "WHEN E.CKYC_REJ_REASON = '348' then 'NEED TO PROVIDE GST IN ADDRESS PROOF' WHEN A.CKYC_APP_REC_STAT = 'PE' AND SYSDATE - A.SYSTEM_DATE <35 THEN ''"
                    locsql &= "WHEN A.CKYC_APP_REC_STAT = 'AC' then E.CKYC_REASON WHEN A.CKYC_APP_REC_STAT = 'RE' then E.CKYC_REJECTIONREASON ELSE '' END CKYCREJECTREASON,"
                    locsql &= "CAST(to_char(E.PANGIR_VERI_DATE,'DD/MM/YYYY') AS VARCHAR(10)) ITAPPROVALDATE,A.IT_VERIF_REC_STAT ITSTATUS,A.CKYC_PHOTO_TYPE PHOTOTYPE,"
                    locsql &= "CAST(to_char(A.PHOTO_IMAGE_DATE,'DD/MM/YYYY') AS VARCHAR(10)) PHOTOUPDATEDTTIME,A.OVD_TYPE OVDTYPE,A.CKYC_SIGN_PRES AUTHSIGN,A.CKYC_POI_PRES POI,A.CKYC_POA_PRES POA,A.CKYC_DOC_REJ DOCUMENTSREJECTED,"
                    locsql &= "E.FORM_60_INITIALS FORM60UPDATE,A.CKYC_PROCESSED PROCESSED"
                    ' The rest of the statement comes from numbered StringResources fragments
                    ' appended in a fixed sequence, so their order here is the order in the final
                    ' SQL text.
                    locsql &= StringResources.ReadString(624622)
                    locsql &= StringResources.ReadString(1610047)
                    locsql &= StringResources.ReadString(1610205)
                    locsql &= StringResources.ReadString(875673)
                    locsql &= StringResources.ReadString(1598102)
                    locsql &= StringResources.ReadString(1610278)
                    locsql &= StringResources.ReadString(1598339)
                    locsql &= StringResources.ReadString(1598475)
                    locsql &= StringResources.ReadString(1598552)
                    locsql &= StringResources.ReadString(1598718)
                    locsql &= StringResources.ReadString(1598795)
                    ' These three fragments are added only for CLIENTNUM, after the fixed
                    ' fragments and before the category filter.
                    If tcCKYCoption = "CLIENTNUM" Then
                        locsql &= StringResources.ReadString(1610444)
                        locsql &= StringResources.ReadString(1610499)
                        locsql &= StringResources.ReadString(1610653)
                    End If
                    locsql &= StringResources.ReadString(1610768)
                    ' The UCC category is embedded between two fragments, with each ' doubled so
                    ' that a value such as O'Neil stays inside the quoted literal as O''Neil.
                    locsql = locsql & StringResources.ReadString(1610847) & Replace(tcucccategory, "'", "''") & StringResources.ReadString(751)
                    ' Each option value is compared with a resource string, or with "CLIENTNUM",
                    ' and at most one branch adds its fragments. An option matching none of them
                    ' adds nothing here.
                    If tcCKYCoption = StringResources.ReadString(1597771) Then
                        locsql &= StringResources.ReadString(1610928)
                        locsql &= StringResources.ReadString(1611019)
                        locsql &= StringResources.ReadString(1611134)
                        locsql &= StringResources.ReadString(1611217)
                    ElseIf tcCKYCoption = StringResources.ReadString(1611391) Then
                        locsql &= StringResources.ReadString(1611408)
                        locsql &= StringResources.ReadString(1611499)
                        locsql &= StringResources.ReadString(744495)
                    ElseIf tcCKYCoption = StringResources.ReadString(1611598) Then
                        locsql &= StringResources.ReadString(1611607)
                        locsql &= StringResources.ReadString(1611720)
                        locsql &= StringResources.ReadString(1611813)
                    ElseIf tcCKYCoption = "CLIENTNUM" Then
                        ' Fragment 1611499 is appended for this option as well as for the second
                        ' option above, so it is shared by both branches.
                        locsql &= StringResources.ReadString(1611499)
                        locsql &= StringResources.ReadString(1611987)
                        locsql &= StringResources.ReadString(1612058)
                    End If
                    ' For CLIENTNUM the from and to dates are always used, and tcKRAappdt and
                    ' tcDateCriteria are ignored.
                    If tcCKYCoption = "CLIENTNUM" Then
                        locsql = locsql & StringResources.ReadString(1612121) & Replace(tcFromdate, "'", "''") & StringResources.ReadString(213618)
                        locsql = locsql & StringResources.ReadString(1612297) & Replace(tcTodate, "'", "''") & StringResources.ReadString(213618)
                    Else
                        ' A non-empty tcKRAappdt replaces the from and to range entirely. Because
                        ' VB compares Nothing as equal to an empty string, a Nothing value falls
                        ' through to the range branches.
                        If tcKRAappdt <> String.Empty Then
                            locsql = locsql & StringResources.ReadString(1603028) & Replace(tcKRAappdt, "'", "''") & StringResources.ReadString(213618)
                        Else
                            ' tcDateCriteria picks which pair of fragments surrounds the from and
                            ' to dates. Any value matching neither comparison uses the last pair.
                            If tcDateCriteria = StringResources.ReadString(1599823) Then
                                locsql = locsql & StringResources.ReadString(1599846) & Replace(tcFromdate, "'", "''") & StringResources.ReadString(213618)
                                locsql = locsql & StringResources.ReadString(1600034) & Replace(tcTodate, "'", "''") & StringResources.ReadString(213618)
                            ElseIf tcDateCriteria = "CLIENTNUM" Then
                                locsql = locsql & StringResources.ReadString(1605506) & Replace(tcFromdate, "'", "''") & StringResources.ReadString(213618)
                                locsql = locsql & StringResources.ReadString(1605684) & Replace(tcTodate, "'", "''") & StringResources.ReadString(213618)
                            Else
                                locsql = locsql & StringResources.ReadString(1601026) & Replace(tcFromdate, "'", "''") & StringResources.ReadString(213618)
                                locsql = locsql & StringResources.ReadString(1601208) & Replace(tcTodate, "'", "''") & StringResources.ReadString(213618)
                            End If
                        End If
                    End If
                    ' The second block is added only when both the option and the POA flag match
                    ' their resource strings. Both comparisons are always evaluated, because And
                    ' does not short-circuit.
                    If tcCKYCoption = StringResources.ReadString(1611598) And tbCkycPOA = StringResources.ReadString(1595788) Then
                        locsql &= StringResources.ReadString(1612473)
                        ' In this block the merge flag is compared with a resource string rather
                        ' than the literal used for the first list, and the merge column comes
                        ' from a fragment.
                        If tbMergeClientcode = StringResources.ReadString(1595788) Then
                            locsql &= StringResources.ReadString(1612613)
                        End If
                        ' This column list repeats the first block's expressions text for text, so
                        ' a change to one list has to be made to the other as well.
                        locsql &= "A.PAN_GIR_NO PAN, CAST(to_char(A.KRA_VERI_DATE,'DD/MM/YYYY') AS VARCHAR(10)) KRAAPPROVALDT,A.CKYC_KIT_NO CKYCNO_KIT,"
                        locsql &= "A.FORM_60_61 FORM60,CAST(to_char(A.FATCA_SELF_CERT_DT,'DD/MM/YYYY') AS VARCHAR(10)) DECLARATIONDATE,"
                        locsql &= "A.NRI_NRE_POA_YN POA, CAST(to_char(A.NRI_EXPIRY_DATE,'DD/MM/YYYY') AS VARCHAR(10)) POAEXPIRY,"
                        locsql &= "A.KRA_APP_REC_STAT KRASTATUS,CASE WHEN B.PANSTATUS ='PE' THEN 'Pending' WHEN B.PANSTATUS ='XX' THEN 'Rejected' WHEN B.PANSTATUS ='CV' THEN 'Used for other entity' WHEN B.PANSTATUS ='SV' "
                        locsql &= "THEN 'Verification Successful' when b.panstatus = 'PP' then 'Partial Success' ELSE '' END PANSTATUS,"
                        locsql &= "CASE WHEN B.PANSTATCODE = '000' Then 'Success' WHEN B.PANSTATCODE <> '000' then '' END PANSTATUSCODE,"
                        locsql &= "CAST(to_char(E.CKYC_VERI_DATE,'DD/MM/YYYY') AS VARCHAR(10)) CKYCAPPROVALDT,A.CKYC_APP_REC_STAT CKYCSTATUS,"
                        locsql &= "CASE WHEN E.CKYC_REJ_REASON = '331' then 'DUPLICATE/MODIFICATION REQUEST-RECORD ALREADY EXISTS OR INCORRECT AADHAAR NO/VID' "
                        locsql &= "WHEN E.CKYC_REJ_REASON = '348' then 'NEED TO PROVIDE GST IN ADDRESS PROOF' WHEN A.CKYC_APP_REC_STAT = 'PE' AND SYSDATE - A.SYSTEM_DATE <35 THEN ''"
                        locsql &= "WHEN A.CKYC_APP_REC_STAT = 'AC' then E.CKYC_REASON WHEN A.CKYC_APP_REC_STAT = 'RE' then E.CKYC_REJECTIONREASON ELSE '' END CKYCREJECTREASON,"
                        locsql &= "CAST(to_char(E.PANGIR_VERI_DATE,'DD/MM/YYYY') AS VARCHAR(10)) ITAPPROVALDATE,A.IT_VERIF_REC_STAT ITSTATUS,A.CKYC_PHOTO_TYPE PHOTOTYPE,"
                        locsql &= "CAST(to_char(A.PHOTO_IMAGE_DATE,'DD/MM/YYYY') AS VARCHAR(10)) PHOTOUPDATEDTTIME,A.OVD_TYPE OVDTYPE,A.CKYC_SIGN_PRES AUTHSIGN,A.CKYC_POI_PRES POI,A.CKYC_POA_PRES POA,A.CKYC_DOC_REJ DOCUMENTSREJECTED,"
                        locsql &= "E.FORM_60_INITIALS FORM60UPDATE,A.CKYC_PROCESSED PROCESSED"
                        ' This fragment sequence differs from the first block. It adds several
                        ' fragments of its own and leaves out some that the first block uses.
                        locsql &= StringResources.ReadString(624622)
                        locsql &= StringResources.ReadString(1612732)
                        locsql &= StringResources.ReadString(1612888)
                        locsql &= StringResources.ReadString(1612945)
                        locsql &= StringResources.ReadString(1610205)
                        locsql &= StringResources.ReadString(875673)
                        locsql &= StringResources.ReadString(1598102)
                        locsql &= StringResources.ReadString(1598171)
                        locsql &= StringResources.ReadString(1598339)
                        locsql &= StringResources.ReadString(1598475)
                        locsql &= StringResources.ReadString(1598552)
                        locsql &= StringResources.ReadString(1598718)
                        locsql &= StringResources.ReadString(1598795)
                        locsql &= StringResources.ReadString(1613101)
                        locsql &= StringResources.ReadString(1613180)
                        locsql &= StringResources.ReadString(1613348)
                        locsql &= StringResources.ReadString(1613413)
                        locsql &= StringResources.ReadString(1613526)
                        locsql &= StringResources.ReadString(1613599)
                        locsql &= StringResources.ReadString(1613668)
                        locsql &= StringResources.ReadString(1613745)
                        locsql &= StringResources.ReadString(1613808)
                        locsql &= StringResources.ReadString(1613917)
                        locsql &= StringResources.ReadString(1614006)
                        ' The same date filter selection as the non-CLIENTNUM path above is
                        ' applied again to the second block.
                        If tcKRAappdt <> String.Empty Then
                            locsql = locsql & StringResources.ReadString(1603028) & Replace(tcKRAappdt, "'", "''") & StringResources.ReadString(213618)
                        Else
                            If tcDateCriteria = StringResources.ReadString(1599823) Then
                                locsql = locsql & StringResources.ReadString(1599846) & Replace(tcFromdate, "'", "''") & StringResources.ReadString(213618)
                                locsql = locsql & StringResources.ReadString(1600034) & Replace(tcTodate, "'", "''") & StringResources.ReadString(213618)
                            ElseIf tcDateCriteria = "CLIENTNUM" Then
                                locsql = locsql & StringResources.ReadString(1605506) & Replace(tcFromdate, "'", "''") & StringResources.ReadString(213618)
                                locsql = locsql & StringResources.ReadString(1605684) & Replace(tcTodate, "'", "''") & StringResources.ReadString(213618)
                            Else
                                locsql = locsql & StringResources.ReadString(1601026) & Replace(tcFromdate, "'", "''") & StringResources.ReadString(213618)
                                locsql = locsql & StringResources.ReadString(1601208) & Replace(tcTodate, "'", "''") & StringResources.ReadString(213618)
                            End If
                        End If
                    End If
                    ' This closing fragment is appended for case 1 whether or not the second block
                    ' was added.
                    locsql &= StringResources.ReadString(1614166)
            End Select

            ' Encryption happens only when gcksinsql is exactly "CKSINSQL". Otherwise the plain
            ' query text is returned.
            If gcksinsql = "CKSINSQL" Then
                ' Appends the next Rnd value, a Single from 0 up to but not including 1, after a
                ' comma. The encrypted text therefore carries this value along with the query.
                randomnum = Rnd()
                locsql &= "," & randomnum
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "ckyc query before encryption" & locsql)
                ' The query is logged at Debug level before and after EncryptSql, which takes its
                ' second argument from resource 2184.
                locsql = CCMService.Common.CommonCryptoEngine.EncryptSql(locsql, StringResources.ReadString(2184))
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "ckyc query after encryption" & locsql)
            End If

            ' The result is assigned only here, so an exception raised earlier leaves the function
            ' returning Nothing.
            getExportCKYC = locsql

        Catch ex As Exception
            ' The exception is passed to the connection object's catchoperation and is not
            ' rethrown.
            loclsconnect.catchoperation(ex)
        End Try
    End Function

End Class
