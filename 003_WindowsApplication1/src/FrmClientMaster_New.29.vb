' Loads the CDSL nominee records for the current client account into the nominee grid of the CDSL
' details control and sets the grid's column captions. The method builds one SQL string from
' shared fragment constants. It joins the nominee table to settlement status, several code-mapping
' and lookup tables and client brokerage details, filtered on the client number held in
' mnpcommonclientnumber. For one access DP id the query is suffixed with a random value and
' encrypted before it is run. The result is bound to grconcdslnominee, setCDSLGrids applies grid
' settings, and captions are set only when data is bound.
Option Compare Text

Imports DevExpress.Spreadsheet
Imports CCMService
Imports DevExpress.Tutorials

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    Sub ShowcdslnomineeRecord()
        Dim vlintCounter As Integer = 0
        Dim vlstrsql As String = ""
        Dim vlstrerror As String = String.Empty
        Dim loLDcommonFunctions As New LDcommonFunctions
        Try
            vlstrsql = ""
            vlstrsql = vlstrsql & cnAdminDb
            vlstrsql = vlstrsql & cnspace & "B1.*"
            vlstrsql = vlstrsql & cnComma & "B2.cs_status"
            vlstrsql = vlstrsql & cnComma & "B3.USE"
            vlstrsql = vlstrsql & cnComma & "B4.USE"
            vlstrsql = vlstrsql & cnComma & "B5.USE"
            vlstrsql = vlstrsql & cnComma & "B6.USE"
            vlstrsql = vlstrsql & cnComma & "B7.USE"
            vlstrsql = vlstrsql & cnComma & "B8.USE"
            vlstrsql = vlstrsql & cnComma & "B9.CLASS"
            vlstrsql = vlstrsql & cnComma & "B10.CLASS"
            vlstrsql = vlstrsql & cnComma & "B11.fathers_name"
            vlstrsql = vlstrsql & cnFrom & cnAdminDb & "cdsl_holding_nominee_dtls B1"
            vlstrsql = vlstrsql & cnLeftJoin & cnAdminDb & "settlement_status B2" & cnDotOn & "B1.BROKER_CONTRIBUTION_ACCT_NO = B2.CM_CDSL_ID"
            ' B3 to B8 are the same mapping table joined six times under different aliases, each
            ' matching one BO code column on either tras_code or code, so each alias contributes
            ' its own USE column.
            vlstrsql = vlstrsql & cnLeftJoin & cnAdminDb & "cdsl_tras_mapping_codes_for   B3" & cnDotOn & "B1.GEO_CODE=B3.tras_code"
            vlstrsql = vlstrsql & cnLeftJoin & cnAdminDb & "cdsl_tras_mapping_codes_for   B4" & cnDotOn & "B1.BO_SLAB=B4.code"
            vlstrsql = vlstrsql & cnLeftJoin & cnAdminDb & "cdsl_tras_mapping_codes_for   B5" & cnDotOn & "B1.BO_OCCUP_CODE=B5.tras_code"
            vlstrsql = vlstrsql & cnLeftJoin & cnAdminDb & "cdsl_tras_mapping_codes_for   B6" & cnDotOn & "B1.BO_HOLD_NATURE=B6.code"
            vlstrsql = vlstrsql & cnLeftJoin & cnAdminDb & "cdsl_tras_mapping_codes_for   B7" & cnDotOn & "B1.BO_STATUS=B7.tras_code"
            vlstrsql = vlstrsql & cnLeftJoin & cnAdminDb & "cdsl_tras_mapping_codes_for   B8" & cnDotOn & "B1.BO_CTGRY=B8.code"
            ' B9 and B10 both read cdsl_lov_master, and each join is restricted by CodeType to one
            ' list so that a code value cannot match a row from another list.
            vlstrsql = vlstrsql & cnLeftJoin & cnAdminDb & "cdsl_lov_master               B9" & cnDotOn & "B9.CodeType='NOMDTL.ID_TYPE' AND B1.NOMINEE_ID_TYPE=B9.CODE2"
            vlstrsql = vlstrsql & cnLeftJoin & cnAdminDb & "cdsl_lov_master              B10" & cnDotOn & "B10.CodeType='NOMDTL.BEN_TAX_EXCEMPT_STATUS' AND B1.BEN_TAX_EXCEMPT_STATUS=B10.CODE2"
            vlstrsql = vlstrsql & cnLeftJoin & cnAdminDb & "Client_brok_details         B11" & cnDotOn & "B1.BO_ID=b11.Beneficiary_ACC_No"
            vlstrsql = vlstrsql & vbCrLf & " Where  B1.participant_boid='" & "' and B2.cs_status='Active'"
            ' Single quotes in the client number are doubled so that the value stays inside its
            ' SQL string literal.
            vlstrsql = vlstrsql & cnAnd & cnAdminDb & "B1.bo_id = '" & Replace(mnpcommonclientnumber, "'", "''") & cnCTS
            vlstrsql = vlstrsql & cnOrderBy & "B1.BO_ID"
            ' For this DP id the text gets a Rnd value (a Single from 0 up to but not including 1)
            ' appended, stored in the shared sRandomFunctionval, and is logged under the Developer
            ' category both before and after EncryptSql.
            If AccessCdslDpId = "12010502" Then
                sRandomFunctionval = Rnd()
                vlstrsql = vlstrsql & cnRandomSuffix & sRandomFunctionval

                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Developer, cnLogBeforeEncrypt & vlstrsql)
                vlstrsql = CCMService.Common.CommonCryptoEngine.EncryptSql(vlstrsql, "YOUR_APP_ID")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Developer, cnLogAfterEncrypt & vlstrsql)

            End If
            ' If this returns Nothing, the grid's previous DataSource is left in place, so the
            ' caption block below can still run against older data.
            Dim dt As DataTable = GetQueryTolist(vlstrsql, gstrDataBase, gstrDataBase, gstrConnectionString(0), vlstrerror, AccessCdslDpId)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    loUsrCDSLDetails.grconcdslnominee.DataSource = dt.DefaultView
                    ' The grid is made read-only only when rows are bound.
                    loUsrCDSLDetails.grvwcdslnominee.OptionsBehavior.Editable = False
                Else
                    ' An empty result clears the grid, which also skips the caption block below.
                    loUsrCDSLDetails.grconcdslnominee.DataSource = Nothing
                End If
                dt.Dispose()
            End If

            ' Grid settings are applied whether or not any rows were found.
            setCDSLGrids("GVNConCdslNominee")

            If Not loUsrCDSLDetails.grconcdslnominee.DataSource Is Nothing Then

                SetGridColumnWidthCaption("BO_ID", "Account No")
                SetGridColumnWidthCaption("BO_NAME", "BO NAME")
                SetGridColumnWidthCaption("NOMINEE_ID", "Nominee Id")
                SetGridColumnWidthCaption("NOM_NAME", "Nominee Name")
                SetGridColumnWidthCaption("PRIMARY_HOLDER", "Primary Holder")
                SetGridColumnWidthCaption("BO_DATE_OF_BIRTH", "BO_DATE_OF_BIRTH")
                SetGridColumnWidthCaption("LAST_MOD_DT", "LAST_MOD_DT")
                SetGridColumnWidthCaption("maker_stamp", "maker_stamp")
                SetGridColumnWidthCaption("checker_stamp", "checker_stamp")
                SetGridColumnWidthCaption("cs_status", "cs_status")
                SetGridColumnWidthCaption("GEO_CODE", "GEO_CODE")
                SetGridColumnWidthCaption("BO_SLAB", "BO_SLAB")
                SetGridColumnWidthCaption("BO_OCCUP_CODE", "BO_OCCUP_CODE")
                SetGridColumnWidthCaption("BO_HOLD_NATURE", "BO_HOLD_NATURE")
                SetGridColumnWidthCaption("BO_STATUS", "BO_STATUS")
                SetGridColumnWidthCaption("BO_CTGRY", "BO_CTGRY")
                ' Both B9.CLASS and B10.CLASS are selected under the same name, and these captions
                ' expect the second one to arrive as CLASS1.
                SetGridColumnWidthCaption("CLASS", "ID_TYPE")
                SetGridColumnWidthCaption("CLASS1", "BEN_TAX_EXCEMPT_STATUS")
                SetGridColumnWidthCaption("fathers_name", "fathers_name")


            End If


        Catch ex As Exception
            ' The exception is logged and not rethrown, so the grid keeps whatever state it had
            ' reached.
            LogErrors(ex, Nothing)
        End Try
    End Sub
End Class
