' Builds an Oracle audit report of brokerage-code changes for LD clients and shows it in the
' form's DevExpress grid. FillLdclBrokDetails reads the form's report-type combo, the all-types
' check box, the two date pickers and the operator filter, and concatenates one SQL statement from
' them. It runs that statement through LD_DataTable with the global credentials. Each brokerage
' type contributes two SELECTs joined by UNION: local rows that differ from their row in the
' database reached over the cmldlink link, and local rows with transaction number 0, which are
' listed without any linked row. The returned table sits in moFrm.mdtAuditData only long enough to
' bind the grid, set column options and fill the freeze-column list, and is then released; Option
' Compare Text makes the string tests here case-insensitive.
Option Compare Text

Partial Friend Class FrmAuditLdReports_Helper

    ''' <summary>
    ''' Returns True only after a non-empty result has been bound and its columns configured. It
    ''' returns False when the query finds no rows and when an exception is caught. It also returns
    ''' False when LD_DataTable hands back Nothing: that path reaches End Function without a Return,
    ''' and a Boolean function then yields its default value, False. The splash form is closed here
    ''' only on the empty-result path.
    ''' </summary>
    Public Function FillLdclBrokDetails() As Boolean
        Try
            ' lcQuery collects the whole statement. Every branch below starts it from an empty
            ' string and appends fragments that end or begin with a space, so that keywords and
            ' identifiers from adjacent fragments never run together into one token.
            Dim lcQuery As String = ""
            Dim lcErr As String = ""
            Dim lcUserId As String = ""
            Dim lcUserName As String = ""
            Dim lbGridVisible As Boolean = False
            ' Clearing the binding and the stored table before any SQL is built means that an
            ' empty result, a Nothing table or an exception thrown later in the method leaves the
            ' grid blank. It also means no table from an earlier run is left in mdtAuditData while
            ' this run's statement is being built.
            moFrm.grAuditBankDetails.DataSource = ""
            moFrm.mdtAuditData = Nothing

            ' Unchecked means one brokerage type, picked by the combo's index: 0 carry forward, 1
            ' delivery, 2 extra charges, 3 jobbing, 4 turn over. Each type has its own local table
            ' and its own linked remote table. Checked means all five types stacked in one UNION,
            ' with each row tagged by an extra leading Brok Type column, so column 0 of the grid
            ' differs between the two modes.
            If moFrm.nchkReportonAll.CheckState = CheckState.Unchecked Then

                ' Carry forward compares local tblstcildclcarrybrok against remote ldbo.clbadla on
                ' ccarrybrokcode. The other four index branches have the same layout. They differ
                ' only in the local table, the remote table and the local code column placed under
                ' New Brok. Code.
                If moFrm.ccboReportType.SelectedIndex = 0 Then
                    ' Resetting the string at the top of the branch makes each index branch build
                    ' a complete statement on its own, independent of anything appended before.
                    lcQuery = ""
                    ' The first SELECT of a UNION fixes the result's column names. These aliases,
                    ' including the two trailing spaces in "LD Firm  ", are therefore the headings
                    ' the grid shows, and the aliases written in the second SELECT have no effect
                    ' on them.
                    lcQuery += "Select temp.cldowncode as ""Client Code"",temp1.cfirmnumber as ""LD Firm  "", "
                    lcQuery += "temp1.CEXCHCODE As ""Exchange"",temp1.CBOOKTYPE As ""Book Type"", "
                    lcQuery += "temp2.cproductdescription As ""Product Desc"",temp3.BROKCODE As ""Old Brok. Code"", "
                    ' When the remote valid-upto date is null, to_char returns null and nvl turns
                    ' it into a single space. This column is therefore text in dd/MM/yyyy form
                    ' rather than a date, and the ' ' literal in the second SELECT keeps the same
                    ' type, as UNION requires of each column position.
                    lcQuery += "temp1.ccarrybrokcode As ""New Brok. Code"", nvl(trim(to_char(temp3.DVALIDUPTO,'dd/MM/yyyy')),' ') As ""Old Valid UptoDt"", "
                    ' In an Oracle format mask MM is the month, mi the minutes and hh the hour on
                    ' a 12-hour clock. The new valid-upto date, by contrast, is passed through as
                    ' a date value rather than formatted text.
                    lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"", to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss')  as ""Modified Dt."", "
                    lcQuery += "temp1.CMAKER as ""Maker"", temp.cmakermachineip as ""Maker IP"", "
                    lcQuery += "temp.CCHECKer as ""Checker"",to_char(temp.dverifydate,'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
                    lcQuery += "to_char(temp.dtransmitdate,'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
                    ' temp is the local master row, temp1 the local row for this brokerage type,
                    ' temp3 the matching row in the linked database reached through @cmldlink, and
                    ' temp2 the linked product table that supplies the description. The comma list
                    ' makes these inner joins, so a local row with no matching product or remote
                    ' row drops out of this SELECT.
                    lcQuery += "FROM tblldbrokclmast temp, tblstcildclcarrybrok temp1,ldbo.clbadla@cmldlink temp3, "
                    lcQuery += "ldbo.tblproductinformation@cmldlink temp2 "
                    ' cldintcode links the master to the remote row's code. The test cstatus !=
                    ' 'T' drops rows whose status is T. Because any comparison with null is
                    ' unknown in SQL, it also drops rows whose status is null.
                    lcQuery += "where temp.cldintcode = temp3.code  and temp.cstatus!='T' "
                    ' Only pairs where the remote code or the remote valid-upto date differs from
                    ' the local value are kept. A comparison with a null on either side is
                    ' unknown, so a pair whose only difference is a null on one side does not
                    ' satisfy this test.
                    lcQuery += "and (temp3.BROKCODE!=temp1.ccarrybrokcode or temp3.dvalidupto!=temp1.DVALIDUPTO) "
                    lcQuery += "and temp.cldowncode = temp1.cldowncode  and temp.cfirmnumber = temp1.cfirmnumber "
                    ' The remaining keys pin the remote row to the same firm, transaction number,
                    ' exchange, book (CGROUPCODE against BOOKCODE) and product as the local row.
                    ' They also pin the product row to the local row's firm and product code.
                    lcQuery += "and temp.cfirmnumber = temp3.firmnumber  and temp1.nbroktransactionno=temp3.broktransactionno  "
                    lcQuery += "and temp1.CEXCHCODE = temp3.EXCHANGE "
                    lcQuery += "and temp1.CGROUPCODE = temp3.BOOKCODE  and temp1.NPROUCTCODE = temp3.nproductcode "
                    lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode and temp1.cfirmnumber = temp2.cfirmnumber "
                    ' UNION, not UNION ALL, is used, so rows that are identical in every column
                    ' are returned only once, whether they come from the same SELECT or from both.
                    lcQuery += "union "
                    ' The second SELECT covers local rows with transaction number 0. It does not
                    ' join the remote table, so the old code column repeats the local code and the
                    ' old date is a blank.
                    lcQuery += "select temp.cldowncode as ""Client Code"", temp1.cfirmnumber as ""LD Firm"", "
                    lcQuery += "temp1.CEXCHCODE As ""Exchange"", temp1.CBOOKTYPE As ""Book Type"", temp2.cproductdescription As ""Product Desc"", "
                    lcQuery += "temp1.ccarrybrokcode As ""Old Brok. Code"", temp1.ccarrybrokcode As ""New Brok. Code"", ' ' As ""Old Valid UptoDt"", "
                    ' The modified-date expression has no alias in this SELECT. Its heading still
                    ' comes from the first SELECT, "Modified Dt."; likewise the "Machine IP" alias
                    ' below is shown under the first SELECT's "Maker IP".
                    lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"",to_char(temp1.DMODIFIEDDATE, 'dd/MM/yyyy hh:mi:ss'), temp1.CMAKER as ""Maker"", "
                    lcQuery += "temp.cmakermachineip as ""Machine IP"",temp.CCHECKer as ""Checker"", "
                    lcQuery += "to_char(temp.dverifydate, 'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
                    lcQuery += "to_char(temp.dtransmitdate, 'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
                    lcQuery += "FROM tblldbrokclmast  temp,tblstcildclcarrybrok temp1, ldbo.tblproductinformation@cmldlink temp2  "
                    ' Only the master and product joins remain in this SELECT, together with the
                    ' same status test. Any local row with transaction number 0 that joins both of
                    ' them is listed, whatever its codes and dates.
                    lcQuery += " where temp.cldowncode = temp1.cldowncode  and temp.cstatus!='T' "
                    lcQuery += "and temp.cfirmnumber = temp1.cfirmnumber "
                    ' Transaction number 0 selects the local rows that this query lists without a
                    ' remote row. Rows with any other number appear only through the first SELECT,
                    ' and only when they differ from their remote row.
                    lcQuery += "and temp1.nbroktransactionno=0 "
                    lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode "
                    lcQuery += "and temp1.cfirmnumber = temp2.cfirmnumber "
                ElseIf moFrm.ccboReportType.SelectedIndex = 1 Then
                    lcQuery = ""
                    lcQuery += "Select temp.cldowncode as ""Client Code"",temp1.cfirmnumber as ""LD Firm  "", "
                    lcQuery += "temp1.CEXCHCODE As ""Exchange"",temp1.CBOOKTYPE As ""Book Type"", "
                    lcQuery += "temp2.cproductdescription As ""Product Desc"",temp3.BROKCODE As ""Old Brok. Code"", "
                    lcQuery += "temp1.CDELIVERYBROKCODE As ""New Brok. Code"", nvl(trim(to_char(temp3.DVALIDUPTO,'dd/MM/yyyy')),' ') As ""Old Valid UptoDt"", "
                    lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"", to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss')  as ""Modified Dt."", "
                    lcQuery += "temp1.CMAKER as ""Maker"", temp.cmakermachineip as ""Maker IP"", "
                    lcQuery += "temp.CCHECKer as ""Checker"",to_char(temp.dverifydate,'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
                    lcQuery += "to_char(temp.dtransmitdate,'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
                    lcQuery += "FROM tblldbrokclmast temp,tblstcildcldeliverybrok temp1,ldbo.CLDELIV@cmldlink temp3, "
                    lcQuery += "ldbo.tblproductinformation@cmldlink temp2 "
                    lcQuery += "where temp.cldintcode = temp3.code  and temp.cstatus!='T' "
                    lcQuery += "and (temp3.BROKCODE!=temp1.CDELIVERYBROKCODE or temp3.dvalidupto!=temp1.DVALIDUPTO) "
                    lcQuery += "and temp.cldowncode = temp1.cldowncode  and temp.cfirmnumber = temp1.cfirmnumber "
                    lcQuery += "and temp.cfirmnumber = temp3.firmnumber  and temp1.nbroktransactionno=temp3.broktransactionno  "
                    lcQuery += "and temp1.CEXCHCODE = temp3.EXCHANGE "
                    lcQuery += "and temp1.CGROUPCODE = temp3.BOOKCODE  and temp1.NPROUCTCODE = temp3.nproductcode "
                    lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode and temp1.cfirmnumber = temp2.cfirmnumber "
                    lcQuery += "union "
                    lcQuery += "select temp.cldowncode as ""Client Code"", temp1.cfirmnumber as ""LD Firm"", "
                    lcQuery += "temp1.CEXCHCODE As ""Exchange"", temp1.CBOOKTYPE As ""Book Type"", temp2.cproductdescription As ""Product Desc"", "
                    lcQuery += "temp1.CDELIVERYBROKCODE As ""Old Brok. Code"", temp1.CDELIVERYBROKCODE As ""New Brok. Code"", ' ' As ""Old Valid UptoDt"", "
                    lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"",to_char(temp1.DMODIFIEDDATE, 'dd/MM/yyyy hh:mi:ss'), temp1.CMAKER as ""Maker"", "
                    lcQuery += "temp.cmakermachineip as ""Machine IP"",temp.CCHECKer as ""Checker"", "
                    lcQuery += "to_char(temp.dverifydate, 'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
                    lcQuery += "to_char(temp.dtransmitdate, 'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
                    lcQuery += "FROM tblldbrokclmast  temp,tblstcildcldeliverybrok temp1, ldbo.tblproductinformation@cmldlink temp2  "
                    lcQuery += " where temp.cldowncode = temp1.cldowncode  and temp.cstatus!='T' "
                    lcQuery += "and temp.cfirmnumber = temp1.cfirmnumber "
                    lcQuery += "and temp1.nbroktransactionno=0 "
                    lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode "
                    lcQuery += "and temp1.cfirmnumber = temp2.cfirmnumber "
                ElseIf moFrm.ccboReportType.SelectedIndex = 2 Then
                    lcQuery = ""
                    lcQuery += "Select temp.cldowncode as ""Client Code"",temp1.cfirmnumber as ""LD Firm  "", "
                    lcQuery += "temp1.CEXCHCODE As ""Exchange"",temp1.CBOOKTYPE As ""Book Type"", "
                    lcQuery += "temp2.cproductdescription As ""Product Desc"",temp3.BROKCODE As ""Old Brok. Code"", "
                    lcQuery += "temp1.CEXTRACHARGESCODE As ""New Brok. Code"", nvl(trim(to_char(temp3.DVALIDUPTO,'dd/MM/yyyy')),' ') As ""Old Valid UptoDt"", "
                    lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"", to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss')  as ""Modified Dt."", "
                    lcQuery += "temp1.CMAKER as ""Maker"", temp.cmakermachineip as ""Maker IP"" , "
                    lcQuery += "temp.CCHECKer as ""Checker"",to_char(temp.dverifydate,'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
                    lcQuery += "to_char(temp.dtransmitdate,'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
                    lcQuery += "FROM tblldbrokclmast temp,tblstcildclextracharges  temp1,ldbo.CLIENTEXTRACHARGE@cmldlink temp3, "
                    lcQuery += "ldbo.tblproductinformation@cmldlink temp2 "
                    lcQuery += "where temp.cldintcode = temp3.code  and temp.cstatus!='T' "
                    lcQuery += "and (temp3.BROKCODE!=temp1.CEXTRACHARGESCODE or temp3.dvalidupto!=temp1.DVALIDUPTO) "
                    lcQuery += "and temp.cldowncode = temp1.cldowncode  and temp.cfirmnumber = temp1.cfirmnumber "
                    lcQuery += "and temp.cfirmnumber = temp3.firmnumber  and temp1.nbroktransactionno=temp3.broktransactionno  "
                    lcQuery += "and temp1.CEXCHCODE = temp3.EXCHANGE "
                    lcQuery += "and temp1.CGROUPCODE = temp3.BOOKCODE  and temp1.NPROUCTCODE = temp3.nproductcode "
                    lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode and temp1.cfirmnumber = temp2.cfirmnumber "
                    lcQuery += "union "
                    lcQuery += "select temp.cldowncode as ""Client Code"", temp1.cfirmnumber as ""LD Firm"", "
                    lcQuery += "temp1.CEXCHCODE As ""Exchange"", temp1.CBOOKTYPE As ""Book Type"", temp2.cproductdescription As ""Product Desc"", "
                    lcQuery += "temp1.CEXTRACHARGESCODE As ""Old Brok. Code"", temp1.CEXTRACHARGESCODE As ""New Brok. Code"", ' ' As ""Old Valid UptoDt"", "
                    lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"",to_char(temp1.DMODIFIEDDATE, 'dd/MM/yyyy hh:mi:ss'), temp1.CMAKER as ""Maker"", "
                    lcQuery += "temp.cmakermachineip as ""Machine IP"",temp.CCHECKer as ""Checker"", "
                    lcQuery += "to_char(temp.dverifydate, 'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
                    lcQuery += "to_char(temp.dtransmitdate, 'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
                    lcQuery += "FROM tblldbrokclmast  temp,tblstcildclextracharges temp1, ldbo.tblproductinformation@cmldlink temp2  "
                    lcQuery += " where temp.cldowncode = temp1.cldowncode  and temp.cstatus!='T' "
                    lcQuery += "and temp.cfirmnumber = temp1.cfirmnumber "
                    lcQuery += "and temp1.nbroktransactionno=0 "
                    lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode "
                    lcQuery += "and temp1.cfirmnumber = temp2.cfirmnumber "
                ElseIf moFrm.ccboReportType.SelectedIndex = 3 Then
                    lcQuery = ""
                    lcQuery += "Select temp.cldowncode as ""Client Code"",temp1.cfirmnumber as ""LD Firm  "", "
                    lcQuery += "temp1.CEXCHCODE As ""Exchange"",temp1.CBOOKTYPE As ""Book Type"", "
                    lcQuery += "temp2.cproductdescription As ""Product Desc"",temp3.BROKCODE As ""Old Brok. Code"", "
                    lcQuery += "temp1.CJOBBINGBROKCODE As ""New Brok. Code"", nvl(trim(to_char(temp3.DVALIDUPTO,'dd/MM/yyyy')),' ') As ""Old Valid UptoDt"", "
                    lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"", to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss')  as ""Modified Dt."", "
                    lcQuery += "temp1.CMAKER as ""Maker"", temp.cmakermachineip as ""Maker IP"", "
                    lcQuery += "temp.CCHECKer as ""Checker"", to_char(temp.dverifydate,'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
                    lcQuery += "to_char(temp.dtransmitdate,'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
                    lcQuery += "FROM tblldbrokclmast temp,tblstcildcljobbingbrok temp1,ldbo.CLJOBB@cmldlink temp3, "
                    lcQuery += "ldbo.tblproductinformation@cmldlink temp2 "
                    lcQuery += "where temp.cldintcode = temp3.code  and temp.cstatus!='T' "
                    lcQuery += "and temp.cldowncode = temp1.cldowncode  and temp.cfirmnumber = temp1.cfirmnumber "
                    lcQuery += "and temp.cfirmnumber = temp3.firmnumber  and temp1.nbroktransactionno=temp3.broktransactionno  "
                    lcQuery += "and temp1.CEXCHCODE = temp3.EXCHANGE "
                    lcQuery += "and temp1.CGROUPCODE = temp3.BOOKCODE  and temp1.NPROUCTCODE = temp3.nproductcode "
                    lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode and temp1.cfirmnumber = temp2.cfirmnumber "
                    lcQuery += "and (temp3.BROKCODE!=temp1.CJOBBINGBROKCODE or temp3.dvalidupto!=temp1.DVALIDUPTO) "
                    lcQuery += "union "
                    lcQuery += "select temp.cldowncode as ""Client Code"", temp1.cfirmnumber as ""LD Firm"", "
                    lcQuery += "temp1.CEXCHCODE As ""Exchange"", temp1.CBOOKTYPE As ""Book Type"", temp2.cproductdescription As ""Product Desc"", "
                    lcQuery += "temp1.CJOBBINGBROKCODE As ""Old Brok. Code"", temp1.CJOBBINGBROKCODE As ""New Brok. Code"", ' ' As ""Old Valid UptoDt"", "
                    lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"",to_char(temp1.DMODIFIEDDATE, 'dd/MM/yyyy hh:mi:ss'), temp1.CMAKER as ""Maker"", "
                    lcQuery += "temp.cmakermachineip as ""Machine IP"",temp.CCHECKer as ""Checker"", "
                    lcQuery += "to_char(temp.dverifydate, 'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
                    lcQuery += "to_char(temp.dtransmitdate, 'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
                    lcQuery += "FROM tblldbrokclmast  temp,tblstcildcljobbingbrok temp1, ldbo.tblproductinformation@cmldlink temp2  "
                    lcQuery += " where temp.cldowncode = temp1.cldowncode  and temp.cstatus!='T' "
                    lcQuery += "and temp.cfirmnumber = temp1.cfirmnumber "
                    lcQuery += "and temp1.nbroktransactionno=0 "
                    lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode "
                    lcQuery += "and temp1.cfirmnumber = temp2.cfirmnumber "
                ElseIf moFrm.ccboReportType.SelectedIndex = 4 Then
                    lcQuery = ""
                    lcQuery += "Select temp.cldowncode as ""Client Code"",temp1.cfirmnumber as ""LD Firm  "", "
                    lcQuery += "temp1.CEXCHCODE As ""Exchange"",temp1.CBOOKTYPE As ""Book Type"", "
                    lcQuery += "temp2.cproductdescription As ""Product Desc"",temp3.BROKCODE As ""Old Brok. Code"", "
                    lcQuery += "temp1.cturnoverbrokcode As ""New Brok. Code"", nvl(trim(to_char(temp3.DVALIDUPTO,'dd/MM/yyyy')),' ') As ""Old Valid UptoDt"", "
                    lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"", to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss')  as ""Modified Dt."", "
                    lcQuery += "temp1.CMAKER as ""Maker"", temp.cmakermachineip as ""Maker IP"", "
                    lcQuery += "temp.CCHECKer as ""Checker"",to_char(temp.dverifydate,'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
                    lcQuery += "to_char(temp.dtransmitdate,'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
                    lcQuery += "FROM tblldbrokclmast temp,tblstcildclturnover temp1,CLIENTTURN@cmldlink temp3, "
                    lcQuery += "ldbo.tblproductinformation@cmldlink temp2 "
                    lcQuery += "where temp.cldintcode = temp3.code  and temp.cstatus!='T' "
                    lcQuery += "and (temp3.BROKCODE!=temp1.cturnoverbrokcode or temp3.dvalidupto!=temp1.DVALIDUPTO) "
                    lcQuery += "and temp.cldowncode = temp1.cldowncode  and temp.cfirmnumber = temp1.cfirmnumber "
                    lcQuery += "and temp.cfirmnumber = temp3.firmnumber  and temp1.nbroktransactionno=temp3.broktransactionno  "
                    lcQuery += "and temp1.CEXCHCODE = temp3.EXCHANGE "
                    lcQuery += "and temp1.CGROUPCODE = temp3.BOOKCODE  and temp1.NPROUCTCODE = temp3.nproductcode "
                    lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode and temp1.cfirmnumber = temp2.cfirmnumber "
                    lcQuery += "union "
                    lcQuery += "select temp.cldowncode as ""Client Code"", temp1.cfirmnumber as ""LD Firm"", "
                    lcQuery += "temp1.CEXCHCODE As ""Exchange"", temp1.CBOOKTYPE As ""Book Type"", temp2.cproductdescription As ""Product Desc"", "
                    lcQuery += "temp1.cturnoverbrokcode As ""Old Brok. Code"", temp1.cturnoverbrokcode As ""New Brok. Code"", ' ' As ""Old Valid UptoDt"", "
                    lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"",to_char(temp1.DMODIFIEDDATE, 'dd/MM/yyyy hh:mi:ss'), temp1.CMAKER as ""Maker"", "
                    lcQuery += "temp.cmakermachineip as ""Machine IP"",temp.CCHECKer as ""Checker"", "
                    lcQuery += "to_char(temp.dverifydate, 'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
                    lcQuery += "to_char(temp.dtransmitdate, 'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
                    lcQuery += "FROM tblldbrokclmast  temp,tblstcildclturnover temp1, ldbo.tblproductinformation@cmldlink temp2  "
                    lcQuery += " where temp.cldowncode=temp1.cldowncode  and temp.cstatus!='T' "
                    lcQuery += "and temp.cfirmnumber=temp1.cfirmnumber "
                    lcQuery += "and temp1.nbroktransactionno=0 "
                    lcQuery += "and temp1.NPROUCTCODE=temp2.nproductcode "
                    lcQuery += "and temp1.cfirmnumber=temp2.cfirmnumber "
                End If

                ' The date and operator filters are appended to the end of the text built above.
                ' Converting DMODIFIEDDATE to a dd/MM/yyyy string and back drops its time of day.
                ' A change made late in the evening of the chosen day therefore still equals that
                ' day's midnight value. When From and To fall on the same day, one equality test
                ' is written instead of the two bounds.
                If moFrm.dteDateFrom.DateTime.Date = moFrm.dteDateTo.DateTime.Date Then
                    ' The picker's value is reduced with .Date before formatting, so only the day,
                    ' month and year of the chosen date reach the SQL text.
                    lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                Else
                    ' For a range, both ends are inclusive. With From on the 1st and To on the
                    ' 3rd, changes made on the 1st, 2nd and 3rd are all kept. If From is later
                    ' than To, no row can satisfy both bounds and the report comes back empty.
                    lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')>=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                    lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')<=to_date('" & moFrm.dteDateTo.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                End If
                ' The operator filter matches the master row's maker, trim(temp.cmaker), while the
                ' Maker column shows the local row's temp1.CMAKER.
                If moFrm.nchkOperator.CheckState = CheckState.Checked Then
                    lcUserId = moFrm.ctxtOperatorname.Text
                    ' The typed name is trimmed and each single quote in it is doubled, so it
                    ' stays a single SQL string literal. For example, the input " a'b " becomes
                    ' 'a''b'. Trimming both sides makes leading and trailing spaces in either
                    ' value irrelevant to the match.
                    lcQuery += " and trim(temp.cmaker) = '" & lcUserId.Trim.Replace("'", "''") & "' "
                End If
            Else

            ' All-types mode uses ten SELECTs, two per brokerage type, with the same joins and
            ' tables as the single-type queries. Each SELECT gets its own copy of the date and
            ' operator filters, placed after its joins and before the next "union ".
            lcQuery = ""
            ' The type label is a literal in the first column, so column 0 is Brok Type in this
            ' mode. Every branch must list the same seventeen columns in the same order and with
            ' compatible types for the UNION to be valid. Adding a column to one branch means
            ' adding it to all ten.
            lcQuery += "Select 'Carry Forward' as ""Brok Type"",temp.cldowncode as ""Client Code"",temp1.cfirmnumber as ""LD Firm  "", "
            lcQuery += "temp1.CEXCHCODE As ""Exchange"",temp1.CBOOKTYPE As ""Book Type"", "
            lcQuery += "temp2.cproductdescription As ""Product Desc"",temp3.BROKCODE As ""Old Brok. Code"", "
            lcQuery += "temp1.ccarrybrokcode As ""New Brok. Code"", nvl(trim(to_char(temp3.DVALIDUPTO,'dd/MM/yyyy')),' ') As ""Old Valid UptoDt"", "
            lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"", to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss')  as ""Modified Dt."", "
            lcQuery += "temp1.CMAKER as ""Maker"", temp.cmakermachineip as ""Maker IP"", "
            lcQuery += "temp.CCHECKer as ""Checker"",to_char(temp.dverifydate,'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
            lcQuery += "to_char(temp.dtransmitdate,'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
            ' This is the same four-way join as the single carry-forward query: master, local
            ' carry table, remote clbadla and linked product information.
            lcQuery += "FROM tblldbrokclmast temp, tblstcildclcarrybrok temp1,ldbo.clbadla@cmldlink temp3, "
            lcQuery += "ldbo.tblproductinformation@cmldlink temp2 "
            lcQuery += "where temp.cldintcode = temp3.code  and temp.cstatus!='T' "
            lcQuery += "and (temp3.BROKCODE!=temp1.ccarrybrokcode or temp3.dvalidupto!=temp1.DVALIDUPTO) "
            lcQuery += "and temp.cldowncode = temp1.cldowncode  and temp.cfirmnumber = temp1.cfirmnumber "
            lcQuery += "and temp.cfirmnumber = temp3.firmnumber  and temp1.nbroktransactionno=temp3.broktransactionno  "
            lcQuery += "and temp1.CEXCHCODE = temp3.EXCHANGE "
            lcQuery += "and temp1.CGROUPCODE = temp3.BOOKCODE  and temp1.NPROUCTCODE = temp3.nproductcode "
            lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode and temp1.cfirmnumber = temp2.cfirmnumber "
            ' Each copy of this date test filters only the SELECT it follows, because it is
            ' written into that SELECT's WHERE clause before the next UNION keyword.
            If moFrm.dteDateFrom.DateTime.Date = moFrm.dteDateTo.DateTime.Date Then
                ' The date literal is written as day/month/year with the invariant culture, so
                ' it matches the 'dd/MM/yyyy' mask Oracle reads it with, whatever the
                ' machine's short date pattern.
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            Else
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')>=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')<=to_date('" & moFrm.dteDateTo.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            End If
            ' The operator filter is repeated for every SELECT. With the check box ticked, each
            ' type and both kinds of row are limited to the master rows of that maker.
            If moFrm.nchkOperator.CheckState = CheckState.Checked Then
                lcUserId = moFrm.ctxtOperatorname.Text
                lcQuery += " and trim(temp.cmaker) = '" & lcUserId.Trim.Replace("'", "''") & "' "
            End If

            ' The second carry-forward SELECT lists the transaction-number-0 rows under the same
            ' Carry Forward label. Identical rows from the two carry SELECTs collapse into one
            ' under UNION.
            lcQuery += "union "
            lcQuery += "select 'Carry Forward' as ""Brok Type"",temp.cldowncode as ""Client Code"", temp1.cfirmnumber as ""LD Firm"", "
            lcQuery += "temp1.CEXCHCODE As ""Exchange"", temp1.CBOOKTYPE As ""Book Type"", temp2.cproductdescription As ""Product Desc"", "
            lcQuery += "temp1.ccarrybrokcode As ""Old Brok. Code"", temp1.ccarrybrokcode As ""New Brok. Code"", ' ' As ""Old Valid UptoDt"", "
            lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"",to_char(temp1.DMODIFIEDDATE, 'dd/MM/yyyy hh:mi:ss'), temp1.CMAKER as ""Maker"", "
            lcQuery += "temp.cmakermachineip as ""Machine IP"",temp.CCHECKer as ""Checker"", "
            lcQuery += "to_char(temp.dverifydate, 'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
            lcQuery += "to_char(temp.dtransmitdate, 'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
            lcQuery += "FROM tblldbrokclmast  temp,tblstcildclcarrybrok temp1, ldbo.tblproductinformation@cmldlink temp2  "
            lcQuery += " where temp.cldowncode = temp1.cldowncode  and temp.cstatus!='T'  "
            lcQuery += "and temp.cfirmnumber = temp1.cfirmnumber "
            lcQuery += "and temp1.nbroktransactionno=0 "
            lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode "
            lcQuery += "and temp1.cfirmnumber = temp2.cfirmnumber "
            If moFrm.dteDateFrom.DateTime.Date = moFrm.dteDateTo.DateTime.Date Then
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            Else
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')>=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')<=to_date('" & moFrm.dteDateTo.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            End If
            If moFrm.nchkOperator.CheckState = CheckState.Checked Then
                lcUserId = moFrm.ctxtOperatorname.Text
                lcQuery += " and trim(temp.cmaker) = '" & lcUserId.Trim.Replace("'", "''") & "' "
            End If

            ' The delivery pair compares changed rows against remote CLDELIV, then lists
            ' transaction-number-0 rows; both are tagged Delivery.
            lcQuery += "union "
            lcQuery += "Select 'Delivery' as ""Brok Type"",temp.cldowncode as ""Client Code"",temp1.cfirmnumber as ""LD Firm  "", "
            lcQuery += "temp1.CEXCHCODE As ""Exchange"",temp1.CBOOKTYPE As ""Book Type"", "
            lcQuery += "temp2.cproductdescription As ""Product Desc"",temp3.BROKCODE As ""Old Brok. Code"", "
            lcQuery += "temp1.CDELIVERYBROKCODE As ""New Brok. Code"", nvl(trim(to_char(temp3.DVALIDUPTO,'dd/MM/yyyy')),' ') As ""Old Valid UptoDt"", "
            lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"", to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss')  as ""Modified Dt."", "
            lcQuery += "temp1.CMAKER as ""Maker"", temp.cmakermachineip as ""Maker IP"", "
            lcQuery += "temp.CCHECKer as ""Checker"",to_char(temp.dverifydate,'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
            lcQuery += "to_char(temp.dtransmitdate,'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
            lcQuery += "FROM tblldbrokclmast temp,tblstcildcldeliverybrok temp1,ldbo.CLDELIV@cmldlink temp3, "
            lcQuery += "ldbo.tblproductinformation@cmldlink temp2 "
            lcQuery += "where temp.cldintcode = temp3.code  and temp.cstatus!='T' "
            lcQuery += "and (temp3.BROKCODE!=temp1.CDELIVERYBROKCODE or temp3.dvalidupto!=temp1.DVALIDUPTO) "
            lcQuery += "and temp.cldowncode = temp1.cldowncode  and temp.cfirmnumber = temp1.cfirmnumber "
            lcQuery += "and temp.cfirmnumber = temp3.firmnumber  and temp1.nbroktransactionno=temp3.broktransactionno  "
            lcQuery += "and temp1.CEXCHCODE = temp3.EXCHANGE "
            lcQuery += "and temp1.CGROUPCODE = temp3.BOOKCODE  and temp1.NPROUCTCODE = temp3.nproductcode "
            lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode and temp1.cfirmnumber = temp2.cfirmnumber "
            If moFrm.dteDateFrom.DateTime.Date = moFrm.dteDateTo.DateTime.Date Then
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            Else
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')>=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')<=to_date('" & moFrm.dteDateTo.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            End If
            If moFrm.nchkOperator.CheckState = CheckState.Checked Then
                lcUserId = moFrm.ctxtOperatorname.Text
                lcQuery += " and trim(temp.cmaker) = '" & lcUserId.Trim.Replace("'", "''") & "' "
            End If

            lcQuery += "union "
            lcQuery += "select 'Delivery' as ""Brok Type"",temp.cldowncode as ""Client Code"", temp1.cfirmnumber as ""LD Firm"", "
            lcQuery += "temp1.CEXCHCODE As ""Exchange"", temp1.CBOOKTYPE As ""Book Type"", temp2.cproductdescription As ""Product Desc"", "
            lcQuery += "temp1.CDELIVERYBROKCODE As ""Old Brok. Code"", temp1.CDELIVERYBROKCODE As ""New Brok. Code"", ' ' As ""Old Valid UptoDt"", "
            lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"",to_char(temp1.DMODIFIEDDATE, 'dd/MM/yyyy hh:mi:ss'), temp1.CMAKER as ""Maker"", "
            lcQuery += "temp.cmakermachineip as ""Machine IP"",temp.CCHECKer as ""Checker"", "
            lcQuery += "to_char(temp.dverifydate, 'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
            lcQuery += "to_char(temp.dtransmitdate, 'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
            lcQuery += "FROM tblldbrokclmast  temp,tblstcildcldeliverybrok temp1, ldbo.tblproductinformation@cmldlink temp2  "
            lcQuery += " where temp.cldowncode = temp1.cldowncode  and temp.cstatus!='T' "
            lcQuery += "and temp.cfirmnumber = temp1.cfirmnumber "
            lcQuery += "and temp1.nbroktransactionno=0 "
            lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode "
            lcQuery += "and temp1.cfirmnumber = temp2.cfirmnumber "
            If moFrm.dteDateFrom.DateTime.Date = moFrm.dteDateTo.DateTime.Date Then
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            Else
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')>=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')<=to_date('" & moFrm.dteDateTo.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            End If
            If moFrm.nchkOperator.CheckState = CheckState.Checked Then
                lcUserId = moFrm.ctxtOperatorname.Text
                lcQuery += " and trim(temp.cmaker) = '" & lcUserId.Trim.Replace("'", "''") & "' "
            End If

            ' The extra-charges pair compares against remote CLIENTEXTRACHARGE and is tagged Extra
            ' Charges. Its filters follow the same per-SELECT pattern as the pairs above.
            lcQuery += "union "
            lcQuery += "Select 'Extra Charges' as ""Brok Type"",temp.cldowncode as ""Client Code"",temp1.cfirmnumber as ""LD Firm  "", "
            lcQuery += "temp1.CEXCHCODE As ""Exchange"",temp1.CBOOKTYPE As ""Book Type"", "
            lcQuery += "temp2.cproductdescription As ""Product Desc"",temp3.BROKCODE As ""Old Brok. Code"", "
            lcQuery += "temp1.CEXTRACHARGESCODE As ""New Brok. Code"", nvl(trim(to_char(temp3.DVALIDUPTO,'dd/MM/yyyy')),' ') As ""Old Valid UptoDt"", "
            lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"", to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss')  as ""Modified Dt."", "
            lcQuery += "temp1.CMAKER as ""Maker"", temp.cmakermachineip as ""Maker IP"", "
            lcQuery += "temp.CCHECKer as ""Checker"",to_char(temp.dverifydate,'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
            lcQuery += "to_char(temp.dtransmitdate,'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
            lcQuery += "FROM tblldbrokclmast temp,tblstcildclextracharges  temp1,ldbo.CLIENTEXTRACHARGE@cmldlink temp3, "
            lcQuery += "ldbo.tblproductinformation@cmldlink temp2 "
            lcQuery += "where temp.cldintcode = temp3.code  and temp.cstatus!='T' "
            lcQuery += "and (temp3.BROKCODE!=temp1.CEXTRACHARGESCODE or temp3.dvalidupto!=temp1.DVALIDUPTO) "
            lcQuery += "and temp.cldowncode = temp1.cldowncode  and temp.cfirmnumber = temp1.cfirmnumber "
            lcQuery += "and temp.cfirmnumber = temp3.firmnumber  and temp1.nbroktransactionno=temp3.broktransactionno  "
            lcQuery += "and temp1.CEXCHCODE = temp3.EXCHANGE "
            lcQuery += "and temp1.CGROUPCODE = temp3.BOOKCODE  and temp1.NPROUCTCODE = temp3.nproductcode "
            lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode and temp1.cfirmnumber = temp2.cfirmnumber "

            If moFrm.dteDateFrom.DateTime.Date = moFrm.dteDateTo.DateTime.Date Then
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            Else
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')>=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')<=to_date('" & moFrm.dteDateTo.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            End If
            If moFrm.nchkOperator.CheckState = CheckState.Checked Then
                lcUserId = moFrm.ctxtOperatorname.Text
                lcQuery += " and trim(temp.cmaker) = '" & lcUserId.Trim.Replace("'", "''") & "' "
            End If
            lcQuery += "union "
            lcQuery += "select 'Extra Charges' as ""Brok Type"",temp.cldowncode as ""Client Code"", temp1.cfirmnumber as ""LD Firm"", "
            lcQuery += "temp1.CEXCHCODE As ""Exchange"", temp1.CBOOKTYPE As ""Book Type"", temp2.cproductdescription As ""Product Desc"", "
            lcQuery += "temp1.CEXTRACHARGESCODE As ""Old Brok. Code"", temp1.CEXTRACHARGESCODE As ""New Brok. Code"", ' ' As ""Old Valid UptoDt"", "
            lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"",to_char(temp1.DMODIFIEDDATE, 'dd/MM/yyyy hh:mi:ss'), temp1.CMAKER as ""Maker"", "
            lcQuery += "temp.cmakermachineip as ""Machine IP"",temp.CCHECKer as ""Checker"", "
            lcQuery += "to_char(temp.dverifydate, 'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
            lcQuery += "to_char(temp.dtransmitdate, 'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
            lcQuery += "FROM tblldbrokclmast  temp,tblstcildclextracharges temp1, ldbo.tblproductinformation@cmldlink temp2  "
            lcQuery += " where temp.cldowncode = temp1.cldowncode  and temp.cstatus!='T' "
            lcQuery += "and temp.cfirmnumber = temp1.cfirmnumber "
            lcQuery += "and temp1.nbroktransactionno=0 "
            lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode "
            lcQuery += "and temp1.cfirmnumber = temp2.cfirmnumber "
            If moFrm.dteDateFrom.DateTime.Date = moFrm.dteDateTo.DateTime.Date Then
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            Else
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')>=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')<=to_date('" & moFrm.dteDateTo.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            End If
            If moFrm.nchkOperator.CheckState = CheckState.Checked Then
                lcUserId = moFrm.ctxtOperatorname.Text
                lcQuery += " and trim(temp.cmaker) = '" & lcUserId.Trim.Replace("'", "''") & "' "
            End If

            ' The jobbing pair compares against remote CLJOBB and is tagged Jobbing. As in the
            ' single-type jobbing query, its difference test comes after the join keys.
            lcQuery += "union "
            lcQuery += "Select 'Jobbing' as ""Brok Type"",temp.cldowncode as ""Client Code"",temp1.cfirmnumber as ""LD Firm  "", "
            lcQuery += "temp1.CEXCHCODE As ""Exchange"",temp1.CBOOKTYPE As ""Book Type"", "
            lcQuery += "temp2.cproductdescription As ""Product Desc"",temp3.BROKCODE As ""Old Brok. Code"", "
            lcQuery += "temp1.CJOBBINGBROKCODE As ""New Brok. Code"", nvl(trim(to_char(temp3.DVALIDUPTO,'dd/MM/yyyy')),' ') As ""Old Valid UptoDt"", "
            lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"", to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss')  as ""Modified Dt."", "
            lcQuery += "temp1.CMAKER as ""Maker"", temp.cmakermachineip as ""Maker IP"", "
            lcQuery += "temp.CCHECKer as ""Checker"",to_char(temp.dverifydate,'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
            lcQuery += "to_char(temp.dtransmitdate,'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
            lcQuery += "FROM tblldbrokclmast temp,tblstcildcljobbingbrok temp1,ldbo.CLJOBB@cmldlink temp3, "
            lcQuery += "ldbo.tblproductinformation@cmldlink temp2 "
            lcQuery += "where temp.cldintcode = temp3.code and temp.cstatus!='T' "
            lcQuery += "and temp.cldowncode = temp1.cldowncode  and temp.cfirmnumber = temp1.cfirmnumber "
            lcQuery += "and temp.cfirmnumber = temp3.firmnumber  and temp1.nbroktransactionno=temp3.broktransactionno  "
            lcQuery += "and temp1.CEXCHCODE = temp3.EXCHANGE "
            lcQuery += "and temp1.CGROUPCODE = temp3.BOOKCODE  and temp1.NPROUCTCODE = temp3.nproductcode "
            lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode and temp1.cfirmnumber = temp2.cfirmnumber "
            lcQuery += "and (temp3.BROKCODE!=temp1.CJOBBINGBROKCODE or temp3.dvalidupto!=temp1.DVALIDUPTO) "
            If moFrm.dteDateFrom.DateTime.Date = moFrm.dteDateTo.DateTime.Date Then
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            Else
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')>=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')<=to_date('" & moFrm.dteDateTo.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            End If
            If moFrm.nchkOperator.CheckState = CheckState.Checked Then
                lcUserId = moFrm.ctxtOperatorname.Text
                lcQuery += " and trim(temp.cmaker) = '" & lcUserId.Trim.Replace("'", "''") & "' "
            End If

            lcQuery += "union "
            lcQuery += "select 'Jobbing' as ""Brok Type"",temp.cldowncode as ""Client Code"", temp1.cfirmnumber as ""LD Firm"", "
            lcQuery += "temp1.CEXCHCODE As ""Exchange"", temp1.CBOOKTYPE As ""Book Type"", temp2.cproductdescription As ""Product Desc"", "
            lcQuery += "temp1.CJOBBINGBROKCODE As ""Old Brok. Code"", temp1.CJOBBINGBROKCODE As ""New Brok. Code"", ' ' As ""Old Valid UptoDt"", "
            lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"",to_char(temp1.DMODIFIEDDATE, 'dd/MM/yyyy hh:mi:ss'), temp1.CMAKER as ""Maker"", "
            lcQuery += "temp.cmakermachineip as ""Machine IP"",temp.CCHECKer as ""Checker"", "
            lcQuery += "to_char(temp.dverifydate, 'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
            lcQuery += "to_char(temp.dtransmitdate, 'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
            lcQuery += "FROM tblldbrokclmast  temp,tblstcildcljobbingbrok temp1, ldbo.tblproductinformation@cmldlink temp2  "
            lcQuery += " where temp.cldowncode = temp1.cldowncode and temp.cstatus!='T' "
            lcQuery += "and temp.cfirmnumber = temp1.cfirmnumber "
            lcQuery += "and temp1.nbroktransactionno=0 "
            lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode "
            lcQuery += "and temp1.cfirmnumber = temp2.cfirmnumber "
            If moFrm.dteDateFrom.DateTime.Date = moFrm.dteDateTo.DateTime.Date Then
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            Else
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')>=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy'),'dd/MM/yyyy')<=to_date('" & moFrm.dteDateTo.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            End If
            If moFrm.nchkOperator.CheckState = CheckState.Checked Then
                lcUserId = moFrm.ctxtOperatorname.Text
                lcQuery += " and trim(temp.cmaker) = '" & lcUserId.Trim.Replace("'", "''") & "' "
            End If

            ' The turn-over pair compares against CLIENTTURN and is tagged Turn Over. It is the
            ' last pair, so the filters of its second SELECT end the statement.
            lcQuery += "union "
            lcQuery += "Select 'Turn Over' as ""Brok Type"",temp.cldowncode as ""Client Code"",temp1.cfirmnumber as ""LD Firm  "", "
            lcQuery += "temp1.CEXCHCODE As ""Exchange"",temp1.CBOOKTYPE As ""Book Type"", "
            lcQuery += "temp2.cproductdescription As ""Product Desc"",temp3.BROKCODE As ""Old Brok. Code"", "
            lcQuery += "temp1.cturnoverbrokcode As ""New Brok. Code"", nvl(trim(to_char(temp3.DVALIDUPTO,'dd/MM/yyyy')),' ') As ""Old Valid UptoDt"", "
            lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"", to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy hh:mi:ss')  as ""Modified Dt."", "
            lcQuery += "temp1.CMAKER as ""Maker"", temp.cmakermachineip as ""Maker IP"", "
            lcQuery += "temp.CCHECKer as ""Checker"",to_char(temp.dverifydate,'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
            lcQuery += "to_char(temp.dtransmitdate,'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
            lcQuery += "FROM tblldbrokclmast temp,tblstcildclturnover temp1,CLIENTTURN@cmldlink temp3, "
            lcQuery += "ldbo.tblproductinformation@cmldlink temp2 "
            lcQuery += "where temp.cldintcode = temp3.code and temp.cstatus!='T' "
            lcQuery += "and (temp3.BROKCODE!=temp1.cturnoverbrokcode or temp3.dvalidupto!=temp1.DVALIDUPTO) "
            lcQuery += "and temp.cldowncode = temp1.cldowncode  and temp.cfirmnumber = temp1.cfirmnumber "
            lcQuery += "and temp.cfirmnumber = temp3.firmnumber  and temp1.nbroktransactionno=temp3.broktransactionno  "
            lcQuery += "and temp1.CEXCHCODE = temp3.EXCHANGE "
            lcQuery += "and temp1.CGROUPCODE = temp3.BOOKCODE  and temp1.NPROUCTCODE = temp3.nproductcode "
            lcQuery += "and temp1.NPROUCTCODE = temp2.nproductcode and temp1.cfirmnumber = temp2.cfirmnumber "
            If moFrm.dteDateFrom.DateTime.Date = moFrm.dteDateTo.DateTime.Date Then
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy') ,'dd/MM/yyyy')=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            Else
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy') ,'dd/MM/yyyy')>=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy') ,'dd/MM/yyyy')<=to_date('" & moFrm.dteDateTo.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            End If
            If moFrm.nchkOperator.CheckState = CheckState.Checked Then
                lcUserId = moFrm.ctxtOperatorname.Text
                lcQuery += " and trim(temp.cmaker) = '" & lcUserId.Trim.Replace("'", "''") & "' "
            End If

            lcQuery += "union "
            lcQuery += "select 'Turn Over' as ""Brok Type"",temp.cldowncode as ""Client Code"", temp1.cfirmnumber as ""LD Firm"", "
            lcQuery += "temp1.CEXCHCODE As ""Exchange"", temp1.CBOOKTYPE As ""Book Type"", temp2.cproductdescription As ""Product Desc"", "
            lcQuery += "temp1.cturnoverbrokcode As ""Old Brok. Code"", temp1.cturnoverbrokcode As ""New Brok. Code"", ' ' As ""Old Valid UptoDt"", "
            lcQuery += "temp1.DVALIDUPTO As ""New Valid UptoDt"",to_char(temp1.DMODIFIEDDATE, 'dd/MM/yyyy hh:mi:ss'), temp1.CMAKER as ""Maker"", "
            lcQuery += "temp.cmakermachineip as ""Machine IP"",temp.CCHECKer as ""Checker"", "
            lcQuery += "to_char(temp.dverifydate, 'dd/MM/yyyy hh:mi:ss') as ""Verified On"", temp.ccheckermachineip as ""Checker IP"", "
            lcQuery += "to_char(temp.dtransmitdate, 'dd/MM/yyyy hh:mi:ss') as ""Transmit On"" "
            lcQuery += "FROM tblldbrokclmast  temp,tblstcildclturnover temp1, ldbo.tblproductinformation@cmldlink temp2  "
            lcQuery += " where temp.cldowncode=temp1.cldowncode and temp.cstatus!='T' "
            lcQuery += "and temp.cfirmnumber=temp1.cfirmnumber "
            lcQuery += "and temp1.nbroktransactionno=0 "
            lcQuery += "and temp1.NPROUCTCODE=temp2.nproductcode "
            lcQuery += "and temp1.cfirmnumber=temp2.cfirmnumber "
            If moFrm.dteDateFrom.DateTime.Date = moFrm.dteDateTo.DateTime.Date Then
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy') ,'dd/MM/yyyy')=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            Else
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy') ,'dd/MM/yyyy')>=to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                lcQuery += " and to_date(to_char(temp1.DMODIFIEDDATE,'dd/MM/yyyy') ,'dd/MM/yyyy')<=to_date('" & moFrm.dteDateTo.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            End If
            If moFrm.nchkOperator.CheckState = CheckState.Checked Then
                lcUserId = moFrm.ctxtOperatorname.Text
                lcQuery += " and trim(temp.cmaker) = '" & lcUserId.Trim.Replace("'", "''") & "' "
            End If
            End If

            ' The finished statement goes to LD_DataTable together with the global user id, the
            ' password and element 0 of gcDataString. The returned table is stored on the form so
            ' that the grid binding and the freeze-column list below can read its rows and column
            ' names.
            moFrm.mdtAuditData = LD_DataTable(lcQuery,
                                    gcUserId, gcUserPass, gcDataString(0), lcErr)
            ' A Nothing result skips all of the handling below and shows no message. The function
            ' then ends, returning the Boolean default, False.
            If Not moFrm.mdtAuditData Is Nothing Then
                If moFrm.mdtAuditData.Rows.Count > 0 Then
                    ' Clearing the grid's columns before binding lets the view build a new set of
                    ' columns from the new DataView. Otherwise columns from a previous report
                    ' could remain, for example one with or without the extra Brok Type column.
                    moFrm.grvwAuditBankDetails.Columns.Clear()
                    moFrm.grAuditBankDetails.DataSource = moFrm.mdtAuditData.DefaultView
                    moFrm.grvwAuditBankDetails.OptionsView.ColumnAutoWidth = False
                Else
                    ' An empty table unbinds the grid, so nothing is shown behind the message
                    ' raised further down.
                    moFrm.grvwAuditBankDetails.Columns.Clear()
                    moFrm.grAuditBankDetails.DataSource = Nothing
                End If

                ' For a non-empty table this repeats the binding and the auto-width setting, then
                ' configures the columns. An empty table goes to the message branch instead.
                If moFrm.mdtAuditData.Rows.Count <> 0 Then
                    moFrm.grAuditBankDetails.DataSource = moFrm.mdtAuditData.DefaultView
                    moFrm.grvwAuditBankDetails.OptionsView.ColumnAutoWidth = False
                    ' Under Option Compare Text this test matches "LDClient" in any letter case.
                    ' LD client reports get 70-pixel widths for the first three columns, and any
                    ' other mcoption value gets 150, 90 and 300. Indexes 0 to 2 exist in both
                    ' modes, since every query returns at least sixteen columns.
                    If moFrm.mcoption = "LDClient" Then
                        moFrm.grvwAuditBankDetails.Columns(0).Width = 70
                        moFrm.grvwAuditBankDetails.Columns(1).Width = 70
                        moFrm.grvwAuditBankDetails.Columns(2).Width = 70
                    End If
                    If moFrm.mcoption <> "LDClient" Then
                        moFrm.grvwAuditBankDetails.Columns(0).Width = 150
                        moFrm.grvwAuditBankDetails.Columns(1).Width = 90
                        moFrm.grvwAuditBankDetails.Columns(2).Width = 300
                    End If

                    ' Every column is made read-only with editing turned off, and its filter
                    ' drop-down shows a checked list of values. Users can filter the report but
                    ' cannot change its cells.
                    For nCol = 0 To moFrm.grvwAuditBankDetails.Columns.Count - 1
                        moFrm.grvwAuditBankDetails.Columns(nCol).OptionsColumn.ReadOnly = True
                        moFrm.grvwAuditBankDetails.Columns(nCol).OptionsColumn.AllowEdit = False
                        moFrm.grvwAuditBankDetails.Columns(nCol).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                        ' The freeze-column list receives the DataTable's column names, looked up
                        ' by the grid column's index. This relies on the grid having created one
                        ' column per table column, in the same order. Trim removes the trailing
                        ' spaces from names such as "LD Firm  ".
                        moFrm.chkCboFreezeColumn.Properties.Items.Add(moFrm.mdtAuditData.Columns(nCol).ToString.Trim)
                    Next

                    ' A Count summary on column 0 counts the rows, and {0} in the format string is
                    ' replaced by that count. For example, 42 rows are shown as "Total Records
                    ' (42)".
                    moFrm.grvwAuditBankDetails.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                    moFrm.grvwAuditBankDetails.Columns(0).SummaryItem.DisplayFormat = "Total Records ({0})"

                    ' The grid still holds the DataView, and through it the table, so dropping the
                    ' form's reference does not empty the grid. After a successful run,
                    ' mdtAuditData no longer refers to the report's data.
                    moFrm.mdtAuditData = Nothing
                    Return True
                Else
                    ' Passing False to CloseForm tells SplashScreenManager not to throw when no
                    ' splash form is open. The message box is then shown with the form as its
                    ' owner.
                    DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                    DevExpress.XtraEditors.XtraMessageBox.Show(moFrm, "Data does not exists for the Criteria Specified", "Criteria Problem", MessageBoxButtons.OK)
                    moFrm.mdtAuditData = Nothing
                    ' False here means the criteria matched no rows; the grid was already unbound
                    ' above.
                    Return False
                End If
            End If

        Catch ex As Exception
            ' Any exception raised while building, querying or binding is passed, together with
            ' the form, to CatchOperations, and the method reports failure by returning False. The
            ' grid stays as it was cleared at the start unless the exception came after the
            ' binding.
            CatchOperations(ex, moFrm)
            Return False
        End Try
    End Function

End Class
