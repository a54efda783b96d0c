' Fetches employee pay-advance payment rows for the current branch and a chosen date range, and
' shows them in a grid for JV file export. GridDataSearch builds one SQL join over delivery-order,
' pay-advance, JV, payment and bank tables, may encrypt it, runs it, and keeps the result in the
' form-level mdI_Table. The grid is then rebound to that table, some columns are hidden by
' position, and the updateChk column gets the shared check editor rpiChk. GridLayout runs after
' binding and before any columns are hidden or given an editor.
Option Compare Text

Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common


Partial Public Class frmJVFileExport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Result of the latest search. Each call to GridDataSearch replaces it, and it becomes the
    ''' grid's data source.
    ''' </summary>
    Dim mdI_Table As DataTable
    ''' <summary>
    ''' Check-box editor attached to the updateChk column after each search that returns rows.
    ''' </summary>
    Dim rpiChk As RepositoryItemCheckEdit


    Private Sub GridDataSearch()

        ' Shows the wait indicator, which is switched off again at the end of the method.
        WaitForm.Instance(Me) = True


        Dim sSQL As String = ""
        Dim where_str As String = ""
        Dim joinKEY As String = ""
        Dim sExecute As String = ""

        sSQL = sSQL & "Select RSDO_NO as PN,RDO_CODE as DCNO,BR_CODE as BCD,RBRNAME as BNA,CLCD as LCD,"
        sSQL = sSQL & "HPN_EMP_CODE as ECD,HPN_EMP_NAME as ENA,HPN_GL_ACC_CODE as GLCD,HPN_GL_ACC_NAME as GLNA,HPN_SLCD as SLCD,JVA_DESC as SLNA,JVA_NO as JVNo,"
        sSQL = sSQL & "JVA_DATE as JVDate,PD_NO as PDNo,PD_DATE as PDT,HPN_DESC as PDDES,BANK_NAME_SURE as PDBank,"
        sSQL = sSQL & "HPN_SRL as SRLNo,HPNA_PAY_AMT as PayAmt,HPN_ENT_PER as RMK,HPNA_BANK_CODE as PDBankCode,HPNA_BRANCH_CODE as PDBranchCode,HPNA_ACC_NO as PDBankAccNo,"
        sSQL = sSQL & "HPNA_BENEFICIARY_AC_NO AS BENACCNO, HPNA_IFSC_CODE AS IFSCCODE "
        sSQL = sSQL & "From RSAL_DELV_ORDER_DTL,"
        sSQL = sSQL & "HR_PAY_ADV_ENTRY,ACCLINK,PAY_SECTOR_HR,BR_BRANCH,"
        sSQL = sSQL & "REF_JV_ACCOUNTS,ACCOUNT_JV,"
        sSQL = sSQL & "REF_PAYMENT_DTL,PAY_BANK,"
        sSQL = sSQL & "HR_PAY_ADV_BEN_ACC_DTL "
        sSQL = sSQL & "Where RSDO_NO=HPN_PAC_RSDO_NO And RDO_CODE=HPN_PAC_DO_CODE And HPNA_BR_PAY_REF_NO=PD_NO and HPNA_CLCD=PD_CLCD And "
        sSQL = sSQL & "HPN_DOC_TY=ACCO_DOC_TY And HPN_DOC_NO=ACCO_DOC_NO and HPNA_PAY_REV_NO=ACCO_REV_NO and ACCO_DOC_TY='OIN'  And "
        sSQL = sSQL & "HPN_BR_CODE=BR_CODE And HPN_CLCD=CLCD And HPN_JV_NO=ACCO_JV_NO and HPN_JV_TY=ACCO_JV_TY And HPN_JV_NO=JVA_NO and JVA_DOC_TYPE='JV' and "
        sSQL = sSQL & "HPN_CLCD=HPNA_CLCD and HPNA_BR_CODE=HPN_BR_CODE and HPNA_PAY_NO=HPN_NO and HPNA_PAY_REV_NO=PD_REV_NO and "
        sSQL = sSQL & "HPNA_CLCD = HPNA_BEN_AC_CLCD AND HPNA_BR_PAY_REF_NO = HPNA_BEN_AC_PD_NO AND HPN_SRL = HPNA_SRL "
        ' The branch filter uses the first four characters of the trimmed CCM_CD, so "AB12XY"
        ' matches HPN_BR_CODE "AB12".
        sSQL = sSQL & "and PN_TYPE='EP' and PD_LEDG=PAY_CODE and PAY_TYPE='B' and HPN_BR_CODE='" & Microsoft.VisualBasic.Left(CCM_CD.Trim, 4) & "'"
        ' Both dates go through FromDateConvert, and BETWEEN includes both ends of the range.
        sSQL = sSQL & " and RDO_DT between " & FromDateConvert(dtp_FDT.Text) & " and " & FromDateConvert(dtp_TDT.Text) & ""

        sSQL = sSQL & " Order By JVA_NO desc "
        '-----MyCry EnCode
        If CM_Lang = "E" Then
            Logger.WriteLog(LogCategory.Information, "CMVAR.CCM_cd : " & CCM_CD)
            sSQL = CommonCryptoEngine.EncryptSql(sSQL, CM_GlobalKeyEncryKey)
            Logger.WriteLog(LogCategory.Information, "CMVAR.CCM_cd ENCODE : " & sSQL)
        End If

        Dim dtReq As DataTable
        dtReq = Depot.DepotMain.SearchForDataTable(sSQL, "CCM")



        mdI_Table = dtReq


        ' An empty result only shows a warning. Execution continues, so the grid below is still
        ' cleared.
        If mdI_Table.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Not Found in EmployeeProvFund  !!!  " & " " & " From " & Me.Text, "Error", MessageBoxButtons.OK)
        End If

        ' Unbinding and clearing the columns removes the previous search's columns before the new
        ' table is bound.
        GrConJVFileimp.DataSource = Nothing
        GrVwJVFileimp.Columns.Clear()

        GrVwJVFileimp.OptionsBehavior.Editable = False

        If mdI_Table.Rows.Count > 0 Then
            GrConJVFileimp.DataSource = mdI_Table.DefaultView
            GrVwJVFileimp.OptionsBehavior.Editable = True

            GridLayout()

            ' Columns are hidden by position, so reordering the select list changes which fields
            ' disappear.
            GrVwJVFileimp.Columns(1).Visible = False
            GrVwJVFileimp.Columns(2).Visible = False
            GrVwJVFileimp.Columns(3).Visible = False

            GrVwJVFileimp.Columns(15).Visible = False

            GrVwJVFileimp.Columns(16).Visible = False
            GrVwJVFileimp.Columns(17).Visible = False
            GrVwJVFileimp.Columns(18).Visible = False

            GrVwJVFileimp.BestFitColumns()
            ' The query returns no updateChk column, so this line depends on the grid having one
            ' after GridLayout runs.
            GrVwJVFileimp.Columns("updateChk").ColumnEdit = rpiChk

        End If

        WaitForm.Instance(Me) = False


    End Sub

End Class
