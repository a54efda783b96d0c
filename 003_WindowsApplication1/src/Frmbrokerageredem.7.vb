' Records a client's request to change the delivery and jobbing brokerage slabs, then emails a
' summary of the change. Load reads the operator's designation and fills two percentage lookups
' from the slab table. Leaving the client-code field loads the client into moDataTableClient,
' detects an open request (setting the modify flags and mdRequestDate), shows turnover, ledger,
' holding and bounce figures, and looks up the current slabs. Validating each percentage lookup
' resolves its slab code. Save writes one row per brokerage type and calls SendMail, so it depends
' on the state left by the client-code validation. Option Compare Text makes =, <>, Select Case
' and InStr case-insensitive here, so a designation of "am" still matches "AM".
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports System.Configuration
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.Net.Mail
Imports LdSchil

Public Class FrmBrokerageRedem
    ''' <summary>
    ''' Holds the client row from cTxtUccCode_Validated. Save and SendMail read Rows(0) from it for
    ''' the common client number and branch code, so they need a client to have been validated
    ''' first.
    ''' </summary>
    Dim moDataTableClient As New DataTable
    ''' <summary>
    ''' Operator designation, read once at Load. SendMail picks the mail subject from it: "BR" gets
    ''' one subject, "AM", "RM" or "CH" another, and any other value leaves the subject unset.
    ''' </summary>
    Dim mcDesigNation As String
    ''' <summary>
    ''' True when the open request already has a non-zero jobbing proposal. Save then updates that
    ''' row instead of inserting one. Reset to False on every client validation.
    ''' </summary>
    Dim mbModifyJobb As Boolean = False
    ''' <summary>
    ''' Delivery counterpart of mbModifyJobb. When True, Save updates the delivery columns of the
    ''' open request.
    ''' </summary>
    Dim mbModifyDeli As Boolean = False
    ''' <summary>
    ''' Day (Trunc) of the open request. Together with the client number, it is the WHERE key of
    ''' both Update statements. When several open rows exist, the last row read wins.
    ''' </summary>
    Dim mdRequestDate As Date
    Sub New()
        MyBase.New()
        ' Only when the application's product name equals this fixed value are the shared login,
        ' connection, firm and output-folder globals filled here, before InitializeComponent.
        ' Otherwise they keep whatever values were set elsewhere.
        If Application.ProductName.Trim = "CCMClientMaster" Then
            gcUserId = "zensatro"
            gcUserPass = "PASSWORD_PLACEHOLDER"
            gcDataString(0) = "192.168.0.4/zensatro"
            gcDataString(1) = "0002"
            gcDataString(2) = ""
            gcClmastOption = "MasterInfo"
            gcdefaultfirm = "MAG-000001"
            ' The local output folder sits under the executable's startup folder.
            gcLocalOutPutFolder = Application.StartupPath() & "\cmoutput"
            gcOutputfolder = "e:/cmoutput"
        End If
        InitializeComponent()
    End Sub

    Private Sub FrmBrokerageRedem_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Every LD_DataTable call returns status text in lcErrorDesc. The first two characters are
        ' "99" on success; on failure the rest is shown and loading stops, so later lookups stay
        ' empty.
        Try
            Dim lcDataString As String = String.Empty


            lcDataString = System.Configuration.ConfigurationManager.AppSettings("gcDataString")

            ' A missing or empty gcDataString app setting shows a message and asks the form to
            ' close.
            If String.IsNullOrEmpty(lcDataString) Then
                XtraMessageBox.Show("LD Setting Not Defined In App Congif")
                Me.Close()
            End If
            ' The as-on date is always today and cannot be edited.
            DtpAsonDate.DateTime = Now.Date
            DtpAsonDate.Enabled = False
            cTxtUccCode.Focus()

            Dim lccommandText As String = String.Empty
            Dim loDatatable As New DataTable
            Dim lcErrorDesc As String = String.Empty
            ' The operator id is trimmed and upper-cased before matching cOperator.
            lccommandText = " Select cdesignation from tbluserlevel Where cOperator = '" & gcUserId.Trim.ToUpper & "'"
            loDatatable = LD_DataTable(lccommandText, gcUserId, gcUserPass, gcDataString(0), lcErrorDesc)
            If lcErrorDesc.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrorDesc.Substring(2), Me.Text)
                Exit Sub
            End If
            ' Only the first row's designation is kept.
            mcDesigNation = loDatatable.Rows(0).Item("cdesignation")


            ' The delivery lookup both shows and returns the percentage (PERC), sorted ascending.
            ' The matching slab code is found later, in nTxtPropDelPer_Validating.
            lccommandText = "   Select cbrokcode as Code, nbrokpercentge as perc"
            lccommandText &= "   from tblstockbrokeragedetails"
            lccommandText &= "   Where cbrokeragetype = 'DELIVERY'"
            lccommandText &= "   Order By nbrokpercentge "
            ' Each lookup gets a fresh DataTable, so the delivery list keeps its own data source
            ' after the jobbing query runs.
            loDatatable = New DataTable
            loDatatable = LD_DataTable(lccommandText, gcUserId, gcUserPass, gcDataString(0), lcErrorDesc)
            If lcErrorDesc.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrorDesc.Substring(2), Me.Text)
                Exit Sub
            End If

            lePropDelPer.Properties.DataSource = loDatatable
            lePropDelPer.Properties.DisplayMember = "PERC"
            lePropDelPer.Properties.ValueMember = "PERC"


            ' Same as the delivery lookup, but for jobbing slabs, bound to lePropJoblPer.
            lccommandText = "   Select cbrokcode as Code, nbrokpercentge as perc"
            lccommandText &= "   from tblstockbrokeragedetails"
            lccommandText &= "   Where cbrokeragetype = 'JOBBING'"
            lccommandText &= "   Order By nbrokpercentge "
            loDatatable = New DataTable
            loDatatable = LD_DataTable(lccommandText, gcUserId, gcUserPass, gcDataString(0), lcErrorDesc)
            If lcErrorDesc.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrorDesc.Substring(2), Me.Text)
                Exit Sub
            End If
            lePropJoblPer.Properties.DataSource = loDatatable
            lePropJoblPer.Properties.DisplayMember = "PERC"
            lePropJoblPer.Properties.ValueMember = "PERC"
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' F2 opens the common search dialog as a modal picker. F1 opens a fixed topic in the help file
    ''' next to the executable. The Finally block disposes the dialog in both cases.
    ''' </summary>
    Private Sub cTxtUccCode_KeyDown(sender As Object, e As KeyEventArgs) Handles cTxtUccCode.KeyDown
        Dim laCtrl As frmCommonSearch = Nothing
        Dim lcString As String()
        Try
            If e.KeyCode = Keys.F2 Then
                laCtrl = New frmCommonSearch
                ' pHelpon is set only while the modal dialog is open and is cleared right after it
                ' returns.
                pHelpon = "ClientBrok"
                laCtrl.ShowDialog(Me)
                pHelpon = ""
                If laCtrl.pcSearchRetString <> "" Then
                    ' The result is a "¥"-separated string. The seventh field (index 6) becomes
                    ' the client code. A shorter result throws, and the Catch below reports it.
                    lcString = Split(laCtrl.pcSearchRetString, "¥")

                    cTxtUccCode.Text = lcString(6).ToString
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath() & "\ZENSATRO.chm", HelpNavigator.TopicId, "1479")
            End If


        Catch ex As Exception
            CatchOperations(ex, Nothing)
        Finally
            If laCtrl IsNot Nothing Then laCtrl.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Save is disabled first and re-enabled only once the client is found and any open request is
    ''' accepted, so every early exit leaves Save off.
    ''' </summary>
    Private Sub cTxtUccCode_Validated(sender As Object, e As EventArgs) Handles cTxtUccCode.Validated
        Try
            CmdSave.Enabled = False
            If cTxtUccCode.Text.Trim = "" Then
                XtraMessageBox.Show("Client Code Cannot Blank", Me.Text)
                cTxtUccCode.Focus()
                Exit Sub
            End If

            Dim lccommandText As String = String.Empty
            lccommandText &= "   Select tblclmast.cclientname,"
            lccommandText &= "          tblldcldpbank.cbranchcode,"
            lccommandText &= "          tblldcldetails.cterminalid,"
            lccommandText &= "          tblldcldetails.cowncode,"
            lccommandText &= "          tblclmast.ncommonclientnumber"
            lccommandText &= "     from tblclmast, tblldcldetails, tblldcldpbank"
            ' Single quotes in the typed code are doubled so they stay inside the literal. The
            ' three tables are joined on common client number and firm, limited to gcdefaultfirm.
            lccommandText &= "   Where cterminalid = '" & cTxtUccCode.Text.Replace("'", "''") & "'"
            lccommandText &= "     and tblldcldetails.cfirmnumber = '" & gcdefaultfirm & "'"
            lccommandText &= "      and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber"
            lccommandText &= "      and tblldcldetails.ncommonclientnumber ="
            lccommandText &= "          tblldcldpbank.ncommonclientnumber"
            lccommandText &= "      and tblldcldetails.cfirmnumber = tblldcldpbank.cfirmnumber"

            ' Branch logins get an extra clause from Branchfilter on the client's common branch
            ' code.
            If gLoginType = LoginType.Branch Then
                lccommandText &= Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If

            Dim lcErrorDesc As String = String.Empty
            moDataTableClient = New DataTable
            moDataTableClient = LD_DataTable(lccommandText, gcUserId, gcUserPass, gcDataString(0), lcErrorDesc)
            If lcErrorDesc.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrorDesc.Substring(2), Me.Text)
                cTxtUccCode.Focus()
                Exit Sub
            End If

            ' No match leaves Save disabled and returns focus to the code field.
            If moDataTableClient.Rows.Count = 0 Then
                XtraMessageBox.Show("Client Does not Exist", Me.Text)
                cTxtUccCode.Focus()
                Exit Sub
            End If

            ' Only the first matching row is used, here and in every later lookup by client.
            cTxtClientName.Text = moDataTableClient.Rows(0).Item("cclientname")

            lccommandText = ""
            ' A request counts as open when neither Cstatusflag nor cfilegenerated is 'Y', with
            ' null read as 'N'. Trunc drops the time so the date matches the Update's day
            ' comparison.
            lccommandText &= " Select Trunc(dRequestDate) as dRequestDate, nCommonclientnumber,cdeliveryproposedbrokcode,ndeliveryproposedbrok,cjobbingproposedbrokcode,njobbingProposedbrok,cremark,cAmuser "
            lccommandText &= "   from TBLSTOCKBROKCLDETAILS"
            lccommandText &= "  Where nCommonClientNumber = " & moDataTableClient.Rows(0).Item("NCOMMONCLIENTNUMBER")
            lccommandText &= "    and Nvl(Cstatusflag,'N') <> 'Y' and Nvl(cfilegenerated,'N') <> 'Y'"

            Dim loDatatable As New DataTable
            loDatatable = LD_DataTable(lccommandText, gcUserId, gcUserPass, gcDataString(0), lcErrorDesc)
            If lcErrorDesc.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrorDesc.Substring(2), Me.Text)
                Exit Sub
            End If
            mbModifyDeli = False
            mbModifyJobb = False
            If loDatatable.Rows.Count > 0 Then
                ' Answering No leaves Save disabled, so an open request cannot be duplicated from
                ' this path.
                If XtraMessageBox.Show("Do You Want to Modify", "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    cTxtUccCode.Focus()
                    Exit Sub
                End If
                ' Example: one row has delivery 0.3 and jobbing 0, another has delivery 0 and
                ' jobbing 0.05. Both flags end True, the delivery fields come from the first row,
                ' the jobbing fields from the second, and mdRequestDate from the second.
                For I As Integer = 0 To loDatatable.Rows.Count - 1
                    mdRequestDate = loDatatable.Rows(I).Item("dRequestDate")
                    If loDatatable.Rows(I).Item("ndeliveryproposedbrok") <> 0 Then
                        mbModifyDeli = True
                        lePropDelPer.Text = loDatatable.Rows(I).Item("ndeliveryproposedbrok")
                        cTxtPropDelCode.Text = loDatatable.Rows(I).Item("cdeliveryproposedbrokcode")
                    End If
                    If loDatatable.Rows(I).Item("njobbingProposedbrok") <> 0 Then
                        mbModifyJobb = True
                        lePropJoblPer.Text = loDatatable.Rows(I).Item("njobbingProposedbrok")
                        cTxtPropJobCode.Text = loDatatable.Rows(I).Item("cjobbingproposedbrokcode")
                    End If
                    cTxtRemark.Text = loDatatable.Rows(0).Item("cremark")

                Next
            End If
            CmdSave.Enabled = True

            ' Figures from the previous client are cleared, so any table missing from the result
            ' shows blank. Save later turns a blank into 0 through Val.
            cTxtLastTurn.Text = ""
            cTxtLastBrok.Text = ""
            cTxtCurrTurn.Text = ""
            cTxtCurrBrok.Text = ""

            cTxtNoOfChqSub.Text = ""
            cTxtValueOfChqSub.Text = ""
            cTxtFinBal.Text = ""
            cTxtClearBal.Text = ""
            cTxtBounceChq.Text = ""
            cTxtBounceDate.Text = ""

            cTxtDpHold.Text = ""
            Dim loldschil As New LdShicl
            Dim loallDataSet As New DataSet
            ' Tables are read by name from the returned DataSet: tblPrevTurnover, tblCurrTurnover,
            ' tblHolding, tblLedgerbal and Chequebounce. Only the first row of each is shown.
            loallDataSet = loldschil.getLimitrequestdetails(moDataTableClient.Rows(0)("cowncode").ToString.Trim, moDataTableClient.Rows(0)("cbranchcode").ToString.Trim)
            ' The visibility of panels 1 to 3 follows panel 4.
            PanelControl3.Visible = PanelControl4.Visible
            PanelControl2.Visible = PanelControl4.Visible
            PanelControl1.Visible = PanelControl4.Visible

            ' A default bounce date, so Save's dd/MM/yyyy parse has a value when the client has no
            ' bounce row.
            cTxtBounceDate.Text = "01/01/1900"
            If Not IsNothing(loallDataSet) Then
                If loallDataSet.Tables("tblPrevTurnover").Rows.Count > 0 Then
                    ' FormatNumber gives two decimals with digit grouping. Where the grouping
                    ' character is a comma, 1234.5 shows as "1,234.50". Save strips commas before
                    ' Val to get 1234.5 back.
                    cTxtLastTurn.Text = FormatNumber(loallDataSet.Tables("tblPrevTurnover").Rows(0)("TOTALVOl"), 2)
                    cTxtLastBrok.Text = FormatNumber(loallDataSet.Tables("tblPrevTurnover").Rows(0)("BROKERAGE"), 2)
                End If

                If loallDataSet.Tables("tblCurrTurnover").Rows.Count > 0 Then
                    cTxtCurrTurn.Text = FormatNumber(loallDataSet.Tables("tblCurrTurnover").Rows(0)("TOTALVOl"), 2)
                    cTxtCurrBrok.Text = FormatNumber(loallDataSet.Tables("tblCurrTurnover").Rows(0)("BROKERAGE"), 2)
                End If

                If loallDataSet.Tables("tblHolding").Rows.Count > 0 Then
                    cTxtDpHold.Text = loallDataSet.Tables("tblHolding").Rows(0)("NMARKETVALUE")
                End If

                If loallDataSet.Tables("tblLedgerbal").Rows.Count > 0 Then
                    cTxtNoOfChqSub.Text = loallDataSet.Tables("tblLedgerbal").Rows(0)("NTOTALCHEQUES")
                    cTxtValueOfChqSub.Text = FormatNumber(loallDataSet.Tables("tblLedgerbal").Rows(0)("NTOTALCHEQUESVALUE"), 2)
                    cTxtFinBal.Text = FormatNumber(loallDataSet.Tables("tblLedgerbal").Rows(0)("NFINBALANCE"), 2)
                    cTxtClearBal.Text = FormatNumber(loallDataSet.Tables("tblLedgerbal").Rows(0)("NCLEARBALANCE"), 2)
                End If
                If loallDataSet.Tables("Chequebounce").Rows.Count > 0 Then
                    cTxtBounceChq.Text = loallDataSet.Tables("Chequebounce").Rows(0)("NTOTALENTRIES")
                    cTxtBounceDate.Text = FormatDateTime(loallDataSet.Tables("Chequebounce").Rows(0)("DLASTBOUNCEDATE"), DateFormat.ShortDate)
                End If

            End If

            ' The current jobbing slab is the highest cjobbingbrokcode recorded for the client,
            ' looked up in the JOBBING slab table for its percentage. With no match, both
            ' current-jobbing fields stay blank.
            lccommandText = ""
            lccommandText &= "  Select cBrokCode, nbrokpercentge"
            lccommandText &= "    from tblstockbrokeragedetails"
            lccommandText &= "   Where cbrokeragetype = 'JOBBING'"
            lccommandText &= "     and cBrokCode in (Select max(cjobbingbrokcode)"
            lccommandText &= "                          from tblldcljobbingbrok"
            lccommandText &= "                         Where ncommonclientnumber = " & moDataTableClient.Rows(0)("ncommonclientnumber")
            lccommandText &= "                        "
            lccommandText &= "                       )"
            Dim loDatatable1 As New DataTable
            loDatatable1 = LD_DataTable(lccommandText, gcUserId, gcUserPass, gcDataString(0), lcErrorDesc)
            If lcErrorDesc.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrorDesc.Substring(2), Me.Text)
                Exit Sub
            End If
            cTxtCurJobCode.Text = ""
            nTxtCurJobPer.Text = ""
            If loDatatable1.Rows.Count > 0 Then
                cTxtCurJobCode.Text = loDatatable1.Rows(0)("cBrokCode")
                nTxtCurJobPer.Text = loDatatable1.Rows(0)("nbrokpercentge")
            End If

            ' Same lookup for the current delivery slab, through tblldcldeliverybrok and the
            ' DELIVERY slab table.
            lccommandText = ""
            lccommandText &= "  Select cBrokCode, nbrokpercentge"
            lccommandText &= "    from tblstockbrokeragedetails"
            lccommandText &= "   Where cbrokeragetype = 'DELIVERY'"
            lccommandText &= "     and cBrokCode in (Select max(cdeliverybrokcode)"
            lccommandText &= "                         from tblldcldeliverybrok"
            lccommandText &= "                        Where ncommonclientnumber = " & moDataTableClient.Rows(0)("ncommonclientnumber") & ")"
            loDatatable1 = LD_DataTable(lccommandText, gcUserId, gcUserPass, gcDataString(0), lcErrorDesc)
            If lcErrorDesc.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrorDesc.Substring(2), Me.Text)
                Exit Sub
            End If
            cTxtCurDelCode.Text = ""
            nTxtCurDelPer.Text = ""
            If loDatatable1.Rows.Count > 0 Then
                cTxtCurDelCode.Text = loDatatable1.Rows(0)("cBrokCode")
                nTxtCurDelPer.Text = loDatatable1.Rows(0)("nbrokpercentge")
            End If
            ' Focus moves to the proposed delivery percentage, the next field to fill.
            lePropDelPer.Focus()
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Filters keys in both percentage lookups. Keys.D0 to D9 (48 to 57) equal the ASCII codes of
    ''' '0' to '9', and Back (8), Enter (13), Space (32), '.' (46) and '-' (45) also pass. Anything
    ''' else, such as 'a' (97), sets KeyAscii to 0 and is swallowed.
    ''' </summary>
    Private Sub nTxtPropDelPer_KeyPress(sender As Object, e As KeyPressEventArgs) Handles lePropDelPer.KeyPress, lePropJoblPer.KeyPress
        Try
            Dim KeyAscii As Integer = Asc(e.KeyChar)


            Select Case KeyAscii
                Case System.Windows.Forms.Keys.D0 To System.Windows.Forms.Keys.D9, System.Windows.Forms.Keys.Back, Keys.Enter, Keys.Space, 46


                ' An empty Case keeps KeyAscii non-zero, so '-' is allowed through.
                Case 45
                Case Else
                    KeyAscii = 0
            End Select
            If KeyAscii = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A blank entry is skipped. Otherwise the entry must equal a DELIVERY slab percentage exactly.
    ''' Val stops at the first non-numeric character, so "0.25x" searches 0.25, and the invariant
    ''' format always writes a '.' decimal. e.Cancel is never set, so a failed lookup only shows a
    ''' message and refocuses.
    ''' </summary>
    Private Sub nTxtPropDelPer_Validating(sender As Object, e As CancelEventArgs) Handles lePropDelPer.Validating
        Try
            If String.IsNullOrWhiteSpace(lePropDelPer.Text) Then
                Exit Sub
            End If
            Dim lccommandText As String = String.Empty
            Dim lcErrorDesc As String = String.Empty

            lccommandText &= "  Select cBrokcode"
            lccommandText &= "    from tblstockbrokeragedetails"
            lccommandText &= "   Where cbrokeragetype = 'DELIVERY'"
            lccommandText &= "     and nbrokpercentge = " & Val(lePropDelPer.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)

            Dim loDeliData As New DataTable
            loDeliData = LD_DataTable(lccommandText, gcUserId, gcUserPass, gcDataString(0), lcErrorDesc)
            If lcErrorDesc.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrorDesc.Substring(2), Me.Text)
                Exit Sub
            End If

            If loDeliData.Rows.Count = 0 Then
                XtraMessageBox.Show("Brokerage Slab Not Found ", Me.Text)
                lePropDelPer.Focus()
                Exit Sub
            End If
            ' The code of the first matching slab fills the proposed delivery code that Save
            ' writes.
            cTxtPropDelCode.Text = loDeliData.Rows(0)("cBrokcode")
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Jobbing counterpart of the delivery validation: it looks up a JOBBING slab and fills
    ''' cTxtPropJobCode.
    ''' </summary>
    Private Sub nTxtPropJoblPer_Validating(sender As Object, e As CancelEventArgs) Handles lePropJoblPer.Validating
        Try
            If String.IsNullOrWhiteSpace(lePropJoblPer.Text) Then
                Exit Sub
            End If
            Dim lccommandText As String = String.Empty
            Dim lcErrorDesc As String = String.Empty

            lccommandText &= "  Select cBrokcode"
            lccommandText &= "    from tblstockbrokeragedetails"
            lccommandText &= "   Where cbrokeragetype = 'JOBBING'"
            lccommandText &= "     and nbrokpercentge = " & Val(lePropJoblPer.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)

            Dim loDeliData As New DataTable
            loDeliData = LD_DataTable(lccommandText, gcUserId, gcUserPass, gcDataString(0), lcErrorDesc)
            If lcErrorDesc.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrorDesc.Substring(2), Me.Text)
                Exit Sub
            End If

            If loDeliData.Rows.Count = 0 Then
                XtraMessageBox.Show("Brokerage Slab Not Found ", Me.Text)
                lePropJoblPer.Focus()
                Exit Sub
            End If
            cTxtPropJobCode.Text = loDeliData.Rows(0)("cBrokcode")
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Requires at least one proposed percentage, a remark and a client code. Delivery and jobbing
    ''' are then written independently, each either updating the open request or inserting a new
    ''' row. A request for both types with no open row therefore inserts two rows, one per type.
    ''' </summary>
    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        Try
            If String.IsNullOrWhiteSpace(lePropDelPer.Text) And String.IsNullOrWhiteSpace(lePropJoblPer.Text) Then
                XtraMessageBox.Show("Enter Atleast One Of Delivery or Jobbing Brokerage", Me.Text)
                lePropDelPer.Focus()
                Exit Sub
            End If

            If String.IsNullOrWhiteSpace(cTxtRemark.Text) Then
                XtraMessageBox.Show("Remark Cannot Be Blank", Me.Text)
                cTxtRemark.Focus()
                Exit Sub
            End If

            Dim lccommandText As String = String.Empty

            If String.IsNullOrWhiteSpace(cTxtUccCode.Text) Then
                XtraMessageBox.Show("Enter Valid Client Code", Me.Text)
                cTxtUccCode.Focus()
                Exit Sub
            End If
            Dim lnBrokReqNumber As Integer
            Dim lnBkReqNo As Integer = 0

            ' The delivery part runs only when a delivery percentage was entered.
            If Not String.IsNullOrWhiteSpace(lePropDelPer.Text) Then


                ' The update touches only the delivery columns and resets creject, cautoreject and
                ' crejectby to a single space.
                If mbModifyDeli Then
                    lccommandText = ""
                    lccommandText = " Update TBLSTOCKBROKCLDETAILS"
                    lccommandText &= " Set ndeliveryproposedbrok = " & Val(lePropDelPer.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    lccommandText &= " cdeliveryproposedbrokcode = '" & cTxtPropDelCode.Text & "',"
                    lccommandText &= " creject = ' ', "
                    lccommandText &= " cautoreject = ' ',"
                    lccommandText &= " crejectby = ' '"
                    ' mdRequestDate is written day-first and read back by to_Date with the
                    ' matching mask, so only the day is compared.
                    lccommandText &= " Where Trunc(DREQUESTDATE) = to_Date('" & mdRequestDate.ToString("dd/MM/yyyy") & "','dd/MM/yyyy')"
                    lccommandText &= " and  NCOMMONCLIENTNUMBER = " & moDataTableClient.Rows(0).Item("ncommonclientnumber")
                Else

                ' The new row takes SysDate as its request date and stores the figures on screen
                ' as a snapshot.
                lccommandText = "   Insert into TBLSTOCKBROKCLDETAILS "
                lccommandText &= "   (DREQUESTDATE,NBROKREQUESTNUMBER,CFIRMNUMBER,NCOMMONCLIENTNUMBER,CUSERNAME,NDPHOLDINGVALUE,"
                lccommandText &= "   NFINALCLIALBALANCE,NLEDGERBALANCE,NLASTFYTURNOVER,NLASTFYBROKERAGE,NCURRENTFYTURNOVER,NCURRENTFYBROKERAGE,"
                lccommandText &= "   NCHEQUSUBMIT,NVALUECHEQUSUBMIT,NCHEQUBOUNCE,DLASTCHEQUBOUNCE,NDELIVERYCURRENTBROK,NJOBBINGCURRENTBROK,"
                lccommandText &= "   NDELIVERYPROPOSEDBROK,NJOBBINGPROPOSEDBROK,CREMARK,CBRANCHCODE,CBRUSER,CBRREMARK,CAMUSER,"
                lccommandText &= "   CAMREMARK,CRMUSER,CRMREMARK,CCHUSER,CCHREMARK,CSTATUSFLAG,CDELIVERYPROPOSEDBROKCODE,CJOBBINGPROPOSEDBROKCODE,CREJECT,CDELIVERYCURRBROKCODE,CJOBBINGCURRBROKCODE)           "
                lccommandText &= "   Values (SysDate,"
                lccommandText &= "   " & lnBrokReqNumber & ","
                lccommandText &= "   '" & gcdefaultfirm & "',"
                lccommandText &= "   " & moDataTableClient.Rows(0).Item("ncommonclientnumber") & ","
                lccommandText &= "   '" & gcUserId.ToUpper() & "',"
                ' Each figure has its commas removed, then goes through Val and is written
                ' invariantly. Example: "1,234.50" becomes 1234.5, and a blank field becomes 0.
                lccommandText &= "   " & Val(cTxtDpHold.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                lccommandText &= "   " & Val(cTxtFinBal.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                lccommandText &= "   " & Val(cTxtClearBal.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                lccommandText &= "   " & Val(cTxtLastTurn.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                lccommandText &= "   " & Val(cTxtLastBrok.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                lccommandText &= "   " & Val(cTxtCurrTurn.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                lccommandText &= "   " & Val(cTxtCurrBrok.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                lccommandText &= "   " & Val(cTxtNoOfChqSub.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                lccommandText &= "   " & Val(cTxtValueOfChqSub.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                lccommandText &= "   " & Val(cTxtBounceChq.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                ' The bounce date is converted from dd/MM/yyyy to dd/MMM/yyyy with English month
                ' names, so "01/01/1900" becomes "01/Jan/1900". Text in any other form throws, and
                ' the outer Catch reports it.
                lccommandText &= "   '" & Date.ParseExact(cTxtBounceDate.Text, "dd/MM/yyyy", New System.Globalization.CultureInfo("en-US")).ToString("dd/MMM/yyyy", New System.Globalization.CultureInfo("en-US")) & "',"
                lccommandText &= "   " & Val(nTxtCurDelPer.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                lccommandText &= "   " & Val(nTxtCurJobPer.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                lccommandText &= "   " & Val(lePropDelPer.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                ' A delivery row carries 0 as its proposed jobbing brokerage.
                lccommandText &= "   0,"
                ' The remark has its quotes doubled. CBRANCHCODE gets a space, CBRUSER the current
                ' operator, and the eight columns from CBRREMARK to CSTATUSFLAG get single spaces.
                ' A space status is not 'Y', so the row shows as open on the next validation.
                lccommandText &= "   '" & cTxtRemark.Text.Replace("'", "''") & "',' ','" & gcUserId.ToUpper().Trim() & "',' ',' ',' ',' ',' ',' ',' ',' ',"
                lccommandText &= "   '" & cTxtPropDelCode.Text & "',"
                lccommandText &= "   ' ',"
                lccommandText &= "   ' ',"
                lccommandText &= "   '" & cTxtCurDelCode.Text & "',"
                lccommandText &= "   '" & cTxtCurJobCode.Text & "')"

                End If

                lnBkReqNo = 0
                Try
                    ' A failed write is reported and Save stops, so the jobbing part and the mail
                    ' are skipped.
                    lnBkReqNo = LD_Execute(lccommandText)
                Catch ex As Exception
                    CatchOperations(ex, Nothing)
                    Exit Sub
                End Try
            End If

            ' Mirrors the delivery part with the columns swapped: the jobbing proposal and code
            ' are filled, and the delivery proposal is 0 with a blank code.
            If Not String.IsNullOrWhiteSpace(lePropJoblPer.Text) Then


                If mbModifyJobb Then
                    lccommandText = ""
                    lccommandText = " Update TBLSTOCKBROKCLDETAILS"
                    lccommandText &= " Set  njobbingProposedbrok = " & Val(lePropJoblPer.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    lccommandText &= " cjobbingproposedbrokcode = '" & cTxtPropJobCode.Text & "',"
                    lccommandText &= " creject = ' ', "
                    lccommandText &= " cautoreject = ' ',"
                    lccommandText &= " crejectby = ' '"
                    lccommandText &= " Where Trunc(DREQUESTDATE) = to_Date('" & mdRequestDate.ToString("dd/MM/yyyy") & "','dd/MM/yyyy')"
                    lccommandText &= " and  NCOMMONCLIENTNUMBER = " & moDataTableClient.Rows(0).Item("ncommonclientnumber")
                Else
                    lccommandText = "   Insert into TBLSTOCKBROKCLDETAILS "
                    lccommandText &= "   (DREQUESTDATE,NBROKREQUESTNUMBER,CFIRMNUMBER,NCOMMONCLIENTNUMBER,CUSERNAME,NDPHOLDINGVALUE,"
                    lccommandText &= "   NFINALCLIALBALANCE,NLEDGERBALANCE,NLASTFYTURNOVER,NLASTFYBROKERAGE,NCURRENTFYTURNOVER,NCURRENTFYBROKERAGE,"
                    lccommandText &= "   NCHEQUSUBMIT,NVALUECHEQUSUBMIT,NCHEQUBOUNCE,DLASTCHEQUBOUNCE,NDELIVERYCURRENTBROK,NJOBBINGCURRENTBROK,"
                    lccommandText &= "   NDELIVERYPROPOSEDBROK,NJOBBINGPROPOSEDBROK,CREMARK,CBRANCHCODE,CBRUSER,CBRREMARK,CAMUSER,"
                    lccommandText &= "   CAMREMARK,CRMUSER,CRMREMARK,CCHUSER,CCHREMARK,CSTATUSFLAG,CDELIVERYPROPOSEDBROKCODE,CJOBBINGPROPOSEDBROKCODE,CREJECT,CDELIVERYCURRBROKCODE,CJOBBINGCURRBROKCODE)           "
                    lccommandText &= "   Values (SysDate,"
                    lccommandText &= "   " & lnBrokReqNumber & ","
                    lccommandText &= "   '" & gcdefaultfirm & "',"
                    lccommandText &= "   " & moDataTableClient.Rows(0).Item("ncommonclientnumber") & ","
                    lccommandText &= "   '" & gcUserId.ToUpper() & "',"
                    lccommandText &= "   " & Val(cTxtDpHold.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    lccommandText &= "   " & Val(cTxtFinBal.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    lccommandText &= "   " & Val(cTxtClearBal.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    lccommandText &= "   " & Val(cTxtLastTurn.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    lccommandText &= "   " & Val(cTxtLastBrok.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    lccommandText &= "   " & Val(cTxtCurrTurn.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    lccommandText &= "   " & Val(cTxtCurrBrok.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    lccommandText &= "   " & Val(cTxtNoOfChqSub.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    lccommandText &= "   " & Val(cTxtValueOfChqSub.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    lccommandText &= "   " & Val(cTxtBounceChq.Text.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    lccommandText &= "   '" & Date.ParseExact(cTxtBounceDate.Text, "dd/MM/yyyy", New System.Globalization.CultureInfo("en-US")).ToString("dd/MMM/yyyy", New System.Globalization.CultureInfo("en-US")) & "',"
                    lccommandText &= "   " & Val(nTxtCurDelPer.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    lccommandText &= "   " & Val(nTxtCurJobPer.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    lccommandText &= "   0,"
                    lccommandText &= "   " & Val(lePropJoblPer.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    lccommandText &= "   '" & cTxtRemark.Text.Replace("'", "''") & "',' ','" & gcUserId.ToUpper().Trim() & "',' ',' ',' ',' ',' ',' ',' ',' ',"
                    lccommandText &= "   ' ',"
                    lccommandText &= "   '" & cTxtPropJobCode.Text & "',"
                    lccommandText &= "   ' ',"
                    lccommandText &= "   '" & cTxtCurDelCode.Text & "',"
                    lccommandText &= "   '" & cTxtCurJobCode.Text & "')"

                End If

                lnBkReqNo = 0
                Try
                    lnBkReqNo = LD_Execute(lccommandText)
                Catch ex As Exception
                    CatchOperations(ex, Nothing)
                    Exit Sub
                End Try

            End If


            ' This message shows only after every requested write has run without an exception.
            XtraMessageBox.Show("Record Saved Succefully", Me.Text)

            Dim lcBodyMess As String = String.Empty

            Dim lcBody As String = String.Empty
            ' Paragraph breaks come from "<p>" because both mail paths send HTML.
            ' Environment.NewLine is only whitespace there.
            lcBody &= "Client Code " & cTxtUccCode.Text
            lcBody &= "<p>"
            ' A blank side still appears, for example as "Jobbing from ( % ) To ( % )".
            lcBody &= "Delivery from " & cTxtCurDelCode.Text & "( " & nTxtCurDelPer.Text.Trim & " % ) To " & cTxtPropDelCode.Text & "( " & lePropDelPer.Text.Trim & " % )" & Environment.NewLine
            lcBody &= "<p>"
            lcBody &= "Jobbing from " & cTxtCurJobCode.Text & "( " & nTxtCurJobPer.Text.Trim & " % ) To " & cTxtPropJobCode.Text & "( " & lePropJoblPer.Text.Trim & " % )" & Environment.NewLine
            lcBody &= "<p>"
            lcBodyMess = "Kindly recommend the reduction in brokerage slab through SSL BO for UCC " & Environment.NewLine

            lcBodyMess &= lcBody

            ' SendMail catches its own exceptions, so a mail failure still lets the form clear.
            ' The body is already built, so clearing afterwards cannot change it.
            SendMail(lcBodyMess)


            LD_ClearControls(Me)
            ' The date is set again after LD_ClearControls.
            DtpAsonDate.DateTime = Now.Date
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Sends the request summary. The To list is the email of the first AM-designated operator
    ''' linked to the client's branch with cAllowDplogin 'Y', and the CC is the current operator's
    ''' email. The message goes out by SMTP when gcEmailbysmtp is "Y", otherwise through a
    ''' late-bound Outlook mail item.
    ''' </summary>
    Sub SendMail(lcBodyMess As String)
        Try
            Dim lcoutlookAttachment As Object
            Dim lnewMsg As Object
            Dim loRecipient As Object
            Dim li As Integer
            Dim lcListString As String
            Dim lcString As String
            Dim lcEmailCC As String
            Dim lbMailSent As Boolean
            Dim lcCommandText As String = String.Empty


            lcCommandText &= " Select cuseremail"
            lcCommandText &= " from tbluserlevel"
            lcCommandText &= " Where cOperator in (Select cOperator"
            lcCommandText &= " from tblccmiesubbranch"
            ' The branch code comes from the validated client row, so this call needs
            ' moDataTableClient to be filled.
            lcCommandText &= " Where cbranchcode = '" & moDataTableClient.Rows(0).Item("cbranchcode").ToString.Trim & "'"
            lcCommandText &= " and cAllowDplogin = 'Y')"
            lcCommandText &= " and cdesignation = 'AM'"

            Dim loDatatable As New DataTable
            Dim lcErrorDesc As String = String.Empty
            loDatatable = LD_DataTable(lcCommandText, gcUserId, gcUserPass, gcDataString(0), lcErrorDesc)

            ' If no recipient row is found, a message is shown and no mail is sent.
            If Not loDatatable Is Nothing Then
                If loDatatable.Rows.Count = 0 Then
                    XtraMessageBox.Show("No Email Id Found in Email Details Table" & Me.Text)
                    Exit Sub
                End If
            Else
                ' LD_DataTable has already shown why the look-up failed.
                Exit Sub
            End If

            ' Only the first row is used. Its text may hold several addresses separated by ',' or
            ' ';', which are split below.
            lcListString = loDatatable.Rows(0).Item("cuseremail")

            lcCommandText = " select cuseremail from tbluserlevel Where cOperator = '" & gcUserId.Trim.ToUpper & "'"
            loDatatable = New DataTable
            lcErrorDesc = String.Empty
            loDatatable = LD_DataTable(lcCommandText, gcUserId, gcUserPass, gcDataString(0), lcErrorDesc)
            lcEmailCC = String.Empty
            ' With no row, CC stays empty and is skipped when sending.
            If loDatatable.Rows.Count > 0 Then
                lcEmailCC = loDatatable.Rows(0).Item("cuseremail")
            End If

            Dim lnewMailMsg As New MailMessage
            ' The body and subject are built twice, once for MailMessage and once for the Outlook
            ' item, and which one is sent depends on the same flag tested again below.
            If gcEmailbysmtp = "Y" Then
                Select Case mcDesigNation
                    Case "BR"
                        lnewMailMsg.Subject = "Brokerage Slab Change Request LOCATON - UCC "

                    Case "AM", "RM", "CH"
                        lnewMailMsg.Subject = "Brokerage Slab Change Request -UCC-LOCATION "
                End Select
                lnewMailMsg.Body = "Dear Sir / Madam," & Environment.NewLine


                lnewMailMsg.Body &= "<p>"
                lnewMailMsg.Body &= "   " & lcBodyMess & Environment.NewLine
                lnewMailMsg.Body &= "<p>"
                lnewMailMsg.Body &= "<p>"
                lnewMailMsg.Body &= "<p>"
                lnewMailMsg.Body &= "<p>"
                lnewMailMsg.Body &= "Thanks and Regards"
            Else
                ' Outlook is automated through COM. lnewMsg is Object, so Subject and htmlbody are
                ' bound at run time.
                Dim loOutLookApp As New Outlook.Application
                lnewMsg = loOutLookApp.CreateItem(Outlook.OlItemType.olMailItem)

                Select Case mcDesigNation
                    Case "BR"
                        lnewMsg.Subject = "Brokerage Slab Change Request LOCATON - UCC "
                    Case "AM", "RM", "CH"
                        lnewMsg.Subject = "Brokerage Slab Change Request -UCC-LOCATION "
                End Select
                lnewMsg.htmlbody = "Dear Sir / Madam," & Environment.NewLine

                lnewMsg.htmlbody &= "<p>"
                lnewMsg.htmlbody &= "   " & lcBodyMess & Environment.NewLine
                lnewMsg.htmlbody &= "<p>"
                lnewMsg.htmlbody &= "<p>"
                lnewMsg.htmlbody &= "<p>"
                lnewMsg.htmlbody &= "<p>"
                lnewMsg.htmlbody &= "<p>"
                lnewMsg.htmlbody &= "Thanks and Regards"

            End If
            If gcEmailbysmtp = "Y" Then
                lnewMailMsg.From = New MailAddress(gcEmailfrom)

                ' SMTP splits on ',' and ';', and each part must be a valid address or
                ' MailAddress throws.
                Dim lcvarTermId As String() = lcListString.Split(New Char() {","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                ' Each part is trimmed, and RemoveEmptyEntries drops empties, so "a@x;;b@y,"
                ' yields two addresses.
                For lj As Integer = 0 To lcvarTermId.Length - 1
                    lnewMailMsg.[To].Add(New MailAddress(lcvarTermId(lj).Trim))
                Next
                ' MailAddress throws on a malformed CC. The outer Catch then reports it and
                ' nothing is sent.
                If Not String.IsNullOrWhiteSpace(lcEmailCC) Then
                    lnewMailMsg.CC.Add(New MailAddress(lcEmailCC))
                End If


                lnewMailMsg.IsBodyHtml = True
                ' Both Using blocks dispose the message and the client after Send. Host, port and
                ' credentials come from the shared globals, and SSL is off.
                Using lnewMailMsg
                Using SmtpClient As New SmtpClient()
                SmtpClient.Credentials = New Net.NetworkCredential(gcemailuserid, gcemailpass)
                SmtpClient.Host = gcEmailHost
                SmtpClient.Port = gnEmailPort
                SmtpClient.EnableSsl = False
                SmtpClient.Send(lnewMailMsg)
                lbMailSent = True
                End Using
                End Using
            Else
                lcoutlookAttachment = lnewMsg.Attachments

                ' Walks the list, splitting at the nearer of ',' and ';'. For "a@x,b@y": the
                ' comma is at 4, so Mid(1, 3) gives "a@x". li is set to 4 and Next moves it to 5.
                ' No separator remains, so Mid(5) gives "b@y" and the loop ends.
                For li = 1 To Len(lcListString)
                    ' Parts are not trimmed here, so "a@x; b@y" adds " b@y" with its leading
                    ' space. A trailing separator, as in "a@x,", ends the loop without adding an
                    ' empty recipient.
                    If InStr(li, lcListString, ",") > 0 AndAlso (InStr(li, lcListString, ";") = 0 OrElse InStr(li, lcListString, ",") < InStr(li, lcListString, ";")) Then
                        lcString = Mid(lcListString, li, InStr(li, lcListString, ",") - li)
                        loRecipient = lnewMsg.Recipients.Add(lcString)
                        li = InStr(li, lcListString, ",")
                    ElseIf InStr(li, lcListString, ";") > 0 Then
                        lcString = Mid(lcListString, li, InStr(li, lcListString, ";") - li)
                        loRecipient = lnewMsg.Recipients.Add(lcString)
                        li = InStr(li, lcListString, ";")
                    Else
                        lcString = Mid(lcListString, li)
                        loRecipient = lnewMsg.Recipients.Add(lcString)
                        Exit For
                    End If

                Next

                ' The item is saved before it is sent.
                lnewMsg.Save()
                lnewMsg.Send()
            End If
        Catch ex As Exception
            ' Any failure, such as Outlook being unavailable or the SMTP send failing, is reported
            ' here and does not reach Save.
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub

    Private Sub cTxtUccCode_EditValueChanged(sender As Object, e As EventArgs) Handles cTxtUccCode.EditValueChanged

    End Sub
End Class
