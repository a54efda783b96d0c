' Option Compare Text makes the string comparisons in this file, such as the EditValue <> ""
' checks, ignore letter case. The code builds one SQL query string for an account summary report
' and does not run it. It unions several row sources: trace accounts, the schedule summary,
' remainder accounts, supervisor-adjusted accounts, actual trace collections joined to their
' adjustments, and a per-financier principal summary. Every branch of the union shapes its rows
' into the same Financier, name, source, target, type, DPD and amount columns. Zone, region,
' branch, user and firm filters are spliced in as quoted IN lists. The early sections take these
' filters from the arguments, while the later ones read the form's checked combo boxes directly.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout
Imports System.Security
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraSplashScreen
Imports DevExpress.LookAndFeel


Partial Public Class frmRptAccountSummary
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each filter has an edit-value string, a selected-items array and a pair of checked and total
    ''' counts. The firm arguments take the checked count before the total count, which is the
    ''' reverse of the zone, region, branch and user arguments. Callers must keep that order.
    ''' </summary>
    Function getaccountsummeryrpt(ByVal strSelectedItems() As String, ByVal strZoneSelectedItems() As String, ByVal strRegionSelectedItems() As String, ByVal strBranchSelectedItems() As String, ByVal strUserSelectedItems() As String, ByVal strFirmSelectedItems() As String, _
                            ByVal cboReportOptionEditValue As String, ByVal cboZoneEditValue As String, ByVal cboZonetotalitem As Integer, ByVal cboZonecheckeditem As Integer,
                            ByVal cboRegionEditValue As String, ByVal cboRegiontotalitem As Integer, ByVal cboRegioncheckeditem As Integer,
                            ByVal cboBranchEditValue As String, ByVal cboBranchtotalitem As Integer, ByVal cboBranchcheckeditem As Integer, ByVal cbouserEditValue As String,
                            ByVal cbousertotalitem As Integer, ByVal cbousercheckeditem As Integer, ByVal cboFirmNumberEditValue As String, ByVal cboFirmNumbercheckeditem As Integer,
                            ByVal cboFirmNumbertotalitem As Integer) As String

        ' The query is built by appending text in order, so each fragment depends on the
        ' parentheses and WHERE keywords that earlier fragments left open.
        Dim strSQL As String = ""
        strSQL += "Select * from (Select * From ("
        strSQL += "Select FirmNumB As Financier, Firm As FinancierName, 'Tral' As Source , Tagetamt as Target, 'Trace Amount' As Type, DPD As DPD,"
        ' Trace rows split Collectable into a 10% Collectable and a 90% Forcast, and Total adds
        ' them back together. For example, Collectable 1000 gives Collectable 100, Forcast 900 and
        ' Total 1000. Collected is fixed at 0 for these rows.
        strSQL += "Collectable * 0.1 As Collectable , Collectable-(Collectable * 0.1) As Forcast, (Collectable * 0.1)+(Collectable-( Collectable * 0.1)) as Total , 0 As Collected From TblTraceAccount where "
        strSQL += "fromDate >  And Todate <  and branch IN (Select branch From Tblbranch where zone in(Select zone from tblzone "
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        ' A filter is added only when something is selected and not every item is checked. With 3
        ' of 5 zones checked, an IN list is added. With 5 of 5 checked, no clause is added, so all
        ' zones are included. Because And does not short-circuit, both comparisons are always
        ' evaluated.
        If cboZoneEditValue <> "" And cboZonecheckeditem <> cboZonetotalitem Then
            strSQL += "Where Zone in ("
            For Each loid In strZoneSelectedItems
                ' Each value is wrapped in single quotes, with any embedded quote doubled. For
                ' example, O'Hare becomes 'O''Hare', followed by a comma.
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            ' This drops the trailing comma left by the loop. The items {North, O'Hare} produce
            ' 'North','O''Hare', and the closing parenthesis is added next.
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        If cboRegionEditValue <> "" And cboRegioncheckeditem <> cboRegiontotalitem Then
            ' The region clause starts with " And " when the zone clause has already opened a
            ' Where, and with "Where " otherwise.
            strSQL += If(cboZoneEditValue <> "" And cboZonecheckeditem <> cboZonetotalitem, " And ", "Where ") & "Regionid in ("
            For Each loid In strRegionSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        If cboBranchEditValue <> "" And cboBranchcheckeditem <> cboBranchtotalitem Then
            strSQL += "Where branchnumber in ("
            For Each loid In strBranchSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If

        If cbouserEditValue <> "" And cbousercheckeditem <> cbousertotalitem Then
            strSQL += "Where users in ("
            For Each loid In strUserSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        If cboFirmNumberEditValue <> "" And cboFirmNumbercheckeditem <> cboFirmNumbertotalitem Then
            strSQL += "Where FirmNumB in ("
            For Each loid In strFirmSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If

        ' This closes the trace derived table, aliased Trace, before the next union member starts.
        strSQL += ")As Trace ) "
        strSQL += "Union "
        ' Collected is Sum(Collected) plus Sum(schmcollectedprc) minus Sum(adjusted). Each inner
        ' source therefore has to supply those three columns in that order.
        strSQL += "Select FinancierNumber As Financier, FinancierName As FinancierName, Source As Source, Target As Target, Type As Type, DPD As DPD, Sum(Collectable) As Collectable , Sum(Forcast) As Forcast, Sum(Total) as Total, Sum(Collected)+ Sum(schmcollectedprc)-Sum(adjusted) As Collected "
        strSQL += "From ("
        ' The CASE expressions keep Collectable, Forcast and Total only for rows with DPD 0. A row
        ' with DPD 30 keeps its collected amounts, but its three expected amounts become 0.
        strSQL += "Select FinancierNumber ,FinancierName,Source,Target,Type , DPD, Case when DPD = 0 Then Collectable Else 0 End Collectable, Case when DPD = 0 Then Forcast Else 0 End Forcast, "
        ' Collected and schmcollectedprc are multiplied by -1 here, and adjusted is fixed at 0, so
        ' the outer sum adds these negated amounts.
        strSQL += "Case when DPD = 0 Then Total Else 0 End Total, Collected * -1 As Collected, schmcollectedprc * -1 as schmcollectedPrc, 0 As adjusted from tbrptAccountSchdSummary "
        strSQL += "Where fromDate > And Todate < Union "
        ' Remainder rows carry the source tag 'REm'. They use the same 10% and 90% split as the
        ' trace rows, applied only at DPD 0. The three trailing zeros fill the Collected,
        ' schmcollectedprc and adjusted positions.
        strSQL += "Select FirmNUmber,Firm,'REm',Target,Type,DPD, Case when DPD = 0 Then Sum(Collectable) Else 0 End As Collectable , Case when DPD = 0 Then Sum(Collectable-(Collectable*0.1) ) Else 0 End As Forcast, Case when DPD = 0 Then Sum(Collectable* 0.1)+Sum(Collectable-(Collectable*0.1) ) Else 0 End As Total, 0,0,0"
        ' Only firms whose firmstatus is not 'Deleted' are included. The filters that follow
        ' extend this same firm subquery with " And " conditions.
        strSQL += "From Tblremainder Where fromDate > And Todate < AND FirmNumber IN (Select firmnumB from firmdetails where firmstatus <> 'Deleted'"
        strSQL += ""
        strSQL += ""
        strSQL += ""
        ' Here every filter joins with And, because the firm subquery already has a Where.
        If cboZoneEditValue <> "" And cboZonecheckeditem <> cboZonetotalitem Then
            strSQL += " And Zone in ("
            For Each loid In strZoneSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        If cboRegionEditValue <> "" And cboRegioncheckeditem <> cboRegiontotalitem Then
            strSQL += " and Regionid in ("
            For Each loid In strRegionSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        If cboBranchEditValue <> "" And cboBranchcheckeditem <> cboBranchtotalitem Then
            strSQL += " AND branch in ("
            For Each loid In strBranchSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If

        If cbouserEditValue <> "" And cbousercheckeditem <> cbousertotalitem Then
            strSQL += " And users in ("
            For Each loid In strUserSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If

        ' This closes the firm subquery, then groups the remainder rows per firm, target, type and
        ' DPD.
        strSQL += ") Group By FirmNUmber,Firm,Target,Type,DPD "
        strSQL += "Union "
        strSQL += "Select FinancierNumber As Financier, FinancierName As FinancierName, Source As Source, Target As Target, Type As Type, DPD As DPD, Sum(Collectable) As Collectable , Sum(Forcast) As Forcast, Sum(Total) as Total, Sum(Collected)+ Sum(schmcollectedprc)-Sum(adjusted) As Collected From ("
        ' Adjusted-account rows are limited to those whose supervisor approval status is
        ' 'Adjusted'. Actualamount fills the Adjusted column, which the surrounding select
        ' subtracts from Collected.
        strSQL += "select FirmNumber, Firm, 'FLLD', Tagetamt, Type , DPD,0,0,0,1, Actualamount As Adjusted  from tbladjAccount where  Supervisorapprovalstatus = 'Adjusted' and fromdate > And Todate < and branch IN (Select branch From Tblbranch where zone in(Select zone from tblzone "
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""

        If cboZoneEditValue <> "" And cboZonecheckeditem <> cboZonetotalitem Then
            strSQL += "Where Zone in ("
            For Each loid In strZoneSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        If cboRegionEditValue <> "" And cboRegioncheckeditem <> cboRegiontotalitem Then
            strSQL += If(cboZoneEditValue <> "" And cboZonecheckeditem <> cboZonetotalitem, " And ", "Where ") & "Regionid in ("
            For Each loid In strRegionSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        ' From here on, branch and user filters read the live cboBranch and cboUser controls
        ' instead of the arguments. The selection is counted with GetCheckedValues().Count against
        ' Items.Count.
        If cboBranch.EditValue <> "" And cboBranch.Properties.Items.GetCheckedValues().Count <> cboBranch.Properties.Items.Count Then
            strSQL += "Where branchnumber in ("
            For Each loid In strBranchSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If


        ' The argument array is replaced by the user combo's EditValue split at commas. The list
        ' comes from the control at call time, and the caller's array is ignored.
        strUserSelectedItems = cboUser.EditValue.ToString().Split(New Char() {","c})
        If cboUser.EditValue <> "" And cboUser.Properties.Items.GetCheckedValues().Count <> cboUser.Properties.Items.Count Then
            strSQL += "Where users in ("
            For Each loid In strUserSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        ' This groups the adjusted rows by financier, name, source, target, type and DPD, then
        ' closes the enclosing derived table.
        strSQL += ")  GROUP BY  FinancierNumber,FinancierName,Source,Target,Type , DPD"
        strSQL += ")"
        strSQL += ""
        strSQL += " UNION "
        ' This second adjusted-account member adds up the seven prc components (principal,
        ' interest, npr, par, charges, penal interest and penal charges). That total is used both
        ' as Collectable and in a later amount position.
        strSQL += "select FirmNumber, Firm, 'FLLD', Tagetamt, Type, DPD,  sum(principalprc+interestprc+nprprc+parprc+chargesprc+penalintprc+penalchargesprc) as Collectable, Sum(forcast),0,0,sum(principalprc+interestprc+nprprc+parprc+chargesprc+penalintprc+penalchargesprc),0, 0  from tbladjAccount where  Supervisorapprovalstatus = 'Adjusted' and fromdate > And Todate < and branch IN (Select branch From Tblbranch where zone in(Select zone from tblzone "
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += "Union "
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""

        ' The zone list is rebuilt from cboZone.EditValue so that this section follows the
        ' control's current state.
        strZoneSelectedItems = cboZone.EditValue.ToString().Split(New Char() {","c})
        If cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues().Count <> cboZone.Properties.Items.Count Then
            ' In this section each filter limits Financier through a tblfirmdetails subquery,
            ' which maps the selected zones, regions, branches or users to firm numbers.
            strSQL += " Where Financier in (Select firmnumB from tblfirmdetails where zone in ("
            For Each loid In strZoneSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        strRegionSelectedItems = cboRegion.EditValue.ToString().Split(New Char() {","c})
        If cboRegion.EditValue <> "" And cboRegion.Properties.Items.GetCheckedValues().Count <> cboRegion.Properties.Items.Count Then
            ' As in the earlier sections, the region clause uses " And " only when the zone clause
            ' was added, and " Where " otherwise.
            strSQL += If(cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues().Count <> cboZone.Properties.Items.Count, " And ", " Where ") & "Financier in (Select firmnumB from tblfirmdetails where Regionid in ("
            For Each loid In strRegionSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        strBranchSelectedItems = cboBranch.EditValue.ToString().Split(New Char() {","c})
        If cboBranch.EditValue <> "" And cboBranch.Properties.Items.GetCheckedValues().Count <> cboBranch.Properties.Items.Count Then
            strSQL += " Where Financier in (Select firmnumB from tblfirmdetails where branchnumber in ("
            For Each loid In strBranchSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        strUserSelectedItems = cboUser.EditValue.ToString().Split(New Char() {","c})
        If cboUser.EditValue <> "" And cboUser.Properties.Items.GetCheckedValues().Count <> cboUser.Properties.Items.Count Then
            strSQL += " Where Financier in (Select FirmNumb from tblFirmDetails where users in ("
            For Each loid In strUserSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        ' The firm filter compares Financier directly with the selected firm numbers, with no
        ' lookup subquery.
        strFirmSelectedItems = cboFirmNumber.EditValue.ToString().Split(New Char() {","c})
        If cboFirmNumber.EditValue <> "" And cboFirmNumber.Properties.Items.GetCheckedValues().Count <> cboFirmNumber.Properties.Items.Count Then
            strSQL += " AND Financier in ("
            For Each loid In strFirmSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If

        ' Only rows with a nonzero DPD are kept in this member, grouped per firm, target amount,
        ' DPD and type.
        strSQL += ")And DPD <> 0  GROUP BY FirmNumber, Firm, Tagetamt, DPD, Type  "
        ' This closes the Detail derived table and collapses its rows to one per financier, name,
        ' source, target, type and DPD.
        strSQL += ") As Detail Group By FinancierNumber,FinancierName,Source,Target, Type ,DPD "
        strSQL += "Union "
        ' Actual-collection rows carry the source 'Trip' and the type 'Actual Collection'. The sum
        ' of the seven prc components from the joined adjustment goes into Forcast, Total and
        ' Collected, and Collectable is 0.
        strSQL += "Select A.FirmNumb As Financier, A.Firm As FinancierName, 'Trip' As Source,Actamt As Target, 'Actual Collection' As Type, A.DPD As DPD,0 As Collectable, Sum(B.principalprc+B.Interestprc+B.nprprc+B.parprc+B.chargesprc+B.penalintprc+B.penalchargesprc) As Forcast, Sum(B.principalprc+B.Interestprc+B.nprprc+B.parprc+B.chargesprc+B.penalintprc+B.penalchargesprc) As Total, Sum(B.principalprc+B.Interestprc+B.nprprc+B.parprc+B.chargesprc+B.penalintprc+B.penalchargesprc) as Collected "
        strSQL += "From Tblacttraceaccount A inner join TblAdjTraceAccount B "
        ' The inner join pairs each actual trace account with the adjustment whose refnumber
        ' equals its adjrefnumber. Accounts with no matching adjustment are left out.
        strSQL += "on A.adjrefnumber = b.refnumber "
        strSQL += "Where A.actfromdate > And A.Acttodate < and A.actbranchnumber IN (Select branch From Tblbranch where zone in(Select zone from tblzone "
        strSQL += ""
        strSQL += ""
        strSQL += ""

        ' The zone, region, branch and user lists are split again from their controls for this
        ' member, using the same all-checked rule.
        strZoneSelectedItems = cboZone.EditValue.ToString().Split(New Char() {","c})
        If cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues().Count <> cboZone.Properties.Items.Count Then
            strSQL += " Where Zone in ("
            For Each loid In strZoneSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        strRegionSelectedItems = cboRegion.EditValue.ToString().Split(New Char() {","c})
        If cboRegion.EditValue <> "" And cboRegion.Properties.Items.GetCheckedValues().Count <> cboRegion.Properties.Items.Count Then
            strSQL += If(cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues().Count <> cboZone.Properties.Items.Count, " And ", " Where ") & "Regionid in ("
            For Each loid In strRegionSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        strBranchSelectedItems = cboBranch.EditValue.ToString().Split(New Char() {","c})
        If cboBranch.EditValue <> "" And cboBranch.Properties.Items.GetCheckedValues().Count <> cboBranch.Properties.Items.Count Then
            strSQL += "Where branchnumber in ("
            For Each loid In strBranchSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        strUserSelectedItems = cboUser.EditValue.ToString().Split(New Char() {","c})
        If cboUser.EditValue <> "" And cboUser.Properties.Items.GetCheckedValues().Count <> cboUser.Properties.Items.Count Then
            ' The user filter for this member goes through tblFirmDetails and limits Financier to
            ' firms linked to the selected users.
            strSQL += " Where Financier in (Select FirmNumb from tblFirmDetails where users in ("
            For Each loid In strUserSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If

        ' The rows are grouped per firm, name, actual amount and DPD, then the nested table and
        ' subqueries opened for this member are closed.
        strSQL += ") Group By A.FirmNumb ,A.Firm, A.Actamt,A.DPD, 'Actual Collection'"
        strSQL += "))"
        strSQL += " UNION "
        ' This member gives one summary row per financier, labelled 'EquationType', built from an
        ' inner per-firm summary.
        strSQL += "Select FINANCIER as FirmNumb, 'EquationType' as AccountCategory,  SUM(Collectable) as Collectable, SUM(Forcast) as Forcast, SUM(Total) as Total, SUM(Collected) as Collected from ("
        ' Collectable adds up actamt only where Type is 'Principal'. For rows Principal 500 and
        ' Interest 80, Collectable is 500. Forcast, Total and Collected add up principalprc only.
        strSQL += "Select A.FirmNumb As Financier, A.Firm As FinancierName,'EquationType' as AccountCategory, Sum(CASE When A.Type='Principal' Then A.actamt Else 0 END) as Collectable, SUM(B.principalprc) as Forcast, SUM(B.PrincipalPRC) as Total, SUM(B.PrincipalPRC) as Collected"
        strSQL += " From Tblacttraceaccount A inner join TblAdjTraceAccount B "
        strSQL += "on A.adjrefnumber = b.refnumber "
        strSQL += ""
        strSQL += ""
        strSQL += "Where A.actfromdate > And A.Acttodate < and A.actbranchnumber IN (Select branch From Tblbranch where zone in(Select zone from tblzone"

        ' These filters repeat the all-checked rule against the controls for the principal summary
        ' member.
        strZoneSelectedItems = cboZone.EditValue.ToString().Split(New Char() {","c})
        If cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues().Count <> cboZone.Properties.Items.Count Then
            strSQL += "Where Zone in ("
            For Each loid In strZoneSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        strRegionSelectedItems = cboRegion.EditValue.ToString().Split(New Char() {","c})
        If cboRegion.EditValue <> "" And cboRegion.Properties.Items.GetCheckedValues().Count <> cboRegion.Properties.Items.Count Then
            strSQL += If(cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues().Count <> cboZone.Properties.Items.Count, " And ", "Where ") & "Regionid in ("
            For Each loid In strRegionSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        strBranchSelectedItems = cboBranch.EditValue.ToString().Split(New Char() {","c})
        If cboBranch.EditValue <> "" And cboBranch.Properties.Items.GetCheckedValues().Count <> cboBranch.Properties.Items.Count Then
            strSQL += "Where branchnumber in ("
            For Each loid In strBranchSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        strUserSelectedItems = cboUser.EditValue.ToString().Split(New Char() {","c})
        If cboUser.EditValue <> "" And cboUser.Properties.Items.GetCheckedValues().Count <> cboUser.Properties.Items.Count Then
            strSQL += "Where users in ("
            For Each loid In strUserSelectedItems
                strSQL += "'" & Replace(loid, "'", "''") & "',"
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 1)
            strSQL += ")"
        End If
        ' The inner summary is grouped per firm and name before the outer select groups it again
        ' by financier.
        strSQL += ") Group By A.FirmNumb ,A.Firm, 'EquationType'"
        strSQL += ")"
        ' The financier summary is ordered by FINANCIER in ascending order.
        strSQL += ")Group By FINANCIER  Order By FINANCIER  Asc"
        strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += "" & dtpFromdate.Text & ""
        strSQL += "" & dtpToDate.Text & ""
        strSQL += ""
        strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += "" & dtpFromdate.Text & ""
        strSQL += "" & dtpToDate.Text & ""
        strSQL += ""
        strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += "" & dtpFromdate.Text & ""
        strSQL += "" & dtpToDate.Text & ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += ""
        strSQL += "" & dtpFromdate.Text & ""
        strSQL += "" & dtpToDate.Text & ""
        strSQL += ""
        strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        If cboReportOption.EditValue.ToString().Contains("") Then strSQL += ""
        strSQL = strSQL.Substring(0, strSQL.Length - 1)
        strSQL += ""
        strSQL += ""
        strSQL += ""
        ' The outer Where keeps a row if any one of its four amounts is above zero. A row where
        ' Collectable, Forcast, Total and Collected are all 0 or less is dropped.
        strSQL += ") where Collectable >0 OR Forcast >0 OR Total >0 OR Collected >0"


        ' Only the SQL text is returned. Running it and binding the results are left to the
        ' caller.
        Return strSQL
    End Function

End Class
