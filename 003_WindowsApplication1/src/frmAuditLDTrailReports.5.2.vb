' Builds and runs an Oracle query that lists client brokerage changes recorded in audit tables
' read over a database link, then shows the result in a read-only grid. The form's options pick
' the source: either one of five audit tables chosen by the report-type combo, or, with the
' all-reports box checked, a UNION of all five, each tagged by a literal type column. Every select
' joins the audit rows to the product, client and local master tables. It keeps only rows whose
' brokerage code or validity date changed, and it is limited by the from/to dates and, optionally,
' by maker and account code. The returned table is held in moGridSet and bound to the grid,
' mDataexists records whether rows came back, and the freeze-column combo receives the column
' names. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraReports.UI
Imports System.drawing
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.Spreadsheet
Imports System.Security.Cryptography
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmAuditLDTrailReports
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rebuilds the report from scratch on each call. It assembles one SQL string in lcSqlStr,
    ''' hands it to LD_DataTable, then binds, sizes and locks the returned table's columns. Its
    ''' results are the bound grid, moGridSet and mDataexists, which other code on the form can read
    ''' after it returns. Any exception while building, querying or binding goes to CatchOperations
    ''' together with this form.
    ''' </summary>
    Private Sub FillLDClBrokDetails()
        Dim lcSqlStr As String
        Dim lcErrStr, lcOprName, lcAccountCode As String
        Dim i As Integer
        ' The wait cursor is set before the Try, and each normal exit path below puts the arrow
        ' back, including the early Exit Sub taken when no rows come back.
        Me.Cursor = Cursors.WaitCursor
        Try
            lcSqlStr = ""
            lcErrStr = ""
            lcOprName = ""
            lcAccountCode = ""
            ' Unbinding the grid and dropping the previous table first means a failed or empty
            ' query does not leave the last report on screen.
            Me.grAuditBankDetails.DataSource = ""
            moGridSet = Nothing
            ' Unchecked builds one select from the audit table chosen by the report type. Checked
            ' builds all five selects joined by UNION, and each one carries its own date, operator
            ' and account filters.
            If Me.nchkReportonAll.CheckState = CheckState.Unchecked Then
                ' SelectedIndex 0 to 4 map, in order, to the carry-forward, delivery,
                ' extra-charge, jobbing and turnover audit tables, so this order must match the
                ' order of the combo's items.
                Select Case ccboReportType.SelectedIndex
                    Case 0
                        lcSqlStr = ""
                        ' Client code and name are trimmed for display. All five report types
                        ' return the same seventeen columns in the same order, so the grid layout
                        ' below fits any of them.
                        lcSqlStr = lcSqlStr & "select  trim(temp.oowncode) as ""Client Code"",trim(temp.fibsacct) as ""Client Name"",temp.firmnumber as ""LD Firm""  ,"
                        lcSqlStr = lcSqlStr & "temp3.CEXCHCODE As ""Exchange"",temp3.CBOOKTYPEcode As ""BookType"", temp2.cproductdescription As ""Product Desc"","
                        lcSqlStr = lcSqlStr & "temp3.coldBROKCODE As ""Old Brok. Code"", temp3.cnewbrokcode As ""New Brok. Code"", temp3.Doldvalidupto As ""Old Valid UptoDt"", "
                        ' In Oracle's to_char mask, hh is the 12-hour hour and there is no AM/PM
                        ' element, so a change made at 14:05:09 shows its time as 02:05:09.
                        lcSqlStr = lcSqlStr & "temp3.Dnewvalidupto As ""New Valid UptoDt"",temp4.cmaker as ""Maker"", to_char(temp4.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss') as ""Modified Dt"", temp4.cmakermachineip as ""Maker IP"","
                        lcSqlStr = lcSqlStr & "temp4.cchecker as ""Checker"", to_char(temp4.DVERIFYDATE,'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp4.CCHECKERMACHINEIP as ""Checker IP"",to_char(temp4.DTRANSMITDATE,'dd/MM/yyyy hh:mi:ss') as ""Trasnmit On"" "
                        ' temp3, temp2 and temp are read through the cmldlink database link, while
                        ' temp4, the maker/checker master, is named without a link. The
                        ' comma-separated joins get all their join conditions from the where
                        ' clause that follows.
                        lcSqlStr = lcSqlStr & "FROM ldbo.Tblauditcarryfwdbrokerage@cmldlink temp3, ldbo.tblproductinformation@cmldlink temp2 , ldfibs@cmldlink temp ,tblldbrokclmast temp4 "
                        ' Audit rows are tied to the client by internal code and firm number, and
                        ' to the product by product code and firm number, so a row whose firm
                        ' differs between tables drops out.
                        lcSqlStr = lcSqlStr & "where temp3.cinternalcode = temp.code And temp3.cfirmnumber = temp.firmnumber  "
                        lcSqlStr = lcSqlStr & "and temp3.NPROdUCTCODE = temp2.nproductcode  and temp3.cfirmnumber = temp2.cfirmnumber  "
                        ' Only master rows with status 'T' qualify, and their transmit date is one
                        ' of the two dates the range below filters on.
                        lcSqlStr = lcSqlStr & "and temp.firmnumber = temp2.cfirmnumber and temp.oowncode =temp4.cldowncode and temp4.cstatus='T' "
                        ' Keeps only rows where the brokerage code or the valid-upto date actually
                        ' changed. Under Oracle's != a NULL on either side gives unknown, so a row
                        ' with a NULL old code passes only if its two dates differ.
                        lcSqlStr = lcSqlStr & "and (temp3.coldBROKCODE!=temp3.cnewbrokcode or temp3.Doldvalidupto!=temp3.Dnewvalidupto) "

                    Case 1
                        lcSqlStr = ""
                        lcSqlStr = lcSqlStr & "select  trim(temp.oowncode) as ""Client Code"",trim(temp.fibsacct) as ""Client Name"",temp.firmnumber as ""LD Firm""  , "
                        lcSqlStr = lcSqlStr & "temp3.CEXCHCODE As ""Exchange"",temp3.CBOOKTYPEcode As ""BookType"", temp2.cproductdescription As ""Product Desc"", "
                        lcSqlStr = lcSqlStr & "temp3.coldBROKCODE As ""Old Brok. Code"", temp3.cnewbrokcode As ""New Brok. Code"", temp3.Doldvalidupto As ""Old Valid UptoDt"", "
                        lcSqlStr = lcSqlStr & "temp3.Dnewvalidupto As ""New Valid UptoDt"",temp4.cmaker as ""Maker"", to_char(temp4.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss') as ""Modified Dt"", temp4.cmakermachineip as ""Maker IP"" , "
                        lcSqlStr = lcSqlStr & "temp4.cchecker as ""Checker"",to_char(temp4.DVERIFYDATE,'dd/MM/yyyy hh:mi:ss') as ""Verified On"",temp4.CCHECKERMACHINEIP as ""Checker IP"", to_char(temp4.DTRANSMITDATE,'dd/MM/yyyy hh:mi:ss') as ""Trasnmit On"" "
                        ' Case 1 differs from case 0 only in the audit table it reads; the select
                        ' list, the joins and the change filter are the same.
                        lcSqlStr = lcSqlStr & "FROM ldbo.Tblauditdeliverybrokerage@cmldlink temp3, ldbo.tblproductinformation@cmldlink temp2 , ldfibs@cmldlink temp ,tblldbrokclmast temp4 "
                        lcSqlStr = lcSqlStr & "where temp3.cinternalcode = temp.code And temp3.cfirmnumber = temp.firmnumber "
                        lcSqlStr = lcSqlStr & "and temp3.NPROdUCTCODE = temp2.nproductcode  and temp3.cfirmnumber = temp2.cfirmnumber  "
                        lcSqlStr = lcSqlStr & "and temp.firmnumber = temp2.cfirmnumber and temp.oowncode =temp4.cldowncode and temp4.cstatus='T' "
                        lcSqlStr = lcSqlStr & "and (temp3.coldBROKCODE!=temp3.cnewbrokcode or temp3.Doldvalidupto!=temp3.Dnewvalidupto) "

                    Case 2
                        lcSqlStr = ""
                        lcSqlStr = lcSqlStr & "select  trim(temp.oowncode) as ""Client Code"",trim(temp.fibsacct) as ""Client Name"",temp.firmnumber as ""LD Firm""  ,"
                        lcSqlStr = lcSqlStr & "temp3.CEXCHCODE As ""Exchange"",temp3.CBOOKTYPEcode As ""BookType"", temp2.cproductdescription As ""Product Desc"","
                        lcSqlStr = lcSqlStr & "temp3.coldBROKCODE As ""Old Brok. Code"", temp3.cnewbrokcode As ""New Brok. Code"", temp3.Doldvalidupto As ""Old Valid UptoDt"", "
                        lcSqlStr = lcSqlStr & "temp3.Dnewvalidupto As ""New Valid UptoDt"",temp4.cmaker as ""Maker"", to_char(temp4.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss') as ""Modified Dt"", temp4.cmakermachineip as ""Maker IP"" ,"
                        lcSqlStr = lcSqlStr & "temp4.cchecker as ""Checker"", to_char(temp4.DVERIFYDATE,'dd/MM/yyyy hh:mi:ss') as ""Verified On"",temp4.CCHECKERMACHINEIP as ""Checker IP"", to_char(temp4.DTRANSMITDATE,'dd/MM/yyyy hh:mi:ss') as ""Trasnmit On"" "
                        ' The extra-charge audit table is read through the same old/new brokerage
                        ' and validity columns as the others, so the same change filter applies to
                        ' it.
                        lcSqlStr = lcSqlStr & "FROM ldbo.Tblauditclientextracharge@cmldlink temp3, ldbo.tblproductinformation@cmldlink temp2 , ldfibs@cmldlink temp ,tblldbrokclmast temp4 "
                        lcSqlStr = lcSqlStr & "where temp3.cinternalcode = temp.code And temp3.cfirmnumber = temp.firmnumber "
                        lcSqlStr = lcSqlStr & "and temp3.NPROdUCTCODE = temp2.nproductcode  and temp3.cfirmnumber = temp2.cfirmnumber  "
                        lcSqlStr = lcSqlStr & "and temp.firmnumber = temp2.cfirmnumber and temp.oowncode =temp4.cldowncode and temp4.cstatus='T' "
                        lcSqlStr = lcSqlStr & "and (temp3.coldBROKCODE!=temp3.cnewbrokcode or temp3.Doldvalidupto!=temp3.Dnewvalidupto) "

                    Case 3
                        lcSqlStr = ""
                        lcSqlStr = lcSqlStr & "select  trim(temp.oowncode) as ""Client Code"",trim(temp.fibsacct) as ""Client Name"",temp.firmnumber as ""LD Firm"" , "
                        lcSqlStr = lcSqlStr & "temp3.CEXCHCODE As ""Exchange"",temp3.CBOOKTYPEcode As ""BookType"", temp2.cproductdescription As ""Product Desc"", "
                        lcSqlStr = lcSqlStr & "temp3.coldBROKCODE As ""Old Brok. Code"", temp3.cnewbrokcode As ""New Brok. Code"", temp3.Doldvalidupto As ""Old Valid UptoDt"", "
                        lcSqlStr = lcSqlStr & "temp3.Dnewvalidupto As ""New Valid UptoDt"",temp4.cmaker as ""Maker"", to_char(temp4.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss') as ""Modified Dt"", temp4.cmakermachineip as ""Maker IP"", "
                        lcSqlStr = lcSqlStr & " temp4.cchecker as ""Checker"", to_char(temp4.DVERIFYDATE,'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp4.CCHECKERMACHINEIP as ""Checker IP"",to_char(temp4.DTRANSMITDATE,'dd/MM/yyyy hh:mi:ss') as ""Trasnmit On"" "
                        ' Jobbing rows use the identical column list and joins, which keeps the
                        ' grid layout the same whichever report type is chosen.
                        lcSqlStr = lcSqlStr & "FROM ldbo.TBLAUDITJOBBINGBROKERAGE@cmldlink temp3, ldbo.tblproductinformation@cmldlink temp2 , ldfibs@cmldlink temp ,tblldbrokclmast temp4 "
                        lcSqlStr = lcSqlStr & "where temp3.cinternalcode = temp.code And temp3.cfirmnumber = temp.firmnumber  "
                        lcSqlStr = lcSqlStr & "and temp3.NPROdUCTCODE = temp2.nproductcode  and temp3.cfirmnumber = temp2.cfirmnumber  "
                        lcSqlStr = lcSqlStr & "and temp.firmnumber = temp2.cfirmnumber and temp.oowncode =temp4.cldowncode and temp4.cstatus='T' "
                        lcSqlStr = lcSqlStr & "and (temp3.coldBROKCODE!=temp3.cnewbrokcode or temp3.Doldvalidupto!=temp3.Dnewvalidupto) "

                    Case 4
                        ' Unlike the other cases, this branch does not reset lcSqlStr first. It
                        ' still starts clean because lcSqlStr was set to an empty string at the
                        ' top of the method.
                        lcSqlStr = lcSqlStr & "select  trim(temp.oowncode) as ""Client Code"",trim(temp.fibsacct) as ""Client Name"",temp.firmnumber as ""LD Firm""  ,"
                        lcSqlStr = lcSqlStr & "temp3.CEXCHCODE As ""Exchange"",temp3.CBOOKTYPEcode As ""BookType"", temp2.cproductdescription As ""Product Desc"", "
                        lcSqlStr = lcSqlStr & "temp3.coldBROKCODE As ""Old Brok. Code"", temp3.cnewbrokcode As ""New Brok. Code"", temp3.Doldvalidupto As ""Old Valid UptoDt"", "
                        lcSqlStr = lcSqlStr & "temp3.Dnewvalidupto As ""New Valid UptoDt"",temp4.cmaker as ""Maker"", to_char(temp4.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss') as ""Modified Dt"", temp4.cmakermachineip as ""Maker IP"", "
                        lcSqlStr = lcSqlStr & "temp4.cchecker as ""Checker"",to_char(temp4.DVERIFYDATE,'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp4.CCHECKERMACHINEIP as ""Checker IP"",to_char(temp4.DTRANSMITDATE,'dd/MM/yyyy hh:mi:ss') as ""Trasnmit On"" "
                        ' Turnover brokerage audit rows, joined and filtered exactly like the
                        ' other four cases.
                        lcSqlStr = lcSqlStr & "FROM ldbo.TBLAUDITCLIENTTURNBROKERAGE@cmldlink temp3, ldbo.tblproductinformation@cmldlink temp2 , ldfibs@cmldlink temp ,tblldbrokclmast temp4 "
                        lcSqlStr = lcSqlStr & "where temp3.cinternalcode = temp.code And temp3.cfirmnumber = temp.firmnumber "
                        lcSqlStr = lcSqlStr & "and temp3.NPROdUCTCODE = temp2.nproductcode  and temp3.cfirmnumber = temp2.cfirmnumber  "
                        lcSqlStr = lcSqlStr & "and temp.firmnumber = temp2.cfirmnumber and temp.oowncode =temp4.cldowncode and temp4.cstatus='T' "
                        lcSqlStr = lcSqlStr & "and (temp3.coldBROKCODE!=temp3.cnewbrokcode or temp3.Doldvalidupto!=temp3.Dnewvalidupto) "

                End Select

                ' DateTime.Date drops the time part, so the comparison is by calendar day. When
                ' both pickers show the same day, an equality test is used, which selects the same
                ' rows as a range whose two bounds are equal.
                If dtxtDatefrom.DateTime.Date = dtxtDateTo.DateTime.Date Then
                    ' The Date is turned into text by VB's default conversion, which follows the
                    ' machine's short date format, and Oracle then parses that text with the
                    ' 'dd/MM/yy' mask. Both the master's transmit date and the audit row's
                    ' modification date must equal the chosen day.
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') = to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') = to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                Else
                    ' For a range, both dates are bounded at both ends inclusively. For a range of
                    ' 1 to 5 April, a row transmitted on the 5th but modified on the 6th is
                    ' excluded.
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') >= to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') <= to_date('" & dtxtDateTo.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') >= to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') <= to_date('" & dtxtDateTo.DateTime.Date & "','dd/MM/yy') "
                End If
                ' The ignore-both box overrides the operator and account boxes: with it checked,
                ' neither filter is added no matter how those boxes are set.
                If Me.nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                    If Me.nchkOperator.CheckState = CheckState.Checked Then
                        ' Doubling each apostrophe keeps the typed name inside the SQL string
                        ' literal, so ab'c becomes ab''c. The name is then trimmed before it is
                        ' compared with the trimmed maker column.
                        lcOprName = ctxtOperatorname.Text.Replace("'", "''")
                        lcSqlStr = lcSqlStr & " and trim(temp4.cmaker) = '" & lcOprName.Trim & "' "
                    End If
                    If Me.nchkAccount.CheckState = CheckState.Checked Then
                        ' The account code gets the same apostrophe doubling and is compared
                        ' against the trimmed master account code, so blanks stored around the
                        ' column value do not stop a match.
                        lcSqlStr = lcSqlStr & " and trim(temp4.cldowncode) = '" & ctxtAccountCode.Text.Replace("'", "''") & "' "
                    End If
                End If
            Else
                ' Each select in the union begins with a literal Brok Type column naming its
                ' source table. This gives eighteen columns and keeps otherwise identical rows
                ' from different tables apart when UNION removes duplicates.
                lcSqlStr = ""
                lcSqlStr = lcSqlStr & "select 'Carry Fwd' as ""Brok Type"", trim(temp.oowncode) as ""Client Code"",trim(temp.fibsacct) as ""Client Name"",temp.firmnumber as ""LD Firm""  ,"
                lcSqlStr = lcSqlStr & "temp3.CEXCHCODE As ""Exchange"",temp3.CBOOKTYPEcode As ""BookType"", temp2.cproductdescription As ""Product Desc"","
                lcSqlStr = lcSqlStr & "temp3.coldBROKCODE As ""Old Brok. Code"", temp3.cnewbrokcode As ""New Brok. Code"", temp3.Doldvalidupto As ""Old Valid UptoDt"", "
                lcSqlStr = lcSqlStr & "temp3.Dnewvalidupto As ""New Valid UptoDt"",temp4.cmaker as ""Maker"", to_char(temp4.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss') as ""Modified Dt"", temp4.cmakermachineip as ""Maker IP"", "
                lcSqlStr = lcSqlStr & "temp4.cchecker as ""Checker"", to_char(temp4.DVERIFYDATE,'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp4.CCHECKERMACHINEIP as ""Checker IP"",to_char(temp4.DTRANSMITDATE,'dd/MM/yyyy hh:mi:ss') as ""Trasnmit On"" "
                ' The union's first select reads the carry-forward table and matches case 0 apart
                ' from the leading Brok Type column.
                lcSqlStr = lcSqlStr & "FROM ldbo.Tblauditcarryfwdbrokerage@cmldlink temp3, ldbo.tblproductinformation@cmldlink temp2 , ldfibs@cmldlink temp ,tblldbrokclmast temp4 "
                lcSqlStr = lcSqlStr & "where temp3.cinternalcode = temp.code And temp3.cfirmnumber = temp.firmnumber "
                lcSqlStr = lcSqlStr & "and temp3.NPROdUCTCODE = temp2.nproductcode  and temp3.cfirmnumber = temp2.cfirmnumber "
                lcSqlStr = lcSqlStr & "and temp.firmnumber = temp2.cfirmnumber and temp.oowncode =temp4.cldowncode and temp4.cstatus='T' "
                lcSqlStr = lcSqlStr & "and (temp3.coldBROKCODE!=temp3.cnewbrokcode or temp3.Doldvalidupto!=temp3.Dnewvalidupto) "

                ' Each select gets its own copy of the date filter, because a where clause inside
                ' a UNION applies only to the select it belongs to.
                If dtxtDatefrom.DateTime.Date = dtxtDateTo.DateTime.Date Then
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') = to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') = to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                Else
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') >= to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') <= to_date('" & dtxtDateTo.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') >= to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') <= to_date('" & dtxtDateTo.DateTime.Date & "','dd/MM/yy') "
                End If

                ' The operator and account filters are likewise repeated per select, under the
                ' same ignore-both rule as the single-report path.
                If Me.nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                    If Me.nchkOperator.CheckState = CheckState.Checked Then
                        lcOprName = ctxtOperatorname.Text.Replace("'", "''")
                        lcSqlStr = lcSqlStr & " and trim(temp4.cmaker) = '" & lcOprName.Trim & "' "
                    End If
                    If Me.nchkAccount.CheckState = CheckState.Checked Then
                        lcSqlStr = lcSqlStr & " and trim(temp4.cldowncode) = '" & ctxtAccountCode.Text.Replace("'", "''") & "' "
                    End If
                End If

                ' UNION needs every select to list the same number of columns in compatible types
                ' and the same order, so a column added to one select must be added to all five in
                ' the same position.
                lcSqlStr = lcSqlStr & " Union "
                lcSqlStr = lcSqlStr & "select 'Delivery' as ""Brok Type"", trim(temp.oowncode) as ""Client Code"",trim(temp.fibsacct) as ""Client Name"",temp.firmnumber as ""LD Firm""  , "
                lcSqlStr = lcSqlStr & "temp3.CEXCHCODE As ""Exchange"",temp3.CBOOKTYPEcode As ""BookType"", temp2.cproductdescription As ""Product Desc"", "
                lcSqlStr = lcSqlStr & "temp3.coldBROKCODE As ""Old Brok. Code"", temp3.cnewbrokcode As ""New Brok. Code"", temp3.Doldvalidupto As ""Old Valid UptoDt"", "
                lcSqlStr = lcSqlStr & "temp3.Dnewvalidupto As ""New Valid UptoDt"",temp4.cmaker as ""Maker"", to_char(temp4.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss') as ""Modified Dt"", temp4.cmakermachineip as ""Maker IP"" , "
                lcSqlStr = lcSqlStr & "temp4.cchecker as ""Checker"", to_char(temp4.DVERIFYDATE,'dd/MM/yyyy hh:mi:ss') as ""Verified On"",temp4.CCHECKERMACHINEIP as ""Checker IP"", to_char(temp4.DTRANSMITDATE,'dd/MM/yyyy hh:mi:ss') as ""Trasnmit On"" "
                ' The delivery select mirrors case 1, with 'Delivery' as its type tag.
                lcSqlStr = lcSqlStr & "FROM ldbo.Tblauditdeliverybrokerage@cmldlink temp3, ldbo.tblproductinformation@cmldlink temp2 , ldfibs@cmldlink temp ,tblldbrokclmast temp4 "
                lcSqlStr = lcSqlStr & "where temp3.cinternalcode = temp.code And temp3.cfirmnumber = temp.firmnumber "
                lcSqlStr = lcSqlStr & "and temp3.NPROdUCTCODE = temp2.nproductcode  and temp3.cfirmnumber = temp2.cfirmnumber  "
                lcSqlStr = lcSqlStr & "and temp.firmnumber = temp2.cfirmnumber and temp.oowncode =temp4.cldowncode and temp4.cstatus='T' "
                lcSqlStr = lcSqlStr & "and (temp3.coldBROKCODE!=temp3.cnewbrokcode or temp3.Doldvalidupto!=temp3.Dnewvalidupto) "

                ' Same date logic as the first select, applied to the delivery audit table's
                ' dmoddate and the shared master transmit date.
                If dtxtDatefrom.DateTime.Date = dtxtDateTo.DateTime.Date Then
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') = to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') = to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                Else
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') >= to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') <= to_date('" & dtxtDateTo.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') >= to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') <= to_date('" & dtxtDateTo.DateTime.Date & "','dd/MM/yy') "
                End If
                If Me.nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                    If Me.nchkOperator.CheckState = CheckState.Checked Then
                        lcOprName = ctxtOperatorname.Text.Replace("'", "''")
                        lcSqlStr = lcSqlStr & " and trim(temp4.cmaker) = '" & lcOprName.Trim & "' "
                    End If
                    If Me.nchkAccount.CheckState = CheckState.Checked Then
                        lcSqlStr = lcSqlStr & " and trim(temp4.cldowncode) = '" & ctxtAccountCode.Text.Replace("'", "''") & "' "
                    End If
                End If

                ' Third select, for extra charges; its filters follow the same pattern as the two
                ' before it.
                lcSqlStr = lcSqlStr & " Union  "
                lcSqlStr = lcSqlStr & "select 'Extra Charges' as ""Brok Type"", trim(temp.oowncode) as ""Client Code"",trim(temp.fibsacct) as ""Client Name"",temp.firmnumber as ""LD Firm""  ,"
                lcSqlStr = lcSqlStr & "temp3.CEXCHCODE As ""Exchange"",temp3.CBOOKTYPEcode As ""BookType"", temp2.cproductdescription As ""Product Desc"","
                lcSqlStr = lcSqlStr & "temp3.coldBROKCODE As ""Old Brok. Code"", temp3.cnewbrokcode As ""New Brok. Code"", temp3.Doldvalidupto As ""Old Valid UptoDt"", "
                lcSqlStr = lcSqlStr & "temp3.Dnewvalidupto As ""New Valid UptoDt"",temp4.cmaker as ""Maker"", to_char(temp4.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss') as ""Modified Dt"", temp4.cmakermachineip as ""Maker IP"", "
                lcSqlStr = lcSqlStr & "temp4.cchecker as ""Checker"", to_char(temp4.DVERIFYDATE,'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp4.CCHECKERMACHINEIP as ""Checker IP"",to_char(temp4.DTRANSMITDATE,'dd/MM/yyyy hh:mi:ss') as ""Trasnmit On"" "
                ' Extra-charge audit table, mirroring case 2 apart from the type tag.
                lcSqlStr = lcSqlStr & "FROM ldbo.Tblauditclientextracharge@cmldlink temp3, ldbo.tblproductinformation@cmldlink temp2 , ldfibs@cmldlink temp ,tblldbrokclmast temp4 "
                lcSqlStr = lcSqlStr & "where temp3.cinternalcode = temp.code And temp3.cfirmnumber = temp.firmnumber "
                lcSqlStr = lcSqlStr & "and temp3.NPROdUCTCODE = temp2.nproductcode  and temp3.cfirmnumber = temp2.cfirmnumber  "
                lcSqlStr = lcSqlStr & "and temp.firmnumber = temp2.cfirmnumber and temp.oowncode =temp4.cldowncode and temp4.cstatus='T' "
                lcSqlStr = lcSqlStr & "and (temp3.coldBROKCODE!=temp3.cnewbrokcode or temp3.Doldvalidupto!=temp3.Dnewvalidupto) "

                If dtxtDatefrom.DateTime.Date = dtxtDateTo.DateTime.Date Then
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') = to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') = to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                Else
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') >= to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') <= to_date('" & dtxtDateTo.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') >= to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') <= to_date('" & dtxtDateTo.DateTime.Date & "','dd/MM/yy') "
                End If
                If Me.nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                    If Me.nchkOperator.CheckState = CheckState.Checked Then
                        lcOprName = ctxtOperatorname.Text.Replace("'", "''")
                        lcSqlStr = lcSqlStr & " and trim(temp4.cmaker) = '" & lcOprName.Trim & "' "
                    End If
                    If Me.nchkAccount.CheckState = CheckState.Checked Then
                        lcSqlStr = lcSqlStr & " and trim(temp4.cldowncode) = '" & ctxtAccountCode.Text.Replace("'", "''") & "' "
                    End If
                End If

                lcSqlStr = lcSqlStr & " Union "
                ' Jobbing select, mirroring case 3 with 'Jobbing' as its tag.
                lcSqlStr = lcSqlStr & "select 'Jobbing' as ""Brok Type"",trim(temp.oowncode) as ""Client Code"",trim(temp.fibsacct) as ""Client Name"",temp.firmnumber as ""LD Firm"" , "
                lcSqlStr = lcSqlStr & "temp3.CEXCHCODE As ""Exchange"",temp3.CBOOKTYPEcode As ""BookType"", temp2.cproductdescription As ""Product Desc"", "
                lcSqlStr = lcSqlStr & "temp3.coldBROKCODE As ""Old Brok. Code"", temp3.cnewbrokcode As ""New Brok. Code"", temp3.Doldvalidupto As ""Old Valid UptoDt"", "
                lcSqlStr = lcSqlStr & "temp3.Dnewvalidupto As ""New Valid UptoDt"",temp4.cmaker as ""Maker"", to_char(temp4.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss') as ""Modified Dt"", temp4.cmakermachineip as ""Maker IP"", "
                lcSqlStr = lcSqlStr & "temp4.cchecker as ""Checker"", to_char(temp4.DVERIFYDATE,'dd/MM/yyyy hh:mi:ss') as ""Verified On"",temp4.CCHECKERMACHINEIP as ""Checker IP"", to_char(temp4.DTRANSMITDATE,'dd/MM/yyyy hh:mi:ss') as ""Trasnmit On""  "
                lcSqlStr = lcSqlStr & "FROM ldbo.TBLAUDITJOBBINGBROKERAGE@cmldlink temp3, ldbo.tblproductinformation@cmldlink temp2 , ldfibs@cmldlink temp ,tblldbrokclmast temp4 "
                lcSqlStr = lcSqlStr & "where temp3.cinternalcode = temp.code And temp3.cfirmnumber = temp.firmnumber  "
                lcSqlStr = lcSqlStr & "and temp3.NPROdUCTCODE = temp2.nproductcode  and temp3.cfirmnumber = temp2.cfirmnumber  "
                lcSqlStr = lcSqlStr & "and temp.firmnumber = temp2.cfirmnumber and temp.oowncode =temp4.cldowncode and temp4.cstatus='T' "
                lcSqlStr = lcSqlStr & "and (temp3.coldBROKCODE!=temp3.cnewbrokcode or temp3.Doldvalidupto!=temp3.Dnewvalidupto) "

                If dtxtDatefrom.DateTime.Date = dtxtDateTo.DateTime.Date Then
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') = to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') = to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                Else
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') >= to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') <= to_date('" & dtxtDateTo.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') >= to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') <= to_date('" & dtxtDateTo.DateTime.Date & "','dd/MM/yy') "
                End If
                If Me.nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                    If Me.nchkOperator.CheckState = CheckState.Checked Then
                        lcOprName = ctxtOperatorname.Text.Replace("'", "''")
                        lcSqlStr = lcSqlStr & " and trim(temp4.cmaker) = '" & lcOprName.Trim & "' "
                    End If
                    If Me.nchkAccount.CheckState = CheckState.Checked Then
                        lcSqlStr = lcSqlStr & " and trim(temp4.cldowncode) = '" & ctxtAccountCode.Text.Replace("'", "''") & "' "
                    End If
                End If

                lcSqlStr = lcSqlStr & " Union "
                ' The last select in the union, turnover, mirrors case 4. Any text appended after
                ' this block becomes part of this select's where clause.
                lcSqlStr = lcSqlStr & "select  'Turn Over' as ""Brok Type"", trim(temp.oowncode) as ""Client Code"",trim(temp.fibsacct) as ""Client Name"",temp.firmnumber as ""LD Firm""  ,"
                lcSqlStr = lcSqlStr & "temp3.CEXCHCODE As ""Exchange"",temp3.CBOOKTYPEcode As ""BookType"", temp2.cproductdescription As ""Product Desc"", "
                lcSqlStr = lcSqlStr & "temp3.coldBROKCODE As ""Old Brok. Code"", temp3.cnewbrokcode As ""New Brok. Code"", temp3.Doldvalidupto As ""Old Valid UptoDt"", "
                lcSqlStr = lcSqlStr & "temp3.Dnewvalidupto As ""New Valid UptoDt"",temp4.cmaker as ""Maker"", to_char(temp4.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss') as ""Modified Dt"", temp4.cmakermachineip as ""Maker IP"", "
                lcSqlStr = lcSqlStr & "temp4.cchecker as ""Checker"", "
                lcSqlStr = lcSqlStr & "to_char(temp4.DVERIFYDATE,'dd/MM/yyyy hh:mi:ss') as ""Verified On"",temp4.CCHECKERMACHINEIP as ""Checker IP"", to_char(temp4.DTRANSMITDATE,'dd/MM/yyyy hh:mi:ss') as ""Trasnmit On"" "
                lcSqlStr = lcSqlStr & "FROM ldbo.TBLAUDITCLIENTTURNBROKERAGE@cmldlink temp3, ldbo.tblproductinformation@cmldlink temp2 , ldfibs@cmldlink temp ,tblldbrokclmast temp4 "
                lcSqlStr = lcSqlStr & "where temp3.cinternalcode = temp.code And temp3.cfirmnumber = temp.firmnumber "
                lcSqlStr = lcSqlStr & "and temp3.NPROdUCTCODE = temp2.nproductcode  and temp3.cfirmnumber = temp2.cfirmnumber  "
                lcSqlStr = lcSqlStr & "and temp.firmnumber = temp2.cfirmnumber and temp.oowncode =temp4.cldowncode and temp4.cstatus='T' "
                lcSqlStr = lcSqlStr & "and (temp3.coldBROKCODE!=temp3.cnewbrokcode or temp3.Doldvalidupto!=temp3.Dnewvalidupto) "

                If dtxtDatefrom.DateTime.Date = dtxtDateTo.DateTime.Date Then
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') = to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') = to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                Else
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') >= to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp4.dtransmitdate,'dd/MM/yy') <= to_date('" & dtxtDateTo.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') >= to_date('" & dtxtDatefrom.DateTime.Date & "','dd/MM/yy') "
                    lcSqlStr = lcSqlStr & " and to_date(temp3.dmoddate,'dd/MM/yy') <= to_date('" & dtxtDateTo.DateTime.Date & "','dd/MM/yy') "
                End If
                If Me.nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                    If Me.nchkOperator.CheckState = CheckState.Checked Then
                        lcOprName = ctxtOperatorname.Text.Replace("'", "''")
                        lcSqlStr = lcSqlStr & " and trim(temp4.cmaker) = '" & lcOprName.Trim & "' "
                    End If
                    If Me.nchkAccount.CheckState = CheckState.Checked Then
                        lcSqlStr = lcSqlStr & " and trim(temp4.cldowncode) = '" & ctxtAccountCode.Text.Replace("'", "''") & "' "
                    End If
                End If


            End If
            ' These filters are appended once more after the whole statement. In the single-report
            ' path they repeat conditions already present, and in the union path they fall into
            ' the where clause of the last select only. Any condition added here must be valid SQL
            ' at the end of whichever statement was built.
            If Me.nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                If Me.nchkOperator.CheckState = CheckState.Checked Then
                    lcOprName = ctxtOperatorname.Text.Replace("'", "''")
                    lcSqlStr = lcSqlStr & " and trim(temp4.cmaker) = '" & lcOprName.Trim & "' "
                End If
                If Me.nchkAccount.CheckState = CheckState.Checked Then
                    ' Here the account code is trimmed after the apostrophe doubling, the same
                    ' handling the operator name gets.
                    lcAccountCode = ctxtAccountCode.Text.Replace("'", "''")
                    lcSqlStr = lcSqlStr & " and trim(temp4.cldowncode) = '" & lcAccountCode.Trim & "' "
                End If
            End If
            ' Runs the finished statement through LD_DataTable with the global user id, password
            ' and first connection string. The returned table is kept in moGridSet for the binding
            ' below.
            moGridSet = LD_DataTable(lcSqlStr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

            ' When nothing is returned, neither the grid nor mDataexists is touched further, and
            ' the method falls through to restore the cursor.
            If Not moGridSet Is Nothing Then
                ' Clearing the columns before binding lets the grid create a fresh set from the
                ' new table, since the single and union reports have different column lists.
                If moGridSet.Rows.Count > 0 Then
                    '----- Clearing resetting all the columns of grid
                    grvwAuditBankDetails.Columns.Clear()
                    '----- Refreshing grid with data
                    Me.grAuditBankDetails.DataSource = moGridSet.DefaultView
                    ' Turning off auto width keeps the fixed widths set below and lets the wide
                    ' rows scroll sideways instead of squeezing every column into view.
                    grvwAuditBankDetails.OptionsView.ColumnAutoWidth = False
                Else
                    '----- Clearing resetting all the columns of grid
                    grvwAuditBankDetails.Columns.Clear()
                    '----- Grid empty
                    Me.grAuditBankDetails.DataSource = Nothing
                End If
                ' This second check repeats the binding and then does the column layout; its else
                ' branch gives the empty-result message.
                If moGridSet.Rows.Count <> 0 Then
                    Me.grAuditBankDetails.DataSource = moGridSet.DefaultView
                    grvwAuditBankDetails.OptionsView.ColumnAutoWidth = False
                    ' Widths go by position, so they land on different columns per mode: Client
                    ' Code, Client Name and LD Firm for a single report, but Brok Type, Client
                    ' Code and Client Name for the union.
                    grvwAuditBankDetails.Columns(0).Width = 150
                    grvwAuditBankDetails.Columns(1).Width = 90
                    grvwAuditBankDetails.Columns(2).Width = 300
                    ' The loop uses the same index for grid columns and moGridSet.Columns. This
                    ' holds only because the grid built its columns from this table, in the
                    ' table's order.
                    For i = 0 To grvwAuditBankDetails.Columns.Count - 1
                        ' Header text may wrap, and each column is made read-only and
                        ' non-editable. Its filter popup shows a checked list of the column's
                        ' values.
                        grvwAuditBankDetails.Columns(i).AppearanceHeader.TextOptions.WordWrap = CType(-1, DevExpress.Utils.WordWrap)
                        grvwAuditBankDetails.Columns(i).OptionsColumn.ReadOnly = True
                        grvwAuditBankDetails.Columns(i).OptionsColumn.AllowEdit = False
                        grvwAuditBankDetails.Columns(i).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                        ' Each column's trimmed name is added to the freeze-column combo, so the
                        ' combo offers the report's column headings.
                        chkCboFreezeColumn.Properties.Items.Add(moGridSet.Columns(i).ToString.Trim)
                    Next
                    ' A count summary on the first column counts the rows; {0} in the format is
                    ' replaced by that count, giving for example Total Records (42).
                    grvwAuditBankDetails.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                    grvwAuditBankDetails.Columns(0).SummaryItem.DisplayFormat = "Total Records ({0})"
                    ' mDataexists tells the rest of the form that a populated report is on screen.
                    mDataexists = True
                    Me.Cursor = Cursors.Arrow
                Else
                    ' An empty result shows a message, clears mDataexists and leaves early. The
                    ' grid was already unbound by the else branch above.
                    XtraMessageBox.Show("Data does not exists for the Criteria Specified", "Criteria Problem", MessageBoxButtons.OK)
                    mDataexists = False
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
            End If
            ' Restores the cursor on the path where LD_DataTable returned no table at all.
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            ' Every failure inside the Try, whether in building the string, running the query or
            ' setting up the grid, is passed with this form to CatchOperations.
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
