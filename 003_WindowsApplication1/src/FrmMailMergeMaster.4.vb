' Loads the mail-merge data and the letter template shown on this form. LoadFinalTemplate first
' reads a configured column list for the chosen letter or sub-letter. It then runs one large
' Oracle query that joins proposal, insured, premium, insurer and add-on tables into merge fields,
' and binds the result to templateRichEditControl through dsmain. Last, it fetches the stored
' template and email-body bytes for the same names and loads them into the two rich-edit controls.
' Before GetDatatable runs any of the three queries, each goes through the same step: when
' LSUPPORTVAR_ClobFlag is "Y" the text gets a random suffix, is logged and is encrypted. Option
' Compare Text makes every string comparison in this file case-insensitive, so the flag check and
' the letter-name Select Case ignore case.
Option Compare Text

Imports System.Drawing.Printing
Imports System.IO
Imports System.Net.Mail
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraTreeList.Columns
Imports System.Data.OleDb
Imports DevExpress.XtraPdfViewer
Imports DevExpress.Xpo
Imports System.Drawing.Imaging
Imports TORVEDOR
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports CCMService
Imports CCMService.Common
Imports DevExpress.Tutorials
Imports System.Data
Imports System.IO.Path
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraEditors.ViewInfo
Imports ChilkatDotNet4

