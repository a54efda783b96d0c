' Loads, checks and records client-master changes for the modification form. showOtherdetails
' reads one row of "other details", either from the live client tables or from the staged
' tblcldetailsupdated row for the current transaction. It caches that row in
' moOtherdetailsdatatable and copies its values into the two details user controls. checkgstno
' matches a GST number against the state's code, and check_Cheque_status sets form-level cheque
' and reversal fields. changedetails appends one pipe-delimited line per changed field to
' strchangestFile and raises the flag for that section. Option Compare Text makes every "=" and
' "<>" string comparison here case-insensitive, which affects the flag tests, the request-name
' dispatch and the old/new value check.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports System.Security.Cryptography
Imports System.Text
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data
Imports System.ComponentModel

Imports CCMService.Entity
Imports CCMService.Common
Imports System.Data

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm



    ''' <summary>
    ''' Picks one of two queries, then fills only the request sections that are ticked on the form
    ''' and whose group on the user control is disabled, so an enabled group keeps what the user
    ''' typed. The query runs only while moOtherdetailsdatatable is Nothing, so later calls reuse
    ''' the first result until that field is cleared.
    ''' </summary>
    Public Sub showOtherdetails()

        Try
            Dim lcsqlString As String = ""
            Dim lcerrString As String = ""

            ' A Branch login for a client whose mCucat is "I" reads the current values from the
            ' live tables. Every other case reads the staged copy saved for the transaction in
            ' CurrentTransNumber. Because of Option Compare Text, "branch" or "i" in lower case
            ' also matches.
            If ((generalmodule.gLoginType).ToString.Trim() = "Branch" And mCucat = "I") Then

                lcsqlString = ""
                ' Aliases such as CCLIENTSTATUS, CMOBILETRADINGFLAG, CODINDIETFLAG, CCLOSUREREMARK
                ' and CCOMMONBRANCHCODE give this query the same column names as the
                ' tblcldetailsupdated query. This lets one block of code below read either result.
                lcsqlString = lcsqlString & " select  tblccmkracldetails.caicode ,tblccmkracldetails.nnetworth ,tblccmkracldetails.dnetworthdate ,tblccmkracldetails.NADHARUIDNUMBER ,tblldcldetails.CINTERNETTRADINGCLIENT , tblldcldpbank.CUCCCLIENTCATEGORY ,"
                ' The authorization date comes back as DD/MM/YYYY text rather than a date, and
                ' that string is what is put into ddpAuthoDate.EditValue.
                lcsqlString = lcsqlString & " tblldclcostinfo.cauthorizationtype,to_char(tblldclcostinfo.dauthorizationdate,'DD/MM/YYYY') as DAUTHORIZATIONDATE,  tblldclcostinfo.cstatus as CCLIENTSTATUS,"
                lcsqlString = lcsqlString & " tblldcldpbank.nibtdiet, tblldcldpbank.nibtwebportal, tblldcldpbank.nibtmobile, tblldcldpbank.nibtablet, "
                ' decode turns NSEBI10000RETAIN = 1 into 'Y' and any other value, null included,
                ' into 'N', matching the Y/N flags compared below.
                lcsqlString = lcsqlString & " tblstockspecific.cpromotionalsmsflag , tblstockspecific.cmargintradingflag , decode(TBLLDCLDETAILS.NSEBI10000RETAIN,1,'Y','N') as csebi10000retain ,tblldcluserdefind.cxuserdefined1 as CMOBILETRADINGFLAG , "
                lcsqlString = lcsqlString & " tblldcluserdefind.cxuserdefined2 as CODINDIETFLAG  , tblldclinterestinfo.cclientpaycategory , "
                lcsqlString = lcsqlString & " tblstockspecific.cschemecode , TBLLDCLTRADESSETTINGS.NINTERNETSOFTWAREPROVIDER ,tblstockspecific.CNRICATEGORY , tblldcluserdefind.cxuserdefined29 AS CCLOSUREREMARK , tblldcldpbank.cbranchcode as CCOMMONBRANCHCODE "

                lcsqlString = lcsqlString & " from tblclmast, tblccmkracldetails, tblldcldpbank, tblldclcostinfo , tblstockspecific , TBLLDCLDETAILS, tblldcluserdefind , tblldclinterestinfo , TBLLDCLTRADESSETTINGS "

                ' Oracle (+) outer joins keep the tblclmast row even when a related table has no
                ' row for the client. The missing columns arrive as DBNull, whose ToString gives
                ' an empty string, so the fields below come out blank.
                lcsqlString = lcsqlString & " where tblclmast.ncommonclientnumber = tblccmkracldetails.ncommonclientnumber(+)"
                lcsqlString = lcsqlString & " and tblclmast.ncommonclientnumber = tblldcldpbank.ncommonclientnumber(+)"
                lcsqlString = lcsqlString & " and tblclmast.ncommonclientnumber = tblldcluserdefind.ncommonclientnumber(+)"
                lcsqlString = lcsqlString & " and tblclmast.ncommonclientnumber = tblldclinterestinfo.ncommonclientnumber(+)"
                lcsqlString = lcsqlString & " and tblclmast.ncommonclientnumber = tblldclcostinfo.ncommonclientnumber(+)"
                lcsqlString = lcsqlString & " and tblclmast.ncommonclientnumber = tblstockspecific.ncommonclientnumber(+)"
                lcsqlString = lcsqlString & " and tblclmast.ncommonclientnumber = TBLLDCLTRADESSETTINGS.ncommonclientnumber(+)"
                lcsqlString = lcsqlString & " and tblclmast.ncommonclientnumber = TBLLDCLDETAILS.ncommonclientnumber(+)"

                ' Only the first holder's KRA row is joined; a client without one still returns
                ' its row, with the KRA columns null.
                lcsqlString = lcsqlString & " and tblccmkracldetails.nholder(+) = 1 "
                ' The client number is placed in the SQL as a bare numeric literal, without
                ' quotes.
                lcsqlString = lcsqlString & " and tblclmast.ncommonclientnumber = " & CurrentCommonClientNumber & ""
                ' coalesce lets a null firm number, for example from a missing outer-joined row,
                ' pass the filter, while a row for another firm is excluded. Doubling single
                ' quotes keeps the firm number a single SQL literal.
                lcsqlString = lcsqlString & " and  coalesce(tblldcldpbank.cfirmnumber,  '" & Replace(CurrentFirmNumber, "'", "''") & "') =  " & " '" & Replace(CurrentFirmNumber, "'", "''") & "'"
                lcsqlString = lcsqlString & " and  coalesce(TBLLDCLDETAILS.cfirmnumber,  '" & Replace(CurrentFirmNumber, "'", "''") & "') =  " & " '" & Replace(CurrentFirmNumber, "'", "''") & "'"


                ' The cache test: a non-Nothing table from an earlier call is kept, even if it was
                ' built for another client.
                If moOtherdetailsdatatable Is Nothing Then
                    moOtherdetailsdatatable = ModDataCall.LD_DataTable(lcsqlString, gcUserId, gcUserPass, gcDataString(0), lcerrString)
                End If

            Else
                lcsqlString = ""
                ' The staged row is keyed by both client number and transaction number, so it
                ' shows the values entered for that pending request.
                lcsqlString = lcsqlString & " select CCLIENTSTATUS ,NIBTDIET,NIBTWEBPORTAL,NIBTMOBILE,NIBTABLET,"
                lcsqlString = lcsqlString & " CAICODE,NNETWORTH,DNETWORTHDATE, tblcldetailsupdated.NADHARUIDNUMBER , tblcldetailsupdated.CINTERNETTRADINGCLIENT , tblcldetailsupdated.CUCCCLIENTCATEGORY , CAUTHORIZATIONTYPE,to_char(DAUTHORIZATIONDATE,'DD/MM/YYYY') as DAUTHORIZATIONDATE , tblcldetailsupdated.cpromotionalsmsflag  , "
                lcsqlString = lcsqlString & " tblcldetailsupdated.cmargintradingflag ,tblcldetailsupdated.csebi10000retain ,CSTOCKHOLDINGTYPE AS CHOLDINGTYPE ,CMFCLIENTNAME2 , CMFCLIENTNAME3 ,"
                lcsqlString = lcsqlString & " CMFCLIENTPAN2 , CMFCLIENTPAN3  ,CMOBILETRADINGFLAG ,CODINDIETFLAG  , CCLIENTPAYCATEGORY , CSCHEMECODE , NINTERNETSOFTWAREPROVIDER , CNRICATEGORY , CCLOSUREREMARK , CCOMMONBRANCHCODE from tblcldetailsupdated "
                lcsqlString = lcsqlString & " where ncommonclientnumber = " & CurrentCommonClientNumber & ""
                lcsqlString = lcsqlString & " and NTRANNUMBER = " & CurrentTransNumber & ""
                If moOtherdetailsdatatable Is Nothing Then
                    moOtherdetailsdatatable = ModDataCall.LD_DataTable(lcsqlString, gcUserId, gcUserPass, gcDataString(0), lcerrString)
                End If
            End If
            ' Only Rows(0) is read. With no rows, no control is touched.
            With moOtherdetailsdatatable
                If .Rows.Count > 0 Then
                    ' The authorization type is written to both EditValue and Text of the lookup
                    ' so the display shows the code even before the lookup resolves it.
                    If chkauthorequest.Checked = True And lousrOtherDetails.grprunningauthodetails.Enabled = False Then
                        lousrOtherDetails.leldauthotype.EditValue = .Rows(0)("CAUTHORIZATIONTYPE").ToString.Trim
                        lousrOtherDetails.leldauthotype.Text = .Rows(0)("CAUTHORIZATIONTYPE").ToString.Trim
                        lousrOtherDetails.ddpAuthoDate.EditValue = .Rows(0)("DAUTHORIZATIONDATE").ToString.Trim
                        lousrOtherDetails.leldclientpaycategory.EditValue = .Rows(0)("CCLIENTPAYCATEGORY").ToString.Trim
                        lousrOtherDetails.leldclientpaycategory.Text = .Rows(0)("CCLIENTPAYCATEGORY").ToString.Trim
                    End If

                    If chkclstatus.Checked And lousrOtherDetails.grpclientstatus.Enabled = False Then
                        lousrOtherDetails.leldclientstatus.EditValue = .Rows(0)("CCLIENTSTATUS").ToString.Trim
                        lousrOtherDetails.leldclientstatus.Text = .Rows(0)("CCLIENTSTATUS").ToString.Trim
                        lousrOtherDetails.ctxtclientstatusremark.Text = .Rows(0)("CCLOSUREREMARK").ToString.Trim
                    End If

                    If chkOnlineDiet.Checked And lousrOtherDetails.grpOnlineDiet.Enabled = False Then
                        ' Each channel flag is checked only when the column text is exactly "1". A
                        ' null or 0 leaves the box unchecked.
                        If .Rows(0)("NIBTWEBPORTAL").ToString = "1" Then
                            lousrOtherDetails.chkBrowseBased.Checked = True
                        Else
                            lousrOtherDetails.chkBrowseBased.Checked = False
                        End If
                        If .Rows(0)("NIBTDIET").ToString = "1" Then
                            lousrOtherDetails.chkExeBased.Checked = True
                        Else
                            lousrOtherDetails.chkExeBased.Checked = False
                        End If
                        If .Rows(0)("NIBTMOBILE").ToString = "1" Then
                            lousrOtherDetails.chkMobile.Checked = True
                        Else
                            lousrOtherDetails.chkMobile.Checked = False
                        End If
                        If .Rows(0)("NIBTABLET").ToString = "1" Then
                            lousrOtherDetails.chkTablet.Checked = True
                        Else
                            lousrOtherDetails.chkTablet.Checked = False
                        End If


                    End If

                    If chkAnnualIncome.Checked And lousrOtherDetails.grpIncomeDetails.Enabled = False Then
                        lousrOtherDetails.leAnnuaIncome.EditValue = .Rows(0)("CAICODE").ToString.Trim
                        lousrOtherDetails.leAnnuaIncome.Text = .Rows(0)("CAICODE").ToString.Trim
                        ' A blank date stays blank. Otherwise FormatDateTime converts the text to
                        ' a date, and text that cannot be parsed raises an exception that the
                        ' Catch below handles.
                        lousrOtherDetails.ddpNetworthDate.Text = If(.Rows(0)("DNETWORTHDATE").ToString.Trim = "", "", FormatDateTime(.Rows(0)("DNETWORTHDATE").ToString.Trim, DateFormat.ShortDate))
                        lousrOtherDetails.ctxtNetworthAmount.Text = .Rows(0)("NNETWORTH").ToString.Trim
                    End If

                    If chkpromotional.Checked And lousrOtherDetails.grpPromotionSms.Enabled = False Then
                        If .Rows(0)("CPROMOTIONALSMSFLAG").ToString = "Y" Then
                            lousrOtherDetails.chkPromotionalsms.Checked = True
                        Else
                            lousrOtherDetails.chkPromotionalsms.Checked = False
                        End If
                    End If

                    ' Margin trading has side effects on the form. A "Y" flag sets MarginExist,
                    ' which is never set back to False here. Any other value sets Marginchkentry
                    ' to "Y" and enables and ticks chkCheckEntry.
                    If chkMarginTrading.Checked And lousrOtherDetails.grpMarginTrading.Enabled = False Then
                        If .Rows(0)("CMARGINTRADINGFLAG").ToString = "Y" Then
                            lousrOtherDetails.chkMargintrading.Checked = True
                            MarginExist = True
                        Else
                            ' The check-entry box is forced on only for clients not already on
                            ' margin trading.
                            Marginchkentry = "Y"
                            chkCheckEntry.Enabled = True
                            chkCheckEntry.Checked = True
                            lousrOtherDetails.chkMargintrading.Checked = False
                        End If
                    End If

                    If chkSebiretain.Checked And lousrOtherDetails.grpsebiretain.Enabled = False Then
                        If .Rows(0)("CSEBI10000RETAIN").ToString = "Y" Then
                            lousrOtherDetails.chkSEBI10000retain.Checked = True
                        Else
                            lousrOtherDetails.chkSEBI10000retain.Checked = False
                        End If
                    End If

                    If chkMobileTrading.Checked And lousrOtherDetails.grpMobileTrading.Enabled = False Then
                        If .Rows(0)("CMOBILETRADINGFLAG").ToString = "Y" Then
                            lousrOtherDetails.chkMobiletrading.Checked = True
                        Else
                            lousrOtherDetails.chkMobiletrading.Checked = False
                        End If
                    End If


                    If chkODINdiet.Checked And lousrOtherDetails.grpODITDiet.Enabled = False Then
                        If .Rows(0)("CODINDIETFLAG").ToString = "Y" Then
                            lousrOtherDetails.chkOdinDiet.Checked = True
                        Else
                            lousrOtherDetails.chkOdinDiet.Checked = False
                        End If
                    End If

                    ' Loading the scheme code always sets MarginMoneychkentry to "Y" and forces
                    ' chkCheckEntry on, whatever the code is.
                    If chkSchemecode.Checked And lousrOtherDetails.grpSchemecode.Enabled = False Then
                        lousrOtherDetails.ctxtSchemeCode.Text = .Rows(0)("CSCHEMECODE").ToString.Trim
                        MarginMoneychkentry = "Y"
                        chkCheckEntry.Enabled = True
                        chkCheckEntry.Checked = True
                    End If

                    If chkAdharUpdate.Checked And lousrOtherDetails2.layctrlgrpaadhar.Enabled = False Then
                        ' The unmasked Aadhaar number is kept in AccessibleDescription while the
                        ' textbox shows the masked form from getmaskeddata. Code that needs the
                        ' real number must read AccessibleDescription, not Text.
                        lousrOtherDetails2.ctxtldadarnumber.Properties.AccessibleDescription = .Rows(0)("NADHARUIDNUMBER").ToString.Trim
                        lousrOtherDetails2.ctxtldadarnumber.Text = getmaskeddata("AADHAR", .Rows(0)("NADHARUIDNUMBER").ToString.Trim)
                    End If

                    If chkInternetTrading.Checked And lousrOtherDetails2.latctrlgrpInternettrading.Enabled = False Then
                        lousrOtherDetails2.ctxtldinternettradingclient.Text = .Rows(0)("CINTERNETTRADINGCLIENT").ToString.Trim
                        ' EditValue receives the raw provider code. Only codes 1 and 2 get display
                        ' text here, and any other code leaves Text as the lookup sets it.
                        lousrOtherDetails2.leldinternetsoftwareprovider.EditValue = .Rows(0)("NINTERNETSOFTWAREPROVIDER").ToString
                        If .Rows(0)("NINTERNETSOFTWAREPROVIDER").ToString.Trim <> "" Then
                            ' A String compared with an Integer is converted to a number, so " 1"
                            ' or "01" also matches 1. Non-numeric text raises an exception, which
                            ' is caught below. The blank check above keeps empty values out of
                            ' this comparison.
                            If .Rows(0)("NINTERNETSOFTWAREPROVIDER").ToString = 1 Then
                                lousrOtherDetails2.leldinternetsoftwareprovider.Text = "1-Asian-CERC"
                            ElseIf .Rows(0)("NINTERNETSOFTWAREPROVIDER").ToString = 2 Then
                                lousrOtherDetails2.leldinternetsoftwareprovider.Text = "2-FT FrontEnd"
                            End If
                        End If
                    End If

                    If chkCategoryChange.Checked And lousrOtherDetails2.latctrlgrpclientcategory.Enabled = False Then
                        lousrOtherDetails2.lelduccclientcategory.EditValue = .Rows(0)("CUCCCLIENTCATEGORY").ToString.Trim
                        lousrOtherDetails2.lelduccclientcategory.Text = .Rows(0)("CUCCCLIENTCATEGORY").ToString.Trim
                        ' The NRI category is only overwritten when the row has a value, so a
                        ' blank column leaves the control's current value.
                        If .Rows(0)("CNRICATEGORY").ToString.Trim <> "" Then
                            lousrOtherDetails2.leStockNriCategory.EditValue = .Rows(0)("CNRICATEGORY").ToString.Trim
                            lousrOtherDetails2.leStockNriCategory.Text = .Rows(0)("CNRICATEGORY").ToString.Trim
                        End If
                        ' The category lookup stays editable only for "Individual" or "NRI",
                        ' compared case-insensitively. Any other category, including blank, locks
                        ' it.
                        If lousrOtherDetails2.lelduccclientcategory.EditValue = "Individual" Then
                            lousrOtherDetails2.lelduccclientcategory.Enabled = True
                        ElseIf lousrOtherDetails2.lelduccclientcategory.EditValue = "NRI" Then
                            lousrOtherDetails2.lelduccclientcategory.Enabled = True
                        Else
                            lousrOtherDetails2.lelduccclientcategory.Enabled = False
                        End If
                    End If
                    ' Unlike the other sections, the branch code is copied whenever location
                    ' change is ticked, without checking whether its group is enabled.
                    If chkLocationChange.Checked Then
                        lousrOtherDetails2.txtBranchcode.Text = .Rows(0)("CCOMMONBRANCHCODE").ToString.Trim
                    End If

                End If

            End With
        Catch ex As Exception
            ' Any failure in loading or filling, such as a bad date or a provider code that is not
            ' a number, is passed with this form to CatchOperations. Controls filled before the
            ' failure keep their new values.
            Dim objException = ex
            Call CatchOperations(objException, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the first two characters of gstno equal the two-digit GST code of the
    ''' client's state. The correspondence state is used when its EditValue is not blank, otherwise
    ''' the permanent state. Example: a state code of 7 is padded to "07", so "07ABCDE…" passes and
    ''' "27ABCDE…" fails. A gstno shorter than two characters makes Substring throw, and this
    ''' function does not catch that.
    ''' </summary>
    Function checkgstno(ByVal gstno As String) As Boolean
        Dim lCstate As String = ""
        Dim lSql As String = ""
        Dim lCgstnostate As String = ""
        Dim lCstatenumber As String = ""
        checkgstno = False

        If lousraddressDetails.lecorrstate.EditValue.Trim <> "" Then
            lCstate = lousraddressDetails.lecorrstate.Text
        Else
            lCstate = lousraddressDetails.lepermstate.Text
        End If
        lSql = ""
        ' Both sides are padded to 25 characters, so trailing spaces do not matter. Oracle rpad
        ' also cuts longer names to 25 characters, so two names that agree in their first 25
        ' characters compare equal. The lookup goes through the cmldlink database link.
        lSql = "select  LPAD(TO_CHAR(NGSTSTATECODE),2,'0') from ldbo.tblstatelookup@cmldlink where rpad(cstate,25,' ') = rpad('" & Replace(lCstate, "'", "''") & "',25,' ')"
        lCstatenumber = movalidate.GetRecord(lSql)

        ' GetRecord's result is compared as text, so the "07" style padding from LPAD is what
        ' makes this match a two-digit GST prefix.
        If gstno.Substring(0, 2) = lCstatenumber Then
            checkgstno = True
        Else
            checkgstno = False
        End If
    End Function

    ''' <summary>
    ''' Sets form-level cheque fields for the current client. The three status booleans, the
    ''' reversal brokerage flag and the reversal scheme code are cleared first so values from an
    ''' earlier client do not carry over.
    ''' </summary>
    Private Sub check_Cheque_status()
        Dim lcstrsql As String = ""
        lcstrsql = ""
        Dim lcstrsqlScheme As String = ""
        Dim lcerrString As String = ""

        boolchkbouncemod = False
        boolchkunclearmod = False
        boolchkrefundablemod = False
        lcreversalbrokflagmod = ""
        lcreversalschemecode = ""

        ' DISTINCT is taken over status and reversal flag together. Two rows with the same status
        ' but different flags therefore count as multiple and trigger the message below.
        lcstrsql = "select distinct cchequestatus , creversalbrokflag from tblutispecificbank where ncommonclientnumber = " & CurrentCommonClientNumber & " and trim(cchequestatus) is not null "
        Dim moDataTable As DataTable = ModDataCall.LD_DataTable(lcstrsql, gcUserId, gcUserPass, gcDataString(0), lcerrString)
        ' With no rows, every flag stays False or empty and the scheme lookup still runs. With
        ' exactly one row, at most one status boolean is set, by trimmed upper-case match.
        If moDataTable.Rows.Count > 0 Then
            If moDataTable.Rows.Count = 1 Then
                If moDataTable.Rows(0)("CCHEQUESTATUS").ToString.Trim.ToUpper = "CHEQUE BOUNCE" Then
                    boolchkbouncemod = True
                ElseIf moDataTable.Rows(0)("CCHEQUESTATUS").ToString.Trim.ToUpper = "CHEQUE UNCLEARED" Then
                    boolchkunclearmod = True
                ElseIf moDataTable.Rows(0)("CCHEQUESTATUS").ToString.Trim.ToUpper = "CHEQUE REFUNDABLE" Then
                    boolchkrefundablemod = True
                End If
                lcreversalbrokflagmod = moDataTable.Rows(0)("CREVERSALBROKFLAG").ToString.Trim.ToUpper
            Else
                ' With more than one distinct row, the message is shown and the sub exits before
                ' the scheme lookup, so lcreversalschemecode stays empty.
                ZensatroShowMessage("Multiple Cheque Status found", "ZENSATRO Validation", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                Exit Sub

            End If
        End If

        lcstrsqlScheme = ""
        lcreversalschemecode = ""
        ' Joins the client's scheme code to tblbrokscheme to fetch the scheme it reverts to,
        ' storing whatever GetRecord returns.
        lcstrsqlScheme = lcstrsqlScheme & "select tblbrokscheme.crevertcschemecode  from tblstockspecific , tblbrokscheme  "
        lcstrsqlScheme = lcstrsqlScheme & "where tblstockspecific.cschemecode = tblbrokscheme.cschemecode And ncommonclientnumber = " & CurrentCommonClientNumber & ""
        lcreversalschemecode = movalidate.GetRecord(lcstrsqlScheme)

    End Sub

    ''' <summary>
    ''' Records one field change. When bool is True a blank newvalue is rejected: a message is
    ''' shown, boolMandatory is set and the function returns False. Otherwise it returns True
    ''' whether or not anything changed. After an exception it returns the default, False.
    ''' </summary>
    Private Function changedetails(ByVal request As String, ByVal fieldname As String, ByVal newvalue As String, ByVal oldvalue As String, ByVal nrequestno As Integer, Optional ByVal bool As Boolean = False) As Boolean
        Try
            Dim outstr As String
            If bool Then
                If Trim(newvalue) = "" Then
                    XtraMessageBox.Show(fieldname & " Can not be left blank", "ZENSATRO Validation")
                    boolMandatory = True
                    Return False
                End If
            End If

            ' Old and new values are compared after trimming and, under Option Compare Text,
            ' without regard to case. So "abc" changed to "ABC" is not recorded as a change.
            If Trim(oldvalue) <> Trim(newvalue) Then

                ' Each change is one line of the form request|field|old|new|requestno|, with a
                ' trailing pipe. For example "Client Details|Mobile|9000|9111|3|".
                outstr = request.Trim & "|" & fieldname.Trim & "|" & oldvalue.Trim & "|" & newvalue.Trim & "|" & nrequestno & "|"
                strchangestFile.Append(outstr)
                strchangestFile.Append(vbNewLine)

                ' The request name chooses which section flag to raise, matched
                ' case-insensitively. A name not in this list still writes its line to
                ' strchangestFile but raises no flag.
                If request = "Client Details" Then
                    boolClientDetails = True
                ElseIf request = "Address Details" Then
                    boolAddressDetails = True
                ElseIf request = "Contact Details" Then
                    boolContactDetails = True
                ElseIf request = "Nominee Details" Then
                    boolNomineeDetails = True
                ElseIf request = "Proxy Details" Then
                    boolProxyDetails = True
                ElseIf request = "Autho Details" Then
                    boolAuthoDetails = True
                ElseIf request = "Client Status Details" Then
                    boolClientStatusDetails = True
                ElseIf request = "ODIN Diet Details" Then
                    boolODINDietDetails = True
                ElseIf request = "Mobile Trading" Then
                    boolMobileTrading = True
                ElseIf request = "Margin Trading" Then
                    boolMarginTrading = True
                ElseIf request = "Promotional SMS" Then
                    boolPromotionalSMS = True
                ElseIf request = "SEBI 10000 retain" Then
                    boolSEBI10000retain = True
                ElseIf request = "Scheme Code" Then
                    boolSchemeCode = True
                ElseIf request = "AnnualIncome Details" Then
                    boolAnnualIncomeDetails = True
                ElseIf request = "UserDefined Details" Then
                    boolUserDefinedDetails = True
                ElseIf request = "Aadhar Update" Then
                    boolAadharupdate = True
                ElseIf request = "Category Change" Then
                    boolCategorychange = True
                ElseIf request = "Internet Trading" Then
                    boolInternetTrading = True
                ElseIf request = "Location Change" Then
                    boolLocationChange = True
                End If

            End If
            Return True

        Catch ex As Exception
            ' Exceptions are passed with this form to CatchOperations. Because nothing is returned
            ' after that, the caller receives False.
            Dim objException = ex
            Call CatchOperations(objException, Me)
        End Try
    End Function

End Class
