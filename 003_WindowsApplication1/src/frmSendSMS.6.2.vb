' Fills the SMS detail grid with the clients who qualify for the message types ticked in
' grvwSMSType, by building one Oracle query as text and running it through LD_DataTable. A first
' pass over the ticked rows builds SQL fragments for each type: new clients, client address,
' correspondence address, PAN, mobile number and bank detail changes. A second pass, in the same
' row order, joins those fragments into derived tables named tbltemp1 to tbltemp6. Each derived
' table is outer-joined on ncommonclientnumber to whichever one was added first, and the whole
' select list is grouped to remove duplicate rows. The result is bound to grvwSMSDetail, where
' only the Send SMS tick column stays editable and captions are set for each ticked type. Option
' Compare Text makes string comparisons in this class case-insensitive.
Option Compare Text
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ServiceModel.Description
Imports System.ServiceModel
Imports System.Web.Script.Serialization
Imports System.Web
Imports DevExpress.XtraSplashScreen
Imports CCMUpdate
Imports System.ComponentModel
Imports CCMService.Common
Imports CCMService.Authentication
Imports CCMService.Entity
Imports DevExpress.XtraPrinting
Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Reads dtFromDate, dtTodate and the Select and NSMSTYPE cells of grvwSMSType, then replaces
    ''' moDataTable and the columns and data of grconSMSDetail. It returns nothing to the caller.
    ''' Any exception on the way, whether from the query, a cell conversion or a missing grid
    ''' column, ends in CatchOperations, and the grid keeps whatever state it had reached by then.
    ''' </summary>
    Private Sub FillGridDetails()
        Try
            ' Every fragment starts empty, so a type that is not ticked adds no text when these
            ' strings are later concatenated into the other types' column lists and FROM lists.
            Dim sErrorString As String = "", sQuery As String = "", sCol1 As String = "", sFrom As String = "", sOtherQuery As String = ""
            Dim sTempSelectQry2 As String = "", sTempSelectQry3 As String = "", sTempSelectQry4 As String = "", sTempSelectQry5 As String = "", sTempSelectQry6 As String = ""
            Dim sCol2 As String = "", sClientAddressCols As String = "", sCorrosAddressCols As String = "", sPanCols As String = "", sMobileCols As String = "", sCol6 As String = "", sBankCols As String = ""
            Dim sTypeQuery2 As String = "", sTypeQuery3 As String = "", sTypeQuery4 As String = "", sTypeQuery5 As String = "", sTypeQuery6 As String = ""
            Dim sTempSelectQry1 As String = "", sFrom2 As String = "", sFrom3 As String = "", sFrom4 As String = "", sFrom5 As String = "", sFrom6 As String = ""
            Dim sTempWhereCondition2 As String = "", sTempWhereCondition3 As String = "", sTempWhereCondition4 As String = "", sTempWhereCondition5 As String = "", sTempWhereCondition6 As String = ""
            ' sWhereQuery stays empty when only one type is ticked, so the final query then has no
            ' outer WHERE clause.
            Dim sSelectQuery As String = "", sWhereQuery As String = ""

            ' Holds the derived-table aliases in the order they are added to the FROM list. Index
            ' 0 becomes the anchor table that every other alias is joined to after the second
            ' pass.
            Dim stblListArray As New ArrayList()

            ' Grid controls must be touched on the UI thread. A call from another thread re-enters
            ' this method through Invoke, which waits for the UI thread to finish, and the outer
            ' call then does nothing more.
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(AddressOf FillGridDetails))
            Else
                Dim nRow As Integer, nVal As Integer
                ' Looks for at least one ticked type. nVal starts at 0 by VB default and becomes 1
                ' at the first ticked row, which ends the loop.
                For nRow = 0 To grvwSMSType.RowCount - 1
                    ' The cell value is compared to 1 by late-bound conversion, so both a numeric
                    ' 1 and the text "1" count as ticked.
                    If grvwSMSType.GetRowCellValue(nRow, "Select") = 1 Then
                        nVal = 1
                        Exit For
                    End If
                Next

                ' When nothing is ticked, the method returns before touching the detail grid, so
                ' the grid keeps the rows it showed before.
                If nVal = 0 Then
                    Exit Sub
                End If
                stblListArray.Clear()
                sSelectQuery = ""

                sOtherQuery = ""
                sQuery = ""
                ' Base query shared by every type: each client master row with its account
                ' description, mobile number and status. SendSMS is the constant 0, so every
                ' client arrives with an unticked checkbox value.
                sQuery = sQuery & " SELECT  0 as SendSMS,TBLCLMAST.cclientcode ,tblclmast.ncommonclientnumber,"
                sQuery = sQuery & " trim(tblclmast.CCLIENTNAME) AS CCLIENTNAME,"
                sQuery = sQuery & "  tblclmast.naccounttype ,"
                sQuery = sQuery & " TBLACCOUNTTYPE.CACCOUNTDESC as CACCOUNTDESC,"
                sQuery = sQuery & " trim(tblcldetails.cmobilenumber) as cmobilenumber,"
                sQuery = sQuery & " tblclmast.cclientstatus ,"
                ' DECODE turns the one-letter status into a label. A status letter that is not in
                ' the list, for example 'X', yields NULL in ClientStatus.
                sQuery = sQuery & "   DECODE(tblclmast.CCLIENTSTATUS,"
                sQuery = sQuery & " 'A',"
                sQuery = sQuery & " 'Active',"
                sQuery = sQuery & " 'V',"
                sQuery = sQuery & " 'Verified',"
                sQuery = sQuery & "  'D',"
                sQuery = sQuery & "  'Dummy',"
                sQuery = sQuery & "  'I',"
                sQuery = sQuery & "  'Inwarded',"
                sQuery = sQuery & " 'T','Opened','R','Rejected') AS ClientStatus,"
                ' CSMSTYPE1 repeats the raw status, so the base query always has a column with the
                ' name that the case 1 select list refers to.
                sQuery = sQuery & " tblclmast.cclientstatus as CSMSTYPE1"

                ' Oracle comma-style join list. The (+) markers added to sCol1 make tblcldetails
                ' and tblaccounttype optional, so a master client with no details row still
                ' appears, with a NULL mobile number.
                sFrom = " From tblclmast,tblcldetails,tblaccounttype"
                sCol1 = ""
                ' sCol1 is the shared WHERE clause, and dummy clients (status 'D') are excluded
                ' here. Each type copies sCol1 into its own condition at the moment that type is
                ' handled. Text added to sCol1 later, such as the date range from case 1,
                ' therefore reaches only the types handled after it.
                sCol1 = sCol1 & " where tblclmast.cclientstatus<>'D'"
                sCol1 = sCol1 & " and TBLCLMAST.NCOMMONCLIENTNUMBER=TBLCLDETAILS.NCOMMONCLIENTNUMBER(+)"
                sCol1 = sCol1 & " and TBLCLMAST.NACCOUNTTYPE=TBLACCOUNTTYPE.NACCOUNTTYPE(+)"
                ' First pass: builds the fragments for each ticked type. Rows are read in grid
                ' order, and that order decides which types see the case 1 additions to sCol1.
                For nRow = 0 To grvwSMSType.RowCount - 1
                    ' The trimmed cell text is converted to a number to compare with 1. A cell
                    ' holding non-numeric text raises an exception, which lands in the Catch.
                    If grvwSMSType.GetRowCellValue(nRow, "Select").ToString.Trim() = 1 Then
                        ' An NSMSTYPE value outside 1 to 6 matches no case and adds nothing.
                        Dim nSMSType As Integer = grvwSMSType.GetRowCellValue(nRow, "NSMSTYPE")
                        Select Case nSMSType
                            '=================================New Client================================================================================
                            Case 1
                                sCol2 = ""
                                ' Second half of the new-client union, read from tblclientinward.
                                ' Its columns follow the order and count of sQuery so the UNION
                                ' ALL lines up, and nserialno is aliased to ncommonclientnumber so
                                ' the outer join on that column also covers these rows.
                                sCol2 = sCol2 & "  SELECT 0 as SendSMS,Tblclientinward.cclientcode ,tblclientinward.nserialno as ncommonclientnumber,"
                                ' The name parts are joined with no separator. Oracle's || treats
                                ' a NULL part as empty, so a missing middle name does not blank
                                ' the whole name.
                                sCol2 = sCol2 & "  trim(tblclientinward.cclientfirstname)||trim(tblclientinward.cclientmiddlename)||"
                                sCol2 = sCol2 & "  trim(tblclientinward. Cclientlastname) as  CCLIENTNAME,"
                                sCol2 = sCol2 & "  tblclientinward.naccounttype ,"
                                sCol2 = sCol2 & "  TBLACCOUNTTYPE.CACCOUNTDESC ,"
                                sCol2 = sCol2 & "  trim(tblclientinward.cmobilenumber) as cmobilenumber,"
                                sCol2 = sCol2 & " trim(tblclientinward.CCLIENTSTATUS) as CCLIENTSTATUS,"
                                sCol2 = sCol2 & "   DECODE(tblclientinward.CCLIENTSTATUS,"
                                sCol2 = sCol2 & " 'A',"
                                sCol2 = sCol2 & " 'Active',"
                                sCol2 = sCol2 & " 'V',"
                                sCol2 = sCol2 & " 'Verified',"
                                sCol2 = sCol2 & "  'D',"
                                sCol2 = sCol2 & "  'Dummy',"
                                sCol2 = sCol2 & "  'I',"
                                sCol2 = sCol2 & "  'Inwarded',"
                                sCol2 = sCol2 & " 'T','Opened','R','Rejected') AS ClientStatus,"
                                sCol2 = sCol2 & " tblclientinward.cclientstatus as CSMSTYPE1"
                                sTempSelectQry1 = ""
                                sTempSelectQry1 = sTempSelectQry1 & " FROM tblclientinward, TBLACCOUNTTYPE"
                                sTempSelectQry1 = sTempSelectQry1 & " WHERE tblclientinward.naccounttype ="
                                sTempSelectQry1 = sTempSelectQry1 & " tblaccounttype.naccounttype"
                                ' Only inward records with status 'I' or 'R' are taken. The
                                ' account type join here has no (+), so an inward record whose
                                ' naccounttype has no match in TBLACCOUNTTYPE is dropped.
                                sTempSelectQry1 = sTempSelectQry1 & " AND tblclientinward.cclientstatus in ('I','R')"


                                ' The picker's DateTime is written as dd/mm/yyyy text, which
                                ' is the form the TO_DATE mask expects.
                                sTempSelectQry1 = sTempSelectQry1 & " and (to_date(to_char(tblclientinward.dentrydate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & dtFromDate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') "
                                ' Turning the stored date into dd/mm/yyyy text and back removes
                                ' its time part. Both bounds therefore compare whole days and are
                                ' inclusive, so an entry stamped late in the evening of the To day
                                ' still passes.
                                sTempSelectQry1 = sTempSelectQry1 & " and to_date(to_char(tblclientinward.dentrydate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & dtTodate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') ) "

                                ' Master clients for the new-client type are limited to accounts
                                ' opened within the range. Because this text is appended to sCol1,
                                ' every type whose row comes after this one in the grid also
                                ' inherits the account-opened filter.
                                sCol1 = sCol1 & " and (to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & dtFromDate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') "
                                sCol1 = sCol1 & " and to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & dtTodate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') ) "

                            Case 2
                                sTempSelectQry2 = ""
                                ' Blank placeholders that carry the same names as the real address
                                ' columns. Other ticked types copy them into their own subqueries,
                                ' and in case 1 both halves of the union get them, so the column
                                ' counts match.
                                sTempSelectQry2 = " ,' ' as OLDCCLIENTADDRESS"
                                sTempSelectQry2 = sTempSelectQry2 & " ,' ' as NEWCCLIENTADDRESS"
                                sTempSelectQry2 = sTempSelectQry2 & " ,' ' as CSMSTYPE2"
                                sClientAddressCols = ""
                                ' The old and new address lines, country, state and city are each
                                ' flattened into one comma-separated text for display.
                                sClientAddressCols = sClientAddressCols & " ,trim(tblcldetailsaudit.OLDCCLIENTADDRESS1)||','||trim(tblcldetailsaudit.OLDCCLIENTADDRESS2)||','||trim(tblcldetailsaudit.OLDCCLIENTADDRESS3)||','||trim(tblcldetailsaudit.OLDCCLIENTCOUNTRY)||','||trim(tblcldetailsaudit.OLDCCLIENTSTATE)||','||trim(tblcldetailsaudit.OLDCCLIENTCITY)||' - ' ortrim(tblcldetailsaudit.OLDCCLIENTPIN) as OLDCCLIENTADDRESS"
                                sClientAddressCols = sClientAddressCols & " ,trim(tblcldetailsaudit.NEWCCLIENTADDRESS1)||','||trim(tblcldetailsaudit.NEWCCLIENTADDRESS2)||','||trim(tblcldetailsaudit.NEWCCLIENTADDRESS3)||','||trim(tblcldetailsaudit.NEWCCLIENTCOUNTRY)||','||trim(tblcldetailsaudit.NEWCCLIENTSTATE)||','||trim(tblcldetailsaudit.NEWCCLIENTCITY)||' - ' ortrim(tblcldetailsaudit.NEWCCLIENTPIN) as NEWCCLIENTADDRESS"
                                ' The literal 'MA' tags rows of this type. The
                                ' correspondence-address type also uses 'MA', so it is the column
                                ' name, not the value, that tells the two apart.
                                sClientAddressCols = sClientAddressCols & " ,'MA' as CSMSTYPE2"

                                ' sFrom2 adds the audit table to the three base tables, and only
                                ' this type's subquery uses it.
                                sFrom2 = sFrom & " ,tblcldetailsaudit"
                                sTempWhereCondition2 = ""
                                sTempWhereCondition2 = sTempWhereCondition2 & " and TBLCLMAST.NCOMMONCLIENTNUMBER=tblcldetailsaudit.NCOMMONCLIENTNUMBER(+)"
                                ' Only opened clients (status 'T') whose first address line
                                ' differs between the old and new audit values are kept. Although
                                ' the join to the audit table is outer, the <> test fails when
                                ' either value is NULL, so clients with no audit row drop out
                                ' here.
                                sTempWhereCondition2 = sTempWhereCondition2 & " and tblclmast.cclientstatus='T'"
                                sTempWhereCondition2 = sTempWhereCondition2 & " and (tblcldetailsaudit.OLDCCLIENTADDRESS1<>tblcldetailsaudit.NEWCCLIENTADDRESS1) "

                                ' The audit modification date must fall within the picked range,
                                ' compared by whole days in the same way as for inward entries.
                                sTempWhereCondition2 = sTempWhereCondition2 & " and (to_date(to_char(tblcldetailsaudit.Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & dtFromDate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') "
                                sTempWhereCondition2 = sTempWhereCondition2 & " and to_date(to_char(tblcldetailsaudit.Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & dtTodate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') ) "


                                ' The shared WHERE text goes first because every fragment above
                                ' starts with " and" and needs the leading "where" from sCol1.
                                sTempWhereCondition2 = sCol1 + sTempWhereCondition2
                            Case 3
                                sTempSelectQry3 = ""
                                ' Same pattern as the client-address type, applied to the
                                ' correspondence address fields of the audit table.
                                sTempSelectQry3 = " ,' ' as OLDCCORROSADDRESS"
                                sTempSelectQry3 = sTempSelectQry3 & " ,' ' as NEWCCORROSADDRESS"
                                sTempSelectQry3 = sTempSelectQry3 & " ,' ' as CSMSTYPE3"
                                sCorrosAddressCols = ""
                                sCorrosAddressCols = sCorrosAddressCols & " ,trim(tblcldetailsaudit.OLDCCORROSADDRESS1)||','||trim(tblcldetailsaudit.OLDCCORROSADDRESS2)||','||trim(tblcldetailsaudit.OLDCCORROSADDRESS3)||','||trim(tblcldetailsaudit.OLDCCORROSCOUNTRY)||','||trim(tblcldetailsaudit.OLDCCORROSSTATE)||','||trim(tblcldetailsaudit.OLDCCORROSCITY)||' - ' ortrim(tblcldetailsaudit.OLDCCORROSPIN) as OLDCCORROSADDRESS"
                                sCorrosAddressCols = sCorrosAddressCols & " ,trim(tblcldetailsaudit.NEWCCORROSADDRESS1)||','||trim(tblcldetailsaudit.NEWCCORROSADDRESS2)||','||trim(tblcldetailsaudit.NEWCCORROSADDRESS3)||','||trim(tblcldetailsaudit.NEWCCORROSCOUNTRY)||','||trim(tblcldetailsaudit.NEWCCORROSSTATE)||','||trim(tblcldetailsaudit.NEWCCORROSCITY)||' - ' ortrim(tblcldetailsaudit.NEWCCORROSPIN) as NEWCCORROSADDRESS"
                                sCorrosAddressCols = sCorrosAddressCols & " ,'MA' as CSMSTYPE3"
                                sFrom3 = sFrom & " ,tblcldetailsaudit"
                                sTempWhereCondition3 = ""
                                sTempWhereCondition3 = sTempWhereCondition3 & " and TBLCLMAST.NCOMMONCLIENTNUMBER=tblcldetailsaudit.NCOMMONCLIENTNUMBER(+)"
                                sTempWhereCondition3 = sTempWhereCondition3 & " and tblclmast.cclientstatus='T'"
                                ' A change is detected on the first correspondence line only.
                                ' Edits confined to the other lines, city or PIN do not qualify a
                                ' client.
                                sTempWhereCondition3 = sTempWhereCondition3 & " and (tblcldetailsaudit.OLDCCORROSADDRESS1<>tblcldetailsaudit.NEWCCORROSADDRESS1 )"

                                sTempWhereCondition3 = sTempWhereCondition3 & " and (to_date(to_char(tblcldetailsaudit.Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & dtFromDate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') "
                                sTempWhereCondition3 = sTempWhereCondition3 & " and to_date(to_char(tblcldetailsaudit.Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & dtTodate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') ) "
                                sTempWhereCondition3 = sCol1 + sTempWhereCondition3
                            Case 4
                                sTempSelectQry4 = ""
                                ' Blank PAN placeholders, which the other ticked types carry in
                                ' their column lists.
                                sTempSelectQry4 = sTempSelectQry4 & " ,' ' as oldcpannumber"
                                sTempSelectQry4 = sTempSelectQry4 & " ,' ' as newcpannumber"
                                sTempSelectQry4 = sTempSelectQry4 & " ,' ' as CSMSTYPE4"
                                sPanCols = ""
                                sPanCols = sPanCols & " ,trim(tblcldetailsaudit.oldcpannumber) as oldcpannumber"
                                sPanCols = sPanCols & " ,trim(tblcldetailsaudit.newcpannumber) as newcpannumber"
                                sPanCols = sPanCols & " ,'MP' as CSMSTYPE4"
                                ' sFrom is only ever the three-table list set above, so IndexOf
                                ' returns -1 and the audit table is always appended to sFrom4.
                                If (sFrom.IndexOf("tblcldetailsaudit") <= 0) Then
                                    sFrom4 = sFrom & " ,tblcldetailsaudit"
                                End If
                                sTempWhereCondition4 = ""
                                sTempWhereCondition4 = sTempWhereCondition4 & " and TBLCLMAST.NCOMMONCLIENTNUMBER=tblcldetailsaudit.NCOMMONCLIENTNUMBER(+)"
                                sTempWhereCondition4 = sTempWhereCondition4 & " and tblclmast.cclientstatus='T'"
                                ' Only clients whose old and new PAN differ are kept. A NULL on
                                ' either side fails the comparison.
                                sTempWhereCondition4 = sTempWhereCondition4 & " and (tblcldetailsaudit.oldcpannumber<>tblcldetailsaudit.newcpannumber)"

                                sTempWhereCondition4 = sTempWhereCondition4 & " and (to_date(to_char(tblcldetailsaudit.Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & dtFromDate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') "
                                sTempWhereCondition4 = sTempWhereCondition4 & " and to_date(to_char(tblcldetailsaudit.Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & dtTodate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') ) "

                                sTempWhereCondition4 = sCol1 + sTempWhereCondition4
                            Case 5
                                sTempSelectQry5 = ""
                                ' Blank mobile placeholders, used in the same way as the other
                                ' types' placeholders.
                                sTempSelectQry5 = sTempSelectQry5 & " ,' ' as oldcmobilenumber"
                                sTempSelectQry5 = sTempSelectQry5 & " ,' ' as newcmobilenumber"
                                sTempSelectQry5 = sTempSelectQry5 & " ,' ' as CSMSTYPE5"
                                sMobileCols = ""
                                sMobileCols = sMobileCols & " ,trim(tblcldetailsaudit.oldcmobilenumber) as oldcmobilenumber"
                                sMobileCols = sMobileCols & " ,trim(tblcldetailsaudit.newcmobilenumber) as newcmobilenumber"
                                sMobileCols = sMobileCols & " ,'MM' as CSMSTYPE5"
                                ' As for PAN, sFrom never contains the audit table, so sFrom5
                                ' always gets it appended.
                                If (sFrom.IndexOf("tblcldetailsaudit") <= 0) Then
                                    sFrom5 = sFrom & " ,tblcldetailsaudit"
                                End If
                                sTempWhereCondition5 = ""
                                sTempWhereCondition5 = sTempWhereCondition5 & " and TBLCLMAST.NCOMMONCLIENTNUMBER=tblcldetailsaudit.NCOMMONCLIENTNUMBER(+)"
                                sTempWhereCondition5 = sTempWhereCondition5 & " and tblclmast.cclientstatus='T'"
                                ' Only clients whose old and new mobile numbers differ are kept.
                                sTempWhereCondition5 = sTempWhereCondition5 & " and (tblcldetailsaudit.oldcmobilenumber<>tblcldetailsaudit.newcmobilenumber)"

                                sTempWhereCondition5 = sTempWhereCondition5 & " and (to_date(to_char(tblcldetailsaudit.Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & dtFromDate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') "
                                sTempWhereCondition5 = sTempWhereCondition5 & " and to_date(to_char(tblcldetailsaudit.Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & dtTodate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') ) "
                                sTempWhereCondition5 = sCol1 + sTempWhereCondition5
                            Case 6
                                sTempSelectQry6 = ""
                                ' Ten blank bank placeholders plus CSMSTYPE6, one for each column
                                ' that sBankCols reads from tbltemp.
                                sTempSelectQry6 = sTempSelectQry6 & " ,' ' as oldcbankname,' ' as newcbankname,"
                                sTempSelectQry6 = sTempSelectQry6 & " ' ' as oldcbankaccountnumber,' ' as newcbankaccountnumber,' ' as oldnaccounttype,' ' as newnaccounttype,"
                                sTempSelectQry6 = sTempSelectQry6 & " ' ' as oldcbankmicrcode,' ' as newcbankmicrcode,' ' as oldcifsccode,' ' as newcifsccode,' ' as CSMSTYPE6"

                                sBankCols = ""
                                ' The real bank columns are read from the inline view tbltemp
                                ' built in sCol6. 'MB' tags rows of this type.
                                sBankCols = sBankCols & " ,trim(tbltemp.oldcbankname) as oldcbankname,trim(tbltemp.newcbankname) as newcbankname,"
                                sBankCols = sBankCols & " trim(tbltemp.oldcbankaccountnumber) as oldcbankaccountnumber,trim(tbltemp.newcbankaccountnumber) as newcbankaccountnumber,trim(tbltemp.oldnaccounttype) as oldnaccounttype ,trim(tbltemp.newnaccounttype) as newnaccounttype,"
                                sBankCols = sBankCols & " trim(tbltemp.oldcbankmicrcode) as oldcbankmicrcode,trim(tbltemp.newcbankmicrcode) as newcbankmicrcode,trim(tbltemp.oldcifsccode) as oldcifsccode,trim(tbltemp.newcifsccode) as newcifsccode,'MB' as CSMSTYPE6"
                                sCol6 = ""
                                ' sCol6 is an inline view named tbltemp that merges three bank
                                ' audit sources with UNION ALL. Every branch returns fourteen
                                ' columns in the same order. The view takes its column names from
                                ' this first branch, so sBankCols can use oldcbankaccountnumber
                                ' even though the later branches alias that position differently.
                                sCol6 = sCol6 & " ,(select tblclmast.NCOMMONCLIENTNUMBER,tblclmast.CCLIENTCODE,trim(tblldclbankdetailsaudit.oldcbankname) as oldcbankname,trim(tblldclbankdetailsaudit.newcbankname) as newcbankname,"
                                ' Account type codes 1 and 11 become Savings, 2 and 12 Current,
                                ' and 3 and 13 Others. Any other code gives NULL.
                                sCol6 = sCol6 & " tblldclbankdetailsaudit.oldcbankaccountnumber,tblldclbankdetailsaudit.newcbankaccountnumber,decode(tblldclbankdetailsaudit.oldnbankaccounttype,1,'Savings',11,'Savings',2 ,'Current',12,'Current',3,'Others',13,'Others') as oldnaccounttype,"
                                sCol6 = sCol6 & " decode(tblldclbankdetailsaudit.newnbankaccounttype,1,'Savings',11,'Savings',2 ,'Current',12,'Current',3,'Others',13,'Others') as newnaccounttype,tblldclbankdetailsaudit.oldcbankmicrcode,tblldclbankdetailsaudit.newcbankmicrcode,tblldclbankdetailsaudit.oldcifsccode,"
                                ' oldcbankdetails and newcbankdetails join all five fields, so one
                                ' comparison in the outer WHERE detects a change in any of them.
                                ' The raw account type code is joined here, not its label.
                                sCol6 = sCol6 & " tblldclbankdetailsaudit.newcifsccode,(trim(tblldclbankdetailsaudit.oldcbankname)||trim(tblldclbankdetailsaudit.oldcbankaccountnumber)||trim(oldnbankaccounttype)||trim(oldcbankmicrcode)||trim(oldcifsccode)) as oldcbankdetails,"
                                sCol6 = sCol6 & " (trim(tblldclbankdetailsaudit.newcbankname)||trim(tblldclbankdetailsaudit.newcbankaccountnumber)||trim(newnbankaccounttype)||trim(newcbankmicrcode)||trim(newcifsccode)) as newcbankdetails"
                                sCol6 = sCol6 & " from tblclmast,tblldclbankdetailsaudit"
                                sCol6 = sCol6 & " where tblclmast.ncommonclientnumber =tblldclbankdetailsaudit.ncommonclientnumber"
                                ' This branch covers clients whose naccounttype is 1, 3, 5 or 7.
                                sCol6 = sCol6 & " and tblclmast.naccounttype in (1,3,5,7) "
                                sCol6 = sCol6 & " and (to_date(to_char(tblldclbankdetailsaudit.Dmoddate, 'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & dtFromDate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy')"
                                sCol6 = sCol6 & " and to_date(to_char(tblldclbankdetailsaudit.Dmoddate, 'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & dtTodate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') ) "
                                sCol6 = sCol6 & " union all  "
                                ' Second branch, from tblcdslclbkdetailsaudit. It looks up bank
                                ' names through the database link twice: tblmastera for the old
                                ' code and branch, tblmasterb for the new pair. These are inner
                                ' joins, so an audit row whose old or new pair has no master entry
                                ' is left out.
                                sCol6 = sCol6 & " select tblclmast.NCOMMONCLIENTNUMBER,tblclmast.CCLIENTCODE, trim(tblmastera.cdpbankname) as oldcbankname,"
                                sCol6 = sCol6 & " trim(tblmasterb.cdpbankname) as newcbankname,tblcdslclbkdetailsaudit.oldcdividendbankaccountnumber as oldcaccountnumber,tblcdslclbkdetailsaudit.newcdividendbankaccountnumber as newcaccountnumber,"
                                sCol6 = sCol6 & " decode(tblcdslclbkdetailsaudit.oldndividendbankaccounttype,1,'Savings',11,'Savings',2 ,'Current',12,'Current',3,'Others',13,'Others') as oldnaccounttype,decode(tblcdslclbkdetailsaudit.newndividendbankaccounttype,1,'Savings',11,'Savings',2 ,'Current',12,'Current',3,'Others',13,'Others') as newnaccounttype,"
                                ' Dividend bank code and branch are aliased into the MICR and IFSC
                                ' positions so this branch lines up with the other two.
                                sCol6 = sCol6 & " tblcdslclbkdetailsaudit.oldcdividendbankcode as oldcbankmicrcode,tblcdslclbkdetailsaudit.newcdividendbankcode as newcbankmicrcode,"
                                sCol6 = sCol6 & " tblcdslclbkdetailsaudit.oldcdividendbankbranch as oldcifsccode,tblcdslclbkdetailsaudit.newcdividendbankbranch as newcifsccode,"
                                sCol6 = sCol6 & " (trim(tblmastera.cdpbankname)||trim(oldcdividendbankaccountnumber)||trim(oldndividendbankaccounttype)||trim(oldcbankmicrcode)||trim(oldcdividendbankbranch)) as oldcbankdetails,"
                                sCol6 = sCol6 & " (trim(tblmasterb.cdpbankname)||trim(newcdividendbankaccountnumber)||trim(newndividendbankaccounttype)||trim(newcbankmicrcode)||trim(newcdividendbankbranch)) as newcbankdetails"
                                sCol6 = sCol6 & " from tblclmast,tblcdslclbkdetailsaudit,dpcdsl.tblbankmaster@cmcdsllink tblmastera,dpcdsl.tblbankmaster@cmcdsllink tblmasterb"
                                sCol6 = sCol6 & " where tblcdslclbkdetailsaudit.oldcdividendbankcode =tblmastera.cdpbankmicrcode"
                                sCol6 = sCol6 & " and tblcdslclbkdetailsaudit.newcdividendbankcode =tblmasterb.cdpbankmicrcode"
                                sCol6 = sCol6 & " and tblcdslclbkdetailsaudit.oldcdividendbankbranch =tblmastera.cdpbranch"
                                sCol6 = sCol6 & " and tblcdslclbkdetailsaudit.newcdividendbankbranch =tblmasterb.cdpbranch"
                                sCol6 = sCol6 & " and tblclmast.ncommonclientnumber =tblcdslclbkdetailsaudit.ncommonclientnumber"
                                ' This branch covers account types 2, 3, 6 and 7. Types 3, 5, 6
                                ' and 7 appear in more than one branch list, so such a client can
                                ' yield bank rows from several branches.
                                sCol6 = sCol6 & " and tblclmast.naccounttype in (2,3,6,7)"
                                sCol6 = sCol6 & " and (to_date(to_char(tblcdslclbkdetailsaudit.Dmoddate, 'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & dtFromDate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy')"
                                sCol6 = sCol6 & " and to_date(to_char(tblcdslclbkdetailsaudit.Dmoddate, 'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & dtTodate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') ) "
                                sCol6 = sCol6 & " Union All"
                                ' Third branch, from tblnsdlclbkdetailsaudit, which already stores
                                ' bank names and needs no master lookup.
                                sCol6 = sCol6 & " select tblclmast.NCOMMONCLIENTNUMBER,"
                                sCol6 = sCol6 & " tblclmast.cclientcode,tblnsdlclbkdetailsaudit.oldcbankname,tblnsdlclbkdetailsaudit.newcbankname,"
                                sCol6 = sCol6 & " tblnsdlclbkdetailsaudit.oldcaccountnumber,tblnsdlclbkdetailsaudit.newcaccountnumber,"
                                sCol6 = sCol6 & " decode(tblnsdlclbkdetailsaudit.oldnaccounttype,1,'Savings',11,'Savings',2 ,'Current',12,'Current',3,'Others',13,'Others') as oldnaccounttype,decode(tblnsdlclbkdetailsaudit.newnaccounttype,1,'Savings',11,'Savings',2 ,'Current',12,'Current',3,'Others',13,'Others') as newnaccounttype,"
                                sCol6 = sCol6 & " tblnsdlclbkdetailsaudit.oldcbankmicrcode,tblnsdlclbkdetailsaudit.newcbankmicrcode,tblnsdlclbkdetailsaudit.oldcifsccode,tblnsdlclbkdetailsaudit.newcifsccode,(trim(oldcbankname)||trim(oldcaccountnumber)||trim(oldnaccounttype)||trim(oldcbankmicrcode)||trim(oldcifsccode)) as oldcbankdetails,"
                                sCol6 = sCol6 & " (trim(newcbankname)||trim(newcaccountnumber)||trim(newnaccounttype)||trim(newcbankmicrcode)||trim(newcifsccode)) as newcbankdetails"
                                sCol6 = sCol6 & " from tblclmast,tblnsdlclbkdetailsaudit"
                                sCol6 = sCol6 & " where tblclmast.ncommonclientnumber =tblnsdlclbkdetailsaudit.ncommonclientnumber"
                                sCol6 = sCol6 & " and tblclmast.naccounttype in (4, 5,6,7)"
                                sCol6 = sCol6 & " and (to_date(to_char(tblnsdlclbkdetailsaudit.Dmoddate, 'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & dtFromDate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy')"
                                ' The two closing parentheses end this branch's date range and
                                ' then the whole inline view, which is aliased tbltemp.
                                sCol6 = sCol6 & " and to_date(to_char(tblnsdlclbkdetailsaudit.Dmoddate, 'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & dtTodate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') ) ) tbltemp"

                                ' sCol6 begins with " ,(", so appending it to sFrom makes tbltemp
                                ' a fourth FROM entry after the three base tables.
                                sFrom6 = sCol6
                                sFrom6 = sFrom & sFrom6

                                sTempWhereCondition6 = ""
                                ' The outer join keeps master clients without bank audit rows, but
                                ' the != test that follows removes any client with no tbltemp row
                                ' or with identical old and new detail strings.
                                sTempWhereCondition6 = sTempWhereCondition6 & " and tblclmast.ncommonclientnumber=tbltemp.ncommonclientnumber(+)"
                                sTempWhereCondition6 = sTempWhereCondition6 & " and oldcbankdetails!=newcbankdetails "
                                ' The shared WHERE text is again placed in front of this type's "
                                ' and" conditions.
                                sTempWhereCondition6 = sCol1 + sTempWhereCondition6

                        End Select
                    End If
                Next

                ' Second pass, in the same grid order. Each ticked type becomes a derived table in
                ' sOtherQuery and adds its columns to sSelectQuery.
                For nRow = 0 To grvwSMSType.RowCount - 1
                    If grvwSMSType.GetRowCellValue(nRow, "Select").ToString.Trim() = 1 Then

                        Dim nSMSType As Integer = grvwSMSType.GetRowCellValue(nRow, "NSMSTYPE")
                        Select Case nSMSType

                            Case 1
                                ' Type 1 assigns sSelectQuery and sOtherQuery instead of appending
                                ' to them, which replaces anything earlier rows had added while
                                ' their aliases stay in stblListArray. The FROM list and the alias
                                ' list agree only when the type-1 row is the first ticked row.
                                sSelectQuery = " TBLTEMP1.SendSMS,TBLTEMP1.cclientcode ,TBLTEMP1.ncommonclientnumber, TBLTEMP1.CCLIENTNAME,  TBLTEMP1.naccounttype , TBLTEMP1.CACCOUNTDESC,TBLTEMP1.cmobilenumber, TBLTEMP1.cclientstatus ,TBLTEMP1.ClientStatus,TBLTEMP1.CSMSTYPE1"
                                ' The master half and the inward half carry the same placeholders
                                ' for types 2 to 5, so the UNION ALL has equal column counts on
                                ' both sides.
                                sOtherQuery = sQuery & sTempSelectQry2 & sTempSelectQry3 & sTempSelectQry4 & sTempSelectQry5 & sFrom & sCol1
                                sOtherQuery = sOtherQuery & " Union all" & sCol2 & sTempSelectQry2 & sTempSelectQry3 & sTempSelectQry4 & sTempSelectQry5 & sTempSelectQry1
                                ' The union is wrapped as derived table tbltemp1, so the outer
                                ' query can refer to its columns by that alias.
                                sOtherQuery = " (" & sOtherQuery & ") tbltemp1"
                                stblListArray.Add("tbltemp1")

                            Case 2
                                ' This type's real columns take the place of its placeholder,
                                ' while the placeholders of the other ticked types 3 to 5 stay in.
                                ' sFrom2 and sTempWhereCondition2 come from the first pass.
                                sTypeQuery2 = sQuery & sClientAddressCols & sTempSelectQry3 & sTempSelectQry4 & sTempSelectQry5 & sFrom2 & sTempWhereCondition2
                                ' A non-empty sOtherQuery means an earlier derived table already
                                ' supplies the common client columns, so only this type's extra
                                ' columns join the select list. Otherwise this table becomes the
                                ' source of the common columns as well.
                                If (sOtherQuery <> "") Then
                                    sOtherQuery = sOtherQuery & ", (" & sTypeQuery2 & ") tbltemp2"
                                    sSelectQuery = sSelectQuery & ", TBLTEMP2.OLDCCLIENTADDRESS,TBLTEMP2.NEWCCLIENTADDRESS,TBLTEMP2.CSMSTYPE2"
                                Else
                                    sOtherQuery = sOtherQuery & " (" & sTypeQuery2 & ") tbltemp2"
                                    sSelectQuery = sSelectQuery & "TBLTEMP2.SendSMS,TBLTEMP2.cclientcode ,TBLTEMP2.ncommonclientnumber, TBLTEMP2.CCLIENTNAME,  TBLTEMP2.naccounttype , TBLTEMP2.CACCOUNTDESC,TBLTEMP2.cmobilenumber, TBLTEMP2.cclientstatus ,TBLTEMP2.ClientStatus, TBLTEMP2.OLDCCLIENTADDRESS,TBLTEMP2.NEWCCLIENTADDRESS,TBLTEMP2.CSMSTYPE2"
                                End If
                                ' The alias is recorded in the same order it enters the FROM list,
                                ' so index 0 always names the first derived table.
                                stblListArray.Add("tbltemp2")
                            Case 3
                                ' Correspondence-address subquery: its real columns sit between
                                ' the type-2 placeholder and the PAN and mobile placeholders.
                                sTypeQuery3 = sQuery & sTempSelectQry2 & sCorrosAddressCols & sTempSelectQry4 & sTempSelectQry5 & sFrom3 & sTempWhereCondition3
                                ' Same first-or-later choice as type 2, applied to tbltemp3.
                                If (sOtherQuery <> "") Then
                                    sOtherQuery = sOtherQuery & ", (" & sTypeQuery3 & ") tbltemp3"
                                    sSelectQuery = sSelectQuery & " ,TBLTEMP3.OLDCCORROSADDRESS,TBLTEMP3.NEWCCORROSADDRESS,TBLTEMP3.CSMSTYPE3"
                                Else
                                    sOtherQuery = sOtherQuery & " (" & sTypeQuery3 & ") tbltemp3"
                                    sSelectQuery = sSelectQuery & "TBLTEMP3.SendSMS,TBLTEMP3.cclientcode ,TBLTEMP3.ncommonclientnumber, TBLTEMP3.CCLIENTNAME,  TBLTEMP3.naccounttype , TBLTEMP3.CACCOUNTDESC,TBLTEMP3.cmobilenumber, TBLTEMP3.cclientstatus ,TBLTEMP3.ClientStatus, TBLTEMP3.OLDCCORROSADDRESS,TBLTEMP3.NEWCCORROSADDRESS,TBLTEMP3.CSMSTYPE3"
                                End If
                                stblListArray.Add("tbltemp3")

                            Case 4
                                ' PAN subquery built on sFrom4, which always includes the audit
                                ' table.
                                sTypeQuery4 = sQuery & sTempSelectQry2 & sTempSelectQry3 & sPanCols & sTempSelectQry5 & sFrom4 & sTempWhereCondition4
                                ' Same first-or-later choice, applied to tbltemp4.
                                If (sOtherQuery <> "") Then
                                    sOtherQuery = sOtherQuery & ", (" & sTypeQuery4 & ") tbltemp4"
                                    sSelectQuery = sSelectQuery & " ,TBLTEMP4.OLDCPANNUMBER,TBLTEMP4.NEWCPANNUMBER,TBLTEMP4.CSMSTYPE4"
                                Else
                                    sOtherQuery = sOtherQuery & " (" & sTypeQuery4 & ") tbltemp4"
                                    sSelectQuery = sSelectQuery & "TBLTEMP4.SendSMS,TBLTEMP4.cclientcode,TBLTEMP4.ncommonclientnumber, TBLTEMP4.CCLIENTNAME,  TBLTEMP4.naccounttype , TBLTEMP4.CACCOUNTDESC,TBLTEMP4.cmobilenumber, TBLTEMP4.cclientstatus ,TBLTEMP4.ClientStatus, TBLTEMP4.OLDCPANNUMBER,TBLTEMP4.NEWCPANNUMBER,TBLTEMP4.CSMSTYPE4"
                                End If
                                stblListArray.Add("tbltemp4")

                            Case 5
                                ' Mobile subquery built on sFrom5 with its own audit conditions.
                                sTypeQuery5 = sQuery & sTempSelectQry2 & sTempSelectQry3 & sTempSelectQry4 & sMobileCols & sFrom5 & sTempWhereCondition5
                                ' Same first-or-later choice, applied to tbltemp5.
                                If (sOtherQuery <> "") Then
                                    sOtherQuery = sOtherQuery & ", (" & sTypeQuery5 & ") tbltemp5"
                                    sSelectQuery = sSelectQuery & " ,TBLTEMP5.OLDCMOBILENUMBER,TBLTEMP5.NEWCMOBILENUMBER,TBLTEMP5.CSMSTYPE5"
                                Else
                                    sOtherQuery = sOtherQuery & " (" & sTypeQuery5 & ") tbltemp5"
                                    sSelectQuery = sSelectQuery & "TBLTEMP5.SendSMS,TBLTEMP5.cclientcode,TBLTEMP5.ncommonclientnumber, TBLTEMP5.CCLIENTNAME,  TBLTEMP5.naccounttype , TBLTEMP5.CACCOUNTDESC,TBLTEMP5.cmobilenumber, TBLTEMP5.cclientstatus ,TBLTEMP5.ClientStatus, TBLTEMP5.OLDCMOBILENUMBER,TBLTEMP5.NEWCMOBILENUMBER,TBLTEMP5.CSMSTYPE5"
                                End If
                                stblListArray.Add("tbltemp5")

                            Case 6
                                ' The bank subquery uses sFrom6, which already holds the inline
                                ' view. The inner alias tbltemp is separate from the outer alias
                                ' tbltemp6 given here.
                                sTypeQuery6 = sQuery & sTempSelectQry2 & sTempSelectQry3 & sTempSelectQry4 & sTempSelectQry5 & sBankCols & sFrom6 & sTempWhereCondition6
                                ' Same first-or-later choice, applied to tbltemp6 and its eleven
                                ' extra columns.
                                If (sOtherQuery <> "") Then
                                    sOtherQuery = sOtherQuery & ", (" & sTypeQuery6 & ") tbltemp6"
                                    sSelectQuery = sSelectQuery & " ,tbltemp6.oldcbankname,tbltemp6.newcbankname,tbltemp6.oldcbankaccountnumber,tbltemp6.newcbankaccountnumber,tbltemp6.oldnaccounttype,tbltemp6.newnaccounttype, tbltemp6.oldcbankmicrcode,tbltemp6.newcbankmicrcode,tbltemp6.oldcifsccode,tbltemp6.newcifsccode,tbltemp6.CSMSTYPE6"
                                Else
                                    sOtherQuery = sOtherQuery & " (" & sTypeQuery6 & ") tbltemp6"
                                    sSelectQuery = sSelectQuery & "tbltemp6.SendSMS,tbltemp6.cclientcode,tbltemp6.ncommonclientnumber, tbltemp6.CCLIENTNAME,  tbltemp6.naccounttype , tbltemp6.CACCOUNTDESC,tbltemp6.cmobilenumber, tbltemp6.cclientstatus ,tbltemp6.ClientStatus,tbltemp6.oldcbankname,tbltemp6.newcbankname,tbltemp6.oldcbankaccountnumber,tbltemp6.newcbankaccountnumber,tbltemp6.oldnaccounttype,tbltemp6.newnaccounttype, tbltemp6.oldcbankmicrcode,tbltemp6.newcbankmicrcode,tbltemp6.oldcifsccode,tbltemp6.newcifsccode,tbltemp6.CSMSTYPE6"
                                End If
                                stblListArray.Add("tbltemp6")
                        End Select
                    End If
                Next

                ' With two or more derived tables, each table after the first is outer-joined to
                ' the first on ncommonclientnumber. Every client of the first table is kept, and
                ' the others add values where they match. For tbltemp1 and tbltemp2 the loop
                ' yields " where  tbltemp1.ncommonclientnumber=tbltemp2.ncommonclientnumber(+) and
                ' ".
                If stblListArray.Count > 1 Then
                    sWhereQuery = " where "
                    Dim var As Integer
                    For var = 1 To stblListArray.Count - 1
                        sWhereQuery = sWhereQuery & " " & stblListArray(0).ToString() & ".ncommonclientnumber=" & stblListArray(var).ToString() & ".ncommonclientnumber(+) and "
                    Next

                    ' Trim removes the leading and trailing spaces, two characters. Cutting the
                    ' result to the original length minus 5 drops three more, which is the
                    ' trailing "and". The text then ends in "(+) " and gets its leading space
                    ' back.
                    sWhereQuery = " " & sWhereQuery.Trim().Substring(0, sWhereQuery.Length - 5)
                End If
                ' The select list is repeated in GROUP BY, which collapses identical rows, for
                ' example several audit rows for one client whose shown values match. sOtherQuery
                ' always starts with a space, so " from" needs no trailing space.
                sOtherQuery = "Select " & sSelectQuery & " from" & sOtherQuery & sWhereQuery & " group by(" & sSelectQuery & ")"
                ' LD_DataTable runs the assembled text using the global user, password and first
                ' connection string, and the result replaces moDataTable.
                moDataTable = LD_DataTable(sOtherQuery, gcUserId, gcUserPass, gcDataString(0), sErrorString)
                ' The grid is unbound and its columns cleared before rebinding, so columns from a
                ' previous type selection do not linger. If the query returns no rows, the grid
                ' stays empty.
                grconSMSDetail.DataSource = Nothing
                grvwSMSDetail.Columns.Clear()
                If moDataTable.Rows.Count > 0 Then
                    ' Binding to DefaultView lets the grid sort and filter without changing
                    ' moDataTable itself.
                    grconSMSDetail.DataSource = moDataTable.DefaultView
                    generalmodule.SetGridFeatures(grvwSMSDetail)
                    ' The view is made editable so the tick column can change. The loop below then
                    ' locks every other column.
                    grvwSMSDetail.OptionsBehavior.Editable = True

                    With grvwSMSDetail
                        ' Column 0 is SendSMS, the first item of every select list, so its footer
                        ' shows the number of clients listed.
                        .Columns(0).SummaryItem.SummaryType = SummaryItemType.Count
                        Dim nCount As Integer
                        ' Starting at 1 leaves only SendSMS writable.
                        For nCount = 1 To grvwSMSDetail.Columns.Count - 1
                            .Columns(nCount).OptionsColumn.ReadOnly = True
                        Next
                        ' Oracle returns unquoted aliases in upper case, which is why the columns
                        ' are looked up by these upper-case names.
                        .Columns("CCLIENTCODE").Width = 80
                        .Columns("CCLIENTCODE").Caption = "Client Code"
                        .Columns("CCLIENTNAME").Width = 200
                        .Columns("CCLIENTNAME").Caption = "Client Name"

                        ' repochkclient shows SendSMS as a checkbox editor.
                        .Columns("SENDSMS").ColumnEdit = repochkclient
                        .Columns("SENDSMS").Width = 70
                        .Columns("SENDSMS").Caption = "Send SMS"
                        ' The account type number, client number and raw status stay in the data
                        ' but are hidden. The description and the decoded status are shown
                        ' instead.
                        .Columns("NACCOUNTTYPE").Visible = False
                        .Columns("CACCOUNTDESC").Width = 100
                        .Columns("CACCOUNTDESC").Caption = "A/c Description"
                        .Columns("CMOBILENUMBER").Width = 80
                        .Columns("CMOBILENUMBER").Caption = "Mobile No"
                        .Columns("NCOMMONCLIENTNUMBER").Visible = False
                        .Columns("CCLIENTSTATUS").Visible = False
                        .Columns("CLIENTSTATUS").Width = 80
                        .Columns("CLIENTSTATUS").Caption = "Client Status"
                    End With

                    ' SetGridFeatures is applied to the view a second time, after the widths and
                    ' captions are set.
                    generalmodule.SetGridFeatures(grvwSMSDetail)

                    ' Type-specific columns exist only for ticked types, so their captions are set
                    ' by walking the ticked rows again. Each CSMSTYPE tag column is hidden.
                    For nRow = 0 To grvwSMSType.RowCount - 1

                        If grvwSMSType.GetRowCellValue(nRow, "Select").ToString.Trim() = 1 Then
                            Dim nSMSType As Integer = grvwSMSType.GetRowCellValue(nRow, "NSMSTYPE")
                            Select Case nSMSType
                                Case 1
                                    grvwSMSDetail.Columns("CSMSTYPE1").Visible = False
                                Case 2
                                    ' Old and new client addresses get wide columns because they
                                    ' hold the flattened address text.
                                    grvwSMSDetail.Columns("OLDCCLIENTADDRESS").Width = 180
                                    grvwSMSDetail.Columns("OLDCCLIENTADDRESS").Caption = "Old Address"
                                    grvwSMSDetail.Columns("NEWCCLIENTADDRESS").Width = 180
                                    grvwSMSDetail.Columns("NEWCCLIENTADDRESS").Caption = "New Address"
                                    grvwSMSDetail.Columns("CSMSTYPE2").Visible = False
                                Case 3
                                    ' Same layout as the client address, for the correspondence
                                    ' address pair.
                                    grvwSMSDetail.Columns("OLDCCORROSADDRESS").Width = 180
                                    grvwSMSDetail.Columns("NEWCCORROSADDRESS").Width = 180
                                    grvwSMSDetail.Columns("OLDCCORROSADDRESS").Caption = "Old Corros.Address"
                                    grvwSMSDetail.Columns("NEWCCORROSADDRESS").Caption = "New Corros.Address"
                                    grvwSMSDetail.Columns("CSMSTYPE3").Visible = False

                                Case 4
                                    ' The PAN pair gets narrow columns.
                                    grvwSMSDetail.Columns("OLDCPANNUMBER").Width = 80
                                    grvwSMSDetail.Columns("NEWCPANNUMBER").Width = 80
                                    grvwSMSDetail.Columns("OLDCPANNUMBER").Caption = "Old PAN"
                                    grvwSMSDetail.Columns("NEWCPANNUMBER").Caption = "New PAN"
                                    grvwSMSDetail.Columns("CSMSTYPE4").Visible = False

                                Case 5
                                    ' The mobile number pair gets narrow columns.
                                    grvwSMSDetail.Columns("OLDCMOBILENUMBER").Width = 80
                                    grvwSMSDetail.Columns("NEWCMOBILENUMBER").Width = 80
                                    grvwSMSDetail.Columns("OLDCMOBILENUMBER").Caption = "Old Mobile No"
                                    grvwSMSDetail.Columns("NEWCMOBILENUMBER").Caption = "New Mobile No"
                                    grvwSMSDetail.Columns("CSMSTYPE5").Visible = False

                                Case 6
                                    ' The bank names get the widest columns, and the account type
                                    ' labels the narrowest.
                                    grvwSMSDetail.Columns("OLDCBANKNAME").Width = 150
                                    grvwSMSDetail.Columns("NEWCBANKNAME").Width = 150
                                    grvwSMSDetail.Columns("OLDCBANKACCOUNTNUMBER").Width = 80
                                    grvwSMSDetail.Columns("NEWCBANKACCOUNTNUMBER").Width = 80
                                    grvwSMSDetail.Columns("OLDNACCOUNTTYPE").Width = 50
                                    grvwSMSDetail.Columns("NEWNACCOUNTTYPE").Width = 50
                                    grvwSMSDetail.Columns("OLDCBANKMICRCODE").Width = 80
                                    grvwSMSDetail.Columns("NEWCBANKMICRCODE").Width = 80
                                    grvwSMSDetail.Columns("OLDCIFSCCODE").Width = 80
                                    grvwSMSDetail.Columns("NEWCIFSCCODE").Width = 80
                                    grvwSMSDetail.Columns("OLDCBANKNAME").Caption = "Old Bank Name"
                                    grvwSMSDetail.Columns("NEWCBANKNAME").Caption = "New Bank Name"
                                    grvwSMSDetail.Columns("OLDCBANKACCOUNTNUMBER").Caption = "Old A/C No"
                                    grvwSMSDetail.Columns("NEWCBANKACCOUNTNUMBER").Caption = "New A/C No"
                                    grvwSMSDetail.Columns("OLDNACCOUNTTYPE").Caption = "Old A/C Type"
                                    grvwSMSDetail.Columns("NEWNACCOUNTTYPE").Caption = "New A/C Type"
                                    grvwSMSDetail.Columns("OLDCBANKMICRCODE").Caption = "Old Bank MICR"
                                    grvwSMSDetail.Columns("NEWCBANKMICRCODE").Caption = "New Bank MICR"
                                    grvwSMSDetail.Columns("OLDCIFSCCODE").Caption = "Old IFSC Code"
                                    grvwSMSDetail.Columns("NEWCIFSCCODE").Caption = "New IFSC Code"
                                    grvwSMSDetail.Columns("CSMSTYPE6").Visible = False

                            End Select
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ' Any failure, from running the SQL text to looking up a grid column, is passed to
            ' CatchOperations together with the form.
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
