' Lets the user pick a brokerage-slab type in the lookup lecytevo, load that type's records into
' the grid, tick rows, and send each ticked row with its detail records to the server through
' getUXMLString. The lookup is filled when its handle is created, and Validated enables Refresh.
' Refresh fills the grid; Save reads the ticked CCHK1 cells, fetches details for each row, builds
' one "Action." list per row and reloads the grid after a successful run. The handlers share
' state: mFlagClick changes how Refresh treats an empty result, mncount drives the
' transmitted-records label, and lflgExitForm decides whether the form may close. Option Compare
' Text makes the string comparisons against type names, such as the Select Case in Save, ignore
' letter case.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Tutorials
Imports TORVEDOR.clsObjects

Public Class FrmBrokerageSlabTransmit

    Private lcommon As New LDcommonFunctions
    ''' <summary>
    ''' Set to True only by cmdExit_Click after the user confirms. ExitForm cancels any close while
    ''' it is False, so the title-bar close button and other close requests leave the form open.
    ''' </summary>
    Dim lflgExitForm As Boolean
    Public gFranking As String = ""
    Private LdtAdminCharge As New DataTable
    ''' <summary>
    ''' Number of rows the user has ticked, shown as "Records Transmitted n". Refresh,
    ''' cmdClear_Click and nchkTransmitAll_Click set it back to 0, and
    ''' RepositoryTransmit_CheckedChanged moves it by one per toggle. It is never recomputed from
    ''' the grid cells.
    ''' </summary>
    Public mncount As Int32
    ''' <summary>
    ''' Empty until the user answers Yes in cmdSave_Click, which sets it to "Transmit";
    ''' cmdClear_Click empties it again. While it is empty, a Refresh that finds no rows shows
    ''' MsgCaption29 and stops. Once it is set, the same case clears the grid without a message, so
    ''' the refresh after a transmit raises no no-records message. Its value is also sent as CFLAG
    ''' in each payload.
    ''' </summary>
    Private mFlagClick As String
    ''' <summary>
    ''' Source of every list the form shows; the second argument picks what comes back. The form
    ''' passes 1 for the records of the chosen type (Refresh), 2 for the detail rows of one broker
    ''' and firm (Save), 3 for the rows sent as CCHQDATA for the Centralised type, and 4 for the
    ''' list of types (lecytevo).
    ''' </summary>
    Dim clsmasterotherdllis As New TORVEDOR.clsMasterother

    ''' <summary>
    ''' Registers the wait form for this form before the controls are built. FrmTransmitClient_Load
    ''' turns it off again with msgHeader once its setup is done.
    ''' </summary>
    Sub New()
        'use wait form
        WaitForm.Instance(msgHeader, Me) = True
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Loads the records for the type in lecytevo, sets up the grid for that type, and shows
    ''' the row count. It also runs after every successful transmit.
    ''' </summary>
    Private Sub RefreshAllClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Try
            WaitForm.Instance.ShowAction = True
            ' The action is logged before the load, so a load that then fails is still recorded.
            ' Because cmdSave_Click calls this method after a transmit, a successful transmit logs
            ' a Save followed by a Refresh.
            Call ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.mnuBrokslabtransmit)
            Dim lstrGetxmlContract As String = ""
            Dim lstrtranscode As String = ""
            ' Mode 1 with only the type text set. Broker, firm and date stay empty because the
            ' whole list for the type is wanted. The session id is passed here, unlike in some of
            ' the detail lookups in Save.
            lstrGetxmlContract = clsmasterotherdllis.getBrokerageSlabTransmit(gstrSendUserId, 1, lecytevo.EditValue, "", "", "", gstrSessionId)
            Dim LdtContract As DataTable = GetDataFromXMLString(lstrGetxmlContract, gstrUserName, gstrxmlpath, gArrCompanyCode(0), _
                                                                      lstrtranscode, gstrSessionId)
            ' A Nothing table and a table with no rows are handled alike. Before any transmit they
            ' show MsgCaption29 and leave the method at once; after a transmit they only empty the
            ' grid.
            If Not LdtContract Is Nothing Then
                If LdtContract.Rows.Count > 0 Then
                    grConTransmit.DataSource = LdtContract.DefaultView
                    ' Columns are addressed by position, so this layout depends on the column
                    ' order of the mode 1 reply. Of the columns named here, only column 2 is left
                    ' editable, and column 8 is always read-only.
                    With grVwTransmit
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(2).OptionsColumn.AllowEdit = True
                        .Columns(8).OptionsColumn.AllowEdit = False
                        .ShowFindPanel()
                        ' Only the Centralised contract type shows column 7, captioned Branch Ref.
                        ' The columns set here then run 0, 1, 7, 8, 2 with widths 75, 100, 75,
                        ' 100, 50. Every other type hides column 7 and runs 0, 1, 8, 2 with widths
                        ' 80, 170, 100, 50.
                        If (lecytevo.EditValue = "Contract Type Centralised") Then

                            .Columns(0).Width = 75
                            .Columns(1).Width = 100
                            .Columns(2).VisibleIndex = 4
                            .Columns(2).Width = 50
                            .Columns(7).Visible = True
                            .Columns(7).VisibleIndex = 2
                            .Columns(7).OptionsColumn.AllowEdit = False
                            .Columns(7).Caption = "  Branch Ref"
                            .Columns(7).Width = 75
                            .Columns(8).VisibleIndex = 3
                            .Columns(8).Width = 100
                        Else
                            .Columns(7).Visible = False

                            .Columns(8).VisibleIndex = 2
                            .Columns(2).VisibleIndex = 3
                            .Columns(0).Width = 80
                            .Columns(1).Width = 170
                            .Columns(2).Width = 50
                            .Columns(8).Width = 100
                        End If
                    End With
                    ' Column moving is turned off, so the user cannot change the visible order set
                    ' above. Sorting, filtering and grouping stay allowed, and a filter narrows
                    ' which ticked rows Save later sees.
                    With grVwTransmit.OptionsCustomization
                        .AllowColumnMoving = False
                        .AllowSort = True
                        .AllowFilter = True
                        .AllowGroup = True
                    End With

                    ' Every column gets a checked-list filter popup, so the user filters by
                    ' ticking values rather than by typing a condition.
                    For i = 0 To grVwTransmit.Columns.Count - 1
                        grVwTransmit.Columns(i).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                    Next

                    ' This adds DevExpress row-selection checkboxes, which are separate from the
                    ' CCHK1 cell. cmdSave_Click and the counters look only at CCHK1, so selecting
                    ' rows this way does not mark them for sending.
                    With grVwTransmit.OptionsSelection
                        .MultiSelect = True
                        .MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
                    End With
                    ' The block after the If turns Excel and Exit back on. The net result of a
                    ' load with rows is Save, Excel and Exit enabled and Refresh disabled.
                    cmdSave.Enabled = True
                    cmdRefresh.Enabled = False
                    cmdExit.Enabled = False
                    cmdExcel.Enabled = False
                    grVwTransmit.OptionsView.ShowAutoFilterRow = True
                    ' A new list restarts the tick count at 0, and the transmitted label goes back
                    ' to its base text.
                    Dim lstraccount As String = LdtContract.Rows.Count.ToString
                    lblTotalRecords.Text = msgTotalRecords & lstraccount
                    mncount = 0
                    lblRecordsTransmitted.Text = msgRecordsTransmitted
                Else
                    ' Exit Sub here skips the button updates after the If, so the buttons keep the
                    ' state they had before the click.
                    If mFlagClick = "" Then
                        Dim result As DialogResult = XtraMessageBox.Show(MsgCaption29, MsgTitle & Me.Text)
                        Exit Sub
                    Else
                        ' After a transmit, an empty list only clears the grid and falls through,
                        ' so Save becomes enabled with no rows. cmdSave_Click then stops at its
                        ' RowCount = 0 check with msgErrNoTransmit.
                        grConTransmit.DataSource = Nothing
                    End If
                End If
            Else
                If mFlagClick = "" Then
                    Dim result As DialogResult = XtraMessageBox.Show(MsgCaption29, MsgTitle & Me.Text)
                    Exit Sub
                Else
                    grConTransmit.DataSource = Nothing
                End If
            End If
            ' Common end state for a load with rows and for an empty list after a transmit.
            ' Refresh stays off until lecytevo is validated again, while Save, Excel and Exit are
            ' on.
            cmdRefresh.Enabled = False
            cmdSave.Enabled = True
            cmdExcel.Enabled = True
            cmdExit.Enabled = True
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Sends the ticked rows. It checks that the grid has rows and at least one CCHK1 = 1, then
    ''' asks Yes/No/Cancel. Only on Yes does it walk the rows once for the chosen type, with one
    ''' getUXMLString call per ticked row. The first failing reply is kept and shown; if all replies
    ''' succeed, the success text is shown and the list is reloaded through RefreshAllClick.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim lstrGetxmlBroker As String
        Dim lstrFailReply As String = ""
        Dim lstrGetxmlContract As String = ""
        Dim lstrtranscode As String
        Dim brokcode As String
        Dim brokname As String
        Dim lstradmin As String
        Dim lstrMsg As String
        Dim lstrContractBrok As String
        Dim lstrMinBothSide As String
        Dim lstrFirmNo As String
        Dim TxtCMMFMgr As String
        Dim LdtAdmin As DataTable

        ' Works as a flag rather than a count. It becomes 1 at the first ticked row, so 0 after
        ' the loop means no row is ticked.
        Dim lintChkcount As Integer = 0
        Dim i As Integer
        ' Posts any value still held in an open cell editor. A tick the user made just before
        ' clicking Save is then already in the row when GetRowCellValue reads it.
        grVwTransmit.CloseEditor()
        Try
            ' Excel and Exit are locked while the method runs. The Finally block turns them on
            ' again on every way out, including the early Exit Sub returns.
            cmdExcel.Enabled = False
            cmdExit.Enabled = False
            ' RowCount counts the rows currently in the view, so rows hidden by the find panel or
            ' a filter are neither checked here nor sent below.
            If grVwTransmit.RowCount = 0 Then
                Dim result As DialogResult = XtraMessageBox.Show(msgErrNoTransmit, MsgTitle & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The DialogResult is stored as its number in text: Yes becomes "6", No "7" and Cancel
            ' "2". Select Case turns "6" back into a number to match Case 6. Only Yes has a
            ' branch; No and Cancel send nothing, and only the Finally block runs.
            Dim mstrChoice As String
            For i = 0 To grVwTransmit.RowCount - 1

                ' RepositoryTransmit stores 1D and 0D in this cell, and the late-bound comparison
                ' treats Decimal 1 as equal to 1.
                If grVwTransmit.GetRowCellValue(i, CCHK1) = 1 Then
                    lintChkcount = 1
                End If
            Next
            If lintChkcount = 0 Then
                Dim result As DialogResult = XtraMessageBox.Show(msgErrSelect, MsgTitle & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            mstrChoice = XtraMessageBox.Show("DO YOU WANT TO TRANSMIT OR GENERATE TXT FILE ON DESK TOP ?", MsgTitle & Me.Text, MessageBoxButtons.YesNoCancel)
            Select Case mstrChoice
                Case 6

                    ' Set before anything is sent, so it is "Transmit" even when every send fails.
                    ' It goes out as CFLAG in each payload and changes how the later Refresh
                    ' treats an empty list.
                    mFlagClick = "Transmit"

                    'transaction audit
                    Call ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, frmMenu.mnuBrokslabtransmit)
                    ' Matched against the type text under Option Compare Text, so letter case does
                    ' not matter. A type with no Case here sends nothing and leaves
                    ' lstrGetxmlBroker Nothing, so the reply check after the Select throws and the
                    ' Catch reports the error.
                    Select Case lecytevo.EditValue
                        ' Every Case follows the same steps for each ticked row: read its grid
                        ' cells, fetch its detail rows with mode 2, join those rows into one text,
                        ' build the "Action." list and send it. The Cases differ in which detail
                        ' columns are joined and which Customdata keys are sent.
                        Case "Branch Code"
                            For i = 0 To grVwTransmit.RowCount - 1

                                If grVwTransmit.GetRowCellValue(i, CCHK1) = 1 Then
                                    ' Emptied for each row, so a payload carries only the detail
                                    ' rows of its own broker and firm.
                                    TxtCMMFMgr = ""
                                    brokcode = grVwTransmit.GetRowCellValue(i, CBROKCODE).ToString
                                    brokname = grVwTransmit.GetRowCellValue(i, CBROKNAME).ToString
                                    ' This type sends the NBROKMIN text unchanged, while Contract
                                    ' Type and several later Cases pass it through Val first.
                                    lstradmin = grVwTransmit.GetRowCellValue(i, "NBROKMIN").ToString
                                    lstrMsg = grVwTransmit.GetRowCellValue(i, CBROKDEFAULT).ToString
                                    lstrContractBrok = grVwTransmit.GetRowCellValue(i, NCONTRACTBROK).ToString
                                    lstrMinBothSide = grVwTransmit.GetRowCellValue(i, CMINBOTHSIDE).ToString
                                    lstrFirmNo = grVwTransmit.GetRowCellValue(i, CFIRMNUMBER).ToString
                                    ' Mode 2 with the type, broker code and firm number selects
                                    ' this row's details. Nothing is passed as the session id
                                    ' here, as in the Transfer To Bank Centralised and Branch
                                    ' Cases.
                                    lstrGetxmlContract = clsmasterotherdllis.getBrokerageSlabTransmit(gstrSendUserId, 2, lecytevo.EditValue, brokcode, lstrFirmNo, "", Nothing)
                                    LdtAdmin = GetDataFromXMLString(lstrGetxmlContract, gstrUserName, gstrxmlpath, gArrCompanyCode(0), _
                                                                               lstrtranscode, Nothing)
                                    If Not LdtAdmin Is Nothing Then
                                        If LdtAdmin.Rows.Count > 0 Then
                                            For J = 0 To LdtAdmin.Rows.Count - 1
                                                ' Each detail row gives eleven trimmed fields joined
                                                ' by commas and closed by LSet5Delimiter. Two detail
                                                ' rows give "note,div,...,status" plus
                                                ' LSet5Delimiter twice over. With no detail rows the
                                                ' text stays empty and the row is still sent.
                                                TxtCMMFMgr += LdtAdmin.Rows(J).Item("CBROKNOTE").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CDIVNAME").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBROKDESC").ToString.Trim & "," & LdtAdmin.Rows(J).Item("NBROKBRANC").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBROKADDR1").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CBROKADDR2").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBROKADDR3").ToString.Trim & "," & LdtAdmin.Rows(J).Item("EMAILID").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBROKGROU").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CTELEPHONE1").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CSTATUS").ToString.Trim & LSet5Delimiter
                                            Next
                                        End If
                                    End If
                                    ' The list order is the same for every type: the form marker,
                                    ' the firm number with FRMCLEAR, the company field count,
                                    ' CFLAG, the type's own fields, the joined detail text, an
                                    ' empty TransCode and the user name.
                                    Dim lArraylist As New ArrayList
                                    lArraylist.Add("Action.Scdata:Form")
                                    lArraylist.Add("Action.Vdata:" & lstrFirmNo & ":FRMCLEAR")
                                    lArraylist.Add("Action.Customdata:CFLDCNT=" & gIntNoCompanyFldCnt)
                                    lArraylist.Add("Action.Customdata:CFLAG=" & mFlagClick)
                                    lArraylist.Add("Action.Customdata:CBROKCODE=" & brokcode)
                                    lArraylist.Add("Action.Customdata:CBROKNAME=" & brokname)
                                    lArraylist.Add("Action.Customdata:NBROKMIN=" & lstradmin)
                                    lArraylist.Add("Action.Customdata:CBROKDEFAULT=" & lstrMsg)
                                    lArraylist.Add("Action.Customdata:NCONTRACTBROK=" & lstrContractBrok)
                                    lArraylist.Add("Action.Customdata:CMINBOTHSIDE=" & lstrMinBothSide)
                                    lArraylist.Add("Action.Customdata:CRECDATA=" & TxtCMMFMgr)
                                    lArraylist.Add("Action.Customdata:TransCode=")
                                    lArraylist.Add("Action.Customdata:CMNUNAME=" & gstrUserName)

                                    ' Sends one request per ticked row. A reply that begins with
                                    ' "**" counts as success; any other reply is a failure message
                                    ' whose text starts at the third character.
                                    lstrGetxmlBroker = getUXMLString("Slx", lArraylist, gstrUserName, gstrxmlpath, gArrCompanyCode(0), 1)
                                    ' Keeps only the first failure: later failures do not replace
                                    ' it, and later successes do not clear it. For replies "**A",
                                    ' "xxB", "**C", the check after the Select sees "xxB", not the
                                    ' last reply "**C".
                                    If Not lstrGetxmlBroker.StartsWith("**") AndAlso lstrFailReply = "" Then lstrFailReply = lstrGetxmlBroker

                                End If
                            Next

                        ' Same flow as Branch Code, but the details hold seven fields per row.
                        ' They add bank account number and bank name and drop the address, e-mail,
                        ' group and telephone fields. The payload has no NCONTRACTBROK or
                        ' CMINBOTHSIDE entry.
                        Case "Transfer To Bank Centralised"

                            For i = 0 To grVwTransmit.RowCount - 1

                                If grVwTransmit.GetRowCellValue(i, CCHK1) = 1 Then
                                    TxtCMMFMgr = ""
                                    brokcode = grVwTransmit.GetRowCellValue(i, CBROKCODE).ToString
                                    brokname = grVwTransmit.GetRowCellValue(i, CBROKNAME).ToString
                                    lstradmin = grVwTransmit.GetRowCellValue(i, "NBROKMIN").ToString
                                    lstrMsg = grVwTransmit.GetRowCellValue(i, CBROKDEFAULT).ToString
                                    lstrContractBrok = grVwTransmit.GetRowCellValue(i, NCONTRACTBROK).ToString
                                    lstrFirmNo = grVwTransmit.GetRowCellValue(i, CFIRMNUMBER).ToString
                                    lstrGetxmlContract = clsmasterotherdllis.getBrokerageSlabTransmit(gstrSendUserId, 2, lecytevo.EditValue, brokcode, lstrFirmNo, "", Nothing)
                                    LdtAdmin = GetDataFromXMLString(lstrGetxmlContract, gstrUserName, gstrxmlpath, gArrCompanyCode(0), _
                                                                               lstrtranscode, Nothing)
                                    If Not LdtAdmin Is Nothing Then
                                        If LdtAdmin.Rows.Count > 0 Then
                                            For J = 0 To LdtAdmin.Rows.Count - 1
                                                TxtCMMFMgr += LdtAdmin.Rows(J).Item("CBROKNOTE").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CDIVNAME").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBROKDESC").ToString.Trim & "," & LdtAdmin.Rows(J).Item("NBROKBRANC").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBANKACNO").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CBANKNAME").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CSTATUS").ToString.Trim & LSet5Delimiter
                                            Next
                                        End If
                                    End If
                                    Dim lArraylist As New ArrayList
                                    lArraylist.Add("Action.Scdata:Form")
                                    lArraylist.Add("Action.Vdata:" & lstrFirmNo & ":FRMCLEAR")
                                    lArraylist.Add("Action.Customdata:CFLDCNT=" & gIntNoCompanyFldCnt)
                                    lArraylist.Add("Action.Customdata:CFLAG=" & mFlagClick)
                                    lArraylist.Add("Action.Customdata:CBROKCODE=" & brokcode)
                                    lArraylist.Add("Action.Customdata:CBROKNAME=" & brokname)
                                    lArraylist.Add("Action.Customdata:CBROKDEFAULT=" & lstrMsg)
                                    lArraylist.Add("Action.Customdata:NBROKMIN=" & lstradmin)
                                    lArraylist.Add("Action.Customdata:CRECDATA=" & TxtCMMFMgr)
                                    lArraylist.Add("Action.Customdata:TransCode=")
                                    lArraylist.Add("Action.Customdata:CMNUNAME=" & gstrUserName)

                                    lstrGetxmlBroker = getUXMLString("Slx", lArraylist, gstrUserName, gstrxmlpath, gArrCompanyCode(0), 1)
                                    If Not lstrGetxmlBroker.StartsWith("**") AndAlso lstrFailReply = "" Then lstrFailReply = lstrGetxmlBroker

                                End If
                            Next
                        Case "Contract Type"

                            For i = 0 To grVwTransmit.RowCount - 1

                                If grVwTransmit.GetRowCellValue(i, CCHK1) = 1 Then
                                    TxtCMMFMgr = ""
                                    brokcode = grVwTransmit.GetRowCellValue(i, CBROKCODE).ToString
                                    brokname = grVwTransmit.GetRowCellValue(i, CBROKNAME).ToString
                                    lstradmin = grVwTransmit.GetRowCellValue(i, "NBROKMIN").ToString
                                    lstrMsg = grVwTransmit.GetRowCellValue(i, CBROKDEFAULT).ToString
                                    lstrContractBrok = grVwTransmit.GetRowCellValue(i, NCONTRACTBROK).ToString
                                    lstrFirmNo = grVwTransmit.GetRowCellValue(i, CFIRMNUMBER).ToString

                                    lstrGetxmlContract = clsmasterotherdllis.getBrokerageSlabTransmit(gstrSendUserId, 2, lecytevo.EditValue, brokcode, lstrFirmNo, "", gstrSessionId)
                                    LdtAdmin = GetDataFromXMLString(lstrGetxmlContract, gstrUserName, gstrxmlpath, gArrCompanyCode(0), _
                                                                               lstrtranscode, gstrSessionId)
                                    If Not LdtAdmin Is Nothing Then
                                        If LdtAdmin.Rows.Count > 0 Then
                                            For J = 0 To LdtAdmin.Rows.Count - 1
                                                ' Each detail row becomes fourteen comma-joined
                                                ' fields, from contract type and date through the
                                                ' brokerage amounts to CSTATUS, then LSet5Delimiter.
                                                TxtCMMFMgr += LdtAdmin.Rows(J).Item("CCONTRACTTYPE").ToString.Trim & "," & LdtAdmin.Rows(J).Item("DCONTRACT_DT").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBROKMMFCODE").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CBROKMMFNAME").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CMMFMANAGER").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CBROKGP").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("nBroksp").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CBROKTYPE").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("nbrokADV").ToString.Trim & "," & LdtAdmin.Rows(J).Item("NBROKMAX").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("NBROKLOA").ToString.Trim & "," & LdtAdmin.Rows(J).Item("NBROKMON").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("NBROKDEL").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CSTATUS").ToString.Trim & LSet5Delimiter
                                            Next
                                        End If
                                    End If
                                    Dim lArraylist As New ArrayList
                                    lArraylist.Add("Action.Scdata:Form")
                                    lArraylist.Add("Action.Vdata:" & lstrFirmNo & ":FRMCLEAR")
                                    lArraylist.Add("Action.Customdata:CFLDCNT=" & gIntNoCompanyFldCnt)
                                    lArraylist.Add("Action.Customdata:CFLAG=" & mFlagClick)
                                    lArraylist.Add("Action.Customdata:CBROKCODE=" & brokcode)
                                    lArraylist.Add("Action.Customdata:CBROKNAME=" & brokname)
                                    lArraylist.Add("Action.Customdata:CBROKDEFAULT=" & lstrMsg)
                                    ' Val reads the leading number of the text: "12.50" is sent as
                                    ' 12.5, an empty cell as 0 and "7 days" as 7.
                                    lArraylist.Add("Action.Customdata:NBROKMIN=" & Val(lstradmin))
                                    lArraylist.Add("Action.Customdata:CRECDATA=" & TxtCMMFMgr)
                                    lArraylist.Add("Action.Customdata:TransCode=")
                                    lArraylist.Add("Action.Customdata:CMNUNAME=" & gstrUserName)

                                    lstrGetxmlBroker = getUXMLString("Slx", lArraylist, gstrUserName, gstrxmlpath, gArrCompanyCode(0), 1)
                                    If Not lstrGetxmlBroker.StartsWith("**") AndAlso lstrFailReply = "" Then lstrFailReply = lstrGetxmlBroker

                                End If
                            Next
                        ' This Case reads two grid cells with other meanings: the CMINBOTHSIDE
                        ' cell as the effective date and the NCONTRACTBROK cell as the broker
                        ' type. The date also narrows the mode 2 lookup. The payload uses
                        ' CBROKERCODE, CBrokType and CUSERNAME in place of CBROKCODE and CMNUNAME.
                        Case "Contract Type Centralised"
                            ' Declared once for the Case and overwritten for every ticked row
                            ' before use.
                            Dim CBrokCType As String = ""
                            Dim DBROKEFFDT As String = ""

                            For i = 0 To grVwTransmit.RowCount - 1

                                If grVwTransmit.GetRowCellValue(i, CCHK1) = 1 Then
                                    TxtCMMFMgr = ""
                                    brokcode = grVwTransmit.GetRowCellValue(i, CBROKCODE).ToString
                                    brokname = grVwTransmit.GetRowCellValue(i, CBROKNAME).ToString
                                    lstradmin = grVwTransmit.GetRowCellValue(i, "NBROKMIN").ToString
                                    DBROKEFFDT = grVwTransmit.GetRowCellValue(i, CMINBOTHSIDE).ToString
                                    CBrokCType = grVwTransmit.GetRowCellValue(i, NCONTRACTBROK).ToString
                                    lstrFirmNo = grVwTransmit.GetRowCellValue(i, CFIRMNUMBER).ToString
                                    lstrGetxmlContract = clsmasterotherdllis.getBrokerageSlabTransmit(gstrSendUserId, 2, lecytevo.EditValue, brokcode, lstrFirmNo, DBROKEFFDT, gstrSessionId)
                                    LdtAdmin = GetDataFromXMLString(lstrGetxmlContract, gstrUserName, gstrxmlpath, gArrCompanyCode(0), _
                                                                               lstrtranscode, gstrSessionId)
                                    If Not LdtAdmin Is Nothing Then
                                        If LdtAdmin.Rows.Count > 0 Then
                                            For J = 0 To LdtAdmin.Rows.Count - 1
                                                ' Twelve fields per detail row. Unlike Contract
                                                ' Type, it starts with the contract date rather than
                                                ' the contract type, puts CBROKTYPE after NBROKMAX
                                                ' and has no NBROKDEL.
                                                TxtCMMFMgr += LdtAdmin.Rows(J).Item("DCONTRACT_DT").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CBROKMMFCODE").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBROKMMFNAME").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CMMFMANAGER").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBROKGP").ToString.Trim & "," & LdtAdmin.Rows(J).Item("nBroksp").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("nbrokADV").ToString.Trim & "," & LdtAdmin.Rows(J).Item("NBROKMAX").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBROKTYPE").ToString.Trim & "," & LdtAdmin.Rows(J).Item("NBROKLOA").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("NBROKMON").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CSTATUS").ToString.Trim & LSet5Delimiter
                                            Next
                                        End If
                                    End If
                                    Dim lArraylist As New ArrayList
                                    lArraylist.Add("Action.Scdata:Form")
                                    lArraylist.Add("Action.Vdata:" & lstrFirmNo & ":FRMCLEAR")
                                    lArraylist.Add("Action.Customdata:CFLDCNT=" & gIntNoCompanyFldCnt)
                                    lArraylist.Add("Action.Customdata:CFLAG=" & mFlagClick)
                                    ' The effective date, broker code and broker type are trimmed
                                    ' here; the other Cases send the broker code as read from the
                                    ' grid.
                                    lArraylist.Add("Action.Customdata:DBROKEFFDT=" & DBROKEFFDT.ToString.Trim)
                                    lArraylist.Add("Action.Customdata:CBROKERCODE=" & brokcode.ToString.Trim)
                                    lArraylist.Add("Action.Customdata:CBrokType=" & CBrokCType.ToString.Trim)
                                    lArraylist.Add("Action.Customdata:CRECDATA=" & TxtCMMFMgr)
                                    lArraylist.Add("Action.Customdata:TransCode=")
                                    lArraylist.Add("Action.Customdata:CUSERNAME=" & gstrUserName)

                                    lstrGetxmlBroker = getUXMLString("Slx", lArraylist, gstrUserName, gstrxmlpath, gArrCompanyCode(0), 1)
                                    If Not lstrGetxmlBroker.StartsWith("**") AndAlso lstrFailReply = "" Then lstrFailReply = lstrGetxmlBroker

                                End If
                            Next
                        ' Each ticked row takes two lookups. Mode 2 returns the slab values, and
                        ' mode 3 returns the rows joined into CCHQDATA.
                        Case "Centralised"
                            ' These six values are declared once for the whole loop, reset for
                            ' each ticked row, and only assigned when the slab lookup returns
                            ' rows. A ticked row without slab data is therefore sent with 0 and
                            ' empty text.
                            Dim Numb1 As Double = 0
                            Dim Numb2 As Double = 0
                            Dim Numb3 As Double = 0
                            Dim CBROKTDT As String = ""
                            Dim CBROKSCODE As String = ""
                            Dim CBROKSTAAD As String = ""
                            For i = 0 To grVwTransmit.RowCount - 1
                                If grVwTransmit.GetRowCellValue(i, CCHK1) = 1 Then
                                    TxtCMMFMgr = ""
                                    brokcode = grVwTransmit.GetRowCellValue(i, CBROKCODE).ToString
                                    brokname = grVwTransmit.GetRowCellValue(i, CBROKNAME).ToString
                                    lstradmin = grVwTransmit.GetRowCellValue(i, "NBROKMIN").ToString
                                    lstrMsg = grVwTransmit.GetRowCellValue(i, CBROKDEFAULT).ToString
                                    lstrFirmNo = grVwTransmit.GetRowCellValue(i, CFIRMNUMBER).ToString
                                    lstrGetxmlContract = clsmasterotherdllis.getBrokerageSlabTransmit(gstrSendUserId, 2, lecytevo.EditValue, brokcode, lstrFirmNo, "", gstrSessionId)
                                    LdtAdmin = GetDataFromXMLString(lstrGetxmlContract, gstrUserName, gstrxmlpath, gArrCompanyCode(0), _
                                                                               lstrtranscode, gstrSessionId)
                                    Numb1 = 0
                                    Numb2 = 0
                                    Numb3 = 0
                                    CBROKTDT = ""
                                    CBROKSCODE = ""
                                    CBROKSTAAD = ""
                                    If Not LdtAdmin Is Nothing Then
                                        If LdtAdmin.Rows.Count > 0 Then
                                            ' Val reads the leading number of the text, so
                                            ' "2.6" stays 2.6 and an empty value gives 0.
                                            Numb1 = Val(LdtAdmin.Rows(0).Item("NSLABLOA").ToString.Trim)
                                            Numb2 = Val(LdtAdmin.Rows(0).Item("NSLABMIN").ToString.Trim)
                                            Numb3 = Val(LdtAdmin.Rows(0).Item("NSLABMON").ToString.Trim)
                                            ' Only the first row of the slab lookup is read; any
                                            ' further rows from mode 2 have no effect on the
                                            ' payload.
                                            CBROKTDT = LdtAdmin.Rows(0).Item("CBROKTDT").ToString.Trim
                                            CBROKSCODE = LdtAdmin.Rows(0).Item("CBROKSCODE").ToString.Trim
                                            CBROKSTAAD = LdtAdmin.Rows(0).Item("CBROKSTAAD").ToString.Trim
                                        End If
                                    End If
                                    LdtAdmin = Nothing
                                    ' Mode 3 takes an empty type with the same broker and firm.
                                    ' Its rows, eleven fields each including cheque number, bank
                                    ' and amount, go out as CCHQDATA rather than CRECDATA.
                                    lstrGetxmlContract = clsmasterotherdllis.getBrokerageSlabTransmit(gstrSendUserId, 3, "", brokcode, lstrFirmNo, "", gstrSessionId)
                                    LdtAdmin = GetDataFromXMLString(lstrGetxmlContract, gstrUserName, gstrxmlpath, gArrCompanyCode(0), _
                                                                               lstrtranscode, gstrSessionId)
                                    If Not LdtAdmin Is Nothing Then
                                        If LdtAdmin.Rows.Count > 0 Then
                                            For J = 0 To LdtAdmin.Rows.Count - 1
                                                TxtCMMFMgr += LdtAdmin.Rows(J).Item("DCONTRACT_DT").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CBROKMMFCODE").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBROKMMFNAME").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CMMFMANAGER").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBROKCH").ToString.Trim & "," & LdtAdmin.Rows(J).Item("DCHEQUE_DT").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBROKCHNO").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CBROKBANK").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBROKPANT").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CBROKCHAMT").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CSTATUS").ToString.Trim & LSet5Delimiter
                                            Next
                                        End If
                                    End If
                                    Dim lArraylist As New ArrayList
                                    lArraylist.Add("Action.Scdata:Form")
                                    lArraylist.Add("Action.Vdata:" & lstrFirmNo & ":FRMCLEAR")
                                    lArraylist.Add("Action.Customdata:CFLDCNT=" & gIntNoCompanyFldCnt)
                                    lArraylist.Add("Action.Customdata:CFLAG=" & mFlagClick)
                                    lArraylist.Add("Action.Customdata:CBROKCODE=" & brokcode)
                                    lArraylist.Add("Action.Customdata:CBROKNAME=" & brokname)
                                    ' For this type, the NBROKMIN cell is passed through Val and
                                    ' sent under the key NCONTRACTBROK.
                                    lArraylist.Add("Action.Customdata:NCONTRACTBROK=" & Val(lstradmin))
                                    lArraylist.Add("Action.Customdata:CBROKDEFAULT=" & lstrMsg)
                                    lArraylist.Add("Action.Customdata:NSLABLOA=" & Val(Numb1))
                                    lArraylist.Add("Action.Customdata:NSLABMIN=" & Val(Numb2))
                                    lArraylist.Add("Action.Customdata:NSLABMON=" & Val(Numb3))
                                    lArraylist.Add("Action.Customdata:CBROKTDT=" & CBROKTDT)
                                    lArraylist.Add("Action.Customdata:CBROKSCODE=" & CBROKSCODE)
                                    lArraylist.Add("Action.Customdata:CBROKSTAAD=" & CBROKSTAAD)
                                    lArraylist.Add("Action.Customdata:CCHQDATA=" & TxtCMMFMgr)
                                    lArraylist.Add("Action.Customdata:TransCode=")
                                    lArraylist.Add("Action.Customdata:CMNUNAME=" & gstrUserName)

                                    lstrGetxmlBroker = getUXMLString("Slx", lArraylist, gstrUserName, gstrxmlpath, gArrCompanyCode(0), 1)
                                    If Not lstrGetxmlBroker.StartsWith("**") AndAlso lstrFailReply = "" Then lstrFailReply = lstrGetxmlBroker

                                End If
                            Next
                        ' Five fields per detail row. Like Branch Reference and Contract Segment
                        ' Centralised, it sends the NBROKMIN cell, as a number from Val, under the
                        ' key NCONTRACTBROK.
                        Case "Transfer To Bank"
                            For i = 0 To grVwTransmit.RowCount - 1

                                If grVwTransmit.GetRowCellValue(i, CCHK1) = 1 Then
                                    TxtCMMFMgr = ""
                                    brokcode = grVwTransmit.GetRowCellValue(i, CBROKCODE).ToString
                                    brokname = grVwTransmit.GetRowCellValue(i, CBROKNAME).ToString
                                    lstradmin = grVwTransmit.GetRowCellValue(i, "NBROKMIN").ToString
                                    lstrMsg = grVwTransmit.GetRowCellValue(i, CBROKDEFAULT).ToString
                                    lstrFirmNo = grVwTransmit.GetRowCellValue(i, CFIRMNUMBER).ToString
                                    lstrGetxmlContract = clsmasterotherdllis.getBrokerageSlabTransmit(gstrSendUserId, 2, lecytevo.EditValue, brokcode, lstrFirmNo, "", gstrSessionId)
                                    LdtAdmin = GetDataFromXMLString(lstrGetxmlContract, gstrUserName, gstrxmlpath, gArrCompanyCode(0), _
                                                                               lstrtranscode, gstrSessionId)
                                    If Not LdtAdmin Is Nothing Then
                                        If LdtAdmin.Rows.Count > 0 Then
                                            For J = 0 To LdtAdmin.Rows.Count - 1
                                                TxtCMMFMgr += LdtAdmin.Rows(J).Item("CBROKNOTE").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CDIVNAME").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBROKDESC").ToString.Trim & "," & LdtAdmin.Rows(J).Item("NBROKBRANC").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CSTATUS").ToString.Trim & LSet5Delimiter
                                            Next
                                        End If
                                    End If
                                    Dim lArraylist As New ArrayList
                                    lArraylist.Add("Action.Scdata:Form")
                                    lArraylist.Add("Action.Vdata:" & lstrFirmNo & ":FRMCLEAR")
                                    lArraylist.Add("Action.Customdata:CFLDCNT=" & gIntNoCompanyFldCnt)
                                    lArraylist.Add("Action.Customdata:CFLAG=" & mFlagClick)
                                    lArraylist.Add("Action.Customdata:CBROKCODE=" & brokcode)
                                    lArraylist.Add("Action.Customdata:CBROKNAME=" & brokname)
                                    lArraylist.Add("Action.Customdata:CBROKDEFAULT=" & lstrMsg)
                                    lArraylist.Add("Action.Customdata:NCONTRACTBROK=" & Val(lstradmin))
                                    lArraylist.Add("Action.Customdata:CRECDATA=" & TxtCMMFMgr)
                                    lArraylist.Add("Action.Customdata:TransCode=")
                                    lArraylist.Add("Action.Customdata:CMNUNAME=" & gstrUserName)

                                    lstrGetxmlBroker = getUXMLString("Slx", lArraylist, gstrUserName, gstrxmlpath, gArrCompanyCode(0), 1)
                                    If Not lstrGetxmlBroker.StartsWith("**") AndAlso lstrFailReply = "" Then lstrFailReply = lstrGetxmlBroker

                                End If
                            Next
                        ' Built the same way as Transfer To Bank; only the type text given to the
                        ' mode 2 lookup differs.
                        Case "Branch Reference"
                            For i = 0 To grVwTransmit.RowCount - 1

                                If grVwTransmit.GetRowCellValue(i, CCHK1) = 1 Then
                                    TxtCMMFMgr = ""
                                    brokcode = grVwTransmit.GetRowCellValue(i, CBROKCODE).ToString
                                    brokname = grVwTransmit.GetRowCellValue(i, CBROKNAME).ToString
                                    lstradmin = grVwTransmit.GetRowCellValue(i, "NBROKMIN").ToString
                                    lstrMsg = grVwTransmit.GetRowCellValue(i, CBROKDEFAULT).ToString
                                    lstrFirmNo = grVwTransmit.GetRowCellValue(i, CFIRMNUMBER).ToString
                                    lstrGetxmlContract = clsmasterotherdllis.getBrokerageSlabTransmit(gstrSendUserId, 2, lecytevo.EditValue, brokcode, lstrFirmNo, "", gstrSessionId)
                                    LdtAdmin = GetDataFromXMLString(lstrGetxmlContract, gstrUserName, gstrxmlpath, gArrCompanyCode(0), _
                                                                               lstrtranscode, gstrSessionId)
                                    If Not LdtAdmin Is Nothing Then
                                        If LdtAdmin.Rows.Count > 0 Then
                                            For J = 0 To LdtAdmin.Rows.Count - 1
                                                TxtCMMFMgr += LdtAdmin.Rows(J).Item("CBROKNOTE").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CDIVNAME").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBROKDESC").ToString.Trim & "," & LdtAdmin.Rows(J).Item("NBROKBRANC").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CSTATUS").ToString.Trim & LSet5Delimiter
                                            Next
                                        End If
                                    End If
                                    Dim lArraylist As New ArrayList
                                    lArraylist.Add("Action.Scdata:Form")
                                    lArraylist.Add("Action.Vdata:" & lstrFirmNo & ":FRMCLEAR")
                                    lArraylist.Add("Action.Customdata:CFLDCNT=" & gIntNoCompanyFldCnt)
                                    lArraylist.Add("Action.Customdata:CFLAG=" & mFlagClick)
                                    lArraylist.Add("Action.Customdata:CBROKCODE=" & brokcode)
                                    lArraylist.Add("Action.Customdata:CBROKNAME=" & brokname)
                                    lArraylist.Add("Action.Customdata:CBROKDEFAULT=" & lstrMsg)
                                    lArraylist.Add("Action.Customdata:NCONTRACTBROK=" & Val(lstradmin))
                                    lArraylist.Add("Action.Customdata:CRECDATA=" & TxtCMMFMgr)
                                    lArraylist.Add("Action.Customdata:TransCode=")
                                    lArraylist.Add("Action.Customdata:CMNUNAME=" & gstrUserName)

                                    lstrGetxmlBroker = getUXMLString("Slx", lArraylist, gstrUserName, gstrxmlpath, gArrCompanyCode(0), 1)
                                    If Not lstrGetxmlBroker.StartsWith("**") AndAlso lstrFailReply = "" Then lstrFailReply = lstrGetxmlBroker

                                End If
                            Next
                        ' Same steps, fields and keys as Transfer To Bank; only the type text
                        ' given to the mode 2 lookup differs.
                        Case "Contract Segment Centralised"
                            For i = 0 To grVwTransmit.RowCount - 1

                                If grVwTransmit.GetRowCellValue(i, CCHK1) = 1 Then
                                    TxtCMMFMgr = ""
                                    brokcode = grVwTransmit.GetRowCellValue(i, CBROKCODE).ToString
                                    brokname = grVwTransmit.GetRowCellValue(i, CBROKNAME).ToString
                                    lstradmin = grVwTransmit.GetRowCellValue(i, "NBROKMIN").ToString
                                    lstrMsg = grVwTransmit.GetRowCellValue(i, CBROKDEFAULT).ToString
                                    lstrFirmNo = grVwTransmit.GetRowCellValue(i, CFIRMNUMBER).ToString
                                    lstrGetxmlContract = clsmasterotherdllis.getBrokerageSlabTransmit(gstrSendUserId, 2, lecytevo.EditValue, brokcode, lstrFirmNo, "", gstrSessionId)
                                    LdtAdmin = GetDataFromXMLString(lstrGetxmlContract, gstrUserName, gstrxmlpath, gArrCompanyCode(0), _
                                                                               lstrtranscode, gstrSessionId)
                                    If Not LdtAdmin Is Nothing Then
                                        If LdtAdmin.Rows.Count > 0 Then
                                            For J = 0 To LdtAdmin.Rows.Count - 1
                                                TxtCMMFMgr += LdtAdmin.Rows(J).Item("CBROKNOTE").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CDIVNAME").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBROKDESC").ToString.Trim & "," & LdtAdmin.Rows(J).Item("NBROKBRANC").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CSTATUS").ToString.Trim & LSet5Delimiter
                                            Next
                                        End If
                                    End If
                                    Dim lArraylist As New ArrayList
                                    lArraylist.Add("Action.Scdata:Form")
                                    lArraylist.Add("Action.Vdata:" & lstrFirmNo & ":FRMCLEAR")
                                    lArraylist.Add("Action.Customdata:CFLDCNT=" & gIntNoCompanyFldCnt)
                                    lArraylist.Add("Action.Customdata:CFLAG=" & mFlagClick)
                                    lArraylist.Add("Action.Customdata:CBROKCODE=" & brokcode)
                                    lArraylist.Add("Action.Customdata:CBROKNAME=" & brokname)
                                    lArraylist.Add("Action.Customdata:CBROKDEFAULT=" & lstrMsg)
                                    lArraylist.Add("Action.Customdata:NCONTRACTBROK=" & Val(lstradmin))
                                    lArraylist.Add("Action.Customdata:CRECDATA=" & TxtCMMFMgr)
                                    lArraylist.Add("Action.Customdata:TransCode=")
                                    lArraylist.Add("Action.Customdata:CMNUNAME=" & gstrUserName)

                                    lstrGetxmlBroker = getUXMLString("Slx", lArraylist, gstrUserName, gstrxmlpath, gArrCompanyCode(0), 1)
                                    If Not lstrGetxmlBroker.StartsWith("**") AndAlso lstrFailReply = "" Then lstrFailReply = lstrGetxmlBroker

                                End If
                            Next
                        ' Branch rows go out under branch keys (CBRANCHCODE, CBRANCHNAME,
                        ' CBRANCHDEFAULT, CBRANCHDATA). Their details carry eight fields,
                        ' including address, effective date and minimum brokerage. The session id
                        ' is Nothing, as in Branch Code.
                        Case "Branch"
                            For i = 0 To grVwTransmit.RowCount - 1

                                If grVwTransmit.GetRowCellValue(i, CCHK1) = 1 Then
                                    TxtCMMFMgr = ""
                                    brokcode = grVwTransmit.GetRowCellValue(i, CBROKCODE).ToString
                                    brokname = grVwTransmit.GetRowCellValue(i, CBROKNAME).ToString
                                    lstradmin = grVwTransmit.GetRowCellValue(i, "NBROKMIN").ToString
                                    lstrMsg = grVwTransmit.GetRowCellValue(i, CBROKDEFAULT).ToString
                                    lstrFirmNo = grVwTransmit.GetRowCellValue(i, CFIRMNUMBER).ToString
                                    lstrGetxmlContract = clsmasterotherdllis.getBrokerageSlabTransmit(gstrSendUserId, 2, lecytevo.EditValue, brokcode, lstrFirmNo, "", Nothing)
                                    LdtAdmin = GetDataFromXMLString(lstrGetxmlContract, gstrUserName, gstrxmlpath, gArrCompanyCode(0), _
                                                                               lstrtranscode, Nothing)
                                    If Not LdtAdmin Is Nothing Then
                                        If LdtAdmin.Rows.Count > 0 Then
                                            For J = 0 To LdtAdmin.Rows.Count - 1
                                                ' Left keeps the first ten characters of the
                                                ' date text, so a value like dd/MM/yyyy HH:mm:ss is
                                                ' sent as dd/MM/yyyy. A value shorter than ten
                                                ' characters, such as an empty one, is sent as it
                                                ' is.
                                                TxtCMMFMgr += LdtAdmin.Rows(J).Item("cBroS_BR_REF").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CBRDIVNAME").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBRDESC").ToString.Trim & "," & LdtAdmin.Rows(J).Item("BrokBranch").ToString.Trim & "," & _
                                                LdtAdmin.Rows(J).Item("CBRADDRESS").ToString.Trim & "," & Microsoft.VisualBasic.Left(LdtAdmin.Rows(J).Item("DBROKEFFDT").ToString, 10) & "," & _
                                                LdtAdmin.Rows(J).Item("NBRMINBROK").ToString.Trim & "," & LdtAdmin.Rows(J).Item("CSTATUS").ToString.Trim & LSet5Delimiter
                                            Next
                                        End If
                                    End If
                                    Dim lArraylist As New ArrayList
                                    lArraylist.Add("Action.Scdata:Form")
                                    lArraylist.Add("Action.Vdata:" & lstrFirmNo & ":FRMCLEAR")
                                    lArraylist.Add("Action.Customdata:CFLDCNT=" & gIntNoCompanyFldCnt)
                                    lArraylist.Add("Action.Customdata:CFLAG=" & mFlagClick)
                                    lArraylist.Add("Action.Customdata:CBRANCHCODE=" & brokcode)
                                    lArraylist.Add("Action.Customdata:CBRANCHNAME=" & brokname)
                                    lArraylist.Add("Action.Customdata:CBRANCHDEFAULT=" & lstrMsg)
                                    lArraylist.Add("Action.Customdata:CBRANCHDATA=" & TxtCMMFMgr)
                                    lArraylist.Add("Action.Customdata:TransCode=")
                                    lArraylist.Add("Action.Customdata:CMNUNAME=" & gstrUserName)

                                    lstrGetxmlBroker = getUXMLString("Slx", lArraylist, gstrUserName, gstrxmlpath, gArrCompanyCode(0), 1)
                                    If Not lstrGetxmlBroker.StartsWith("**") AndAlso lstrFailReply = "" Then lstrFailReply = lstrGetxmlBroker

                                End If
                            Next
                    End Select

                    ' The first reply from the loops above that did not start with "**" takes the
                    ' place of the last reply, so a failure on any row reaches this check. A reply
                    ' starting with "**" counts as success. Any other reply is shown from its third
                    ' character on, and the follow-up refresh is skipped.
                    If lstrFailReply <> "" Then lstrGetxmlBroker = lstrFailReply
                    ' Substring(0, 2) needs a reply of at least two characters. A shorter reply
                    ' throws, and the Catch reports the error.
                    If lstrGetxmlBroker.Substring(0, 2) <> "**" Then
                        ' On failure the method ends here with no refresh. Save stays enabled, and
                        ' Finally turns Excel and Exit back on. All ticked rows were sent before
                        ' this check, so rows before and after the failing one have already gone
                        ' out.
                        XtraMessageBox.Show(lstrGetxmlBroker.Substring(2), MsgTitle & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    ' The success text is shown from its third character, after the "**" marker.
                    Dim result As DialogResult = XtraMessageBox.Show(lstrGetxmlBroker.Substring(2), MsgTitle & Me.Text, MessageBoxButtons.OK)
                    ' RefreshAllClick sets the buttons again straight after, so these values last
                    ' only if it stops on an error before its own button updates.
                    cmdSave.Enabled = False
                    cmdRefresh.Enabled = True
                    cmdExit.Enabled = True
                    cmdExcel.Enabled = True
                    ' Reloads the list with the same sender and arguments. mFlagClick is now
                    ' "Transmit", so an empty list empties the grid without a message.
                    RefreshAllClick(sender, e)
            End Select
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        Finally
            ' Also runs after a No or Cancel answer and after the Catch, so Excel and Exit are
            ' never left disabled when the method ends.
            cmdExcel.Enabled = True
            cmdExit.Enabled = True
        End Try

    End Sub
    ''' <summary>
    ''' Export goes through toMsexcel, which also logs the Excel action.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        toMsexcel()

    End Sub

    ''' <summary>
    ''' Only a Yes sets lflgExitForm, which ExitForm needs before it lets the form close. The menu
    ''' items are enabled before Me.Close runs.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click

        If XtraMessageBox.Show(msgexitall, MsgTitle & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            lflgExitForm = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuBrokslabtransmit.Enabled = True

            End With
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Cancels every close that did not come through cmdExit_Click. The menu items are enabled
    ''' either way, even when the close is cancelled. This handler enables Transmit, while
    ''' cmdExit_Click enables mnuBrokslabtransmit.
    ''' </summary>
    Private Sub ExitForm(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lflgExitForm = False Then
            e.Cancel = True
        End If
        With frmMenu
            .mnucompparameter.Enabled = True
            .mnCompany.Enabled = True
            .mnumandatory.Enabled = True
            .mnuResetDisplay.Enabled = True
            .Transmit.Enabled = True
        End With
    End Sub
    ''' <summary>
    ''' Form-level shortcuts: Escape asks to clear; Ctrl with R, S, E or X clicks Refresh, Save,
    ''' Excel or Exit; F1 opens the transmit help topic. Select Case True runs the first case whose
    ''' test is True. For letter keys KeyValue and KeyCode hold the same number, so mixing them
    ''' gives the same match.
    ''' </summary>
    Private Sub ClickHelp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Escape goes straight to cmdClear_Click, which asks for confirmation before
                ' resetting anything.
                Call cmdClear_Click()
                Exit Sub
            ElseIf e.Control = True Then

                Select Case True
                    Case e.KeyValue = Keys.R
                        cmdRefresh.PerformClick()
                        Exit Sub
                    Case e.KeyValue = Keys.S
                        cmdSave.PerformClick()
                        Exit Sub
                    Case e.KeyValue = Keys.E
                        cmdExcel.PerformClick()
                        Exit Sub
                    Case e.KeyCode = Keys.X
                        cmdExit.PerformClick()
                        Exit Sub
                End Select

            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & gstrChmHelp, HelpNavigator.TopicId, FormHelpTopicId.TransmitForm)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' F1 in the type box opens the brokerage transmit help topic. This handler is attached only to
    ''' lecytevo.
    ''' </summary>
    Private Sub LeadQuotemaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lecytevo.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.Name
                    Case "lecytevo"
                        Help.ShowHelp(Me, Application.StartupPath & gstrChmHelp, HelpNavigator.TopicId, FormHelpTopicId.brokeragetransmitform)
                    Case "nchkTransmitAll"
                        Help.ShowHelp(Me, Application.StartupPath & gstrChmHelp, HelpNavigator.TopicId, FormHelpTopicId.TransmitForm)
                End Select
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub



    ''' <summary>
    ''' Places the form at the top left, sends the menu form's logo controls behind it and sets up
    ''' the tick editor. RepositoryTransmit stores 1 and 0 as Decimal, which the CCHK1 = 1 tests in
    ''' Save and in the tick handler rely on. A grayed or null state counts as 0.
    ''' </summary>
    Private Sub FrmTransmitClient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        With frmMenu
            .PicApexLogo.SendToBack()
            .PnlCntrApexlogo.SendToBack()
            .PnlApexMoto.SendToBack()
            .lblapexMoto.SendToBack()
        End With
        Me.BringToFront()
        With RepositoryTransmit
            .ValueChecked = 1D ' Value when the CheckEdit is checked
            .ValueUnchecked = 0D ' Value when the CheckEdit is unchecked
            .ValueGrayed = 0D
            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
            .NullText = 0D
        End With

        ' Refresh stays disabled until lecytevo passes validation with a non-empty type.
        cmdRefresh.Enabled = False
        cmdSave.Enabled = False
        cmdExcel.Enabled = False
        lecytevo.Enabled = True
        lecytevo.ItemIndex = 0


        ' Ends the wait form that New registered for this form.
        WaitForm.Instance(msgHeader, Nothing) = False

    End Sub

    Private Sub nchkTransmitAll_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nchkTransmitAll.CheckStateChanged
    End Sub

    ''' <summary>
    ''' Called from the Escape key handler. A Yes returns the form to its state just after loading:
    ''' no grid data, counters and labels reset, first type selected, and Refresh, Save and Excel
    ''' off. Emptying mFlagClick makes a later empty Refresh show MsgCaption29 again.
    ''' </summary>
    Private Sub cmdClear_Click()
        If XtraMessageBox.Show(msgClear, MsgTitle & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            nchkTransmitAll.Enabled = True
            nchkTransmitAll.CheckState = CheckState.Unchecked
            grConTransmit.DataSource = Nothing
            mFlagClick = ""
            cmdRefresh.Enabled = False
            cmdSave.Enabled = False
            cmdExcel.Enabled = False
            cmdExit.Enabled = True
            lblTotalRecords.Text = msgTotalRecords
            lblRecordsTransmitted.Text = msgRecordsTransmitted
            lecytevo.Enabled = True
            lecytevo.ItemIndex = 0
            mncount = 0
        End If
    End Sub

    ''' <summary>
    ''' Hands the grid view to the shared export routine. The Excel action is logged only when the
    ''' export returns without an exception.
    ''' </summary>
    Private Sub toMsexcel()
        Try
            ModOrdPlacement.performCommonGridViewExportOption(grVwTransmit, Me, True, Nothing, Nothing, False, False, False)

            Call ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, frmMenu.mnuBrokslabtransmit)

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' When the form is maximized, the menu form's logo controls are sent back again, the same four
    ''' that Load sends back.
    ''' </summary>
    Private Sub FrmTransmitClient_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Fills the type list once; the DataSource check stops a recreated handle from reloading it.
    ''' Mode 4 returns the types. With the drop-down never shown and AutoComplete search, the user
    ''' picks a type by typing. Display and value both use the mstrbrokerageSlab column, so
    ''' EditValue is the type text that Refresh and Save compare with their Case labels.
    ''' </summary>
    Private Sub lecytevo_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lecytevo.HandleCreated
        Dim lstrGetxml As String = ""
        Dim lstrtranscode As String = ""
        Try
            With lecytevo
                If .Properties.DataSource Is Nothing Then
                    lstrGetxml = clsmasterotherdllis.getBrokerageSlabTransmit(gstrSendUserId, 4, "", "", "", "", gstrSessionId)
                    ' If the reply yields no table, .DefaultView throws, the Catch reports it and
                    ' DataSource stays Nothing. The load is then tried again the next time the
                    ' handle is created.
                    .Properties.DataSource = GetDataFromXMLString(lstrGetxml, gstrUserName, gstrxmlpath, gArrCompanyCode(0), _
                                                                      lstrtranscode, gstrSessionId).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(mstrbrokerageSlab, 20, ""))
                    End If
                    .Properties.DisplayMember = mstrbrokerageSlab
                    .Properties.ValueMember = mstrbrokerageSlab
                End If
            End With
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing and blank text both show msgErrFrank and put focus back in the lookup; any other
    ''' value enables Refresh. Refresh is never disabled here, so after an invalid entry it keeps
    ''' whatever state the last load or clear left.
    ''' </summary>
    Private Sub lecytevo_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lecytevo.Validated
        Try
            If lecytevo.EditValue Is Nothing Then
                Dim result As DialogResult = XtraMessageBox.Show(msgErrFrank, MsgTitle & Me.Text)
                lecytevo.Focus()
            Else
                If lecytevo.EditValue.ToString.Trim = "" Then
                    Dim result As DialogResult = XtraMessageBox.Show(msgErrFrank, MsgTitle & Me.Text)
                    lecytevo.Focus()
                Else
                    cmdRefresh.Enabled = True
                End If
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps CCHK1, the Status text and mncount in step for the focused row. A row at 1 goes to 0
    ''' and "Waiting for Transmit"; any other value goes to 1 and "Transmitted". With mncount at 3,
    ''' ticking a clear row makes it 4 and the label "Records Transmitted 4".
    ''' </summary>
    Private Sub RepositoryTransmit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryTransmit.CheckedChanged
        ' A negative handle, such as no focused data row or a group row, leaves the row and the
        ' counter untouched.
        If grVwTransmit.FocusedRowHandle >= 0 Then
            Dim intRow As Integer = grVwTransmit.FocusedRowHandle
            With grVwTransmit
                If intRow >= 0 Then
                    If .GetRowCellValue(intRow, CCHK1) = 1 Then
                        .SetRowCellValue(intRow, CCHK1, 0)
                        .SetRowCellValue(intRow, Status, "Waiting for Transmit")
                        mncount = mncount - 1
                    Else
                        .SetRowCellValue(intRow, CCHK1, 1)
                        .SetRowCellValue(intRow, Status, "Transmitted")
                        mncount = mncount + 1
                    End If
                End If
            End With
            ' The label uses literal text here, while Refresh and cmdClear_Click use
            ' msgRecordsTransmitted.
            lblRecordsTransmitted.Text = "Records Transmitted " & mncount
        End If


    End Sub

    ''' <summary>
    ''' Sets every row in the view at once and recounts mncount from 0. When Checked reads True, all
    ''' rows get 0 and "Waiting for Transmit" and the count stays 0. When it reads False, all rows
    ''' get 1 and "Transmitted", so 5 rows give "Records Transmitted 5". An empty grid shows
    ''' msgErrNoTransmit and unticks the box.
    ''' </summary>
    Private Sub nchkTransmitAll_Click(sender As Object, e As EventArgs) Handles nchkTransmitAll.Click
        Dim i As Integer = 0

        If grVwTransmit.RowCount = 0 Then
            Dim result As DialogResult = XtraMessageBox.Show(msgErrNoTransmit, MsgTitle & Me.Text, MessageBoxButtons.OK)
            nchkTransmitAll.Checked = False
        Else
            mncount = 0
            With grVwTransmit
                If nchkTransmitAll.Checked = True Then
                    For i = 0 To (.RowCount - 1)
                        .SetRowCellValue(i, CCHK1, 0)
                        .SetRowCellValue(i, Status, "Waiting for Transmit")
                    Next i
                Else
                    For i = 0 To (.RowCount - 1)
                        .SetRowCellValue(i, CCHK1, 1)
                        .SetRowCellValue(i, Status, "Transmitted")
                        mncount = mncount + 1
                    Next i
                End If
            End With
            lblRecordsTransmitted.Text = "Records Transmitted " & mncount
        End If
    End Sub

End Class
