' Configures one named grid on the NSDL detail control, loloUsrNSDLDetails, and, for some grids,
' fills it from the database. Option Compare Text makes every string comparison below
' case-insensitive, including the Select Case on the grid name and the connection-mode check. Each
' case sets column captions, widths, field names, alignment and editors. It then may build a SQL
' string. When the connection mode matches, that string gets a random salt and is encrypted. The
' result goes to MakeDtTble, and its DefaultView is bound to the grid control. The method reads
' and writes shared globals (gPSTR_TXT, gPSTR_ENQ, gstrSqlSalt, gPSTR_ENQ_VAL and the NSDL type
' flags), so what it shows depends on the screen mode set before the call.
Option Compare Text

Partial Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Call once per grid name. Names that match no Case leave every grid untouched. Column indexes
    ''' used below assume the designer already created at least that many columns on each view; a
    ''' missing index throws and lands in the Catch.
    ''' </summary>
    Sub setNSDLGrids(ByVal lcgridname As String)
        Dim loGrid As DevExpress.XtraGrid.Views.Grid.GridView
        Dim str As String = ""
        Dim errorMsg As String = ""
        Try
            Dim DtTable As DataTable
            ' Because of Option Compare Text, a name differing only in letter case from a gPSTR_
            ' constant still selects that branch.
            Select Case lcgridname
                Case gPSTR_DMAT_NSDL_HD_FEE
                    '///////////////////////////////////////////////////////////////
                    '++ NSDL HOLDER MASTER MODIFICATION CONTROL DETAIL SCREEN GRID DESIGN
                    loGrid = loUsrNSDLDetails.grvwnsdlfeesdetails
                    '* Fields setting grid view
                    loGrid.Columns(0).Caption = DPHOLDERKEY
                    ' Writes through the control's own view rather than loGrid, but both refer to
                    ' the same GridView object, so the effect is identical.
                    loUsrNSDLDetails.grvwnsdlfeesdetails.Columns(0).Width = 15
                    loGrid.Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    ' The first fee column is edited through the cbonsdlremovepledgesid repository
                    ' editor and bound to the NSDLSLiNo field.
                    loGrid.Columns(0).ColumnEdit = cbonsdlremovepledgesid
                    loGrid.Columns(0).FieldName = "NSDLSLiNo"
                    loGrid.Columns(1).Caption = FEESGROUP
                    loGrid.Columns(1).Width = 5
                    loGrid.Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    loGrid.Columns(1).FieldName = "Chargegroup"
                    loGrid.Columns(1).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    loGrid.Columns(1).OptionsColumn.AllowEdit = False
                    loGrid.Columns(2).Caption = AMOUNT
                    loGrid.Columns(2).Width = 5
                    loGrid.Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    loGrid.Columns(2).FieldName = "ChgAmount"
                    loGrid.Columns(2).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    ' BestFitColumns runs first and ColumnAutoWidth is switched on after it. With
                    ' auto width the view stretches columns to fill its width, so the small widths
                    ' set above act mainly as relative proportions. For example, 15, 5 and 5 give
                    ' the first column about three fifths of the row.
                    loGrid.BestFitColumns()
                    loGrid.OptionsView.ColumnAutoWidth = True
                    ' Shows the new-item row so users can append fee lines.
                    loGrid.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
                    ' Data is loaded only in enquiry mode, and only when the status-column
                    ' modification flag is False; in any other mode the grid keeps its current
                    ' data source.
                    If gPSTR_TXT = gPSTR_ENQ Then
                        If gPBLN_DPAPPLNO_HASMODIFIED_IN_STATUS_COLUMN = False Then
                            loGrid.OptionsBehavior.Editable = True
                            str = ""
                            ' Each clause is prefixed with vbCrLf, so the query text starts with a
                            ' line break. Branch code and branch name are joined with " | " into
                            ' one column aliased DPM_BRANCH15.
                            str = str & vbCrLf & " SELECT TO_CHAR(DPM_BRANCH) ||' | '|| TO_CHAR(DPM_BRANCH_NAME) as DPM_BRANCH15"
                            str = str & vbCrLf & " from DP_MSTR_LCL"
                            ' In the matching connection mode the query is salted, logged,
                            ' encrypted and then logged again. MakeDtTble receives the same mode
                            ' value alongside the string.
                            If gstrConnectionMode = "<sql-encryption-mode>" Then
                                ' Rnd returns a Single in [0, 1), so the salt is its text form,
                                ' for example "0.7055475". gstrSqlSalt is a shared global that
                                ' each query here overwrites.
                                gstrSqlSalt = CStr(Rnd())
                                str = str & "<salt-separator>" & gstrSqlSalt
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query : " & str)
                                str = CCMService.Common.CommonCryptoEngine.EncryptSql(str, "<sql-encryption-key>")
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted query : " & str)
                            End If
                            DtTable = MakeDtTble(str, gCdsConn, msubSoftAuthenticate, gblnCDSCMakerChecker(0), errorMsg, gstrConnectionMode)
                            ' An empty result does not rebind, so whatever DataSource the grid
                            ' already had stays in place.
                            If DtTable.Rows.Count > 0 Then
                                loUsrNSDLDetails.grconnsdlfeesdetails.DataSource = DtTable.DefaultView
                            End If
                        End If
                        ' Only the local reference is dropped; the bound DefaultView still holds
                        ' the table for the grid.
                        DtTable = Nothing
                    End If
                    loGrid = Nothing
                    'Clear filters
                    subClearFilter()
                    Dim lcName As String = "DPAPPLSLINO"
                    Dim lcValue As String = CStr(gPSTR_ENQ_VAL)
                    Dim lcDisplay As String = "Applicationsno"
                    Dim lcDisplay1 As String = ""
                    ' The enquiry value travels as text into SetRepoGridLookupEdit with the
                    ' DPAPPLSLINO name and Applicationsno display field.
                    SetRepoGridLookupEdit(lcName, lcValue, lcDisplay, lcDisplay1)
                    ' The text is converted back with CInt into the global. A non-numeric lcValue
                    ' raises an exception handled by the Catch, and a fractional one is rounded,
                    ' so "12.6" becomes 13.
                    gPSTR_ENQ_VAL = CInt(lcValue)
                Case gPSTR_DMAT_NSDL_HD_SMS
                    '/////////////////////////////////////////////////////
                    '++ NSDL HOLDER MASTER MODIFICATION CONTROL DETAIL SCREEN GRID DESIGN
                    Dim lGrvwDMAT_NSDL_HD_MB As DevExpress.XtraGrid.Views.Grid.GridView = loUsrNSDLDetails.grvwnsdlsmsdetails
                    '* Fields setting grid view
                    lGrvwDMAT_NSDL_HD_MB.Columns(0).Visible = False
                    ' The key column is hidden but still bound to NSDLSLiNo, so the value stays in
                    ' the row data.
                    loUsrNSDLDetails.grvwnsdlsmsdetails.Columns(0).FieldName = "NSDLSLiNo"
                    lGrvwDMAT_NSDL_HD_MB.Columns(1).Caption = FEESGROUP
                    lGrvwDMAT_NSDL_HD_MB.Columns(1).Width = 35
                    lGrvwDMAT_NSDL_HD_MB.Columns(1).FieldName = "Chargegroup"
                    lGrvwDMAT_NSDL_HD_MB.Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    lGrvwDMAT_NSDL_HD_MB.Columns(1).OptionsColumn.AllowEdit = False
                    lGrvwDMAT_NSDL_HD_MB.Columns(2).Caption = AGREE
                    lGrvwDMAT_NSDL_HD_MB.Columns(2).Width = 5
                    lGrvwDMAT_NSDL_HD_MB.Columns(2).FieldName = "CHgAgree"
                    lGrvwDMAT_NSDL_HD_MB.Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    ' The agree column uses the CheckEdit6 editor. Clearing its NullText makes a
                    ' null agree value show as a blank cell instead of placeholder text.
                    lGrvwDMAT_NSDL_HD_MB.Columns(2).ColumnEdit = CheckEdit6
                    CheckEdit6.NullText = ""
                    lGrvwDMAT_NSDL_HD_MB.BestFitColumns()
                    lGrvwDMAT_NSDL_HD_MB.OptionsView.ColumnAutoWidth = True
                    If gPSTR_TXT = gPSTR_ENQ Then
                        If gPBLN_DPAPPLNO_HASMODIFIED_IN_STATUS_COLUMN = False Then
                            str = ""
                            ' Returns the branch column ordered by dpm_dpid.
                            str = str & vbCrLf & " SELECT DPM_BRANCH15"
                            str = str & vbCrLf & " from DP_MSTR_LCL "
                            str = str & vbCrLf & " ORDER BY dpm_dpid"
                            If gstrConnectionMode = "<sql-encryption-mode>" Then
                                gstrSqlSalt = CStr(Rnd())
                                str = str & "<salt-separator>" & gstrSqlSalt
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query : " & str)
                                str = CCMService.Common.CommonCryptoEngine.EncryptSql(str, "<sql-encryption-key>")
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted query : " & str)
                            End If
                            DtTable = MakeDtTble(str, gCdsConn, msubSoftAuthenticate, gblnCDSCMakerChecker(0), errorMsg, gstrConnectionMode)
                            ' Unlike the fee grid, which is made editable before querying, the SMS
                            ' grid becomes editable only when at least one row comes back.
                            If DtTable.Rows.Count > 0 Then
                                loUsrNSDLDetails.grvwnsdlsmsdetails.OptionsBehavior.Editable = True
                                loUsrNSDLDetails.grconnsdlsmsdetails.DataSource = DtTable.DefaultView
                            End If
                        End If
                        DtTable = Nothing
                    End If
                    lGrvwDMAT_NSDL_HD_MB = Nothing
                ' The nominee grid is layout only. No query runs, no FieldName is assigned and all
                ' four columns are read-only, so it keeps whatever field bindings and data the
                ' designer or other code gave it.
                Case gPSTR_DMAT_NSDL_NOM_DTL
                    '/////////////////////////////////////////////////////
                    '++ NSDL HOLDER MASTER MODIFICATION CONTROL DETAIL SCREEN GRID DESIGN
                    Dim loGrid1 As DevExpress.XtraGrid.Views.Grid.GridView = loUsrNSDLDetails.grvwnsdlremmissierdetails
                    '* Fields setting grid view
                    loGrid1.Columns(0).Caption = Nominee_Key
                    loGrid1.Columns(0).Width = 20
                    loGrid1.Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    loGrid1.Columns(0).OptionsColumn.AllowEdit = False
                    loGrid1.Columns(1).Caption = Nominee_name
                    loGrid1.Columns(1).Width = 35
                    loGrid1.Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    loGrid1.Columns(1).OptionsColumn.AllowEdit = False
                    loGrid1.Columns(2).Caption = "Pan"
                    loGrid1.Columns(2).Width = 20
                    loGrid1.Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    loGrid1.Columns(2).OptionsColumn.AllowEdit = False
                    loGrid1.Columns(3).Caption = "Relation"
                    loGrid1.Columns(3).Width = 30
                    loGrid1.Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    loGrid1.Columns(3).OptionsColumn.AllowEdit = False
                    loGrid1.BestFitColumns()
                    loGrid1.OptionsView.ColumnAutoWidth = True
                    loGrid1 = Nothing

                ' The POA grid binds each column to a field name that the query below produces, so
                ' the SELECT aliases and these FieldName values must stay in step.
                Case gPSTR_DMAT_NSDL_POA_DETAILS
                    '/////////////////////////////////////////////////////
                    '++ NSDL HOLDER MASTER MODIFICATION CONTROL DETAIL SCREEN GRID DESIGN
                    Dim lgrvwdmatnsdlpoadet As DevExpress.XtraGrid.Views.Grid.GridView = loUsrNSDLDetails.grvwnsdlpoadet
                    '* Fields setting grid view
                    lgrvwdmatnsdlpoadet.Columns(0).Caption = Slno
                    lgrvwdmatnsdlpoadet.Columns(0).Width = 15
                    lgrvwdmatnsdlpoadet.Columns(0).FieldName = "NSDLCSLNo"
                    lgrvwdmatnsdlpoadet.Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    ' The serial-number column is edited through slno_editor; columns 1 to 3
                    ' likewise use their own combo, lookup and text editors.
                    lgrvwdmatnsdlpoadet.Columns(0).ColumnEdit = slno_editor
                    lgrvwdmatnsdlpoadet.Columns(1).Caption = "Control Type"
                    lgrvwdmatnsdlpoadet.Columns(1).Width = 10
                    lgrvwdmatnsdlpoadet.Columns(1).FieldName = "NSDLCtrltype"
                    lgrvwdmatnsdlpoadet.Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    lgrvwdmatnsdlpoadet.Columns(1).ColumnEdit = RepositoryItemComboBox39
                    lgrvwdmatnsdlpoadet.Columns(2).Caption = "Name of POA holder"
                    lgrvwdmatnsdlpoadet.Columns(2).Width = 50
                    lgrvwdmatnsdlpoadet.Columns(2).FieldName = "NSDLPOAHolder"
                    lgrvwdmatnsdlpoadet.Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    lgrvwdmatnsdlpoadet.Columns(2).ColumnEdit = repositorycbodp
                    lgrvwdmatnsdlpoadet.Columns(3).Caption = Holder_Name
                    lgrvwdmatnsdlpoadet.Columns(3).Width = 50
                    lgrvwdmatnsdlpoadet.Columns(3).FieldName = "txtholdername"
                    lgrvwdmatnsdlpoadet.Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    lgrvwdmatnsdlpoadet.Columns(3).ColumnEdit = RepositoryItemTextEdit82
                    lgrvwdmatnsdlpoadet.Columns(4).Caption = POA_REFERENCE
                    lgrvwdmatnsdlpoadet.Columns(4).Width = 50
                    lgrvwdmatnsdlpoadet.Columns(4).FieldName = "txtPOARefno"
                    lgrvwdmatnsdlpoadet.Columns(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    lgrvwdmatnsdlpoadet.Columns(5).Caption = "Effective Date"
                    lgrvwdmatnsdlpoadet.Columns(5).Width = 35
                    lgrvwdmatnsdlpoadet.Columns(5).FieldName = "NSDLCEffectivedate"
                    lgrvwdmatnsdlpoadet.Columns(5).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    lgrvwdmatnsdlpoadet.Columns(5).OptionsColumn.AllowEdit = False
                    lgrvwdmatnsdlpoadet.Columns(6).Caption = "Revoke Dte"
                    lgrvwdmatnsdlpoadet.Columns(6).Width = 35
                    lgrvwdmatnsdlpoadet.Columns(6).FieldName = "NSDLCRevokedate"
                    lgrvwdmatnsdlpoadet.Columns(6).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    lgrvwdmatnsdlpoadet.Columns(6).OptionsColumn.AllowEdit = False
                    lgrvwdmatnsdlpoadet.Columns(7).Caption = "SLst"
                    ' SLst, Ent_by and createdtm are carried in the row but hidden from the user.
                    lgrvwdmatnsdlpoadet.Columns(7).Visible = False
                    lgrvwdmatnsdlpoadet.Columns(7).FieldName = "SLst"
                    lgrvwdmatnsdlpoadet.Columns(8).Caption = "Ent_by"
                    lgrvwdmatnsdlpoadet.Columns(8).Visible = False
                    lgrvwdmatnsdlpoadet.Columns(8).FieldName = "Ent_by"
                    lgrvwdmatnsdlpoadet.Columns(9).Caption = "createdtm"
                    lgrvwdmatnsdlpoadet.Columns(9).FieldName = "createdtm"
                    lgrvwdmatnsdlpoadet.Columns(9).Visible = False
                    lgrvwdmatnsdlpoadet.Columns(9).ColumnEdit = RepositoryItemTextEdit43
                    ' In XtraGrid, setting VisibleIndex to 0 moves the column to the first
                    ' position and makes it visible again, so this line undoes the Visible = False
                    ' two lines earlier; swapping their order changes what the user sees.
                    lgrvwdmatnsdlpoadet.Columns(9).VisibleIndex = 0
                    lgrvwdmatnsdlpoadet.Columns(9).Width = 45
                    lgrvwdmatnsdlpoadet.BestFitColumns()
                    lgrvwdmatnsdlpoadet.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
                    ' The query runs only when the grid has no rows, so a repeat call keeps rows
                    ' already loaded or typed.
                    If lgrvwdmatnsdlpoadet.RowCount = 0 Then
                        str = ""
                        ' dph_name and NSDLPOARefno are aliased to txtholdername and txtPOARefno
                        ' to match the FieldName values of columns 3 and 4. The inner join drops
                        ' any temp row whose POA holder has no matching account in dp_acct_mstr.
                        str = str & vbCrLf & " SELECT NSDLCSLNo,NSDLCtrltype,NSDLPOAHolder,dph_name as txtholdername,NSDLPOARefno as txtPOARefno,NSDLCEffectivedate,NSDLCRevokedate,SLst,ENT_by,createdtm"
                        str = str & vbCrLf & " from DMAT_NSDL_HD_CONTROL_CONFIG_RQ_TMP"
                        str = str & vbCrLf & " inner join dp_acct_mstr on NSDLPOAHolder=DPh_benaccno"
                        If gstrConnectionMode = "<sql-encryption-mode>" Then
                            gstrSqlSalt = CStr(Rnd())
                            str = str & "<salt-separator>" & gstrSqlSalt
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query : " & str)
                            str = CCMService.Common.CommonCryptoEngine.EncryptSql(str, "<sql-encryption-key>")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted query : " & str)
                        End If
                        DtTable = MakeDtTble(str, gCdsConn, msubSoftAuthenticate, gblnCDSCMakerChecker(0), errorMsg, gstrConnectionMode)
                        ' Bound even when the result is empty, so an empty query still replaces
                        ' the grid's data source.
                        loUsrNSDLDetails.grConnsdlpoadet.DataSource = DtTable.DefaultView
                        DtTable = Nothing
                    End If
                    lgrvwdmatnsdlpoadet = Nothing
                Case gPSTR_DMAT_NSDL_COPARCENERS
                    '/////////////////////////////////////////////////////
                    '++ NSDL HOLDER MASTER MODIFICATION CONTROL DETAIL SCREEN GRID DESIGN
                    Dim lgrvwdmatnsdlcoparcener As DevExpress.XtraGrid.Views.Grid.GridView = loUsrNSDLDetails.grvwnsdlcoparcener
                    '* Fields setting grid view
                    lgrvwdmatnsdlcoparcener.Columns(COP_SL_NO).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    lgrvwdmatnsdlcoparcener.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
                    If lgrvwdmatnsdlcoparcener.RowCount = 0 Then
                        str = ""
                        ' NSDLCplDesg is selected twice, once raw and once as designation. SLst
                        ' and ENT_by are qualified with the temp table name so they resolve to
                        ' that table's columns in the join.
                        str = str & vbCrLf & " SELECT NSDLCplSLno,DPcop_Benaccno,DPH_Name as name,NSDLCplDesg,NSDLCplDesg as designation,NSDLCEffectivedate,NSDLCRevokedate,DMAT_NSDL_HD_CONTROL_CONFIG_RQ_TMP.SLst,DMAT_NSDL_HD_CONTROL_CONFIG_RQ_TMP.ENT_by,createdtm"
                        str = str & vbCrLf & " from DMAT_NSDL_HD_CONTROL_CONFIG_RQ_TMP "
                        str = str & vbCrLf & " inner join dp_acct_mstr on DPH_Benaccno=DPcop_Benaccno"
                        If gstrConnectionMode = "<sql-encryption-mode>" Then
                            gstrSqlSalt = CStr(Rnd())
                            str = str & "<salt-separator>" & gstrSqlSalt
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query : " & str)
                            str = CCMService.Common.CommonCryptoEngine.EncryptSql(str, "<sql-encryption-key>")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted query : " & str)
                        End If
                        DtTable = MakeDtTble(str, gCdsConn, msubSoftAuthenticate, gblnCDSCMakerChecker(0), errorMsg, gstrConnectionMode)
                        ' The grid is bound whatever the row count, but it becomes editable only
                        ' when rows exist.
                        loUsrNSDLDetails.grconnsdlcoparcener.DataSource = DtTable.DefaultView
                        If DtTable.Rows.Count > 0 Then
                            loUsrNSDLDetails.grvwnsdlcoparcener.OptionsBehavior.Editable = True
                        End If
                        ' In holder-modify mode the status and audit columns are hidden by name.
                        ' Each named column must exist on the view, or the Catch ends the case
                        ' here.
                        If (gPSTR_DMATNSDLSTYPE = gPSTR_HLDR_MODIFY) Then
                            loUsrNSDLDetails.grvwnsdlcoparcener.Columns("NSDLCplstatus").Visible = False
                            loUsrNSDLDetails.grvwnsdlcoparcener.Columns("NSDLCpl_Entered_by").Visible = False
                            loUsrNSDLDetails.grvwnsdlcoparcener.Columns("NSDLCpl_Modified_by").Visible = False
                            loUsrNSDLDetails.grvwnsdlcoparcener.Columns("NSDLCpl_Verify_by").Visible = False
                            loUsrNSDLDetails.grvwnsdlcoparcener.Columns("NSDLCpl_Verify_dt").Visible = False
                        End If
                        Dim lcName As String, lcValue As String, lcDisplay As String, lcDisplay1 As String
                        ' Each statement refills the four locals and configures one lookup editor.
                        ' Every column receives BoSts as its value and Applicationsno as its
                        ' display field; the names are passed exactly as written.
                        lcName = COP_DESIGNATION : lcValue = BoSts : lcDisplay = "Applicationsno" : lcDisplay1 = "" : SetRepoGridLookupEdit(lcName, lcValue, lcDisplay, lcDisplay1)
                        lcName = " NSDLCplstatus" : lcValue = BoSts : lcDisplay = "Applicationsno" : lcDisplay1 = "" : SetRepoGridLookupEdit(lcName, lcValue, lcDisplay, lcDisplay1)
                        lcName = " NSDLCpl_Entered_by" : lcValue = BoSts : lcDisplay = "Applicationsno" : lcDisplay1 = "" : SetRepoGridLookupEdit(lcName, lcValue, lcDisplay, lcDisplay1)
                        lcName = " NSDLCpl_Modified_by" : lcValue = BoSts : lcDisplay = "Applicationsno" : lcDisplay1 = "" : SetRepoGridLookupEdit(lcName, lcValue, lcDisplay, lcDisplay1)
                        lcName = " NSDLCpl_Verify_by" : lcValue = BoSts : lcDisplay = "Applicationsno" : lcDisplay1 = "" : SetRepoGridLookupEdit(lcName, lcValue, lcDisplay, lcDisplay1)
                        DtTable = Nothing
                    End If
                    lgrvwdmatnsdlcoparcener = Nothing
            End Select
        Catch ex As Exception
            ' Any failure in any branch, whether a bad column, a failed query or a conversion
            ' error, skips the rest of that branch and is reported through CommonFortMessage
            ' instead of propagating to the caller.
            CommonFortMessage(ex, Nothing)
        End Try
    End Sub
End Class
