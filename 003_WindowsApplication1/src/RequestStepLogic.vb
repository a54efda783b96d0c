' Reads a request's status history from the database and shows it on the owning FrmDalvezoPCR
' form: the current status, which stage groups of the navigation bar are visible and expanded, and
' who punched and dispatched the request. StepLogic is the entry point. It loads one of two
' queries into the shared lodtData table, runs SetCurrentStatus, ShowHideNavGroup and
' AssignPunchedDispatchDetails in that order, then disposes the table. ValidateOnChangeStatus
' separately decides whether a move from one status code to another is allowed, asking the user to
' confirm some moves. Query filters come from shared members of FrmDalvezoPCR, not from the
' instance held here.
Option Compare Text
Option Strict Off

''' <summary>
'''     Logic on FrmPcr
''' Set current status of request, Assign punched and dispatch details
''' </summary>
Friend Class RequestStepLogic

    ''' <summary>
    ''' Form whose controls the display methods write to. Only the one-argument constructor sets it.
    ''' ValidateOnChangeStatus checks it for Nothing, but the display methods and ClearStageNavCtrl
    ''' use it without a check.
    ''' </summary>
    Dim loFrmDalvezoPCR As FrmDalvezoPCR = Nothing
    ''' <summary>
    ''' Rows from the latest StepLogic query, with columns StatusName, Status, StatusNo, Date and
    ''' Logged User. The table is disposed at the end of each StepLogic call, so the private display
    ''' methods are meant to run only from inside it.
    ''' </summary>
    Dim lodtData As DataTable = Nothing

    Public Sub New(ByVal pFrmDalvezoPcr As FrmDalvezoPCR)
        loFrmDalvezoPCR = pFrmDalvezoPcr
        OnInitialise()
    End Sub
    ''' <summary>
    ''' Leaves the form reference as Nothing. In that case ValidateOnChangeStatus skips its
    ''' request-type check.
    ''' </summary>
    Public Sub New()
    End Sub
    Private Sub OnInitialise()
    End Sub

    ''' <summary>
    ''' Works out the stage level and shows only the groups up to that level. Example: for "D" with
    ''' an audit row of StatusNo 3, the level is 4, so groups tagged 0 to 4 are visible and only the
    ''' group tagged 4 is expanded.
    ''' </summary>
    Private Sub ShowHideNavGroup(ByVal pRequestWiseStatus As String)
        Dim lnCurrentLevel As Integer
        ' The level is the highest StatusNo among rows whose Status equals the passed code, plus
        ' one. The comparison is late bound and, under Option Compare Text, ignores case.
        lnCurrentLevel = (From row In lodtData.Rows Where CType(row, DataRow)("Status") = pRequestWiseStatus Select row("StatusNo")).Max() + 1


        ' Change visibility and expansion
        For Each objGrp As DevExpress.XtraNavBar.NavBarGroup In loFrmDalvezoPCR.navCtrl_ReqStages.Groups
            ' Each group's Tag must convert to a 16-bit integer, or Convert.ToInt16 throws and
            ' StepLogic's handler takes over.
            objGrp.Visible = (Convert.ToInt16(objGrp.Tag) <= lnCurrentLevel) 'only tags upto current group should be visible
            objGrp.Expanded = (Convert.ToInt16(objGrp.Tag) = lnCurrentLevel) ' Group for next action should be expanded

        Next

        ' Scan verified has StatusNo 2, so the loop would expand the group tagged 3. This branch
        ' then also makes the received-at-HO group visible and hands it to the form's
        ' ExpandOnlyOneGroup with True.
        If pRequestWiseStatus = "S" Then
            loFrmDalvezoPCR.navgrp_ReqStage_RecvHo.Visible = True
            loFrmDalvezoPCR.ExpandOnlyOneGroup(loFrmDalvezoPCR.navgrp_ReqStage_RecvHo, True)

        End If

    End Sub

    ''' <summary>
    ''' Fills the punch and dispatch labels from lodtData. Punch entries are rows with Status "A"
    ''' and StatusNo 1, which only GetQuery's tblclupdate branch produces. For the "U" path the
    ''' punch label therefore shows N.A.
    ''' </summary>
    Private Sub AssignPunchedDispatchDetails()
        Dim lodrSelectedRow As IEnumerable(Of DataRow)
        Dim lsStatusMessage As String

        If Not lodtData Is Nothing Then
            If lodtData.Rows.Count > 0 Then
                lodrSelectedRow = From row As DataRow In lodtData.Rows
                                  Where CType(row, DataRow)("Status") = "A" And CType(row, DataRow)("StatusNo") = 1
                                  Select row

                lsStatusMessage = String.Empty

                ' Count and each index lookup run the query again over lodtData. With two punch
                ' rows the text is "Punched by : u1, newline, Punched at : d1, newline, dashes",
                ' then "Punched by : u2" straight after the dashes.
                For lnRowNo As Integer = 0 To lodrSelectedRow.Count - 1

                    If lnRowNo > 0 Then
                        lsStatusMessage &= $"{ControlChars.NewLine}--------------"
                    End If
                    lsStatusMessage &= $"Punched by : {lodrSelectedRow(lnRowNo)("Logged User")}{ControlChars.NewLine}Punched at : {lodrSelectedRow(lnRowNo)("Date")}"

                Next

                ' With no matching rows the label gets "N.A" plus two line breaks, the same text
                ' ClearStageNavCtrl sets.
                loFrmDalvezoPCR.lblPunchReq.Text = IIf(String.IsNullOrEmpty(lsStatusMessage), "N.A" & Environment.NewLine & Environment.NewLine, lsStatusMessage)

                ' next for dispatch document
                lodrSelectedRow = From row As DataRow In lodtData.Rows
                                  Where CType(row, DataRow)("Status") = "D"
                                  Select row

                lsStatusMessage = String.Empty

                For lnRowNo As Integer = 0 To lodrSelectedRow.Count - 1

                    If lnRowNo > 0 Then
                        lsStatusMessage &= $"{ControlChars.NewLine}--------------"
                    End If
                    lsStatusMessage &= $"Dispatch by : {lodrSelectedRow(lnRowNo)("Logged User")}{ControlChars.NewLine}Dispatch at : {lodrSelectedRow(lnRowNo)("Date")}"

                Next

                loFrmDalvezoPCR.lblDispatchDoc.Text = IIf(String.IsNullOrEmpty(lsStatusMessage), "N.A" & Environment.NewLine & Environment.NewLine, lsStatusMessage)

            End If
        End If
    End Sub
    ''' <summary>
    ''' The row with the newest Date is taken as the current status. First() needs at least one row,
    ''' which StepLogic makes sure of before calling.
    ''' </summary>
    Private Sub SetCurrentStatus()
        Dim loRow As DataRow = (From Row As DataRow In lodtData.Rows
            Order By Row("Date") Descending
            Select Row).First()
        ' Held as Object so the cell value passes unchanged to both the shared property and the
        ' stage indicator.
        Dim lsCurrentStatus As Object

        lsCurrentStatus = loRow("Status")
        ' Sets CurrentStatus through FrmDalvezoPCR, the same place the queries read the
        ' transaction, firm and client numbers from.
        FrmDalvezoPCR.CurrentStatus = lsCurrentStatus
        loFrmDalvezoPCR.UcStageIndicator1.SetCurrentStatus(lsCurrentStatus)
    End Sub

    ''' <summary>
    ''' "U" (received at HO) loads only audit rows. Every other code also adds the punch rows from
    ''' tblclupdate.
    ''' </summary>
    Public Sub StepLogic(ByVal pRequestWiseStatus As String)
        If pRequestWiseStatus = "U" Then
            lodtData = GetDataTable(GetQueryReceivedAtHo())
        Else
            lodtData = GetDataTable(GetQuery())
        End If

        ' An empty or missing result leaves the form's current display as it was;
        ' ClearStageNavCtrl is the separate reset.
        If lodtData Is Nothing Then Exit Sub
        If lodtData.Rows.Count = 0 Then Exit Sub


        ' An exception in any step goes to CatchOperations, and the steps after it are skipped for
        ' this call.
        Try
            SetCurrentStatus()
            ShowHideNavGroup(pRequestWiseStatus)
            AssignPunchedDispatchDetails()
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        Finally
            ' Disposes the table in every case, but lodtData still points to it until the next
            ' StepLogic call replaces it.
            lodtData.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Unions one branch of punch rows from tblclupdate, with fixed Status "A" and StatusNo 1, with
    ''' the audit rows from tblClUpdateaudit. In the audit rows, Newcstatusflag is mapped to a
    ''' display name and a stage number. S and R share 2, V and E share 5, C and F share 6, and
    ''' unknown flags give "Unknown" and -1. Only the punch branch filters by firm number; the audit
    ''' branch filters by PCR request number instead. Quotes in text values are doubled, and numeric
    ''' values are joined into the SQL as they are. Date, the fourth column, is the last sort key.
    ''' </summary>
    Private Function GetQuery(Optional ByVal pQueryType As Integer = -1) As String
        Return "select  ""StatusName"" , ""Status"" , ""StatusNo"" , ""Date"" , ""Logged User""" _
            & " from " _
            & " (" _
            & " select 'Punched' as ""StatusName"",        'A'       as ""Status"",         1        as ""StatusNo"",        tblclupdate.dtrandate as ""Date"",        tblclupdate.cusername as ""Logged User""  " _
            & " from tblclupdate" _
            & " where tblclupdate.ntrannumber =  " & FrmDalvezoPCR.CurrentTransNumber _
            & "  and tblclupdate.cfirmnumber =  '" & Replace(FrmDalvezoPCR.CurrentFirmNumber, "'", "''") & "'" _
            & "  and tblclupdate.ncommonclientnumber =  " & FrmDalvezoPCR.CurrentCommonClientNumber _
            & "  union" _
            & " select case Newcstatusflag" _
            & "          when 'S' then" _
            & "           'Scan Verified'" _
            & "          when 'R' then" _
            & "           'Rejected'" _
            & "          when 'D' then" _
            & "           'Dispatch From Branch'" _
            & "          when 'U' then" _
            & "           'Received At HO'" _
            & "          when 'V' then" _
            & "           'Verified'" _
            & "          when 'E' then" _
            & "           'Received Document Rejected' " _
            & "          when 'C' then" _
            & "           'Call Confirm'" _
            & "          when 'F' then" _
            & "           'Call Reject'" _
            & "          when 'T' then" _
            & "           'Updated'" _
            & "          else" _
            & "           'Unknown'" _
            & "        end ""StatusName""," _
            & "        Newcstatusflag as ""Status""," _
            & "        case Newcstatusflag" _
            & "          when 'S' then" _
            & "           2" _
            & "          when 'R' then" _
            & "           2" _
            & "         when 'D' then" _
            & "           3" _
            & "         when 'U' then" _
            & "          4" _
            & "          when 'V' then" _
            & "           5" _
            & "          when 'E' then" _
            & "           5 " _
            & "          when 'C' then" _
            & "           6" _
            & "          when 'F' then" _
            & "           6" _
            & "          when 'T' then" _
            & "           7" _
            & "          else" _
            & "          -1" _
            & "        end ""StatusNo""," _
            & "        Dmoddate as ""Date""," _
            & "    Newcusername as ""Logged User""  " _
            & " from tblClUpdateaudit" _
            & " where ntrannumber =  " & FrmDalvezoPCR.CurrentTransNumber _
            & "  and Cpcrrequestno =  '" & Replace(FrmDalvezoPCR.CurrentPCRRequestNo, "'", "''") & "'" _
            & "  and ncommonclientnumber =  " & FrmDalvezoPCR.CurrentCommonClientNumber _
            & "  ) " _
            & "  order by decode(2,'A',1,'S',2,'R',2,'D',3,'U',4,'V',5,'E',5,'C',6,'F',6,'T',7),4 "

    End Function
    ''' <summary>
    ''' Same audit-row mapping and filters as the second branch of GetQuery, without the punch rows,
    ''' so no row ever has StatusNo 1.
    ''' </summary>
    Private Function GetQueryReceivedAtHo(Optional ByVal pQueryType As Integer = -1) As String
        Return "select case Newcstatusflag" _
            & "          when 'S' then" _
            & "           'Scan Verified'" _
            & "          when 'R' then" _
            & "           'Rejected'" _
            & "          when 'D' then" _
            & "           'Dispatch From Branch'" _
            & "          when 'U' then" _
            & "           'Received At HO'" _
            & "          when 'V' then" _
            & "           'Verified'" _
            & "          when 'E' then" _
            & "           'Received Document Rejected' " _
            & "          when 'C' then" _
            & "           'Call Confirm'" _
            & "          when 'F' then" _
            & "           'Call Reject'" _
            & "          when 'T' then" _
            & "           'Updated'" _
            & "          else" _
            & "           'Unknown'" _
            & "        end ""StatusName""," _
            & "        Newcstatusflag as ""Status""," _
            & "        case Newcstatusflag" _
            & "          when 'S' then" _
            & "           2" _
            & "          when 'R' then" _
            & "           2" _
            & "         when 'D' then" _
            & "           3" _
            & "         when 'U' then" _
            & "          4" _
            & "          when 'V' then" _
            & "           5" _
            & "          when 'E' then" _
            & "           5 " _
            & "          when 'C' then" _
            & "           6" _
            & "          when 'F' then" _
            & "           6" _
            & "          when 'T' then" _
            & "           7" _
            & "          else" _
            & "          -1" _
            & "        end ""StatusNo""," _
            & "        Dmoddate as ""Date""," _
            & "    Newcusername as ""Logged User""  " _
            & " from tblClUpdateaudit" _
            & " where ntrannumber =  " & FrmDalvezoPCR.CurrentTransNumber _
            & "  and Cpcrrequestno =  '" & Replace(FrmDalvezoPCR.CurrentPCRRequestNo, "'", "''") & "'" _
            & "  and ncommonclientnumber =  " & FrmDalvezoPCR.CurrentCommonClientNumber _
            & "  order by decode(2,'A',1,'S',2,'R',2,'D',3,'U',4,'V',5,'E',5,'C',6,'F',6,'T',7),4 "

    End Function

    ''' <summary>
    ''' Makes every stage group visible and resets both labels to N.A. Expansion, the stage
    ''' indicator and the shared CurrentStatus are left unchanged.
    ''' </summary>
    Friend Sub ClearStageNavCtrl()
        For Each objGrp As DevExpress.XtraNavBar.NavBarGroup In loFrmDalvezoPCR.navCtrl_ReqStages.Groups
            objGrp.Visible = True
        Next

        loFrmDalvezoPCR.lblPunchReq.Text = "N.A" & Environment.NewLine & Environment.NewLine
        loFrmDalvezoPCR.lblDispatchDoc.Text = "N.A" & Environment.NewLine & Environment.NewLine
    End Sub

    ''' <summary>
    ''' Returns whether the move is allowed, plus a message to show when it is not. A form with no
    ''' request type selected blocks every move first. Any pair not handled inside the Select Case
    ''' reaches the final Return and is allowed. For example, old "R" to new "D", or old "E" to new
    ''' "U".
    ''' </summary>
    Friend Function ValidateOnChangeStatus(ByVal pNewStatus As String, ByVal pOldStatus As String,
Optional msgReuest As String = "") As Tuple(Of Boolean, String)

        ' These hold whatever ZensatroShowMessage returns. Each is compared to DialogResult.Yes
        ' through late binding.
        Dim lsMsgRet As Object
        Dim lsMsgDocReceive As Object
        Dim lsMsgDocVerif As Object
        Dim lsMsgDocReject As Object
        Dim lsMsgDocUpdate As Object
        Dim lsmsgDietUpdate As Object

        If Not loFrmDalvezoPCR Is Nothing Then
            If loFrmDalvezoPCR.CurrentAdvRequestType Is Nothing Then
                Return New Tuple(Of Boolean, String)(False, "Select Request Type to proceed.")
            End If
        End If

        ' Because of Option Compare Text, these matches ignore case, so "a" behaves like "A".
        Select Case pOldStatus
            Case "A"
                If pNewStatus = "R" Then
                    Return New Tuple(Of Boolean, String)(True, String.Empty)

                ElseIf pNewStatus = "S" Then
                    ' A punched request can go to scan verified only after the user answers Yes.
                    ' Rejection needs no confirmation.
                    lsMsgRet = ZensatroShowMessage("Do you want Verify Scan Document ", FrmDalvezoPCR.Text,
                                                MessageBoxButtons.YesNo, MessageBoxIcon.Question, Nothing)

                    If lsMsgRet = DialogResult.Yes Then
                        Return New Tuple(Of Boolean, String)(True, String.Empty)

                    Else
                        Return New Tuple(Of Boolean, String)(False, "Scan Verification Yet Not Done")

                    End If

                Else
                    Return New Tuple(Of Boolean, String)(False, "Request has been punched.")
                End If

            ' Only R and S are blocked here; any other new status falls through and is allowed.
            Case "R"
                If pNewStatus = "R" Then
                    Return New Tuple(Of Boolean, String)(False, "Already Request is in Rejection State.")

                ElseIf pNewStatus = "S" Then
                    Return New Tuple(Of Boolean, String)(False, "Already Request is in Rejection State.")
                End If


            ' Of the codes checked, only dispatch is allowed. New statuses not listed, such as V,
            ' fall through and are allowed.
            Case "S"
                If pNewStatus = "R" Or pNewStatus = "S" Then

                    Return New Tuple(Of Boolean, String)(False, "Already Request, has been Scan verified.")

                ElseIf pNewStatus = "U" Then

                    Return New Tuple(Of Boolean, String)(False, "PhysicalDocument not yet Dispatched to be Received.")

                ElseIf pNewStatus = "D" Then
                    Return New Tuple(Of Boolean, String)(True, String.Empty)
                End If

            ' A dispatched request accepts only "received at HO", and only after a Yes answer.
            Case "D"
                If pNewStatus <> "U" Then
                    Return New Tuple(Of Boolean, String)(False, "Already Request's, Physical Document has been Dispatched.")

                Else
                    lsMsgDocReceive = ZensatroShowMessage("Do you want to Received Document At HO ",
                                                       FrmDalvezoPCR.Text, MessageBoxButtons.YesNo,
                                                       MessageBoxIcon.Question, Nothing)

                    If lsMsgDocReceive = DialogResult.Yes Then
                        Return New Tuple(Of Boolean, String)(True, String.Empty)
                    Else
                        Return New Tuple(Of Boolean, String)(False, "No Document Received At HO")

                    End If
                End If

            ' From received at HO, only verify or reject is allowed, each after its own
            ' confirmation.
            Case "U"
                If pNewStatus = "V" Then
                    lsMsgDocVerif = ZensatroShowMessage("Do you want to Verify Document At HO ",
                                                     FrmDalvezoPCR.Text, MessageBoxButtons.YesNo,
                                                     MessageBoxIcon.Question, Nothing)

                    If lsMsgDocVerif = DialogResult.Yes Then
                        Return New Tuple(Of Boolean, String)(True, String.Empty)
                    Else
                        Return New Tuple(Of Boolean, String)(False,
                                                             "No Document Verified At HO")

                    End If

                ElseIf pNewStatus = "E" Then
                    lsMsgDocReject = ZensatroShowMessage("Do you want to Reject Document At HO ",
                                                      FrmDalvezoPCR.Text, MessageBoxButtons.YesNo,
                                                      MessageBoxIcon.Question, Nothing)

                    If lsMsgDocReject = DialogResult.Yes Then
                        Return New Tuple(Of Boolean, String)(True, String.Empty)
                    Else
                        Return New Tuple(Of Boolean, String)(False, "No Document Rejected At HO")

                    End If
                Else
                    Return New Tuple(Of Boolean, String)(False, "Already Request ,Physical Document received at HO.")
                End If

            ' A rejected document may be dispatched again. Verifying it is blocked, and other
            ' codes fall through and are allowed.
            Case "E"
                If pNewStatus = "D" Then
                    Return New Tuple(Of Boolean, String)(True, String.Empty)
                ElseIf pNewStatus = "V" Then
                    Return New Tuple(Of Boolean, String)(False, "Already Request ,Physical Document Rejected at HO.")

                End If

            ' Verified to updated asks for confirmation first. If CheckOnlineDietRequest is True,
            ' it also asks about the ledger balance. Verified to call reject is allowed without a
            ' prompt.
            Case "V"
                If pNewStatus = "T" Then
                    lsMsgDocUpdate = ZensatroShowMessage("Do you want to Update In LD ",
                                                      FrmDalvezoPCR.Text, MessageBoxButtons.YesNo,
                                                      MessageBoxIcon.Question, Nothing)

                    If lsMsgDocUpdate = DialogResult.Yes Then
                        ' True means a verified type-16 request exists and the balance is below
                        ' 999. Example: a balance of 500 triggers the second prompt, while 1200
                        ' allows the update at once.
                        Dim online As Boolean = CheckOnlineDietRequest()
                        If online Then
                            lsmsgDietUpdate = ZensatroShowMessage("Sufficient ledger balance of Rs.999/- required for EXE based DIET activation, Do you want to Proceed  ",
                                                        FrmDalvezoPCR.Text, MessageBoxButtons.YesNo,
                                                        MessageBoxIcon.Question, Nothing)
                            If lsmsgDietUpdate = DialogResult.Yes Then
                                Return New Tuple(Of Boolean, String)(True, String.Empty)
                            Else
                                Return New Tuple(Of Boolean, String)(False, "Sufficient ledger balance is below Rs.999/- for EXE based DIET activation")
                            End If
                        Else
                            Return New Tuple(Of Boolean, String)(True, String.Empty)
                        End If
                    Else
                        Return New Tuple(Of Boolean, String)(False, "No Data Update In LD")

                    End If

                ElseIf pNewStatus = "F" Then
                    Return New Tuple(Of Boolean, String)(True, String.Empty)

                Else
                    Return New Tuple(Of Boolean, String)(False, "Already Request ,Physical Document verified at HO.")

                End If

            ' Call confirmed to updated runs the same balance check as the V case, without the
            ' update prompt.
            Case "C"
                If pNewStatus = "T" Then
                    Dim online As Boolean = CheckOnlineDietRequest()
                    If online Then
                        lsMsgDocUpdate = ZensatroShowMessage("Sufficient ledger balance of Rs.999/- required for EXE based DIET activation., Do you want to Proceed ? ",
                                                        FrmDalvezoPCR.Text, MessageBoxButtons.YesNo,
                                                        MessageBoxIcon.Question, Nothing)
                        If lsMsgDocUpdate = DialogResult.Yes Then
                            Return New Tuple(Of Boolean, String)(True, String.Empty)
                        Else
                            Return New Tuple(Of Boolean, String)(False, "Sufficient ledger balance is below Rs.999/- for EXE based DIET activation")
                        End If
                    Else
                        Return New Tuple(Of Boolean, String)(True, String.Empty)
                    End If
                ElseIf pNewStatus = "C" Then
                    Return New Tuple(Of Boolean, String)(False, "Call Confirmation Done")
                ElseIf pNewStatus = "R" Or pNewStatus = "S" Then
                    Return New Tuple(Of Boolean, String)(False, "Already Request, has been Scan verified.")
                ElseIf pNewStatus = "U" Then
                    Return New Tuple(Of Boolean, String)(False, "Already Request ,Physical Document received at HO.")
                ElseIf pNewStatus = "V" Then
                    Return New Tuple(Of Boolean, String)(False, "Already Request ,Physical Document verified at HO.")
                End If
            ' Call rejected blocks F and T; other codes fall through and are allowed.
            Case "F"
                If pNewStatus = "F" Then
                    Return New Tuple(Of Boolean, String)(False, "Call reject")
                ElseIf pNewStatus = "T" Then
                    Return New Tuple(Of Boolean, String)(False, "Call Confirmation yet Not Done")
                End If

            ' Updated is final: every new status is refused.
            Case "T"
                Return New Tuple(Of Boolean, String)(False, "Already Request updated in LD/DP.")

            ' Besides single-letter codes, pOldStatus can carry the words "Pending" or "Call
            ' Reject". msgReuest is used only in these two messages.
            Case "Pending"
                Return New Tuple(Of Boolean, String)(False, "Call Confirmation yet Not Done for " & msgReuest)
            Case "Call Reject"
                Return New Tuple(Of Boolean, String)(False, "Call Confirmation yet Not Done for " & msgReuest)
        End Select

        ' Reached when no branch above returned, which allows the move.
        Return New Tuple(Of Boolean, String)(True, String.Empty)
    End Function

    ''' <summary>
    ''' Returns True only when three things hold: a verified request of type 16 exists for the
    ''' current transaction, firm and client; IBTDiet of a new UCEContDietSegRequest is "1"; and the
    ''' ledger balance is below 999 or has no row. On an exception, CatchOperations runs and the
    ''' function ends without a Return, so the caller gets False.
    ''' </summary>
    Private Function CheckOnlineDietRequest() As Boolean
        Try
            Dim BalDiet As Integer
            Dim dtDiet As System.Data.DataTable
            Dim lotmp As UCEContDietSegRequest
            Dim lsDietReq As String = ""
            lsDietReq = " select ntrannumber from tblclupdaterequest a " _
                & " where ntrannumber = " & FrmDalvezoPCR.CurrentTransNumber & " and cfirmnumber = '" & Replace(FrmDalvezoPCR.CurrentFirmNumber, "'", "''") & "' " _
                & " and ncommonclientnumber = " & FrmDalvezoPCR.CurrentCommonClientNumber & " and cstatusflag = 'V' and nreqtype = 16 "

            dtDiet = GetDataTable(lsDietReq)
            If dtDiet.Rows.Count > 0 Then
                lotmp = New UCEContDietSegRequest
                If lotmp.IBTDiet = "1" Then
                    ' Balance is sum(camount) minus sum(damount) over ledger rows for the client's
                    ' own code and firm. The financial year is the first four characters of
                    ' gcFinancialyear.
                    lsDietReq = " select  sum(camount)-sum(damount) as balance " _
                        & " from ledger@cmldlink  where oowncode =" _
                        & "(select Cowncode from tblldcldetails   where ncommonclientnumber = " & FrmDalvezoPCR.CurrentCommonClientNumber & " and" _
                        & " cfirmnumber='" & Replace(FrmDalvezoPCR.CurrentFirmNumber, "'", "''") & "')  and firmnumber ='" & Replace(FrmDalvezoPCR.CurrentFirmNumber, "'", "''") & "'" _
                        & "  and NFINANCIALYEAR = " & gcFinancialyear.Substring(0, 4) _
                        & " group by oowncode  "

                    dtDiet = GetDataTable(lsDietReq)
                    If dtDiet.Rows.Count > 0 Then
                        ' The cell value is converted to Integer through late binding.
                        BalDiet = dtDiet.Rows(0).Item("balance")
                    End If
                    ' No ledger row leaves BalDiet at 0, so that case also returns True. Example:
                    ' 998 gives True, and 999 gives False.
                    If dtDiet.Rows.Count = 0 Or BalDiet < 999 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            End If
            Return False
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Function
End Class