Partial Public Class FrmMailMergeMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "All Letters"


    ''' <summary>
    ''' Runs three queries in a fixed order: column list, then merge data, then template. The merge
    ''' data must be bound before the template document is loaded so the control has a data source
    ''' for the template's fields. It reads CboLetterName and cbosublettername, and overwrites
    ''' dsmain, DtGetApplicantDetails, LSUPPORTVAR_TmeClob, the two rich-edit controls and
    ''' cTxtLetterDesc.
    ''' </summary>
    Private Sub LoadFinalTemplate()
        Dim dtappdetails As New DataTable
        Dim StrSql As String = String.Empty
        Dim StrSqlMain As String = String.Empty
        Dim StrColumns As String = String.Empty
        Dim mainq As String = ""
        StrSql = ""
        ' Matches rows whose level name equals either the letter or the sub-letter name. Both are
        ' trimmed and upper-cased, and single quotes are doubled so the value stays inside its SQL
        ' literal. For example, o'neil becomes O''NEIL. Rows come back in LD_ASGN_CNTRMOD order,
        ' which fixes the order of the column list built below.
        StrSql &= "Select A.LD_ASGN_COLUMN from LD_ASGN_TMP_DTLS_T A WHERE 1=1"
        StrSql &= "   AND (A.LD_ASGN_LEVELNAME = '" & Replace(UCase(CboLetterName.Text.Trim), "'", "''") & "'"
        StrSql &= "   OR A.LD_ASGN_LEVELNAME = '" & Replace(UCase(cbosublettername.Text.Trim), "'", "''") & "'"
        StrSql &= ") ORDER BY A.LD_ASGN_CNTRMOD"
        ' Before GetDatatable receives the flag, the query gets a new line, "and " and the text of
        ' a Rnd() value. Rnd() gives a number from 0 up to but not including 1, for example "and
        ' 0.7055475". The plain text is logged and then replaced by its EncryptSql form.
        ' LSUPPORTVAR_TmeClob is a shared field, and each such block overwrites it.
        If LSUPPORTVAR_ClobFlag = "Y" Then
            LSUPPORTVAR_TmeClob = CStr(Rnd())
            StrSql = StrSql & vbCrLf & "and " & LSUPPORTVAR_TmeClob

            CCMService.Common.Logger.WriteLog(LogCategory.Error, "StrSql=" & StrSql)
            StrSql = CommonCryptoEngine.EncryptSql(StrSql, "<sql-encryption-key>")
            CCMService.Common.Logger.WriteLog(LogCategory.Error, "ENcryptSql=" & StrSql)
        End If
        dtappdetails = GetDatatable(StrSql, LSUPPORTVAR_ClobFlag)
        ' With no configured rows StrColumns stays empty, so nothing extra is appended to the main
        ' query.
        If dtappdetails.Rows.Count > 0 Then
            For Idx As Integer = 0 To dtappdetails.Rows.Count - 1
                ' Each column name is trimmed, wrapped in single quotes and prefixed with a comma.
                ' Two rows holding A and B give ",'A','B'".
                StrColumns &= ",'" & dtappdetails.Rows(Idx)("LD_ASGN_COLUMN").ToString.Trim & "'"
            Next
        End If
        ' Builds the merge fields; the select list ends at product_code. Most amount columns
        ' branch three ways: FRTY_NO > 0 with VEHICLE_ACCESSORIES 'N', FRTY_NO = 0 with 'N', and
        ' everything else. NVL turns missing amounts into 0 before they are added. For example,
        ' with FRTY_NO 0, accessories 'N', NEW_OD_PRM_WITHOUT_GST 1000 and NEW_GTP_PRM_WITHOUT_GST
        ' null, NEW_UND_NET_WITHOUT_GST is 1000. The mask '9,99,99,99,99,999' groups digits as
        ' lakhs and crores, so 1234567 prints as 12,34,567 after TRIM removes the padding.
        StrSql = " select  PP.PROPOSAL_NO,PTD.INSURED_NAME,PTD.INSURED_ADDRESS,PTD.INSURED_CITY || ' - ' || PTD.INSURED_PINCODE      AS INSURED_ADDRESS_PIN,PTD.INSURED_MOBILE_NO,PTD.INSURED_PhoneNo1,case when (sysdate+365*2) = add_months(PSD.S54_TERM_INS_FROM_DT,0) then 'XXXX' ELSE  to_date(PSD.S54_TERM_INS_FROM_DT)   End  AS POLICY_START_DATE,  to_date(PSD.S54_TERM_INS_TO_DT) AS POLICY_END_DATE, " _
                        & " case when (PTD.INSURED_EMAIL_ADDRESS ='XXXXXXX' OR PTD.INSURED_EMAIL_ADDRESS='' OR PTD.INSURED_EMAIL_ADDRESS ='NOEMAIL@MAIL.EXAMPLE' OR PTD.INSURED_EMAIL_ADDRESS ='NA') then '' ELSE PTD.INSURED_EMAIL_ADDRESS END AS  INSURED_EMAIL_ADDRESS, PP.PRODUCT_TYPE,SIT.INSURER   AS INSURER_NAME,PP.SOURCE_REF_NO," _
                        & "case when (PP.FRTY_NO > 0 and PP.VEHICLE_ACCESSORIES = 'N') THEN TO_CHAR(TRIM(TO_CHAR(PP.TTL_NEW_FRTY_OD_PRM,'9,99,99,99,99,999')))" _
                        & " WHEN (PP.FRTY_NO = 0 AND PP.VEHICLE_ACCESSORIES = 'N') THEN '' ELSE TO_CHAR(TRIM(TO_CHAR(PP.TTL_NEW_OD_PRM + PP.TTL_NEW_FRTY_OD_PRM,'9,99,99,99,99,999'))) END AS TTL_OD_AMT," _
                        & "case when (PP.FRTY_NO > 0 and PP.VEHICLE_ACCESSORIES = 'N') THEN TO_CHAR(TRIM(TO_CHAR(PP.TTL_NEW_FRTY_TP_PRM,'9,99,99,99,99,999')))" _
                        & " WHEN (PP.FRTY_NO = 0 AND PP.VEHICLE_ACCESSORIES = 'N') THEN '' ELSE TO_CHAR(TRIM(TO_CHAR(PP.TTL_NEW_TP_PRM + PP.TTL_NEW_FRTY_TP_PRM,'9,99,99,99,99,999'))) END AS TTL_TP_AMT," _
                        & "case when (PP.FRTY_NO > 0 and PP.VEHICLE_ACCESSORIES = 'N') THEN (NVL(PP.NEW_OD_PRM_WITHOUT_GST,0) + NVL(PP.NEW_GTP_PRM_WITHOUT_GST,0) + NVL(PSD.S53_FRTP_NET_PREMIUM,0) + NVL(IRP.IRP_NET_PRM,0)) " _
                        & "WHEN (PP.FRTY_NO = 0 AND PP.VEHICLE_ACCESSORIES = 'N') THEN NVL(PP.NEW_OD_PRM_WITHOUT_GST ,0)  + NVL(PP.NEW_GTP_PRM_WITHOUT_GST ,0) ELSE 0 END AS NEW_UND_NET_WITHOUT_GST," _
                        & "case when (PP.FRTY_NO > 0 and PP.VEHICLE_ACCESSORIES = 'N') THEN (NVL(PP.NEW_OD_PRM_WITHOUT_GST,0) + NVL(PP.NEW_GTP_PRM_WITHOUT_GST,0) + NVL(PSD.S53_FRTP_NET_PREMIUM,0) + NVL(IRP.IRP_NET_PRM,0)) " _
                        & "WHEN (PP.FRTY_NO = 0 AND PP.VEHICLE_ACCESSORIES = 'N') THEN NVL(PP.NEW_OD_PRM_WITHOUT_GST ,0)  + NVL(PP.NEW_GTP_PRM_WITHOUT_GST ,0) + NVL(PP.NEW_GST_AMOUNT,0) + NVL(PSD.S54_GST_FRTP_AMOUNT,0)  ELSE 0 END AS NEW_UND_NET_WITH_GST," _
                        & "case when (TO_CHAR(PP.TTL_NEW_FRTY_OD_PRM,'9,999,999') > 0 and PP.VEHICLE_ACCESSORIES = 'N') THEN TO_CHAR(TRIM(TO_CHAR(PP.TTL_NEW_FRTY_OD_PRM,'9,99,99,99,99,999')))" _
                        & " WHEN (TO_CHAR(PP.TTL_NEW_FRTY_OD_PRM,'9,999,999') = 0 AND PP.VEHICLE_ACCESSORIES = 'N') THEN '' ELSE TO_CHAR(TRIM(TO_CHAR(PP.TTL_NEW_OD_PRM + PP.TTL_NEW_FRTY_OD_PRM,'9,99,99,99,99,999'))) END AS FRTY_OD_AMT," _
                        & "case when (TO_CHAR(PP.TTL_NEW_FRTY_TP_PRM,'9,999,999') > 0 and PP.VEHICLE_ACCESSORIES = 'N') THEN TO_CHAR(TRIM(TO_CHAR(PP.TTL_NEW_FRTY_TP_PRM,'9,99,99,99,99,999')))" _
                        & " WHEN (TO_CHAR(PP.TTL_NEW_FRTY_TP_PRM,'9,999,999') = 0 AND PP.VEHICLE_ACCESSORIES = 'N') THEN '' ELSE TO_CHAR(TRIM(TO_CHAR(PP.TTL_NEW_TP_PRM + PP.TTL_NEW_FRTY_TP_PRM,'9,99,99,99,99,999'))) END AS FRTY_TP_AMT,PP.CHASIS_NO AS CHASIS_NO, " _
                        & " PP.registration_no_1 || '-' || PP.registration_no_2 || '-' || PP.registration_no_3 || '-' || PP.registration_no_4 AS REGISTRATION_NO," _
                        & " PP.ENGINE_NO AS ENGINE_NO, PP.MANUFACTURE|| '/' || PP.MODEL|| '/' || PP.VARIANT_NAME|| '/' || PP.FUEL_TYPE AS VEHICLE_MODEL," _
                        & "case when (PP.REG_DATE = '01-01-1900' OR PP.REG_DATE = '01-JAN-1900') THEN '' ELSE to_date(PP.REG_DATE) END AS REG_DATE," _
                        & "case when (PP.FRTY_NO > 0 and PP.VEHICLE_ACCESSORIES = 'N') THEN (NVL(PP.TTL_NEW_FRTY_OD_DISC,0) + NVL(PP.COMPANY_DEVIATION_DISC,0) + NVL(PSD.S53_OD_DISC_AMT,0))/100 " _
                        & "WHEN (PP.FRTY_NO = 0 AND PP.VEHICLE_ACCESSORIES = 'N') THEN ((NVL(PP.TTL_OD_DISC_AMT,0)  + NVL(PP.TTL_NTP_SEATING_CAPCITY_DISC,0) + NVL(PP.COMPANY_DEVIATION_DISC,0))/100) ELSE '' END AS TTL_OD_DISC_PRM_WITHOUT_GST," _
                        & "case when (PP.FRTY_NO > 0 and PP.VEHICLE_ACCESSORIES = 'N') THEN (NVL(PP.TTL_NEW_FRTY_OD_DISC_WITH_GST,0)  + NVL(PP.COMPANY_DEVIATION_DISC_WITH_GST,0) + NVL(PSD.S54_OD_DISC_AMT,0))/100  " _
                        & "WHEN (PP.FRTY_NO = 0 AND PP.VEHICLE_ACCESSORIES = 'N') THEN ((NVL(PP.TTL_OD_DISC_AMT_WITH_GST,0) + NVL(PP.TTL_NTP_SEATING_CAPCITY_DISC_WITH_GST,0) + NVL(PP.COMPANY_DEVIATION_DISC_WITH_GST,0))/100) ELSE '' END AS TTL_OD_DISC_PRM_WITH_GST," _
                        & "case when (PP.FRTY_NO > 0 and PP.VEHICLE_ACCESSORIES = 'N') THEN TO_CHAR(TRIM(TO_CHAR(NVL(PP.NEW_OD_PRM_WITHOUT_GST,0) + NVL(PP.NEW_GTP_PRM_WITHOUT_GST,0) + NVL(PSD.S53_FRTP_NET_PREMIUM,0) + NVL(IRP.IRP_NET_PRM,0) +" _
                        & "NVL(PP.TTL_OD_AMT,0) + NVL(PP.TTL_NTP_SEATING_CAPCITY_AMT,0) + NVL(PP.COMPANY_DEVIATION_AMT,0) + NVL(PP.TTL_EXTENDED_TP,0) + NVL(PP.TTL_EXTENDED_OD,0) + NVL(PP.TTL_NEW_FRTY_OD_AMT,0) + NVL(PP.TTL_NEW_FRTY_NTP_SEATING_CAPCITY_AMT,0)))" _
                        & "WHEN (PP.FRTY_NO = 0 AND PP.VEHICLE_ACCESSORIES = 'N') THEN TO_CHAR(TRIM(TO_CHAR(NVL(PP.NEW_OD_PRM_WITHOUT_GST,0) + NVL(PP.NEW_GTP_PRM_WITHOUT_GST,0) + NVL(PP.TTL_OD_AMT,0) + NVL(PP.TTL_NTP_SEATING_CAPCITY_AMT,0) + NVL(PP.COMPANY_DEVIATION_AMT,0)))) END AS TTL_OD_NET_PRM_WITHOUT_GST," _
                        & "CASE WHEN (PP.FRTY_NO > 0 AND PP.VEHICLE_ACCESSORIES = 'N') THEN TO_CHAR(TRIM(TO_CHAR(NVL(PP.NEW_OD_PRM_WITHOUT_GST,0) + NVL(PP.NEW_GTP_PRM_WITHOUT_GST,0) + NVL(PSD.S53_FRTP_NET_PREMIUM,0) + NVL(IRP.IRP_NET_PRM,0) +" _
                        & "NVL(PP.TTL_OD_AMT,0) + NVL(PP.TTL_NTP_SEATING_CAPCITY_AMT,0) + NVL(PP.COMPANY_DEVIATION_AMT,0) + NVL(PP.TTL_EXTENDED_TP,0) + NVL(PP.TTL_EXTENDED_OD,0) + NVL(PP.TTL_NEW_FRTY_OD_AMT,0) + NVL(PP.TTL_NEW_FRTY_NTP_SEATING_CAPCITY_AMT,0)))" _
                        & "WHEN (PP.FRTY_NO = 0 AND PP.VEHICLE_ACCESSORIES = 'N') THEN TO_CHAR(TRIM(TO_CHAR(NVL(PP.NEW_OD_PRM_WITHOUT_GST,0) + NVL(PP.NEW_GTP_PRM_WITHOUT_GST,0) + NVL(PP.TTL_OD_AMT,0) + NVL(PP.TTL_NTP_SEATING_CAPCITY_AMT,0) + NVL(PP.COMPANY_DEVIATION_AMT,0) +" _
                        & "NVL(PP.NEW_GST_AMOUNT,0) + NVL(PSD.S54_GST_FRTP_AMOUNT,0))))  ELSE 0 END AS TTL_OD_NET_PRM_WITH_GST," _
                        & "case when ((NVL(PP.FRTY_NO,0) + NVL(PP.LC_NON_LC,0) + NVL(PP.VEHICLE_ACCESSORIES,0) + NVL(PP.SEATING_CAPCITY,0) + NVL(PP.NON_ELECTRICAL,0) + NVL(PP.ELECTRICAL,0) + NVL(PP.IM_ACCESORIES,0) + NVL(PP.NON_EL_ACCESSORIES,0) + NVL(PP.EL_ACCESSORIES,0)  +  NVL(PP.BI_FUEL_KIT_AMT,0) + NVL(PP.IMT23,0) + NVL(PP.COMPANY_DEVIATION,0) + NVL(PP.TTL_NTP_SEATING_CAPCITY_AMT,0)) >0 OR (NVL(PP.NO_OF_DOORS,0) +  NVL(PP.OD_TP,0)) > 0) then '' ELSE 'Vehicle Not Offered'END AS SYSTEMGENERATED_TEXT," _
                        & " PP.TTL_IRP_WITHOUT_GST,PP.TTL_IRP_WITH_GST,PSD.S54_OD_TERM_INS_FROM_DT, PSD.S54_OD_TERM_INS_TO_DT, PSD.S54_OD_DISC_AMT," _
                        & " PSD.S53_FRTP_NET_PREMIUM NEW_FRTY_NON_ELE_WITHOUT_GST, PSD.S54_GST_FRTP_AMOUNT, PSD.S54_FRTP_NET_PREMIUM NEW_FRTY_NON_ELE_WITH_GST," _
                        & " PP.TTL_NEW_FRTY_OD_DISC_WITH_GST,PP.TTL_NEW_FRTY_OD_DISC," _
                        & " PSD.S53_FRTP_OD_AMT, PSD.S54_OD_GST_AMT , PSD.S54_FRTP_NET_PREMIUM,PTD.proposal_type,PTD.INSURED_CENTER_CODE as center_code,PP.PRODUCT_CODE as product_code "
        ' The insured, special-premium, insurer and add-on tables are joined to cms_pp_dtls_t with
        ' Oracle (+) outer joins. A proposal with no row in one of them still comes back, with
        ' those columns null, which the NVL calls above then treat as 0.
        StrSql &= "  from cms_pp_dtls_t pp, cms_proposal_tmldtls_tbl ptd, cms_pp_sp_dtls_t psd, sys_insurer_tbl sit, cms_pp_irp_dtls_t irp where 1=1" & vbCrLf
        ' The add-on join matches on both registration id and policy type flag, so an add-on row
        ' only attaches to the proposal row with the same flag.
        StrSql &= "  and pp.pp_registration_id = ptd.pp_registration_id (+) and pp.pp_registration_id = psd.pp_registration_id (+) and pp.insurer_id = sit.insurer_id (+) and pp.pp_registration_id = irp.irp_registration_id (+) and pp.pp_policy_type_flag=irp.irp_policy_type_flag(+)" & vbCrLf
        ' The quoted column list from the first query follows straight after the join conditions.
        StrSql &= StrColumns
        ' Only the main letter name picks the branch; the sub-letter name plays no part here.
        ' Because of Option Compare Text, "letter 01" matches "LETTER 01". Each branch from LETTER
        ' 01 to LETTER 14 appends only empty strings, and a name not listed appends nothing, so in
        ' all those cases the query text is unchanged.
        Select Case CboLetterName.Text.Trim
            Case "LETTER 01"
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
            Case "LETTER 02"
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
            Case "LETTER 03"
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
            Case "LETTER 04"
                StrSql &= ""
            Case "LETTER 05"
                StrSql &= ""
            Case "LETTER 06"
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
            Case "LETTER 07", "LETTER 08", "LETTER 09"
                StrSql &= ""
            Case "LETTER 10"
                StrSql &= ""
            Case "LETTER 11"
                StrSql &= ""
            Case "LETTER 12"
                StrSql &= ""
            Case "LETTER 13"
                StrSql &= ""
            Case "LETTER 14"
                StrSql &= ""
            Case "LETTER 15"
                ' For LETTER 15 this assignment drops the base query and the appended column list.
                ' Only what this branch appends afterwards is sent.
                StrSql = ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
                StrSql &= ""
        End Select

        ' Same tagging, logging and encryption step as for the column query, applied to the merge
        ' query.
        If LSUPPORTVAR_ClobFlag = "Y" Then
            LSUPPORTVAR_TmeClob = CStr(Rnd())
            StrSql = StrSql & vbCrLf & "and " & LSUPPORTVAR_TmeClob

            CCMService.Common.Logger.WriteLog(LogCategory.Error, "StrSql=" & StrSql)
            StrSql = CommonCryptoEngine.EncryptSql(StrSql, "<sql-encryption-key>")
            CCMService.Common.Logger.WriteLog(LogCategory.Error, "ENcryptSql=" & StrSql)
        End If

        ' Removing the earlier tables first means Tables(0) below is always the table returned by
        ' this call, not one left from a previous load.
        dsmain.Tables.Clear()
        DtGetApplicantDetails = GetDatatable(StrSql, LSUPPORTVAR_ClobFlag)
        dsmain.Tables.Add(DtGetApplicantDetails)
        ' Binds the merge fields to the proposal rows just read. ViewMergedData False makes the
        ' editor show field names rather than values from the first row.
        templateRichEditControl.Options.MailMerge.DataSource = dsmain.Tables(0)
        templateRichEditControl.Options.MailMerge.ViewMergedData = False
        ' An empty result only shows a message. The template is still loaded below, with a data
        ' source that has no rows.
        If dsmain.Tables(0).Rows.Count = 0 Then
            XtraMessageBox.Show(Me, "No of Rows Returned Is '0', Please Try restarting the Software using a Different ID", "No Rows Returned - " & Me.Text, MessageBoxButtons.OK)
        End If
        Dim DtGetTemplateDtls As New DataTable
        StrSql = ""
        ' Fetches the stored letter template, email body and description. Level names are
        ' upper-cased and quote-escaped as in the column query.
        StrSql &= "Select A.LD_ASGN_LETTERNAME,A.LD_ASGN_SUB_LETTERNAME,A.LD_ASGN_LETTERDESC,A.LD_ASGN_BLOBTEMPLATE,A.LD_ASGN_EMAILBODY  from LD_ASGN_TMP_DTLS_T A WHERE  1=1"
        StrSql &= "   AND A.LD_ASGN_LEVELNAME = '" & Replace(CboLetterName.Text.Trim.ToUpper, "'", "''") & "'"
        StrSql &= "   OR A.LD_ASGN_LEVELNAME = '" & Replace(cbosublettername.Text.Trim.ToUpper, "'", "''") & "'"

        ' Same tagging, logging and encryption step, applied to the template query.
        If LSUPPORTVAR_ClobFlag = "Y" Then
            LSUPPORTVAR_TmeClob = CStr(Rnd())
            StrSql = StrSql & vbCrLf & "and " & LSUPPORTVAR_TmeClob

            CCMService.Common.Logger.WriteLog(LogCategory.Error, "StrSql=" & StrSql)
            StrSql = CommonCryptoEngine.EncryptSql(StrSql, "<sql-encryption-key>")
            CCMService.Common.Logger.WriteLog(LogCategory.Error, "ENcryptSql=" & StrSql)
        End If

        DtGetTemplateDtls = GetDatatable(StrSql, LSUPPORTVAR_ClobFlag)
        ' Without a matching template row the editors, the description and GetNoOfDaysForROPS are
        ' left untouched. When several rows match, only the first returned row is used.
        If DtGetTemplateDtls.Rows.Count > 0 Then
            Dim docstream As MemoryStream = New MemoryStream()
            Dim emailbody As MemoryStream = New MemoryStream()
            Dim TempArr As Byte() = Nothing
            Dim TempArr1 As Byte() = Nothing
            ' The template column is read as a byte array. A zero-length value creates a stream
            ' but loads nothing, so the editor keeps its current document.
            TempArr = DtGetTemplateDtls.Rows(0)("LD_ASGN_BLOBTEMPLATE")
            docstream = New MemoryStream(TempArr)
            If TempArr.Length > 0 Then
                ' The stored bytes are read as a Word .doc document.
                templateRichEditControl.LoadDocument(docstream, DocumentFormat.Doc)
            End If
            ' The email body is optional; a null column skips it, and so does an empty array at
            ' the length check below. The body is stored as HTML bytes, hence the Html format.
            If Not IsDBNull(DtGetTemplateDtls.Rows(0)("LD_ASGN_EMAILBODY")) Then
                TempArr1 = DtGetTemplateDtls.Rows(0)("LD_ASGN_EMAILBODY")
                emailbody = New MemoryStream(TempArr1)
                If TempArr1.Length > 0 Then
                    rchtxtEmailBody.LoadDocument(emailbody, DocumentFormat.Html)
                End If
            End If
            ' Fills the description box from the same row, after the template and body have
            ' loaded. GetNoOfDaysForROPS runs only on this path, once per successful template
            ' load.
            cTxtLetterDesc.Text = CStr(DtGetTemplateDtls.Rows(0)("LD_ASGN_LETTERDESC"))
            GetNoOfDaysForROPS()
        End If

    End Sub
#End Region

End Class
