' Lists records from two Oracle queries that differ mainly in the sign of a balance, lets the user
' mark rows in a retransmit grid, and looks up and checks a maker user name. Each query is built
' as a string, with an optional date range from ddpfromdt and ddptodt. When ModVar.cDatabaseType
' is "ADM", the query gets a random trailing SQL comment, is logged before and after, and is
' replaced by its CommonCryptoEngine.EncryptSql result before ModVar.GetRecord runs it. Option
' Compare Text makes string comparisons such as cDatabaseType = "ADM" case-insensitive.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors
Partial Public Class frmClientReTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Result of LncmntPEnqListLoad, bound through its DefaultView to GrConLDCDSL, so the grid
    ''' shows this table's rows.
    ''' </summary>
    Dim dtTImecbs As DataTable
    ''' <summary>
    ''' Result of LdNsDsLoad, bound through its DefaultView to GrConLDNSDL.
    ''' </summary>
    Dim dtTImeccm As DataTable
    ''' <summary>
    ''' Running number of grVwReTransmit rows marked for retransmission, changed only by
    ''' RepositoryTransmit_CheckedChanged and shown in lblRecordsTransmitted; it starts at 0 and
    ''' nothing shown resets it.
    ''' </summary>
    Dim confirmcnt As Integer

    ''' <summary>
    ''' Subquery A4 takes the latest lenrchlst_rectimdat per lenrchlst_srcmodnam, and the join on
    ''' that timestamp keeps only LDCCMETAUSRTAB rows stamped at the latest time for 'LDSTATUSTAB'
    ''' with flow indicator '2'.
    ''' </summary>
    Private Sub LncmntPEnqListLoad()
        Dim access As String = ""
        Dim condition As String = ""
        access = "   select  CCMUSERTAB.CBS_BRNCD||'  ->  '|| CCMUSERTAB.ccm_usrlvl BRNCD, CCMUSERTAB.CBS_BRNCD, " & vbCrLf
        access &= "   LDSTATUSTAB.LDSTAT_LDID LDID, A1.Cust_Name1 CUST_NAME1, A1.Cust_Name2 CUST_NAME2, " & vbCrLf
        access &= "   A1.Cust_Name3 CUST_NAME3, A1.Cust_Name4 CUST_NAME4, " & vbCrLf
        access &= "   to_char(LDSTATUSTAB.Ap_Vdt, 'DD/MM/YYYY') APVDT, " & vbCrLf
        ' RTE joins the first two characters of rtsirr_cde, a dot and the last two of rtsirr_rte,
        ' then rounds to 2 places, e.g. '12..' and '..75' give 12.75.
        access &= "   to_char(A2.V_dt, 'DD/MM/YYYY') EXPDT,  ROUND(SUBSTR(rtsirr_cde,1,2)||'.'|| SUBSTR(rtsirr_rte,-2,2), 2) RTE, " & vbCrLf
        access &= "   (LDSTATUSTAB.OS_PRN_COMP+LDSTATUSTAB.OS_PRN_GST) OSPRN, " & vbCrLf
        access &= "   LDSTATUSTAB.OS_NRM_COMP OSNRM,  " & vbCrLf
        access &= "   LDSTATUSTAB.ODUEINT_COMP ODUEINT, " & vbCrLf
        access &= "   LDSTATUSTAB.PNLINT_COMP PNLINT,  " & vbCrLf
        access &= "   (LDSTATUSTAB.OS_OTH_COMP+LDSTATUSTAB.OS_NORMINT_GST+LDSTATUSTAB.OS_ODUE_GST+LDSTATUSTAB.OS_PNL_GST+LDSTATUSTAB.OS_OTH_GST) OSOTICHRG, " & vbCrLf
        ' This piece has no vbCrLf, so the leading spaces of the next piece are what separate
        ' OSNET from "from".
        access &= "   A4.ldc_creattim DATBASEUPDNDATEANDTIME, LDSTATUSTAB.OS_NET_EXCPAY OSNET "
        access &= "   from LDSTATUSTAB, ldacmasttan A1, ldladntan A2, ccmusertab, LDCCMetausrtab, " & vbCrLf
        access &= "   ( Select max(lenrchlst_rectimdat) ldc_creattim, lenrchlst_srcmodnam from LDCCMETAUSRTAB group by lenrchlst_srcmodnam ) A4 " & vbCrLf
        access &= "   where " & vbCrLf
        access &= "   A4.lenrchlst_srcmodnam='LDSTATUSTAB' " & vbCrLf
        access &= "   and LDSTATUSTAB.LDSTAT_LDID=A1.Cust_LDID and LDSTATUSTAB.LDSTAT_LDID=A2.ldad_ldid   " & vbCrLf
        access &= "   and LDSTATUSTAB.ldstat_sancctr=A2.ldad_cctrno   " & vbCrLf
        access &= "   and LDCCMETAUSRTAB.lenrchlst_srcmodnum=LDSTATUSTAB.LDSTAT_LDID and  LDCCMETAUSRTAB.lenrchlst_srcmodnam='LDSTATUSTAB' " & vbCrLf
        access &= "   and LDCCMETAUSRTAB.lenrchlst_flwstaind='2' and  LDCCMETAUSRTAB.lenrchlst_rectimdat=A4.ldc_creattim " & vbCrLf
        access &= "   and ((LDSTATUSTAB.OS_PRN_COMP+LDSTATUSTAB.OS_PRN_GST)='0' OR LDSTATUSTAB.OS_NRM_COMP='0') " & vbCrLf
        ' The CASE uses OS_NET_EXCPAY unless it is null or zero, then ldad_lstoutbal; a first
        ' character of '-' marks a negative value, e.g. -150, which this grid excludes.
        access &= " AND SUBSTR((CASE WHEN NVL(LDSTATUSTAB.OS_NET_EXCPAY,0)=0 THEN A2.ldad_lstoutbal ELSE OS_NET_EXCPAY END ),1,1) !='-' and " & vbCrLf
        access &= "               LDCCMETAUSRTAB.lenrchlst_flwstaind='2' and CCMUSERTAB.ccm_symbid=LDCCMETAUSRTAB.lenrchlst_symbid " & vbCrLf
        ' The date filter applies only when both boxes have text; the record timestamp is cut to
        ' its day so the whole end day falls inside BETWEEN, and quotes are doubled inside the
        ' literals.
        If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
            access &= "   and TO_DATE(TO_CHAR(LDCCMETAUSRTAB.lenrchlst_rectimdat,'DD-MM-YYYY'),'DD-MM-YYYY') "
            access &= "   BETWEEN to_date('" & ddpfromdt.Text.Replace("'", "''") & "', 'DD/MM/RRRR')"
            access &= " and to_date('" & ddptodt.Text.Replace("'", "''") & "', 'DD/MM/RRRR')"
        End If
        ' Sorts on the second select column, CCMUSERTAB.CBS_BRNCD.
        access &= "   Order by 2"
        ' The random value is also kept in ModVar.pub_mcode, and the "--" puts it after a SQL
        ' comment marker so it does not change the query's result.
        If ModVar.cDatabaseType = "ADM" Then
            ModVar.pub_mcode = CStr(Rnd())
            access = access & " --" & ModVar.pub_mcode
            CCMService.Common.Logger.WriteLog(LogCategory.Information, "Before Encryption Query:" & access)
            access = CCMService.Common.CommonCryptoEngine.EncryptSql(access, "SQL_ENCRYPTION_KEY")
            CCMService.Common.Logger.WriteLog(LogCategory.Information, "After Encryption Query:" & access)
        End If

        ' The grid is made read-only after binding, then styled by ModVar.MyGridAppearance.
        dtTImecbs = ModVar.GetRecord(access, ModVar.cDatabaseType)
        GrConLDCDSL.DataSource = dtTImecbs.DefaultView
        GrVwLDCDSL.OptionsBehavior.Editable = False
        ModVar.MyGridAppearance(GrVwLDCDSL)

    End Sub
    ''' <summary>
    ''' Same query as LncmntPEnqListLoad, except that it keeps only rows whose balance starts with
    ''' '-' and drops the zero-principal-or-normal-interest condition, filling GrConLDNSDL instead.
    ''' </summary>
    Private Sub LdNsDsLoad()
        Dim access As String = ""
        Dim condition As String = ""
        access = ""
        access &= "   select  CCMUSERTAB.CBS_BRNCD||'  ->  '|| CCMUSERTAB.ccm_usrlvl BRNCD, CCMUSERTAB.CBS_BRNCD, " & vbCrLf
        access &= "   LDSTATUSTAB.LDSTAT_LDID LDID, A1.Cust_Name1 CUST_NAME1, A1.Cust_Name2 CUST_NAME2, " & vbCrLf
        access &= "   A1.Cust_Name3 CUST_NAME3, A1.Cust_Name4 CUST_NAME4, " & vbCrLf
        access &= "   to_char(LDSTATUSTAB.Ap_Vdt, 'DD/MM/YYYY') APVDT, " & vbCrLf
        access &= "   to_char(A2.V_dt, 'DD/MM/YYYY') EXPDT,  ROUND(SUBSTR(rtsirr_cde,1,2)||'.'|| SUBSTR(rtsirr_rte,-2,2), 2) RTE, " & vbCrLf
        access &= "   (LDSTATUSTAB.OS_PRN_COMP+LDSTATUSTAB.OS_PRN_GST) OSPRN, " & vbCrLf
        access &= "   LDSTATUSTAB.OS_NRM_COMP OSNRM,  " & vbCrLf
        access &= "   LDSTATUSTAB.ODUEINT_COMP ODUEINT, " & vbCrLf
        access &= "   LDSTATUSTAB.PNLINT_COMP PNLINT,  " & vbCrLf
        access &= "   (LDSTATUSTAB.OS_OTH_COMP+LDSTATUSTAB.OS_NORMINT_GST+LDSTATUSTAB.OS_ODUE_GST+LDSTATUSTAB.OS_PNL_GST+LDSTATUSTAB.OS_OTH_GST) OSOTICHRG, " & vbCrLf
        access &= "   A4.ldc_creattim DATBASEUPDNDATEANDTIME, LDSTATUSTAB.OS_NET_EXCPAY OSNET "
        access &= "   from LDSTATUSTAB, ldacmasttan A1, ldladntan A2, ccmusertab, LDCCMetausrtab, " & vbCrLf
        access &= "   ( Select max(lenrchlst_rectimdat) ldc_creattim, lenrchlst_srcmodnam from LDCCMETAUSRTAB group by lenrchlst_srcmodnam ) A4 " & vbCrLf
        access &= "   where " & vbCrLf
        access &= "   A4.lenrchlst_srcmodnam='LDSTATUSTAB' " & vbCrLf
        access &= "   and LDSTATUSTAB.LDSTAT_LDID=A1.Cust_LDID and LDSTATUSTAB.LDSTAT_LDID=A2.ldad_ldid   " & vbCrLf
        access &= "   and LDSTATUSTAB.ldstat_sancctr=A2.ldad_cctrno   " & vbCrLf
        access &= "   and LDCCMETAUSRTAB.lenrchlst_srcmodnum=LDSTATUSTAB.LDSTAT_LDID and  LDCCMETAUSRTAB.lenrchlst_srcmodnam='LDSTATUSTAB' " & vbCrLf
        access &= "   and LDCCMETAUSRTAB.lenrchlst_flwstaind='2' and  LDCCMETAUSRTAB.lenrchlst_rectimdat=A4.ldc_creattim " & vbCrLf
        ' The test is '=' here, the reverse of LncmntPEnqListLoad, so only negative balances are
        ' listed.
        access &= " AND SUBSTR((CASE WHEN NVL(LDSTATUSTAB.OS_NET_EXCPAY,0)=0 THEN A2.ldad_lstoutbal ELSE OS_NET_EXCPAY END ),1,1) ='-' and " & vbCrLf
        access &= "               LDCCMETAUSRTAB.lenrchlst_flwstaind='2' and CCMUSERTAB.ccm_symbid=LDCCMETAUSRTAB.lenrchlst_symbid " & vbCrLf
        If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
            access &= "   and TO_DATE(TO_CHAR(LDCCMETAUSRTAB.lenrchlst_rectimdat,'DD-MM-YYYY'),'DD-MM-YYYY') "
            access &= "   BETWEEN to_date('" & ddpfromdt.Text.Replace("'", "''") & "', 'DD/MM/RRRR')"
            access &= " and to_date('" & ddptodt.Text.Replace("'", "''") & "', 'DD/MM/RRRR')"
        End If
        access &= "   Order by 2"
        If ModVar.cDatabaseType = "ADM" Then
            ModVar.pub_mcode = CStr(Rnd())
            access = access & " --" & ModVar.pub_mcode
            CCMService.Common.Logger.WriteLog(LogCategory.Information, "Before Encryption Query:" & access)
            access = CCMService.Common.CommonCryptoEngine.EncryptSql(access, "SQL_ENCRYPTION_KEY")
            CCMService.Common.Logger.WriteLog(LogCategory.Information, "After Encryption Query:" & access)
        End If

        dtTImeccm = ModVar.GetRecord(access, ModVar.cDatabaseType)
        GrConLDNSDL.DataSource = dtTImeccm.DefaultView
        GrVwLDNSDL.OptionsBehavior.Editable = False
        ModVar.MyGridAppearance(GrVwLDNSDL)

    End Sub

    ''' <summary>
    ''' Registers an Excel action with ActionAudit under the menu item, then exports grVwReTransmit
    ''' through clsExcel.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExcel.Click
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, frmMenu.mnuClientRetransmit)
        clsExcel.RecordtoExceldx(grVwReTransmit, Me, True, Nothing, Nothing, False, True, False)
    End Sub

    ''' <summary>
    ''' Toggles the focused row: it reads that row's RECNO, finds the row whose column 0 holds that
    ''' value, flips SELECTDESELECT between 1 and 0, and sets STATUS and DATABASEDNDATEANDTIME to
    ''' match, e.g. two marked rows and one unmarked give a count of 1.
    ''' </summary>
    Private Sub RepositoryTransmit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryTransmit.CheckedChanged
        Dim tempValue As String
        Dim rowidx As Integer

        ' A negative row handle is not a data row, so there is nothing to toggle.
        If grVwReTransmit.FocusedRowHandle < 0 Then Exit Sub
        tempValue = grVwReTransmit.GetRowCellValue(grVwReTransmit.FocusedRowHandle, "RECNO").ToString
        ' LocateByValue returns a negative index when no row matches; then no cell changes but the
        ' label is still rewritten.
        rowidx = grVwReTransmit.LocateByValue(0, grVwReTransmit.Columns(0), tempValue)
        With grVwReTransmit
            If rowidx >= 0 Then
                ' Any value other than 1 counts as unmarked, so the row becomes marked with
                ' today's date in dd/MM/yyyy form.
                If .GetRowCellValue(rowidx, "SELECTDESELECT") = 1 Then
                    .SetRowCellValue(rowidx, "SELECTDESELECT", 0)
                    .SetRowCellValue(rowidx, "STATUS", "NO")
                    .SetRowCellValue(rowidx, "DATABASEDNDATEANDTIME", "NO")

                    confirmcnt -= 1
                Else
                    .SetRowCellValue(rowidx, "SELECTDESELECT", 1)
                    .SetRowCellValue(rowidx, "STATUS", "YES")
                    .SetRowCellValue(rowidx, "DATABASEDNDATEANDTIME", Format(Now(), "dd/MM/yyyy"))

                    confirmcnt += 1
                End If
            End If
        End With
        lblRecordsTransmitted.Text = "RECORD TO BE RETRANSMITTED  :     " & confirmcnt
    End Sub

    ''' <summary>
    ''' When the form is maximized, it sends frmMenu's logo and motto panels behind other controls.
    ''' </summary>
    Private Sub frmClientReTransmit_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        End If
    End Sub

    Private Sub PanelControl1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelControl1.Paint

    End Sub

    ''' <summary>
    ''' F2 opens frmCommonSearch over users with type 'M' whose level is not 'HO'; any error in
    ''' building or showing it goes to ModVar.SndErrMlreport.
    ''' </summary>
    Private Sub ctxtMaker_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtMaker.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                Using grdsrch As New frmCommonSearch()
                Dim searchsql As String = ""

                searchsql = ""
                searchsql &= "select distinct ccm_usrnam maker_id, ccm_usrnam maker_name from ccmusertab "
                searchsql &= "where ccm_userTyp='M'   "
                searchsql &= " and ccm_usrlvl <> 'HO' "
                If ModVar.cDatabaseType = "ADM" Then
                    ModVar.pub_mcode = CStr(Rnd())
                    searchsql = searchsql & " --" & ModVar.pub_mcode
                    CCMService.Common.Logger.WriteLog(LogCategory.Information, "Before Encryption Query:" & searchsql)
                    searchsql = CCMService.Common.CommonCryptoEngine.EncryptSql(searchsql, "SQL_ENCRYPTION_KEY")
                    CCMService.Common.Logger.WriteLog(LogCategory.Information, "After Encryption Query:" & searchsql)
                End If
                ' Cleared before the dialog opens so no earlier search text remains in
                ' ModVar.pub_SearchString.
                ModVar.pub_SearchString = ""
                With grdsrch
                    .pcSearchFormCap = "List of Users"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = searchsql
                    .SearchFiledsList = "maker_id"
                    .OrderBy = "maker_id"
                End With

                grdsrch.grvwSearch.OptionsView.ShowAutoFilterRow = True
                Dim result1 As DialogResult = grdsrch.ShowDialog(Me)

                ' An empty return string means no row was chosen, so the text box keeps its value;
                ' otherwise only the part before the first "@#" is used.
                If grdsrch.pcSearchRetString <> "" Then
                    Dim x() As String
                    x = Split(grdsrch.pcSearchRetString, "@#")
                    ctxtMaker.Text = x(0).Trim()
                End If
                End Using
            End If

        Catch ex As Exception
            ModVar.SndErrMlreport(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checks that a typed name matches a user by exact ccm_usrnam; an empty box is not checked at
    ''' all.
    ''' </summary>
    Private Sub ctxtMaker_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtMaker.Validating
        If ctxtMaker.Text.ToString().Trim() = "" Then Exit Sub
        Dim qrys As String = "select * from ccmusertab where ccm_usrnam='" & ctxtMaker.Text.Trim().Replace("'", "''") & "'"
        If ModVar.cDatabaseType = "ADM" Then
            ModVar.pub_mcode = CStr(Rnd())
            qrys = qrys & " --" & ModVar.pub_mcode
            CCMService.Common.Logger.WriteLog(LogCategory.Information, "Before Encryption Query:" & qrys)
            qrys = CCMService.Common.CommonCryptoEngine.EncryptSql(qrys, "SQL_ENCRYPTION_KEY")
            CCMService.Common.Logger.WriteLog(LogCategory.Information, "After Encryption Query:" & qrys)
        End If
        Dim checks As New clsValidate
        Dim chk As String = checks.GetRecord(qrys, ModVar.cDatabaseType)
        ' An empty result from clsValidate.GetRecord is taken as no matching user; e.Cancel is not
        ' set, so instead the box is cleared and focus is set back to it.
        If chk = "" Then
            Dim dlgrslt1 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("User Not Found", Me.Text)
            ctxtMaker.Text = ""
            ctxtMaker.Focus()

        End If
    End Sub

End Class
