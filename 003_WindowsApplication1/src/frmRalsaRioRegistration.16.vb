' Builds the tail of an Oracle SQL filter from the client registration form's current control
' state, and returns it as one string of AND-joined predicates against the aliases UC, CS, UUR and
' UR. The single function branches first on chkmodifieddata, then on the date-criteria combo and
' the bulk UCC option combo. Each path stacks fixed predicates with fragments from the form's
' GetExchangeCondn, GetFirmCondn, GetBranchCondn, GetDateCondn, GetclStatus and related helpers.
' Some paths write :STARTDATE and :ENDDATE placeholders, which the code that executes the text
' must bind. Option Compare Text makes every = and <> string comparison here case-insensitive, so
' combo captions match in any letter case.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Entity.Client
Imports CCMService.Entity.Exchange
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Entity.Ucc
Imports CCMService.Entity.User
Imports CCMService.Entity.BaseEntity.RequestWrapper
Imports System.ServiceModel
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports ClientRegistration.clientsearch
Imports DevExpress.XtraSpreadsheet.API.Native
Imports ClientRegistration.clientregistration
Imports CCMService.Entity.AccountLedger
Imports CCMService.Entity.Transaction
Imports ClientRegistration.transaction

Partial Public Class FrmRalsaRioRegistration
    Inherits XtraForm
    Implements IMenuDetails

