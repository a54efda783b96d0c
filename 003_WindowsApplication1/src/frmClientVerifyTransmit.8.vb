' Loads the client-verification screen: one main query fills the verification grid, and three more
' queries fill the back-office count grid and two detail grids. Each query's text depends on the
' option lookup (Transmit or the other choice) and on whether the user is the administrator, and
' takes date and maker filters from the form. Each query then goes through the same optional
' encrypt-and-log step before getDatbl runs it, and the results are kept in form-level tables
' (dtGetData, DtBackOff, DtLDCDSL, DtLDNSDL). With Option Compare Text, every `=` and `<>` on
' strings in this file ignores case, so option text, user names and the client-type test match
' regardless of letter case.
Option Compare Text

Imports CCMService.Common

Partial Public Class frmClientVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rebuilds every grid on the form from scratch. It assigns the same local `sql` over and over,
    ''' and each block depends on nothing from the one before it except the form controls and global
    ''' settings. It also resets the marked-row counter, the row labels, the command buttons and
    ''' chkCheck, so callers can treat it as a full refresh.
    ''' </summary>
    Private Sub getData()
        Dim sql As String

        ' The Transmit option lists clients still waiting for verification (VerifiedBy holds a
        ' single space). The other option lists clients whose VerifiedBy is filled in.
        If Me.leOption.Text = OptionText.Transmit Then
            ' This branch is chosen by gblUserID, while the per-row comment lookup and the extra
            ' grid columns further down test gblUserName. The administrator sees every client
            ' flagged VerificationRequired='1' that has no verifier yet. VERIFIER and COMMENTS are
            ' empty literals, so this result has the same column list as the verified-client
            ' query.
            If globalStuff.gblUserID = User.Administrator Then
                sql = String.Empty
                sql += "SELECT A.UID,C.NAME MAKER,'' VERIFIER,A.RECDT,A.CLICODE,A.ACNO,A.NAME,A.MOBILE,E.CTYPE,F.CTYPEDESC,'' COMMENTS,G.LEDGERNAME,H.NAME SALEXEC,B.STAFFNAME " + vbCrLf
                sql += "FROM TBLCLIENTMASTER A,STAFFLOGIN B,TBLUSERMST C,TBLLEGALDOCCLIENT D,TBLNMFCLITYPE E,TBLNMFCLITYPEMST F,FINANCIALLEDGER G,TBLUSERMST H " + vbCrLf
                ' The comma-separated tables joined through these WHERE equalities act as inner
                ' joins. A client with no matching staff login, legal-document row, client type,
                ' ledger or sales-executive user does not appear. A client with two matching
                ' legal-document rows appears twice.
                sql += "WHERE A.VerificationRequired='1' AND A.VerifiedBy=' ' AND A.Created_By=B.UID " + vbCrLf
                sql += "AND A.UID=D.PRODUCTID AND B.AUTHORIZEDBY=C.UID AND D.CLIENTCODE=E.CLIENTCODE AND E.CTYPE=F.CTYPE AND A.CLICODE=G.LEDGERCODE AND A.SalesExecUID=H.UID" + vbCrLf
                sql += ""
                sql += ""
                sql += ""
                sql += ""
                sql += ""
                sql += ""
                sql += ""
                sql += ""
            Else
                sql = String.Empty
                sql += "SELECT A.UID,C.NAME MAKER,'' VERIFIER,A.RECDT,A.CLICODE,A.ACNO,A.NAME,A.MOBILE,E.CTYPE,F.CTYPEDESC,'' COMMENTS,G.LEDGERNAME,H.NAME SALEXEC,B.STAFFNAME " + vbCrLf
                If globalStuff.gblParams(16) = "" Then sql += ""
                sql += "FROM TBLCLIENTMASTER A,STAFFLOGIN B,TBLUSERMST C,TBLLEGALDOCCLIENT D,TBLNMFCLITYPE E,TBLNMFCLITYPEMST F,FINANCIALLEDGER G,TBLUSERMST H " + vbCrLf
                ' Besides the flags the administrator query uses, other users only see clients
                ' whose maker flag MakerCommentF is '1' and whose MakerValidFor is still a single
                ' space.
                sql += "WHERE A.MakerCommentF='1' AND A.MakerValidFor=' ' AND A.VerifiedBy=' ' AND A.Created_By=B.UID " + vbCrLf
                sql += "AND A.VerificationRequired='1' AND A.VerifiedBy=' ' AND A.Created_By=B.UID " + vbCrLf
                sql += "AND A.UID=D.PRODUCTID AND B.AUTHORIZEDBY=C.UID AND D.CLIENTCODE=E.CLIENTCODE AND E.CTYPE=F.CTYPE AND A.CLICODE=G.LEDGERCODE AND A.SalesExecUID=H.UID" + vbCrLf
                sql += ""
                If globalStuff.gblUserName = User.Administrator Then sql += ""
                sql += ""
                If globalStuff.gblUserName = User.Administrator Then
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                End If
                sql += ""
                sql += ""
                sql += ""
                sql += ""
                sql += ""
                sql += ""
                sql += ""
                If globalStuff.gblUserName = User.Administrator Then
                    sql += ""
                    sql += ""
                End If
                If globalStuff.gblCompany = CompanyType.Alternate And globalStuff.gblParams(16) = "" Then
                    sql += ""
                    sql += ""
                    sql += GetSqlCondition("", "")
                End If
                sql += ""
            End If

            ' The date range is added only for Transmit, and only when both pickers hold text.
            ' Both bounds are inclusive and compared against the text as typed, so the database's
            ' reading of that text decides the range. Doubling any quote keeps the value inside
            ' its literal.
            If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                sql = sql + " AND A.RECDT>='" + ddpfromdt.Text.Replace("'", "''") + "'"
                sql = sql + " AND A.RECDT<='" + ddptodt.Text.Replace("'", "''") + "'"
            End If

        Else

            ' Here the administrator sees verified clients: either maker flag '2' with
            ' MakerValidFor other than 'Bad Reference', or maker flag '3'. COMMENTS is taken from
            ' A.VerifyCommentF instead of a blank literal.
            If globalStuff.gblUserID = User.Administrator Then
                sql = String.Empty
                sql += "SELECT A.UID,C.NAME MAKER,I.NAME VERIFIER,A.RECDT,A.CLICODE,A.ACNO,A.NAME,A.MOBILE,E.CTYPE,F.CTYPEDESC,A.VerifyCommentF COMMENTS,G.LEDGERNAME,H.NAME SALEXEC,B.STAFFNAME " + vbCrLf
                sql += "FROM TBLCLIENTMASTER A,STAFFLOGIN B,TBLUSERMST C,TBLLEGALDOCCLIENT D,TBLNMFCLITYPE E,TBLNMFCLITYPEMST F,FINANCIALLEDGER G,TBLUSERMST H,TBLUSERMST I " + vbCrLf
                sql += "WHERE ((A.MakerCommentF='2' AND A.MakerValidFor<>'Bad Reference') OR A.MakerCommentF='3') AND A.VerificationRequired='1' AND A.VerifiedBy<>' ' AND A.Created_By=B.UID " + vbCrLf
                sql += "AND A.UID=D.PRODUCTID AND B.AUTHORIZEDBY=C.UID AND D.CLIENTCODE=E.CLIENTCODE AND E.CTYPE=F.CTYPE AND A.CLICODE=G.LEDGERCODE AND A.SalesExecUID=H.UID" + vbCrLf
                sql += ""
                sql += ""
                sql += ""
                sql += ""
                sql += ""
                sql += ""
            Else
                sql = String.Empty
                sql += "SELECT A.UID,C.NAME MAKER,'' VERIFIER,A.RECDT,A.CLICODE,A.ACNO,A.NAME,A.MOBILE,E.CTYPE,F.CTYPEDESC,'' COMMENTS,G.LEDGERNAME,H.NAME SALEXEC,B.STAFFNAME " + vbCrLf
                If globalStuff.gblParams(16) = "" Then sql += ""
                sql += "FROM TBLCLIENTMASTER A,STAFFLOGIN B,TBLUSERMST C,TBLLEGALDOCCLIENT D,TBLNMFCLITYPE E,TBLNMFCLITYPEMST F,FINANCIALLEDGER G,TBLUSERMST H " + vbCrLf
                ' Non-administrators in this branch also need MakerValidFor to still be a single
                ' space. They get blank VERIFIER and COMMENTS columns, like the Transmit list.
                sql += "WHERE ((A.MakerCommentF='2' AND A.MakerValidFor<>'Bad Reference') OR A.MakerCommentF='3') AND A.MakerValidFor=' ' AND A.VerifiedBy<>' ' AND A.Created_By=B.UID " + vbCrLf
                sql += "AND A.VerificationRequired='1' AND A.VerifiedBy<>' ' AND A.Created_By=B.UID " + vbCrLf
                sql += "AND A.UID=D.PRODUCTID AND B.AUTHORIZEDBY=C.UID AND D.CLIENTCODE=E.CLIENTCODE AND E.CTYPE=F.CTYPE AND A.CLICODE=G.LEDGERCODE AND A.SalesExecUID=H.UID" + vbCrLf
                sql += ""
                If globalStuff.gblUserName = User.Administrator Then sql += ""
                sql += ""
                If globalStuff.gblUserName = User.Administrator Then
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                    sql += ""
                End If
                sql += ""
                sql += ""
                sql += ""
                sql += ""
                If globalStuff.gblUserName = User.Administrator Then
                    sql += ""
                    sql += ""
                End If
                sql += ""
            End If

        End If

        If sql.ToString.Trim <> "" And globalStuff.gblParams(16) = "" Then
            sql += ""
            sql += ""
            sql += ""
            sql += ""
        End If

        ' The maker filter is an exact match on the maker's name, after trimming and after
        ' doubling quotes. For example, O'Neil becomes C.NAME='O''Neil'. Text comparison in SQL
        ' still follows the database collation, not Option Compare Text.
        If ctxtMaker.Text.Trim <> "" Then
            sql = sql + " AND C.NAME='" + ctxtMaker.Text.Trim.Replace("'", "''") + "' "
        End If

        ' ORDER BY has to be the last clause. Any new filter for the main query must be added
        ' above this line, or the SQL will not parse.
        If sql.ToString.Trim <> "" Then
            sql += " ORDER BY A.RECDT "
        End If

        ' When AllowEncryption is 1, a marker line carrying a fresh Rnd() value is appended, and
        ' the plain text is logged. The whole text is then encrypted with
        ' CommonCryptoEngine.EncryptSql and logged again. getDatbl receives the same flag so the
        ' two stay in agreement. This exact block is repeated before each of the four getDatbl
        ' calls.
        If AllowEncryption = 1 Then
            PublicRNDNumber = Rnd()
            sql = sql + vbCrLf + "ENCRYPTION_KEY::" + PublicRNDNumber
            Logger.WriteLog(LogCategory.Sql, "Base Query:" + vbCrLf + sql)
            sql = CommonCryptoEngine.EncryptSql(sql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Sql, "Encrypted Query:" + vbCrLf + sql)
        End If

        Dim strErr As String
        ' The result goes into the form field dtGetData, which can come back as Nothing. Every
        ' later use checks for Nothing before touching rows or columns.
        dtGetData = getDatbl(sql, adminServer, adminServerPort, gblDatabase(0), strErr, AllowEncryption)

        ' For the administrator, each row whose client type equals 2 has its COMMENTS cell
        ' replaced by a lookup. This costs one extra round trip per matching row, so load time
        ' grows with the number of type-2 clients.
        If globalStuff.gblUserName = User.Administrator AndAlso dtGetData IsNot Nothing Then
            Dim i As Integer

            For i = 0 To dtGetData.Rows.Count - 1
                Dim UID As String = dtGetData.Rows(i).Item(OVETransmitColumn.ProductId).ToString
                Dim cliType As String = dtGetData.Rows(i).Item(OVETransmitColumn.CliType).ToString
                Dim CommentsF As String = dtGetData.Rows(i).Item(OVETransmitColumn.Comments).ToString

                ' cliType holds the cell as text. Comparing it with the number 2 makes VB convert
                ' it to a number, so "2" and "2.0" both match.
                If cliType = 2 Then
                    sql = String.Empty
                    ' TOP 1 with ORDER BY CREATED_DT DESC picks the newest comment for this client
                    ' whose flag differs from the client type. For example, UID AB12 with type 2
                    ' gives PRODUCTID='AB12' AND COMMENTSF<>'2', newest first.
                    sql = sql + "SELECT TOP 1 PKID,COMMENTSF,COMMENTS,CREATED_BY,CREATED_DT FROM TBLCLIENTCOMMENTSD WHERE PRODUCTID='" + UID.Trim.Replace("'", "''") + "' AND COMMENTSF<>'" + cliType.Trim.Replace("'", "''") + "' ORDER BY CREATED_DT DESC"

                    If AllowEncryption = 1 Then
                        PublicRNDNumber = Rnd()
                        sql = sql + vbCrLf + "ENCRYPTION_KEY::" + PublicRNDNumber
                        Logger.WriteLog(LogCategory.Sql, "Base Query:" + vbCrLf + sql)
                        sql = CommonCryptoEngine.EncryptSql(sql, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Sql, "Encrypted Query:" + vbCrLf + sql)
                    End If

                    Dim objValidate = New clsValidate
                    Dim tmpstr = objValidate.GetRecord(sql, CInt(AllowEncryption))

                    ' The value is written straight into the DataTable. The grid is bound to its
                    ' DefaultView, so the grid shows the new text.
                    dtGetData.Rows(i).Item(OVETransmitColumn.Comments) = tmpstr
                End If
            Next
        End If

        If dtGetData IsNot Nothing Then
            If dtGetData.Rows.Count > 0 Then
                ' Binding to DefaultView lets the grid's sorting and filtering act on the view
                ' while the underlying rows keep their query order.
                Me.grConVerifyClient.DataSource = dtGetData.DefaultView

                With grVwVerifyClient
                    ' Columns are addressed by the OVETransmitColumn constants. The grid must
                    ' expose every column named in this block, so any change to the SELECT lists
                    ' above has to keep these names available.
                    .Columns(OVETransmitColumn.Uid).OptionsColumn.AllowEdit = False
                    .Columns(OVETransmitColumn.Clicode).OptionsColumn.AllowEdit = False

                    ' Uid is placed first, and the rest are numbered 1 to 8 further down. The
                    ' administrator also gets CreatedBy and CreatedDt at 9 and 10. LedgerName,
                    ' CityName and Mobile are hidden even though the query returns them.
                    .Columns(OVETransmitColumn.Uid).VisibleIndex = 0
                    .Columns(OVETransmitColumn.Maker).Visible = True
                    .Columns(OVETransmitColumn.Maker).OptionsColumn.AllowEdit = True
                    .Columns(OVETransmitColumn.Verifier).Visible = True
                    .Columns(OVETransmitColumn.Verifier).OptionsColumn.AllowEdit = True
                    .Columns(OVETransmitColumn.RecDt).Visible = True
                    .Columns(OVETransmitColumn.RecDt).OptionsColumn.AllowEdit = False
                    .Columns(OVETransmitColumn.SaleExec).Visible = True
                    .Columns(OVETransmitColumn.StaffName).Visible = True

                    ' The audit columns follow gblUserName, not the gblUserID test used when
                    ' choosing the query.
                    If globalStuff.gblUserName = User.Administrator Then
                        .Columns(OVETransmitColumn.CreatedBy).Visible = True
                        .Columns(OVETransmitColumn.CreatedDt).Visible = True
                    End If

                    .Columns(OVETransmitColumn.Comments).Visible = True
                    .Columns(OVETransmitColumn.Comments).OptionsColumn.AllowEdit = False
                    .Columns(OVETransmitColumn.Status).Visible = True
                    .Columns(OVETransmitColumn.Status).OptionsColumn.AllowEdit = False

                    .Columns(OVETransmitColumn.LedgerName).Visible = False
                    .Columns(OVETransmitColumn.CityName).Visible = False
                    .Columns(OVETransmitColumn.Mobile).Visible = False

                    .Columns(OVETransmitColumn.Clicode).VisibleIndex = 1
                    .Columns(OVETransmitColumn.Maker).VisibleIndex = 2
                    .Columns(OVETransmitColumn.Verifier).VisibleIndex = 3
                    .Columns(OVETransmitColumn.RecDt).VisibleIndex = 4
                    .Columns(OVETransmitColumn.SaleExec).VisibleIndex = 5
                    .Columns(OVETransmitColumn.StaffName).VisibleIndex = 6
                    .Columns(OVETransmitColumn.Comments).VisibleIndex = 7
                    .Columns(OVETransmitColumn.Status).VisibleIndex = 8

                    If globalStuff.gblUserName = User.Administrator Then
                        .Columns(OVETransmitColumn.CreatedBy).VisibleIndex = 9
                        .Columns(OVETransmitColumn.CreatedDt).VisibleIndex = 10
                    End If

                    .ShowFindPanel()
                    .OptionsMenu.EnableColumnMenu = True

                End With

                ' Users may sort, filter and group, but cannot drag columns. This keeps the fixed
                ' order set above.
                With grVwVerifyClient.OptionsCustomization
                    .AllowColumnMoving = False
                    .AllowSort = True
                    .AllowFilter = True
                    .AllowGroup = True
                End With

                Dim i As Integer
                ' Every column, including hidden ones, gets a checked-list filter popup. A user
                ' can tick several values instead of typing a condition.
                For i = 0 To grVwVerifyClient.Columns.Count - 1
                    grVwVerifyClient.Columns(i).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                Next

                ' Whole-row multi-selection is switched on. The "No. of Rows marked" label and
                ' mncount are reset below, so the marking always starts from zero after a load.
                With grVwVerifyClient.OptionsSelection
                    .MultiSelect = True
                    .MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
                End With

                grVwVerifyClient.OptionsView.ShowAutoFilterRow = True
                grConVerifyClient.EndUpdate()

            Else
                ' A query that returns no rows clears the grid, so rows from an earlier load are
                ' not left showing.
                grConVerifyClient.DataSource = Nothing
            End If
        Else
            grConVerifyClient.DataSource = Nothing
        End If

        ' The total falls back to "0" when the query returned Nothing, which keeps the label valid
        ' on failure.
        Dim ZongC = If(dtGetData IsNot Nothing, dtGetData.Rows.Count.ToString, "0")

        lblText1.Text = "Total Rows: " + ZongC
        ' The label and mncount are both reset to zero here, so the displayed marked count matches
        ' the counter after every reload.
        lblText2.Text = "No. of Rows marked: " + CStr(0)

        mncount = 0

        ' After a load, Refresh is disabled and Save, Excel and Exit are enabled.
        cmdRefresh.Enabled = False
        cmdSave.Enabled = True
        cmdExcel.Enabled = True
        cmdExit.Enabled = True

        ' Header captions are set on the DataTable columns from OVETransmitHeader. This happens
        ' only when a table came back, because with Nothing there are no columns to label.
        If dtGetData IsNot Nothing Then
        dtGetData.Columns(OVETransmitColumn.Uid).Caption = OVETransmitHeader.Uid
        dtGetData.Columns(OVETransmitColumn.Clicode).Caption = OVETransmitHeader.Clicode
        dtGetData.Columns(OVETransmitColumn.Verifier).Caption = OVETransmitHeader.Verifier
        dtGetData.Columns(OVETransmitColumn.Acno).Caption = OVETransmitHeader.Acno
        dtGetData.Columns(OVETransmitColumn.Maker).Caption = OVETransmitHeader.Maker
        dtGetData.Columns(OVETransmitColumn.Name).Caption = OVETransmitHeader.CustomerName
        dtGetData.Columns(OVETransmitColumn.RecDt).Caption = OVETransmitHeader.RecDt
        dtGetData.Columns(OVETransmitColumn.CityName).Caption = OVETransmitHeader.CityType
        dtGetData.Columns(OVETransmitColumn.ProductId).Caption = OVETransmitHeader.ProductId
        dtGetData.Columns(OVETransmitColumn.Mobile).Caption = OVETransmitHeader.Mobile
        dtGetData.Columns(OVETransmitColumn.SaleExec).Caption = OVETransmitHeader.SaleExec
        dtGetData.Columns(OVETransmitColumn.CliType).Caption = OVETransmitHeader.CliType
        dtGetData.Columns(OVETransmitColumn.StaffName).Caption = OVETransmitHeader.StaffName
        dtGetData.Columns(OVETransmitColumn.Comments).Caption = OVETransmitHeader.Comments
        dtGetData.Columns(OVETransmitColumn.Status).Caption = OVETransmitHeader.Status
        End If

        ' This is the back-office count query. ZONGA counts the rows that survive the joins, so a
        ' client can count twice or not at all. ZONGB counts pending clients in TBLCLIENTMASTER
        ' alone. For example, 40 against 45 shows how far the joins change the count.
        If globalStuff.gblUserID = User.Administrator Then
            sql = String.Empty
            sql += "SELECT COUNT(A.UID) ZONGA,(SELECT COUNT(UID) FROM TBLCLIENTMASTER WHERE VERIFICATIONREQUIRED='1' AND VERIFIEDBY=' ') ZONGB " + vbCrLf
            sql += "FROM TBLCLIENTMASTER A," + vbCrLf
            sql += "STAFFLOGIN B,TBLUSERMST C,TBLLEGALDOCCLIENT D,TBLNMFCLITYPE E,TBLNMFCLITYPEMST F,FINANCIALLEDGER G,TBLUSERMST H " + vbCrLf
            sql += "WHERE A.VerificationRequired='1' AND A.VerifiedBy=' ' AND A.Created_By=B.UID " + vbCrLf
            sql += "AND A.UID=D.PRODUCTID AND B.AUTHORIZEDBY=C.UID AND D.CLIENTCODE=E.CLIENTCODE AND E.CTYPE=F.CTYPE AND A.CLICODE=G.LEDGERCODE AND A.SalesExecUID=H.UID" + vbCrLf
            sql += ""
            sql += ""
            sql += ""
            sql += ""
            sql += ""
            sql += ""
            sql += ""
            sql += ""

            ' The date range is appended to the outer WHERE only, so it narrows ZONGA while the
            ' ZONGB subquery stays unfiltered.
            If Me.leOption.Text = OptionText.Transmit Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    sql += ""
                    sql = sql + " AND A.RECDT>='" + ddpfromdt.Text.Replace("'", "''") + "'"
                    sql = sql + " AND A.RECDT<='" + ddptodt.Text.Replace("'", "''") + "'"
                End If
            Else
                sql += ""
            End If
            sql += ""
        Else
            sql = String.Empty
            ' The non-administrator count uses the maker-flag conditions from the main
            ' non-administrator Transmit query, both inside the ZONGB subquery and in the outer
            ' WHERE.
            sql += "SELECT COUNT(A.UID) ZONGA,(SELECT COUNT(UID) FROM TBLCLIENTMASTER WHERE MakerCommentF='1' AND MakerValidfor=' ' AND VerifiedBy=' ') ZONGB " + vbCrLf
            sql += "FROM TBLCLIENTMASTER A," + vbCrLf
            sql += "STAFFLOGIN B,TBLUSERMST C,TBLLEGALDOCCLIENT D,TBLNMFCLITYPE E,TBLNMFCLITYPEMST F,FINANCIALLEDGER G,TBLUSERMST H " + vbCrLf
            sql += "WHERE A.MakerCommentF='1' AND A.MakerValidFor=' ' AND A.VerifiedBy=' ' AND A.Created_By=B.UID " + vbCrLf
            sql += "AND A.UID=D.PRODUCTID AND B.AUTHORIZEDBY=C.UID AND D.CLIENTCODE=E.CLIENTCODE AND E.CTYPE=F.CTYPE AND A.CLICODE=G.LEDGERCODE AND A.SalesExecUID=H.UID" + vbCrLf
            sql += ""
            sql += ""
            sql += ""
            sql += ""
            sql += ""
            sql += ""

            If Me.leOption.Text = OptionText.Transmit Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    sql += ""
                    sql = sql + " AND A.RECDT>='" + ddpfromdt.Text.Replace("'", "''") + "'"
                    sql = sql + " AND A.RECDT<='" + ddptodt.Text.Replace("'", "''") + "'"
                End If
            Else
                sql += ""
            End If
            sql += ""
        End If

        If AllowEncryption = 1 Then
            PublicRNDNumber = Rnd()
            sql = sql + vbCrLf + "ENCRYPTION_KEY::" + PublicRNDNumber
            Logger.WriteLog(LogCategory.Sql, "Base Query:" + vbCrLf + sql)
            sql = CommonCryptoEngine.EncryptSql(sql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Sql, "Encrypted Query:" + vbCrLf + sql)
        End If

        ' DtBackOff is bound only when it has rows. When the result is Nothing or empty,
        ' GrConLDBackOffice keeps whatever it showed before.
        DtBackOff = getDatbl(sql, adminServer, adminServerPort, gblDatabase(0), strErr, AllowEncryption)

        If DtBackOff IsNot Nothing Then
            If DtBackOff.Rows.Count > 0 Then
                GrConLDBackOffice.DataSource = DtBackOff.DefaultView
                GrConLDBackOffice.DataSource = DtBackOff.DefaultView

                GrToolTip(GrVwLDBackOffice)
            End If

        End If

        ' This is the first detail query. ROW_NUMBER partitioned by A.UID, together with the outer
        ' ROWNUM=1, keeps one row per client even when phone or address joins produce several.
        ' Which row survives is decided by the order UID, CLICODE, ACNO, AUTHORIZEDBY.
        If globalStuff.gblUserID = User.Administrator Then
            sql = String.Empty
            sql += "SELECT A.* " + vbCrLf
            ' The administrator version reads the address from TBLPRMNTTRNSADDRESS and skips
            ' client types whose GmtFlag is '1'.
            sql += "FROM (SELECT G.UID,I.NAME VRF,B.AADHAR,C.NAME MKR,D.NAME SLEXEC,A.CLICODE,A.ACNO,A.NAME,H.MOBILE,J.CTYPE,K.CTYPEDESC,A.RECDT,G.AUM,G.DDPDT,L.LEDGERNAME,A.EMAIL, " + vbCrLf
            sql += "(SELECT CITYNAME FROM TBLCITY WHERE CITYCODE=M.CITYCODE) CITYNM,M.ADD1,FACM,M.ADD2,FRM,M.ADD3,M.CITYCODE,M.STATECODE,M.PIN,  " + vbCrLf
            sql += "ROW_NUMBER() OVER(PARTITION BY A.UID ORDER BY A.UID,A.CLICODE,A.ACNO,C.AUTHORIZEDBY) AS ROWNUM " + vbCrLf
            sql += "FROM TBLCLIENTMASTER A,STAFFLOGIN B,TBLUSERMST C,TBLUSERMST D,TBLLEGALDOCCLIENT G,TBLPHONEDTL H,TBLNMFCLITYPE J,TBLNMFCLITYPEMST K,FINANCIALLEDGER L,TBLUSERMST I,TBLPRMNTTRNSADDRESS M 	   " + vbCrLf
            sql += "WHERE A.Created_by=B.UID AND B.AUTHORIZEDBY=C.UID AND A.SalesExecUID=D.UID AND A.UID=G.PRODUCTID AND A.UID=H.PRODUCTID AND G.CLIENTCODE=J.CLIENTCODE AND J.CTYPE=K.CTYPE AND A.CLICODE=L.LEDGERCODE AND A.UID=M.PRODUCTID AND A.VERIFIEDBY=I.UID " + vbCrLf
            sql += "AND K.GmtFlag<>'1') A WHERE ROWNUM=1 " + vbCrLf
            sql += ""
            sql += ""
            sql += ""
            sql += ""
            sql += ""
            sql += ""
            sql += ""

            ' The date filter follows WHERE ROWNUM=1, so it tests the RECDT carried out of the
            ' derived table A.
            If Me.leOption.Text = OptionText.Transmit Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    sql += ""
                    sql = sql + " AND A.RECDT>='" + ddpfromdt.Text.Replace("'", "''") + "'"
                    sql = sql + " AND A.RECDT<='" + ddptodt.Text.Replace("'", "''") + "'"
                End If
            Else
                sql += ""
            End If
            sql += ""
            sql += " ORDER BY A.UID"
        Else
            sql = String.Empty
            sql += "SELECT A.* " + vbCrLf
            sql += "FROM (SELECT G.UID,I.NAME VRF,B.AADHAR,C.NAME MKR,D.NAME SLEXEC,A.CLICODE,A.ACNO,A.NAME,H.MOBILE,J.CTYPE,K.CTYPEDESC,A.RECDT,G.AUM,G.DDPDT,L.LEDGERNAME,A.EMAIL, " + vbCrLf
            ' The non-administrator version takes the correspondence address columns straight from
            ' TBLCLIENTMASTER, renaming them to match the administrator's ADD1, ADD2, ADD3 and
            ' PIN. It skips GmtFlag '2'.
            sql += "(SELECT CITYNAME FROM TBLCITY WHERE CITYCODE=A.CORADDCITY) CITYNM,A.CORADDLINE1 ADD1,A.CORADDLINE2 ADD2,A.CORADDLINE3 ADD3,A.CORADDCITY,A.CORADDSTATE,A.CORADDPINCODE PIN, " + vbCrLf
            sql += "ROW_NUMBER() OVER(PARTITION BY A.UID ORDER BY A.UID,A.CLICODE,A.ACNO,C.AUTHORIZEDBY) AS ROWNUM " + vbCrLf
            sql += "FROM TBLCLIENTMASTER A,STAFFLOGIN B,TBLUSERMST C,TBLUSERMST D,TBLLEGALDOCCLIENT G,TBLPHONEDTL H,TBLNMFCLITYPE J,TBLNMFCLITYPEMST K,FINANCIALLEDGER L,TBLUSERMST I 	   " + vbCrLf
            ' Joining A.VERIFIEDBY to I.UID means only clients whose verifier exists in TBLUSERMST
            ' are listed.
            sql += "WHERE A.Created_by=B.UID AND B.AUTHORIZEDBY=C.UID AND A.SalesExecUID=D.UID AND A.UID=G.PRODUCTID AND A.UID=H.PRODUCTID AND G.CLIENTCODE=J.CLIENTCODE AND J.CTYPE=K.CTYPE AND A.CLICODE=L.LEDGERCODE AND A.VERIFIEDBY=I.UID " + vbCrLf
            sql += "AND K.GmtFlag<>'2') A WHERE ROWNUM=1 " + vbCrLf
            sql += ""
            sql += ""
            sql += ""
            sql += ""
            sql += ""
            sql += ""

            If Me.leOption.Text = OptionText.Transmit Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    sql += ""
                    sql = sql + " AND A.RECDT>='" + ddpfromdt.Text.Replace("'", "''") + "'"
                    sql = sql + " AND A.RECDT<='" + ddptodt.Text.Replace("'", "''") + "'"
                End If
            Else
                sql += ""
            End If
            sql += ""
            sql += " ORDER BY A.UID"
        End If

        If AllowEncryption = 1 Then
            PublicRNDNumber = Rnd()
            sql = sql + vbCrLf + "ENCRYPTION_KEY::" + PublicRNDNumber
            Logger.WriteLog(LogCategory.Sql, "Base Query:" + vbCrLf + sql)
            sql = CommonCryptoEngine.EncryptSql(sql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Sql, "Encrypted Query:" + vbCrLf + sql)
        End If

        ' DtLDCDSL is bound only when it has rows. As with the back-office grid, GrConLDCDSL is
        ' otherwise left as it was.
        DtLDCDSL = getDatbl(sql, adminServer, adminServerPort, gblDatabase(0), strErr, AllowEncryption)

        If DtLDCDSL IsNot Nothing Then
            If DtLDCDSL.Rows.Count > 0 Then
                GrConLDCDSL.DataSource = DtLDCDSL.DefaultView
                GrToolTip(GrVwLDCDSL)
            End If
        End If


        ' This is the second detail query. It extends the first one with beneficiary fields from
        ' TBLCLIENTMASTER_BENF (F), DP account fields from TBLDPACMST (N) and a second ledger name
        ' (O, as BENCODE).
        If globalStuff.gblUserID = User.Administrator Then
            sql = String.Empty
            sql += "SELECT A.* " + vbCrLf
            sql += "FROM (SELECT G.UID,B.AADHAR,I.NAME VRF,C.NAME MKR,D.NAME SLEXEC,A.CLICODE,A.ACNO,A.NAME,H.MOBILE,J.CTYPE,K.CTYPEDESC,A.RECDT,G.AUM,G.DDPDT,L.LEDGERNAME,A.EMAIL, " + vbCrLf
            sql += "(SELECT CITYNAME FROM TBLCITY WHERE CITYCODE=M.CITYCODE) CITYNM,M.ADD1,FACM,M.ADD2,FRM,M.ADD3,M.CITYCODE,M.STATECODE,M.PIN, " + vbCrLf
            ' The NSDLBANKNM, CITYNM1 and STATENM columns are each filled by a scalar subquery
            ' that looks up a name from a code on N or F.
            sql += "(SELECT DMATNAME FROM DEMATMASTER WHERE DMATAC=N.ACNO) NSDLBANKNM,F.BNFNAME,F.HOLDING,F.ADD1 BNFADD1,F.ADD2 BNFADD2,F.ADD3 BNFADD3,F.LOCATION,F.PIN BNFPIN,F.TAXSTATUS,F.SALUTATION,N.CLIENTNAME,F.FACBNF,F.PRTG,O.LEDGERNAME BENCODE, " + vbCrLf
            sql += "(SELECT CITYNAME FROM TBLCITY WHERE CITYCODE=F.CITYCODE) CITYNM1,N.DPACNT,N.DPID,N.CLIENTID,F.UID UIDB,F.LID,F.BANKNAME,F.ACNO BNFACNO,F.ACTYPE,F.EMAIL BNFEMAIL,F.AADHAR BNFAADHAR,  " + vbCrLf
            sql += "(SELECT STATENAME FROM TBLSTATE WHERE STATECODE=F.STATECODE) STATENM,F.MICRCODE,F.IFSCCODE,F.TXTCAT,F.ISFACTA,F.ISECCONSENT,F.ISCRS,F.MSTRNT,F.ISVIRTUAL,  " + vbCrLf
            sql += "F.LEISTATUS,F.LEISTATUSCODE,F.LEISTATUSBY, " + vbCrLf
            sql += "ROW_NUMBER() OVER(PARTITION BY A.UID ORDER BY A.UID,A.CLICODE,A.ACNO,C.AUTHORIZEDBY) AS ROWNUM " + vbCrLf
            sql += "FROM TBLCLIENTMASTER A,STAFFLOGIN B,TBLUSERMST C,TBLUSERMST D,TBLLEGALDOCCLIENT G,TBLPHONEDTL H,TBLNMFCLITYPE J,TBLNMFCLITYPEMST K,FINANCIALLEDGER L,TBLUSERMST I,TBLPRMNTTRNSADDRESS M,TBLCLIENTMASTER_BENF F,TBLDPACMST N,FINANCIALLEDGER O  	   " + vbCrLf
            sql += ""
            sql += "AND K.GmtFlag<>'2') A WHERE ROWNUM=1 " + vbCrLf
            sql += "ORDER BY A.UID"
            sql += ""
            sql += ""
            sql += ""
            sql += ""

            If Me.leOption.Text = OptionText.Transmit Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    sql += ""
                    sql = sql + " AND A.RECDT>='" + ddpfromdt.Text.Replace("'", "''") + "'"
                    sql = sql + " AND A.RECDT<='" + ddptodt.Text.Replace("'", "''") + "'"
                End If
            Else
                sql += ""
            End If
            sql += ""
        Else
            sql = String.Empty
            sql += "SELECT A.* " + vbCrLf
            sql += "FROM (SELECT G.UID,B.AADHAR,I.NAME VRF,C.NAME MKR,D.NAME SLEXEC,A.CLICODE,A.ACNO,A.NAME,H.MOBILE,J.CTYPE,K.CTYPEDESC,A.RECDT,G.AUM,G.DDPDT,L.LEDGERNAME,A.EMAIL, " + vbCrLf
            sql += "(SELECT CITYNAME FROM TBLCITY WHERE CITYCODE=M.CITYCODE) CITYNM,M.ADD1,FACM,M.ADD2,FRM,M.ADD3,M.CITYCODE,M.STATECODE,M.PIN, " + vbCrLf
            sql += "(SELECT DMATNAME FROM DEMATMASTER WHERE DMATAC=N.ACNO) NSDLBANKNM,F.BNFNAME,F.HOLDING,F.ADD1 BNFADD1,F.ADD2 BNFADD2,F.ADD3 BNFADD3,F.LOCATION,F.PIN BNFPIN,F.TAXSTATUS,F.SALUTATION,N.CLIENTNAME,F.FACBNF,F.PRTG,O.LEDGERNAME BENCODE, " + vbCrLf
            sql += "(SELECT CITYNAME FROM TBLCITY WHERE CITYCODE=F.CITYCODE) CITYNM1,N.DPACNT,N.DPID,N.CLIENTID,F.UID UIDB,F.LID,F.BANKNAME,F.ACNO BNFACNO,F.ACTYPE,F.EMAIL BNFEMAIL,F.AADHAR BNFAADHAR,  " + vbCrLf
            sql += "(SELECT STATENAME FROM TBLSTATE WHERE STATECODE=F.STATECODE) STATENM,F.MICRCODE,F.IFSCCODE,F.TXTCAT,F.ISFACTA,F.ISECCONSENT,F.ISCRS,F.MSTRNT,F.ISVIRTUAL,  " + vbCrLf
            sql += "F.LEISTATUS,F.LEISTATUSCODE,F.LEISTATUSBY, " + vbCrLf
            sql += "FROM TBLCLIENTMASTER A,STAFFLOGIN B,TBLUSERMST C,TBLUSERMST D,TBLLEGALDOCCLIENT G,TBLPHONEDTL H,TBLNMFCLITYPE J,TBLNMFCLITYPEMST K,FINANCIALLEDGER L,TBLUSERMST I,TBLPRMNTTRNSADDRESS M,TBLCLIENTMASTER_BENF F,TBLDPACMST N,FINANCIALLEDGER O  	   " + vbCrLf
            sql += ""
            sql += "AND K.GmtFlag<>'2') A WHERE ROWNUM=1 " + vbCrLf
            sql += "ORDER BY A.UID"
            sql += ""
            sql += ""
            sql += ""

            If Me.leOption.Text = OptionText.Transmit Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    sql += ""
                    sql = sql + " AND A.RECDT>='" + ddpfromdt.Text.Replace("'", "''") + "'"
                    sql = sql + " AND A.RECDT<='" + ddptodt.Text.Replace("'", "''") + "'"
                End If
            Else
                sql += ""
            End If
            sql += ""
        End If

        If AllowEncryption = 1 Then
            PublicRNDNumber = Rnd()
            sql = sql + vbCrLf + "ENCRYPTION_KEY::" + PublicRNDNumber
            Logger.WriteLog(LogCategory.Sql, "Base Query:" + vbCrLf + sql)
            sql = CommonCryptoEngine.EncryptSql(sql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Sql, "Encrypted Query:" + vbCrLf + sql)
        End If

        ' DtLDNSDL is bound to GrConLDNSDL only when it has rows, and the same tooltip helper is
        ' applied as for the other detail grids.
        DtLDNSDL = getDatbl(sql, adminServer, adminServerPort, gblDatabase(0), strErr, AllowEncryption)

        If DtLDNSDL IsNot Nothing Then
            If DtLDNSDL.Rows.Count > 0 Then
                GrConLDNSDL.DataSource = DtLDNSDL.DefaultView
                GrToolTip(GrVwLDNSDL)
            End If
        End If

        ' chkCheck is cleared as the last step of each load, after all four grids have been
        ' handled.
        chkCheck = ""

    End Sub

End Class