#Region "Public Methods"

    ''' <summary>
    ''' The result depends only on the controls read here, the onimportflag field, gEnLoginInfo and
    ''' the helper outputs. This method writes nothing back to the form, so it can be called again
    ''' after any control change to rebuild the filter from scratch.
    ''' </summary>
    Private Function GetRefreshQuery() As String
        ' strCondn accumulates the returned filter. strClient and strBranch hold the lists
        ' produced from the lookup texts. strClientStr holds the finished client IN clause that is
        ' appended near the end of each main path.
        Dim strCondn = String.Empty
        Dim strClient = String.Empty
        Dim strClientStr = String.Empty
        Dim strBranch = String.Empty
        ' The client lookup's text becomes an IN list only while the entire-client box is
        ' unchecked; otherwise strClientStr keeps its initial value for the later appends.
        If chkEditEntireClient.Checked = False Then
            strClient = GetClientSearchString(leClient.Text)
            ' Drops the final character of the string GetClientSearchString returns; for example,
            ' a 12-character result becomes its first 11 characters. The returned string must be
            ' at least one character long, because Substring(0, -1) throws
            ' ArgumentOutOfRangeException.
            strClient = strClient.Substring(0, strClient.Length - 1)
            ' The list sits inside IN(...) against UC.CLIENTCODE. It is appended after the date,
            ' bulk and request conditions in both main paths.
            strClientStr = " AND UC.CLIENTCODE IN(" & strClient & ")"
        End If
        If chkEditEntireBranch.Checked = False Then
            ' Applies the same last-character trim to leBranch's text when the entire-branch box
            ' is unchecked. GetClientSearchString must again return at least one character, or
            ' Substring throws.
            strBranch = GetClientSearchString(leBranch.Text)
            strBranch = strBranch.Substring(0, strBranch.Length - 1)
        End If
        ' Splits into two independent builders. With chkmodifieddata unchecked, the criteria combo
        ' picks one predicate set, the bulk combo adds upload filters, and a row cap and optional
        ' ordering close the text. With it checked, the Else part below starts from the bulk combo
        ' and may reassign strCondn several times.
        If Not chkmodifieddata.Checked Then

            ' Captions are tested in order against the trimmed combo text, and the first matching
            ' condition's block is the only one that runs. Option Compare Text lets a caption
            ' match regardless of letter case.
            If cboDtCriteriaType.Text.Trim = "By Last Modified Date" Then
                ' Both arms assign rather than append, so this block starts from a fresh string
                ' whatever strCondn held before.
                If onimportflag Then
                    strCondn = ""
                Else
                    strCondn = ""
                End If
                ' In this path, rows whose CS.EXCHANGECODE is MFGO or 5PAISA are excluded.
                strCondn += " AND CS.EXCHANGECODE NOT IN  ('MFGO','5PAISA')"
                ' A checked chkCommodityItems keeps only rows whose CS.EXCHSEGMENTCODE is MCX.
                ' When onimportflag is also set, the next line narrows further to CS.SEGMENTCODE
                ' CS, and both restrictions then apply together under AND.
                If chkCommodityItems.Checked Then strCondn += " AND CS.EXCHSEGMENTCODE = 'MCX'"
                If onimportflag Then strCondn += " AND CS.SEGMENTCODE ='CS'"
                ' Filters on UC.LASTMODIFIEDDATE through the :STARTDATE and :ENDDATE bind
                ' placeholders. BETWEEN is inclusive, so a row modified exactly at either bound is
                ' kept. The command running this text must supply both parameters.
                strCondn += " AND ((UC.LASTMODIFIEDDATE  BETWEEN (:STARTDATE) AND (:ENDDATE))) "
                If onimportflag Then strCondn += ""
                ' Shareholder rows are left out. A NULL UC.ISSHAREHOLDER makes <>1 unknown in SQL,
                ' so such rows drop out too.
                strCondn += " AND UC.ISSHAREHOLDER <>1 "
                If chkCommodityItems.Checked Then strCondn += ""
                ' Helper results are concatenated with no separator, so each helper's own leading
                ' connector and spacing decide how its text joins the predicate list. Because
                ' every fragment is ANDed, their order does not change which rows match.
                strCondn = strCondn & GetExchangeCondn("") & GetFirmCondn("")
                strCondn = strCondn & IgnoreSegmentClosoure("")
                strCondn = strCondn & IgnoreInActiveClient("")
                strCondn = strCondn & GetBranchCondn("")
                strCondn += OnlyUnExportedClient()
                ' ToString is called on leldatuthoclientstatus.EditValue directly, so the lookup
                ' must hold a value; a Nothing EditValue raises NullReferenceException before
                ' GetclStatus is reached. The status fragment is added only when the trimmed value
                ' differs from the compared literal.
                If leldatuthoclientstatus.EditValue.ToString.Trim <> "" Then
                    strCondn = strCondn & GetclStatus("")
                End If
                ' Depending on gEnLoginInfo(16), keeps only clients with a UCC_CLIENTREQUEST row
                ' for the same client code whose TASK is gEnRequestTypeCodes.Branch and whose
                ' REQUESTSTATUS is gEnClientRequestStatus.Pending. Both values are placed inside
                ' single quotes, so the database compares the text they convert to.
                If gEnLoginInfo(16) = "" Then
                    strCondn += " AND EXISTS(SELECT 1  FROM UCC_CLIENTREQUEST UR  WHERE UR.CLIENTCODE = UC.CLIENTCODE  AND TASK = '" & gEnRequestTypeCodes.Branch & "' AND REQUESTSTATUS = '" & gEnClientRequestStatus.Pending & "')"
                End If
                ' A checked entire-date box takes its range from GetDateCondn. Otherwise the two
                ' opening editors are used, and only when both have non-blank text. If either
                ' editor is blank, no editor dates are added at all.
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    strCondn += GetDateCondn("")
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        ' DateTime.Date zeroes the time part before concatenation. VB's & converts
                        ' a Date through CStr, which prints the current culture's short date and
                        ' omits a midnight time. A pick of 14:30 on some day therefore becomes
                        ' just that day's date in local format, so the text differs between
                        ' regional settings.
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
            ElseIf cboDtCriteriaType.Text.Trim = "" Then
                If onimportflag Then
                    strCondn = ""
                Else
                    strCondn = ""
                End If
                ' The same MFGO and 5PAISA exclusion and commodity/import restrictions open this
                ' block as in the last-modified block.
                strCondn += " AND  CS.EXCHANGECODE NOT IN  ('MFGO','5PAISA')"
                If chkCommodityItems.Checked Then strCondn += " AND CS.EXCHSEGMENTCODE = 'MCX'"
                If onimportflag Then strCondn += " AND CS.SEGMENTCODE ='CS'"
                ' This variant filters on UC.ENTRYDATETIME instead of the last-modified column,
                ' again through the :STARTDATE and :ENDDATE placeholders with inclusive bounds.
                strCondn += " AND ((UC.ENTRYDATETIME  BETWEEN (:STARTDATE) AND (:ENDDATE))) "
                If chkCommodityItems.Checked Then strCondn += ""
                If onimportflag Then strCondn += ""
                ' The exchange and firm helpers are followed by the segment-closure,
                ' inactive-client, branch and unexported-client fragments, in the same order as
                ' the last-modified block.
                strCondn = strCondn & GetExchangeCondn("") & GetFirmCondn("")
                If chkCommodityItems.Checked Then
                    strCondn = strCondn & GetExchangeCondn("")
                End If
                strCondn = strCondn & IgnoreSegmentClosoure("")
                strCondn = strCondn & IgnoreInActiveClient("")
                strCondn = strCondn & GetBranchCondn("")
                strCondn += OnlyUnExportedClient()
                If leldatuthoclientstatus.EditValue.ToString.Trim <> "" Then
                    strCondn = strCondn & GetclStatus("")
                End If
                ' Here the shareholder exclusion follows the status fragment rather than preceding
                ' it; since all pieces are ANDed, the rows returned are the same.
                strCondn += " AND UC.ISSHAREHOLDER <>1 "
                If gEnLoginInfo(16) = "" Then
                    strCondn += " AND EXISTS(SELECT 1  FROM UCC_CLIENTREQUEST UR  WHERE UR.CLIENTCODE = UC.CLIENTCODE  AND TASK = '" & gEnRequestTypeCodes.Branch & "' AND REQUESTSTATUS = '" & gEnClientRequestStatus.Pending & "')"
                End If
                ' Uses the same choice of date source as above: GetDateCondn for the entire range,
                ' otherwise both editors' dates when both are filled.
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    strCondn += GetDateCondn("")
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
            ElseIf cboDtCriteriaType.Text.Trim = "" Then
                If onimportflag Then
                    strCondn = ""
                Else
                    strCondn = ""
                End If
                strCondn += ""
                ' The commodity and import restrictions are repeated per block, so changing one
                ' means changing every criteria block that carries it.
                If chkCommodityItems.Checked Then strCondn += " AND CS.EXCHSEGMENTCODE = 'MCX'"
                If onimportflag Then strCondn += " AND CS.SEGMENTCODE ='CS'"
                strCondn += ""
                If chkCommodityItems.Checked Then strCondn += ""
                If onimportflag Then strCondn += ""
                strCondn = strCondn & GetExchangeCondn("") & GetFirmCondn("")
                strCondn = strCondn & IgnoreSegmentClosoure("")
                strCondn = strCondn & IgnoreInActiveClient("")
                strCondn = strCondn & GetBranchCondn("")
                strCondn += OnlyUnExportedClient()
                If leldatuthoclientstatus.EditValue.ToString.Trim <> "" Then
                    strCondn = strCondn & GetclStatus("")
                End If
                strCondn += ""
                If gEnLoginInfo(16) = "" Then
                    strCondn += " AND EXISTS(SELECT 1  FROM UCC_CLIENTREQUEST UR  WHERE UR.CLIENTCODE = UC.CLIENTCODE  AND TASK = '" & gEnRequestTypeCodes.Branch & "' AND REQUESTSTATUS = '" & gEnClientRequestStatus.Pending & "')"
                End If
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    ' When the entire-date box is checked, the date text comes only from
                    ' GetDateCondn.
                    strCondn += GetDateCondn("")
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                        strCondn += ""
                    End If
                End If
            ElseIf cboDtCriteriaType.Text.Trim = "By Activity Date" Then
                If onimportflag Then
                    strCondn = ""
                Else
                    strCondn = ""
                End If
                strCondn += ""
                ' Commodity and import restrictions open the activity-date block just as they do
                ' the other criteria.
                If chkCommodityItems.Checked Then strCondn += " AND CS.EXCHSEGMENTCODE = 'MCX'"
                If onimportflag Then strCondn += " AND CS.SEGMENTCODE ='CS'"
                strCondn += ""
                strCondn += ""
                If leldatuthoclientstatus.EditValue.ToString.Trim <> "" Then
                    strCondn = strCondn & GetclStatus("")
                End If
                strCondn += ""
                If chkCommodityItems.Checked Then strCondn += ""
                If onimportflag Then strCondn += ""
                ' Applies the exchange, firm, segment-closure, inactive-client, branch and
                ' unexported-client helpers in the same order as the last-modified block, so a
                ' change to one helper affects all these criteria alike.
                strCondn = strCondn & GetExchangeCondn("") & GetFirmCondn("")
                strCondn = strCondn & IgnoreSegmentClosoure("")
                strCondn = strCondn & IgnoreInActiveClient("")
                strCondn = strCondn & GetBranchCondn("")
                strCondn += OnlyUnExportedClient()
                If leldatuthoclientstatus.EditValue.ToString.Trim <> "" Then
                    strCondn = strCondn & GetclStatus("")
                End If
                strCondn += ""
                If gEnLoginInfo(16) = "" Then
                    strCondn += " AND EXISTS(SELECT 1  FROM UCC_CLIENTREQUEST UR  WHERE UR.CLIENTCODE = UC.CLIENTCODE  AND TASK = '" & gEnRequestTypeCodes.Branch & "' AND REQUESTSTATUS = '" & gEnClientRequestStatus.Pending & "')"
                End If
                ' Same date-source choice: the entire-date box selects GetDateCondn, otherwise
                ' both editors must hold text.
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    strCondn += GetDateCondn("")
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
            ElseIf cboDtCriteriaType.Text.Trim = "By Trading Date" Then
                ' Unlike the blocks above, both arms append with +=, so the trading-date text
                ' grows from strCondn's initial value instead of replacing it.
                If onimportflag Then
                    strCondn += ""
                Else
                    strCondn += ""
                End If
                strCondn += ""
                If chkCommodityItems.Checked Then strCondn += " AND CS.EXCHSEGMENTCODE = 'MCX'"
                If onimportflag Then strCondn += " AND CS.SEGMENTCODE ='CS'"
                strCondn += ""
                strCondn += ""
                If leldatuthoclientstatus.EditValue.ToString.Trim <> "" Then
                    ' Single quotes in the status value are doubled, the standard escape for a
                    ' quote inside an SQL string literal; a value with one apostrophe is sent with
                    ' two adjacent ones.
                    strCondn = strCondn & "" & leldatuthoclientstatus.EditValue.ToString.Trim.Replace("'", "''") & ""
                End If
                strCondn += ""
                If chkCommodityItems.Checked Then strCondn += ""
                If onimportflag Then strCondn += ""
                ' This block calls neither IgnoreSegmentClosoure nor IgnoreInActiveClient, so
                ' those two helper restrictions do not apply to trading-date searches on this
                ' path.
                strCondn = strCondn & GetExchangeCondn("") & GetFirmCondn("")
                strCondn = strCondn & GetBranchCondn("")
                strCondn += OnlyUnExportedClient()
                If leldatuthoclientstatus.EditValue.ToString.Trim <> "" Then
                    strCondn = strCondn & GetclStatus("")
                End If
                strCondn += ""
                strCondn += ""
                ' For trading dates, a date restriction is added only when a closure box is
                ' checked. Account closure is tested first and wins when both are checked. With
                ' neither box checked, no range is added, even if the editors hold dates.
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    If ChkAccClosoure.CheckState = CheckState.Checked Then
                        strCondn += GetDateCondn("")
                    ElseIf ChkSegmentClosoure.CheckState = CheckState.Checked Then
                        strCondn += GetDateCondn("")
                    End If
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        ' In the account-closure case, the start and end dates are each written
                        ' twice in sequence; segment closure writes the pair once.
                        If ChkAccClosoure.CheckState = CheckState.Checked Then
                            strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                            strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                            strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                            strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                        ElseIf ChkSegmentClosoure.CheckState = CheckState.Checked Then
                            strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                            strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                        End If
                    End If
                End If
            ElseIf cboDtCriteriaType.Text.Trim = "By Activity Date" And ChkAccClosoure.Checked And leExchange.EditValue.ToString = "PMS" Then
                If onimportflag Then
                    strCondn = ""
                Else
                    strCondn = ""
                End If
                strCondn += ""
                If chkCommodityItems.Checked Then strCondn += " AND CS.EXCHSEGMENTCODE = 'MCX'"
                If onimportflag Then strCondn += " AND CS.SEGMENTCODE ='CS'"
                strCondn += ""
                strCondn += ""
                If leldatuthoclientstatus.EditValue.ToString.Trim <> "" Then
                    strCondn = strCondn & GetclStatus("")
                End If
                strCondn += ""
                If chkCommodityItems.Checked Then strCondn += ""
                If onimportflag Then strCondn += ""
                strCondn = strCondn & GetExchangeCondn("") & GetFirmCondn("")
                strCondn = strCondn & GetBranchCondn("")
                strCondn += OnlyUnExportedClient()
                strCondn += ""
                strCondn += ""
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    If ChkAccClosoure.CheckState = CheckState.Checked Then
                        strCondn += GetDateCondn("")
                    End If
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        If ChkAccClosoure.CheckState = CheckState.Checked Then
                            strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                            strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                        End If
                    End If
                End If
            ElseIf cboDtCriteriaType.Text.Trim = "By UCC Updated Date" Then
                ' Both arms append, so this block continues from strCondn's initial value rather
                ' than resetting it.
                If onimportflag Then
                    strCondn += ""
                Else
                    strCondn += ""
                End If
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                ' Only the commodity and import restrictions are written as fixed predicates in
                ' this block; the rest comes from the helpers below.
                If chkCommodityItems.Checked Then strCondn += " AND CS.EXCHSEGMENTCODE = 'MCX'"
                If onimportflag Then strCondn += " AND CS.SEGMENTCODE ='CS'"
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                If chkCommodityItems.Checked Then strCondn += ""
                If onimportflag Then strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                ' The helpers are called one per line here, but the sequence matches the other
                ' criteria: exchange, firm, segment closure, inactive client, branch, then
                ' unexported clients.
                strCondn = strCondn & GetExchangeCondn("")
                strCondn = strCondn & GetFirmCondn("")
                strCondn += IgnoreSegmentClosoure("")
                strCondn = strCondn & IgnoreInActiveClient("")
                strCondn = strCondn & GetBranchCondn("")
                strCondn += OnlyUnExportedClient()
                If leldatuthoclientstatus.EditValue.ToString.Trim <> "" Then
                    strCondn = strCondn & GetclStatus("")
                End If
                strCondn += ""
                strCondn += ""
                strCondn += ""
                If gEnLoginInfo(16) = "" Then
                    strCondn += " AND EXISTS(SELECT 1  FROM UCC_CLIENTREQUEST UR  WHERE UR.CLIENTCODE = UC.CLIENTCODE  AND TASK = '" & gEnRequestTypeCodes.Branch & "' AND REQUESTSTATUS = '" & gEnClientRequestStatus.Pending & "')"
                End If
                ' The date source follows the same rule as the other criteria, GetDateCondn or
                ' both editors.
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    strCondn += GetDateCondn("")
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
            Else
                ' Any caption not matched above lands here. This fallback adds
                ' IgnoreInActiveClient after the branch fragment and does not call
                ' IgnoreSegmentClosoure.
                If onimportflag Then
                    strCondn = ""
                Else
                    strCondn = ""
                End If
                strCondn += ""
                If chkCommodityItems.Checked Then strCondn += " AND CS.EXCHSEGMENTCODE = 'MCX'"
                If onimportflag Then strCondn += " AND CS.SEGMENTCODE ='CS'"
                strCondn += ""
                strCondn += ""
                If leldatuthoclientstatus.EditValue.ToString.Trim <> "" Then
                    strCondn = strCondn & GetclStatus("")
                End If
                strCondn += ""
                If chkCommodityItems.Checked Then strCondn += ""
                If onimportflag Then strCondn += ""
                strCondn = strCondn & GetExchangeCondn("") & GetFirmCondn("")
                strCondn = strCondn & GetBranchCondn("")
                strCondn = strCondn & IgnoreInActiveClient("")
                strCondn += OnlyUnExportedClient()
                ' Even in the fallback, the entire-date box still decides between GetDateCondn and
                ' the editor pair.
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    strCondn += GetDateCondn("")
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
            End If
            ' Upload filtering applies when the bulk combo reads All in any case. A Bulk category
            ' requires UUR.ISBULK = 1 plus a Ucc_UPLOADREQUEST row that matches exchange, segment,
            ' upload code and exchange-upload code, with ISUCCCATEGORY 1 and the open category
            ' code. Any other category excludes bulk and category rows instead.
            If CmbBulkUccOption.Text = "All" Then
                ' leucccategory.EditValue is an Object compared with a String, so the comparison
                ' is late-bound and still case-insensitive under Option Compare Text. A Nothing
                ' EditValue simply fails to match Bulk instead of throwing.
                If leucccategory.EditValue = "Bulk" Then
                    strCondn += " AND UUR.ISBULK = 1  AND EXISTS (SELECT 1 FROM Ucc_UPLOADREQUEST P WHERE P.EXCHANGECODE = CS.EXCHANGECODE  AND P.SEGMENTCODE = CS.EXCHSEGMENTCODE  AND P.UPLOADCODE =  UUR.UPLOADCODE AND P.EXCHUPLOADCODE = UUR.EXCHUPLOADCODE AND UUR.ISUCCCATEGORY =1 AND P.UCCCATEGCODE = '" & gEnClientUploadCategory.Open & "')  "
                Else
                    ' NVL maps NULL to 0 before the test, so a request row with ISBULK or
                    ' ISUCCCATEGORY NULL still passes. For example, ISBULK NULL gives 0, 0 <> 1 is
                    ' true, and the row is kept. Without NVL, a NULL would make the comparison
                    ' unknown and drop the row.
                    strCondn += " AND NVL(UUR.ISBULK ,0)<>1 AND NVL(UUR.ISUCCCATEGORY,0)<>1"
                End If
            End If
            If CmbBulkUccOption.Text = "" Then
                ' When the bulk combo matches this literal, any row with a UUR.UPLOADREQUESTNO is
                ' excluded.
                strCondn += " AND UUR.UPLOADREQUESTNO IS NULL"
            End If
            ' Appended after the upload filters for every criteria caption in this path, subject
            ' to the gEnLoginInfo(16) comparison.
            If gEnLoginInfo(16) = "" Then
                strCondn += " AND EXISTS(SELECT 1  FROM UCC_CLIENTREQUEST UR  WHERE UR.CLIENTCODE = UC.CLIENTCODE  AND TASK = '" & gEnRequestTypeCodes.Branch & "' AND REQUESTSTATUS = '" & gEnClientRequestStatus.Pending & "')"
            End If
            ' Adds the client IN clause built at the top, subject to the test on leClient's
            ' trimmed text.
            If leClient.Text.Trim <> "" Then strCondn += strClientStr
            ' Caps the result at 20000 rows through Oracle's ROWNUM. ROWNUM >= 1 holds for every
            ' row that reaches the check, so only the upper bound limits the set. ROWNUM is
            ' assigned before ORDER BY, so the cap picks rows first and any later ORDER BY sorts
            ' only those picked.
            strCondn += " AND ROWNUM  >= 1 AND ROWNUM  <=20000"
            If onimportflag Then
                strCondn += " AND ROWNUM  >= 1 AND ROWNUM  <=20000"
            End If
            ' Transferred clients, where UC.ISTRANSFER is Y, are left out for the listed captions.
            ' A NULL ISTRANSFER also fails <> 'Y' and is left out.
            If cboDtCriteriaType.Text.Trim = "" Or cboDtCriteriaType.Text.Trim = "By Last Modified Date" Or cboDtCriteriaType.Text.Trim = "By UCC Updated Date" Then
                strCondn += "and uc.ISTRANSFER<>'Y'"
            End If
            ' ORDER BY must remain the final text in this path, because SQL accepts no further
            ' predicates after it; it sorts by UC.CLIENTCODE, then RNDIGITS.
            If cboDtCriteriaType.Text.Trim = "By Last Modified Date" Or cboDtCriteriaType.Text.Trim = "By UCC Updated Date" Then
                strCondn += " ORDER BY UC.CLIENTCODE,RNDIGITS "
            End If
        Else
            If CmbBulkUccOption.Text = "" Then
                strCondn += ""
                ' The test is inverted compared with the other path: editor dates are used when
                ' the entire-date box is unchecked, and nothing is added when it is checked, since
                ' this arm never calls GetDateCondn.
                If Not chkEditEntireDt.CheckState = CheckState.Checked Then
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                ' The firm fragment is inserted between successive date pairs, so each date pair
                ' is followed by its own firm restriction.
                strCondn = strCondn & "" & GetFirmCondn("")
                If Not chkEditEntireDt.CheckState = CheckState.Checked Then
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn = strCondn & "" & GetFirmCondn("")
                If Not chkEditEntireDt.CheckState = CheckState.Checked Then
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                If Not chkEditEntireDt.CheckState = CheckState.Checked Then
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                If Not chkEditEntireDt.CheckState = CheckState.Checked Then
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                GetFirmCondn("")
                If Not chkEditEntireDt.CheckState = CheckState.Checked Then
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn += ""
                strCondn += ""
                strCondn += ""
            ElseIf CmbBulkUccOption.Text = "" Then
                strCondn += ""
                If Not chkEditEntireDt.CheckState = CheckState.Checked Then
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                ' This arm also joins one firm fragment between two date pairs, each pair written
                ' only when both editors hold text.
                strCondn = strCondn & "" & GetFirmCondn("")
                If Not chkEditEntireDt.CheckState = CheckState.Checked Then
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn += ""
            ElseIf CmbBulkUccOption.Text = "" Then
                strCondn += ""
                If Not chkEditEntireDt.CheckState = CheckState.Checked Then
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn += ""
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn += ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn += ""
            ElseIf CmbBulkUccOption.Text = "" Then
                strCondn += ""
                If Not chkEditEntireDt.CheckState = CheckState.Checked Then
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn += ""
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn += ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn += ""
            End If
            ' When the compound test holds, strCondn is reassigned here, discarding every fragment
            ' the bulk-combo chain above built. A checked account-closure box, or a trading-date
            ' or last-modified caption, makes Not(...) false, so the earlier fragments survive.
            If Not (CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or ChkAccClosoure.CheckState = CheckState.Checked Or CmbBulkUccOption.Text = "" Or cboDtCriteriaType.Text.Trim = "" Or cboDtCriteriaType.Text.Trim = "" Or cboDtCriteriaType.Text.Trim = "By Last Modified Date" Or cboDtCriteriaType.Text.Trim = "By Trading Date" Or cboDtCriteriaType.Text.Trim = "") Then
                strCondn = ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                ' Each section below chooses its dates the same way, GetDateCondn for the entire
                ' range or both editors, and then adds a GetFirmCondn fragment.
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    strCondn += GetDateCondn("")
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn += GetFirmCondn("")
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    strCondn += GetDateCondn("")
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn += GetFirmCondn("")
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    strCondn += GetDateCondn("")
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn += GetFirmCondn("")
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    strCondn += GetDateCondn("")
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn += GetFirmCondn("")
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                ' This section adds the exchange fragment next to the firm fragment before its
                ' date range.
                strCondn += GetExchangeCondn("")
                strCondn += GetFirmCondn("")
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    strCondn += GetDateCondn("")
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn += GetFirmCondn("")
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    strCondn += GetDateCondn("")
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn += GetFirmCondn("")
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    strCondn += GetDateCondn("")
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn += GetFirmCondn("")
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    strCondn += GetDateCondn("")
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn += GetFirmCondn("")
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    strCondn += GetDateCondn("")
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn += GetFirmCondn("")
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                strCondn += ""
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    strCondn += GetDateCondn("")
                Else
                    If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                        strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                        strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                    End If
                End If
                strCondn += GetFirmCondn("")
                strCondn += ""
                strCondn += ""
            End If
            If onimportflag Then
                strCondn += ""
            Else
                strCondn += ""
            End If
            strCondn += ""
            If cboDtCriteriaType.Text.Trim <> "By Activity Date" Then
                strCondn += ""
            End If
            strCondn += ""
            If onimportflag Then
                ' When importing, the CS.SEGMENTCODE CS restriction is added in this path as well.
                strCondn += " AND CS.SEGMENTCODE ='CS'"
            End If
            ' The Or operands are all evaluated, because VB's Or does not short-circuit; they only
            ' read control text, so evaluation order has no side effects.
            If Not (CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or cboDtCriteriaType.Text.Trim = "" Or cboDtCriteriaType.Text.Trim = "" Or cboDtCriteriaType.Text.Trim = "By Last Modified Date" Or CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or cboDtCriteriaType.Text.Trim = "By Trading Date" Or cboDtCriteriaType.Text.Trim = "") Then strCondn += ""
            If CmbBulkUccOption.Text = "" Then
                strCondn += ""
            ElseIf CmbBulkUccOption.Text = "" Then
                strCondn += ""
            ElseIf CmbBulkUccOption.Text = "" Then
                strCondn += ""
            End If
            ' Trading-date searches take the status, exchange and firm helpers here. Other
            ' captions reach the Else, where a compound test chooses between two predicate sets.
            If cboDtCriteriaType.Text.Trim = "By Trading Date" Then
                strCondn += ""
                If onimportflag Then strCondn += ""
                strCondn += ""
                strCondn += ""
                If leldatuthoclientstatus.EditValue.ToString.Trim <> "" Then
                    strCondn = strCondn & GetclStatus("")
                End If
                ' The exchange and firm fragments are concatenated directly after the preceding
                ' literal, with no separator of their own.
                strCondn = strCondn & "" & GetExchangeCondn("") & GetFirmCondn("")
            Else
                ' The first arm runs only when none of the listed combo values or captions match.
                ' It is the only place in the checked-modified path that adds UC.ISSHAREHOLDER
                ' <>1.
                If Not (CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or cboDtCriteriaType.Text.Trim = "" Or cboDtCriteriaType.Text.Trim = "" Or cboDtCriteriaType.Text.Trim = "By Last Modified Date" Or CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or cboDtCriteriaType.Text.Trim = "By Trading Date" Or cboDtCriteriaType.Text.Trim = "") Then
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    If onimportflag Then strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    ' This test and the next compare the same value with = and <>, so exactly one
                    ' of them runs, and only the second calls GetclStatus.
                    If leldatuthoclientstatus.EditValue.ToString.Trim = "" Then
                        strCondn += ""
                    End If
                    If leldatuthoclientstatus.EditValue.ToString.Trim <> "" Then
                        strCondn = strCondn & GetclStatus("")
                    End If
                    strCondn += ""
                    strCondn = strCondn & GetExchangeCondn("")
                    strCondn = strCondn & GetFirmCondn("")
                    strCondn += " AND UC.ISSHAREHOLDER <>1 "
                Else
                    strCondn += ""
                    If onimportflag Then strCondn += ""
                    strCondn += ""
                    ' The status lookup must hold a value here too, since ToString is called on
                    ' EditValue.
                    If leldatuthoclientstatus.EditValue.ToString.Trim <> "" Then
                        strCondn = strCondn & GetclStatus("")
                    End If
                    strCondn += ""
                    If leldatuthoclientstatus.EditValue.ToString.Trim = "" Then
                        strCondn += ""
                    End If
                    strCondn = strCondn & "" & GetExchangeCondn("") & GetFirmCondn("")
                    strCondn += ""
                End If
            End If
            If CmbBulkUccOption.Text = "" Then
                strCondn += ""
            ElseIf CmbBulkUccOption.Text = "" Then
                strCondn += ""
            ElseIf CmbBulkUccOption.Text = "" Then
                strCondn += ""
            End If
            ' After the criteria fragments, last-modified searches receive a date range again, but
            ' only when the bulk combo differs from the compared literal. The entire-date box uses
            ' GetDateCondn; otherwise both editors must have text.
            If cboDtCriteriaType.Text.Trim = "By Last Modified Date" Then
                If CmbBulkUccOption.Text <> "" Then
                    If chkEditEntireDt.CheckState = CheckState.Checked Then
                        strCondn += GetDateCondn("")
                    Else
                        If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                            strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                            strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                        End If
                    End If
                End If
            ElseIf cboDtCriteriaType.Text.Trim = "" Then
                If CmbBulkUccOption.Text <> "" Then
                    If chkEditEntireDt.CheckState = CheckState.Checked Then
                        strCondn += GetDateCondn("")
                    Else
                        If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                            strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                            strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                        End If
                    End If
                End If
            ElseIf cboDtCriteriaType.Text.Trim = "" Then
                If CmbBulkUccOption.Text <> "" Then
                    If chkEditEntireDt.CheckState = CheckState.Checked Then
                        strCondn += GetDateCondn("")
                    Else
                        If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                            strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                            strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                        End If
                    End If
                End If
            Else
                ' For the remaining captions, activity-date searches get no date range here. In
                ' the editor case, the bulk combo is tested again before any dates are written.
                If Not (CmbBulkUccOption.Text = "" Or CmbBulkUccOption.Text = "" Or cboDtCriteriaType.Text.Trim = "By Activity Date") Then
                    If chkEditEntireDt.CheckState = CheckState.Checked Then
                        strCondn += GetDateCondn("")
                    Else
                        If CmbBulkUccOption.Text <> "" Then
                            If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                                strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                                strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                            End If
                        End If
                    End If
                End If
            End If
            ' This point is reached only inside the chkmodifieddata-checked path, so the test
            ' holds and the bulk-combo chain below always runs.
            If chkmodifieddata.Checked Then
                If CmbBulkUccOption.Text = "" Then
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    ' Again, editor dates are written only while the entire-date box is unchecked
                    ' and both editors hold text.
                    If Not chkEditEntireDt.CheckState = CheckState.Checked Then
                        If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                            strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                            strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                        End If
                    End If
                    strCondn += ""
                ElseIf CmbBulkUccOption.Text = "" Then
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    If Not chkEditEntireDt.CheckState = CheckState.Checked Then
                        If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                            strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                            strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                        End If
                    End If
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    If Not chkEditEntireDt.CheckState = CheckState.Checked Then
                        If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                            strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                            strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                        End If
                    End If
                    strCondn += ""
                ElseIf CmbBulkUccOption.Text = "" Then
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    If Not chkEditEntireDt.CheckState = CheckState.Checked Then
                        If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                            strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                            strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                        End If
                    End If
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    If Not chkEditEntireDt.CheckState = CheckState.Checked Then
                        If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                            strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                            strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                        End If
                    End If
                    strCondn += ""
                ElseIf CmbBulkUccOption.Text = "" Then
                    strCondn += ""
                    strCondn += ""
                    strCondn += ""
                    If Not chkEditEntireDt.CheckState = CheckState.Checked Then
                        If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                            strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                            strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                        End If
                    End If
                    strCondn += ""
                ElseIf CmbBulkUccOption.Text = "" Then
                    strCondn += ""
                    strCondn += ""
                Else
                    ' With trading dates and segment closure checked, strCondn is reassigned to
                    ' the exchange and firm fragments, dropping all text built so far in this
                    ' path. The rest mirrors the trading-date block of the other path.
                    If cboDtCriteriaType.Text.Trim = "By Trading Date" And ChkSegmentClosoure.CheckState = CheckState.Checked Then
                        strCondn = "" & GetExchangeCondn("") & GetFirmCondn("")
                        strCondn += ""
                        If onimportflag Then
                            strCondn += ""
                        Else
                            strCondn += ""
                        End If
                        strCondn += ""
                        ' Commodity and import restrictions are added as in the unchecked-modified
                        ' blocks.
                        If chkCommodityItems.Checked Then strCondn += " AND CS.EXCHSEGMENTCODE = 'MCX'"
                        If onimportflag Then strCondn += " AND CS.SEGMENTCODE ='CS'"
                        strCondn += ""
                        strCondn += ""
                        If leldatuthoclientstatus.EditValue.ToString.Trim <> "" Then
                            strCondn = strCondn & GetclStatus("")
                        End If
                        strCondn += ""
                        If chkCommodityItems.Checked Then strCondn += ""
                        If onimportflag Then strCondn += ""
                        ' As in the other trading-date block, only the branch and
                        ' unexported-client helpers follow; the segment-closure and
                        ' inactive-client helpers are not called.
                        strCondn = strCondn & GetExchangeCondn("") & GetFirmCondn("")
                        strCondn = strCondn & GetBranchCondn("")
                        strCondn += OnlyUnExportedClient()
                        strCondn += ""
                        strCondn += ""
                        ' This block is entered only with segment closure checked, yet account
                        ' closure is still tested first, so with both boxes checked the
                        ' account-closure arm runs.
                        If chkEditEntireDt.CheckState = CheckState.Checked Then
                            If ChkAccClosoure.CheckState = CheckState.Checked Then
                                strCondn += GetDateCondn("")
                            ElseIf ChkSegmentClosoure.CheckState = CheckState.Checked Then
                                strCondn += ""
                                strCondn += GetDateCondn("")
                            End If
                        Else
                            If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                                If ChkAccClosoure.CheckState = CheckState.Checked Then
                                    strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                                    strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                                ElseIf ChkSegmentClosoure.CheckState = CheckState.Checked Then
                                    strCondn += ""
                                    strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                                    strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                                End If
                            End If
                        End If
                    ElseIf cboDtCriteriaType.Text.Trim = "By Activity Date" And ChkAccClosoure.Checked Then
                        ' Activity-date searches with account closure also reassign strCondn,
                        ' discarding earlier fragments from this path before rebuilding.
                        If onimportflag Then
                            strCondn = ""
                        Else
                            strCondn = ""
                        End If
                        strCondn += ""
                        If chkCommodityItems.Checked Then strCondn += " AND CS.EXCHSEGMENTCODE = 'MCX'"
                        If onimportflag Then strCondn += " AND CS.SEGMENTCODE ='CS'"
                        strCondn += ""
                        strCondn += ""
                        If leldatuthoclientstatus.EditValue.ToString.Trim <> "" Then
                            strCondn = strCondn & GetclStatus("")
                        End If
                        If onimportflag Then strCondn += ""
                        ' The comparison calls ToString on leExchange.EditValue, so the exchange
                        ' lookup must hold a value when this branch runs.
                        If leExchange.EditValue.ToString = "PMS" Then
                            strCondn += ""
                        End If
                        If chkCommodityItems.Checked Then strCondn += ""
                        strCondn = strCondn & GetExchangeCondn("") & GetFirmCondn("")
                        strCondn = strCondn & GetBranchCondn("")
                        strCondn += OnlyUnExportedClient()
                        strCondn += ""
                        strCondn += ""
                        If chkEditEntireDt.CheckState = CheckState.Checked Then
                            ' Dates are added only when ChkAccClosoure's CheckState is Checked,
                            ' whether they come from GetDateCondn or from the editor pair.
                            If ChkAccClosoure.CheckState = CheckState.Checked Then strCondn += GetDateCondn("")
                        Else
                            If Not dteditStartOpening.Text.Trim.Equals(String.Empty) AndAlso Not dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                                If ChkAccClosoure.CheckState = CheckState.Checked Then
                                    strCondn = strCondn & "" & dteditStartOpening.DateTime.Date & ""
                                    strCondn = strCondn & "" & dteditEndOpening.DateTime.Date & ""
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Whichever arm ran, this path ends with the unexported-client and branch fragments
            ' and the client IN clause test, so these apply even after the reassignments above.
            strCondn += OnlyUnExportedClient()
            strCondn = strCondn & GetBranchCondn("")
            If leClient.Text.Trim <> "" Then strCondn += strClientStr
            ' Trading-date searches cap the result at 20000 rows via ROWNUM. Other captions get
            ' the cap only when onimportflag is set, so without it they can return more rows.
            If cboDtCriteriaType.Text.Trim = "By Trading Date" And chkmodifieddata.Checked Then
                strCondn += " AND ROWNUM  >= 1 AND ROWNUM  <=20000"
                If onimportflag Then strCondn += " AND ROWNUM  >= 1 AND ROWNUM  <=20000"
            Else
                strCondn += ""
                strCondn += ""
                strCondn += ""
                If onimportflag Then strCondn += " AND ROWNUM  >= 1 AND ROWNUM  <=20000"
                strCondn += ""
            End If
        End If
        ' Returned exactly as concatenated, with no trimming or validation, so the caller receives
        ' the fragments in the order they were appended.
        Return strCondn
    End Function
#End Region

End Class
