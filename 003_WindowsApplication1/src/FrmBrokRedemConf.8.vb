' Drives a staged approval screen for brokerage-reduction requests. Load reads the cancellation
' day count and the operator's designation, binds the pending requests from GetDataForPassing to
' the grid, and unlocks only that designation's remark column. Ticking a row runs the stage check
' and the cut-off check in grvwMain_SelectionChanged, which may auto-reject the row and flag it so
' grvwMain_RowStyle paints it. CmdPass_Click and cmdReject_Click update each selected row, mail
' the next party through SendMail, and rebind the grid so handled rows drop out. cmdGenerate_Click
' writes the approved rows to two text files and marks them generated. The other handlers read
' mcDesigNation, so they depend on Load having run, and Option Compare Text makes every string
' comparison here case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports System.IO
Imports Microsoft.Office.Interop

Public Class FrmBrokRedemConf
    ''' <summary>
    ''' Designation code of the logged-in operator, read from tbluserlevel in Load. The code
    ''' branches on BR, AM, RM and CH. The value picks the editable remark column, the update each
    ''' pass writes, the stage filter in GetDataForPassing, and the mail subject and recipient
    ''' filter in SendMail. Any other value matches none of those branches.
    ''' </summary>
    Dim mcDesigNation As String
    Dim WithEvents loRepositoryItem As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    ''' <summary>
    ''' Runs both look-ups before binding, because GetDataForPassing filters by mcDesigNation and
    ''' the cut-off check reads gnBrokRedemDays. A reported failure is shown and ends the load with
    ''' the grid unbound. An exception, such as reading Rows(0) of an empty result, goes to
    ''' CatchOperations instead.
    ''' </summary>
    Private Sub FrmBrokRedem_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            ' The generate button starts hidden, and nothing in this load path makes it visible.
            cmdGenerate.Visible = False

            Dim lcErrorMessg As String
            Dim lcquery As String

            lcquery = String.Empty

            Dim oDataset As DataTable
            oDataset = New DataTable

            lcErrorMessg = String.Empty


            ' Nvl turns a null day count into 0, so the global gets a number whenever the
            ' parameter row exists. Only the first row is read.
            lcquery = " Select Nvl(nbrokcancelldays,0) as nbrokcancelldays  from tblparameter  "

            oDataset = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcErrorMessg)

            ' A look-up counts as successful only when its status text starts with 99. Otherwise
            ' the characters after the first two are shown as the error. The same test follows
            ' every LD_DataTable call in this form.
            If lcErrorMessg.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrorMessg.Substring(2), Me.Text)
                Exit Sub
            End If

            gnBrokRedemDays = oDataset.Rows(0).Item("nbrokcancelldays")


            oDataset = New DataTable
            ' Quotes in the operator id are doubled so the id stays one SQL string literal. The id
            ' is trimmed and upper-cased to match cOperator.
            lcquery = " Select cdesignation from tbluserlevel Where cOperator = '" & gcUserId.Trim.ToUpper.Replace("'", "''") & "'"
            oDataset = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcErrorMessg)

            If lcErrorMessg.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrorMessg.Substring(2), Me.Text)
                Exit Sub
            End If



            ' If the operator has no tbluserlevel row, Rows(0) throws and the catch below takes
            ' over, so the grid is never bound.
            mcDesigNation = oDataset.Rows(0).Item("cdesignation")

            oDataset = GetDataForPassing()
            grConMain.DataSource = oDataset


            ' The client number stays in the bound table as the key for every update and is only
            ' hidden from view.
            grvwMain.Columns("NCOMMONCLIENTNUMBER").Visible = False


            grvwMain.Columns("DREQUESTDATE").Caption = "Entry Date"
            grvwMain.Columns("CTERMINALID").Caption = "UCC Code"
            grvwMain.Columns("CCLIENTNAME").Caption = "Client Name"
            grvwMain.Columns("NDPHOLDINGVALUE").Caption = "Holding"
            grvwMain.Columns("NFINALCLIALBALANCE").Caption = "Fin Balalce"
            grvwMain.Columns("NLEDGERBALANCE").Caption = "Ledger Balance"
            grvwMain.Columns("NLASTFYTURNOVER").Caption = "Last Yr TurnOver"
            grvwMain.Columns("NLASTFYBROKERAGE").Caption = "Last Yr Brok"
            grvwMain.Columns("NCURRENTFYTURNOVER").Caption = "Curr Yr TurnOver"
            grvwMain.Columns("NCURRENTFYBROKERAGE").Caption = "Curr Yr Brok"
            grvwMain.Columns("NCHEQUSUBMIT").Caption = "Chq Submitted"
            grvwMain.Columns("NVALUECHEQUSUBMIT").Caption = "Chq Value"
            grvwMain.Columns("NCHEQUBOUNCE").Caption = "Chq Bounce"
            grvwMain.Columns("DLASTCHEQUBOUNCE").Caption = "Last Bounce Dt"

            grvwMain.Columns("NDELIVERYCURRENTBROK").Caption = "Delivery Curr Brok"
            grvwMain.Columns("NJOBBINGCURRENTBROK").Caption = "Jobbing Curr Brok"
            grvwMain.Columns("NDELIVERYPROPOSEDBROK").Caption = "Delivery Prop Brok"
            grvwMain.Columns("NJOBBINGPROPOSEDBROK").Caption = "Jobbing Prop Brok"
            grvwMain.Columns("CDELIVERYPROPOSEDBROKCODE").Caption = "Delivery Prop Code"
            grvwMain.Columns("CJOBBINGPROPOSEDBROKCODE").Caption = "Jobbing Prop Code"


            grvwMain.Columns("CAUTOREJECTED").Caption = "Auto Rejected"
            grvwMain.Columns("CBRANCHCODE").Caption = "Branch"
            grvwMain.Columns("CREMARK").Caption = "Remark"
            grvwMain.Columns("CBRANCHCODE").Caption = "Branch"
            grvwMain.Columns("CBRUSER").Caption = "Branch user"
            grvwMain.Columns("CBRREMARK").Caption = "Branch Remark"
            grvwMain.Columns("CAMUSER").Caption = "AM User"
            grvwMain.Columns("CAMREMARK").Caption = "AM Remark"

            grvwMain.Columns("CRMUSER").Caption = "RM User"
            grvwMain.Columns("CRMREMARK").Caption = "RM Remark"
            grvwMain.Columns("CCHUSER").Caption = "CH User"
            grvwMain.Columns("CCHREMARK").Caption = "CH Remark"


            ' Widths are set per column name. A column renamed in GetDataForPassing must be
            ' renamed in these caption and width lines too, or the lookup by name finds no column
            ' and the assignment throws into the catch.
            grvwMain.Columns("CTERMINALID").Width = 75
            grvwMain.Columns("CCLIENTNAME").Width = 148
            grvwMain.Columns("NDPHOLDINGVALUE").Width = 97
            grvwMain.Columns("NFINALCLIALBALANCE").Width = 88
            grvwMain.Columns("NLEDGERBALANCE").Width = 96
            grvwMain.Columns("NLASTFYTURNOVER").Width = 103
            grvwMain.Columns("NLASTFYBROKERAGE").Width = 98
            grvwMain.Columns("NCURRENTFYTURNOVER").Width = 100
            grvwMain.Columns("NCURRENTFYBROKERAGE").Width = 79
            grvwMain.Columns("NCHEQUSUBMIT").Width = 68
            grvwMain.Columns("NVALUECHEQUSUBMIT").Width = 107
            grvwMain.Columns("NCHEQUBOUNCE").Width = 64
            grvwMain.Columns("DLASTCHEQUBOUNCE").Width = 82

            grvwMain.Columns("NDELIVERYCURRENTBROK").Width = 82
            grvwMain.Columns("NJOBBINGCURRENTBROK").Width = 111
            grvwMain.Columns("NDELIVERYPROPOSEDBROK").Width = 103
            grvwMain.Columns("NJOBBINGPROPOSEDBROK").Width = 106
            grvwMain.Columns("CREMARK").Width = 174
            grvwMain.Columns("CBRANCHCODE").Width = 75
            grvwMain.Columns("CBRUSER").Width = 106
            grvwMain.Columns("CBRREMARK").Width = 205
            grvwMain.Columns("CAMUSER").Width = 85
            grvwMain.Columns("CAMREMARK").Width = 219

            grvwMain.Columns("CRMUSER").Width = 104
            grvwMain.Columns("CRMREMARK").Width = 196
            grvwMain.Columns("CCHUSER").Width = 82
            grvwMain.Columns("CCHREMARK").Width = 222

            ' The branch remark column starts hidden for every designation.
            grvwMain.Columns("CBRREMARK").Visible = False
            ' Every column is locked first, and the designation block below then unlocks one
            ' remark column. This loop must stay before that block, or it would relock the column.
            For Each _column As Object In grvwMain.Columns
                _column.OptionsColumn.AllowEdit = False
                _column.OptionsColumn.ShowInCustomizationForm = False
                _column.OptionsEditForm.Visible = DevExpress.Utils.DefaultBoolean.False
            Next

            ' Each designation can type only in its own remark column, which is shown on a yellow
            ' background. Under Option Compare Text, a lower-case code such as br also matches.
            If mcDesigNation = "BR" Then

                grvwMain.Columns("CBRREMARK").OptionsColumn.AllowEdit = True
                grvwMain.Columns("CBRREMARK").OptionsColumn.ShowInCustomizationForm = True
                grvwMain.Columns("CBRREMARK").OptionsEditForm.Visible = DevExpress.Utils.DefaultBoolean.True

                grvwMain.Columns("CBRREMARK").AppearanceCell.BackColor = Color.Yellow

            ElseIf mcDesigNation = "AM" Then

                grvwMain.Columns("CAMREMARK").OptionsColumn.AllowEdit = True
                grvwMain.Columns("CAMREMARK").OptionsColumn.ShowInCustomizationForm = True
                grvwMain.Columns("CAMREMARK").OptionsEditForm.Visible = DevExpress.Utils.DefaultBoolean.True

                grvwMain.Columns("CAMREMARK").AppearanceCell.BackColor = Color.Yellow

            ElseIf mcDesigNation = "RM" Then

                grvwMain.Columns("CRMREMARK").OptionsColumn.AllowEdit = True
                grvwMain.Columns("CRMREMARK").OptionsEditForm.Visible = DevExpress.Utils.DefaultBoolean.True

                grvwMain.Columns("CRMREMARK").AppearanceCell.BackColor = Color.Yellow

            ElseIf mcDesigNation = "CH" Then

                grvwMain.Columns("CCHREMARK").OptionsColumn.AllowEdit = True
                grvwMain.Columns("CCHREMARK").OptionsColumn.ShowInCustomizationForm = True
                grvwMain.Columns("CCHREMARK").OptionsEditForm.Visible = DevExpress.Utils.DefaultBoolean.True

                grvwMain.Columns("CCHREMARK").AppearanceCell.BackColor = Color.Yellow

            End If

            ' Branch logins keep the generate button hidden as well.
            If gLoginType = LoginType.Branch Then

                cmdGenerate.Visible = False
            End If

        Catch ex As Exception

            CatchOperations(ex, Nothing)

        End Try

    End Sub
    ''' <summary>
    ''' When the running program's product name matches, the global login, connection, firm and
    ''' output-folder settings are filled before the form is built, so the Load queries have a
    ''' connection to use. Under any other product name, the globals keep whatever values they
    ''' already hold.
    ''' </summary>
    Public Sub New()

        If Application.ProductName.Trim = "CCMClientMaster" Then

            gcUserId = "zensatro"
            gcUserPass = "<password>"
            gcDataString(0) = "192.168.0.4/zensatro"
            gcDataString(1) = "0002"
            gcDataString(2) = ""
            gcClmastOption = "MasterInfo"
            gcdefaultfirm = "MAG-000001"
            gcLocalOutPutFolder = Application.StartupPath & "\" & "cmoutput"
            gcOutputfolder = "e:/cmoutput"

        End If

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Stamps the operator's user and remark into each selected request at the current
    ''' designation's stage, may set the approved flag, and sends one mail per row. Rows are walked
    ''' by index, and the index is used directly as the row handle.
    ''' </summary>
    Private Sub CmdPass_Click(sender As Object, e As EventArgs) Handles CmdPass.Click
        If grvwMain.SelectedRowsCount = 0 Then
            XtraMessageBox.Show("Select Atleast Single Record For Passing")
            Exit Sub
        End If

        Dim lcquery As String
        lcquery = String.Empty
        Dim lnretcode As Integer = 0

        Dim lcmailbody As String
        lcmailbody = String.Empty
        ' Without a designation, no Select Case branch would build an update, so the pass stops
        ' here.
        If String.IsNullOrWhiteSpace(mcDesigNation) Then
            XtraMessageBox.Show("Designation is Not Specified")
            Exit Sub
        End If
        Try

            For lnIndex As Integer = 0 To grvwMain.RowCount - 1

                If grvwMain.IsRowSelected(lnIndex) Then


                    ' The mail text is built for each selected row and cleared once its mail is
                    ' sent, so each mail covers one client.
                    lcmailbody &= "Client Code " & grvwMain.GetRowCellValue(lnIndex, "CTERMINALID") & Environment.NewLine
                    lcmailbody &= "<p>"


                    lcmailbody &= "Delivery from " & grvwMain.GetRowCellValue(lnIndex, "CDELIVERYCURRBROKCODE") & "( " & grvwMain.GetRowCellValue(lnIndex, "NDELIVERYCURRENTBROK") & " % )" & " To " & grvwMain.GetRowCellValue(lnIndex, "CDELIVERYPROPOSEDBROKCODE") & "( " & grvwMain.GetRowCellValue(lnIndex, "NDELIVERYPROPOSEDBROK") & " % )" & Environment.NewLine
                    lcmailbody &= "<p>"

                    lcmailbody &= "Jobbing from " & grvwMain.GetRowCellValue(lnIndex, "CJOBBINGCURRBROKCODE") & "( " & grvwMain.GetRowCellValue(lnIndex, "NJOBBINGCURRENTBROK") & " % )" & " To " & grvwMain.GetRowCellValue(lnIndex, "CJOBBINGPROPOSEDBROKCODE") & "( " & grvwMain.GetRowCellValue(lnIndex, "NJOBBINGPROPOSEDBROK") & " % )" & Environment.NewLine
                    lcmailbody &= "<p>"

                    ' Each branch writes its own user and remark columns, and AM, RM and CH also
                    ' stamp their pass date with the database Sysdate. Remarks have their quotes
                    ' doubled, and & "" turns a DBNull remark into empty text before Replace runs.
                    Select Case mcDesigNation

                        Case "BR"
                            lcquery = " Update Tblstockbrokcldetails set Cbruser = '" & gcUserId.ToUpper & "',"
                            lcquery = lcquery & " Cbrremark = '" & Replace(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("CBRREMARK")) & "", "'", "''") & "'"
                            lcquery = lcquery & " Where  NCOMMONCLIENTNUMBER = " & grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("NCOMMONCLIENTNUMBER"))
                            ' The row is keyed by client number plus request day. Both sides are
                            ' cut to dd/MM/yyyy, so any time of day on the stored request date
                            ' matches the grid date, which GetDataForPassing already truncates.
                            lcquery = lcquery & " and    To_Date(To_char(drequestdate, 'dd/MM/yyyy'),'dd/MM/yyyy') = to_Date('" & Format(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("DREQUESTDATE")), "dd/MM/yyyy") & "','dd/MM/yyyy')"
                        Case "AM"
                            lcquery = " Update Tblstockbrokcldetails set Camuser = '" & gcUserId.ToUpper & "',"
                            lcquery = lcquery & " Camremark = '" & Replace(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("CAMREMARK")) & "", "'", "''") & "',"

                            lcquery = lcquery & " Dampassdate = Sysdate"

                            lcquery = lcquery & " Where  NCOMMONCLIENTNUMBER = " & grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("NCOMMONCLIENTNUMBER"))
                            lcquery = lcquery & " and    To_Date(To_char(drequestdate, 'dd/MM/yyyy'),'dd/MM/yyyy') = to_Date('" & Format(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("DREQUESTDATE")), "dd/MM/yyyy") & "','dd/MM/yyyy')"
                        Case "RM"
                            lcquery = " Update Tblstockbrokcldetails set CRMuser = '" & gcUserId.ToUpper & "',"
                            lcquery = lcquery & " Crmremark = '" & Replace(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("CRMREMARK")) & "", "'", "''") & "',"

                            lcquery = lcquery & " DRmpassdate = Sysdate"

                            ' At RM level, a proposed delivery brokerage from 0.25 to 0.55
                            ' inclusive approves the request; failing that, a jobbing value from
                            ' 0.06 to 0.12 does. Example: delivery 0.30 sets cstatusflag to Y, and
                            ' so does delivery 0.60 with jobbing 0.10. Delivery 0.60 with jobbing
                            ' 0.20 leaves the flag unset, so the row goes on to CH.
                            Dim lbautoPass As Boolean
                            lbautoPass = False

                            If grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("NDELIVERYPROPOSEDBROK")) >= 0.25 And grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("NDELIVERYPROPOSEDBROK")) <= 0.55 Then
                                lbautoPass = True
                                lcquery = lcquery & " ,cstatusflag = 'Y'"
                            End If

                            ' This flag guards the second test so the SET clause never gets
                            ' cstatusflag twice when both ranges match. Oracle rejects a column
                            ' assigned twice in one UPDATE.
                            If lbautoPass = False Then
                                If grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("NJOBBINGPROPOSEDBROK")) >= 0.06 And grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("NJOBBINGPROPOSEDBROK")) <= 0.12 Then

                                    lcquery = lcquery & " ,cstatusflag = 'Y'"
                                End If
                            End If

                            lcquery = lcquery & " Where  NCOMMONCLIENTNUMBER = " & grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("NCOMMONCLIENTNUMBER"))
                            lcquery = lcquery & " and    To_Date(To_char(drequestdate, 'dd/MM/yyyy'),'dd/MM/yyyy') = to_Date('" & Format(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("DREQUESTDATE")), "dd/MM/yyyy") & "','dd/MM/yyyy')"

                            ' RM and CH mails carry all earlier remarks, HTML-encoded through
                            ' HtmlText because the body is sent as HTML.
                            lcmailbody &= " Branch Head Remarks        : " & HtmlText(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("CBRREMARK"))) & Environment.NewLine
                            lcmailbody &= "<p>"
                            lcmailbody &= " Area Oper. Manager Remarks : " & HtmlText(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("CAMREMARK"))) & Environment.NewLine
                            lcmailbody &= "<p>"
                            lcmailbody &= " Regional Manager Remarks : " & HtmlText(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("CRMREMARK"))) & Environment.NewLine
                            lcmailbody &= "<p>"

                        Case "CH"
                            lcquery = " Update Tblstockbrokcldetails Set CChuser = '" & gcUserId.ToUpper & "',"
                            lcquery = lcquery & " Cchremark = '" & Replace(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("CCHREMARK")) & "", "'", "''") & "',"
                            lcquery = lcquery & " DChpassdate = Sysdate"

                            Dim lbautoPass As Boolean
                            lbautoPass = False

                            ' At CH level the approval ranges are lower: delivery from 0.15 to
                            ' 0.25, or failing that jobbing from 0.02 to 0.06, both inclusive.
                            ' Example: delivery 0.20 approves, and delivery 0.30 with jobbing 0.04
                            ' approves. Delivery 0.30 with jobbing 0.08 leaves the flag unset.
                            If grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("NDELIVERYPROPOSEDBROK")) >= 0.15 And grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("NDELIVERYPROPOSEDBROK")) <= 0.25 Then
                                lbautoPass = True
                                lcquery = lcquery & " ,cstatusflag = 'Y'"
                            End If

                            If lbautoPass = False Then
                                If grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("NJOBBINGPROPOSEDBROK")) >= 0.02 And grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("NJOBBINGPROPOSEDBROK")) <= 0.06 Then

                                    lcquery = lcquery & " ,cstatusflag = 'Y'"
                                End If
                            End If


                            lcquery = lcquery & " Where  NCOMMONCLIENTNUMBER = " & grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("NCOMMONCLIENTNUMBER"))
                            lcquery = lcquery & " and    To_Date(To_char(drequestdate, 'dd/MM/yyyy'),'dd/MM/yyyy') = to_Date('" & Format(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("DREQUESTDATE")), "dd/MM/yyyy") & "','dd/MM/yyyy')"

                            lcmailbody &= " Branch Head Remarks        : " & HtmlText(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("CBRREMARK"))) & Environment.NewLine
                            lcmailbody &= " Area Oper. Manager Remarks : " & HtmlText(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("CAMREMARK"))) & Environment.NewLine
                            lcmailbody &= " Regional Manager Remarks : " & HtmlText(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("CRMREMARK"))) & Environment.NewLine
                    End Select

                    ' For a head-office login, a request whose proposed delivery is below 0.15 and
                    ' jobbing below 0.06 gets a fresh update that replaces the one built above. It
                    ' sets the CH pass date and the approved flag, but no user or remark for the
                    ' current designation. Example: delivery 0.10 with jobbing 0.03 takes this
                    ' path. Delivery 0.10 with jobbing 0.06 does not, because both tests are
                    ' strict.
                    If gLoginType = LoginType.HO Then
                        If grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("NDELIVERYPROPOSEDBROK")) < 0.15 And grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("NJOBBINGPROPOSEDBROK")) < 0.06 Then
                            lcquery = " Update Tblstockbrokcldetails Set "
                            lcquery = lcquery & " DChpassdate = Sysdate ,cstatusflag = 'Y'"
                            lcquery = lcquery & " Where  NCOMMONCLIENTNUMBER = " & grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("NCOMMONCLIENTNUMBER"))
                            lcquery = lcquery & " and    To_Date(To_char(drequestdate, 'dd/MM/yyyy'),'dd/MM/yyyy') = to_Date('" & Format(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("DREQUESTDATE")), "dd/MM/yyyy") & "','dd/MM/yyyy')"

                            lcmailbody &= " Branch Head Remarks        : " & HtmlText(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("CBRREMARK"))) & Environment.NewLine
                            lcmailbody &= " Area Oper. Manager Remarks : " & HtmlText(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("CAMREMARK"))) & Environment.NewLine
                            lcmailbody &= " Regional Manager Remarks : " & HtmlText(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("CRMREMARK"))) & Environment.NewLine

                        End If
                    End If


                    ' A failed update is reported and the whole pass stops. Rows handled before it
                    ' stay updated and mailed, and the grid is not reloaded.
                    Try
                        lnretcode = LD_Execute(lcquery)
                    Catch ex As Exception
                        CatchOperations(ex, Nothing)
                        Exit Sub
                    End Try
                    Dim lcsubject As String

                    lcsubject = String.Empty
                    ' Every designation case below overwrites this text, so it stands only when
                    ' the designation is none of them.
                    lcsubject = " Brokerage Redumption is done for " & lcmailbody

                    Select Case mcDesigNation

                        Case "BR"

                            lcsubject = "Kindly recommend the reduction in brokerage slab through SSL BO for UCC " & Environment.NewLine
                            lcsubject = lcsubject & lcmailbody

                        Case "AM"

                            lcsubject = "Kindly approve the reduction in brokerage slab through SSL BO for UCC " & Environment.NewLine
                            lcsubject = lcsubject & lcmailbody

                        Case "RM"

                            lcsubject = "Kindly approve the reduction in brokerage slab through SSL BO  for UCC " & Environment.NewLine

                            lcsubject = lcsubject & lcmailbody

                        Case "CH"

                            lcsubject = "Reduction in brokerage slab is approved. Kindly do the needful and confirm for UCC" & Environment.NewLine
                            lcsubject = lcsubject & lcmailbody

                    End Select

                    lcmailbody = ""

                    ' The subject argument is empty, so SendMail chooses a subject from the
                    ' designation, and the composed text goes in as the body. The row's branch
                    ' code makes SendMail look up that branch's operators.
                    SendMail("", lcsubject, grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("CBRANCHCODE")), "")

                End If

            Next

            XtraMessageBox.Show("Brokerare Passed Succefully")

            Dim oDataset As New DataTable
            ' Reloading drops the passed rows, because GetDataForPassing only lists rows whose
            ' user column for this designation is still blank.
            oDataset = GetDataForPassing()
            grConMain.DataSource = oDataset

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Paints rows whose CAUTOREJECTED cell is Y. The first test skips group rows and other
    ''' negative handles.
    ''' </summary>
    Private Sub grvwMain_RowStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles grvwMain.RowStyle

        If e.RowHandle >= 0 Then
            ' GetDataForPassing returns blanks in CAUTOREJECTED. It only becomes Y after
            ' grvwMain_SelectionChanged marks an overdue row in the grid. The flag read here is
            ' the painted row's (e.RowHandle).
            If grvwMain.GetRowCellValue(e.RowHandle, grvwMain.Columns("CAUTOREJECTED")) = "Y" Then
                ' Among flagged rows, handles 0 to 9, 12 and 13 are drawn red with strike-through,
                ' and any other handle gets the fore colour from Color.FromName. The choice goes
                ' by the row's position in the view, not by its data.
                Select Case e.RowHandle
                    Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 12, 13
                        e.Appearance.ForeColor = Color.Red
                        e.Appearance.Font = New Font(e.Appearance.Font, FontStyle.Strikeout)
                    Case Else
                        e.Appearance.ForeColor = Color.FromName("ff706f91")
                End Select
            End If

        End If
    End Sub
    ''' <summary>
    ''' Each time the selection changes, checks the focused row rather than the row whose selection
    ''' changed. An RM may tick a request only after its AM user is filled, and a CH only after both
    ''' the AM and RM users are; otherwise the row is unticked at once. A DBNull user cell reads as
    ''' empty text, because DBNull.ToString gives an empty string.
    ''' </summary>
    Private Sub grvwMain_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles grvwMain.SelectionChanged
        Dim lcErrormessage As String
        Dim lcquery As String
        Try
            If grvwMain.IsRowSelected(grvwMain.FocusedRowHandle) Then
                If mcDesigNation = "BR" Then

                ElseIf mcDesigNation = "RM" Then
                    If grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("CAMUSER")).ToString.Trim = "" Then

                        XtraMessageBox.Show("Can not Pass as AM Passing is Pending ")
                        grvwMain.UnselectRow(grvwMain.FocusedRowHandle)
                        Exit Sub
                    End If

                ElseIf mcDesigNation = "CH" Then
                    ' Both missing stages are reported, so a row lacking both AM and RM passing
                    ' shows two messages before it is unticked.
                    If grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("CAMUSER")).ToString.Trim = "" Or grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("CRMUSER")).ToString.Trim = "" Then

                        If grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("CAMUSER")).ToString.Trim = "" Then
                            XtraMessageBox.Show("Can not Pass as AM Passing is Pending ")
                        End If

                        If grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("CRMUSER")).ToString.Trim = "" Then
                            XtraMessageBox.Show("Can not Pass as RM Passing is Pending ")
                        End If

                        grvwMain.UnselectRow(grvwMain.FocusedRowHandle)
                        Exit Sub
                    End If

                End If

            Else
                ' Unticking a row, or focusing a row that is not selected, skips every check.
                Exit Sub
            End If

            ' This deadline check runs only for a focused row that is ticked and passed the
            ' stage check above.
            If mcDesigNation <> "BR" Then
                ' Rows already flagged in the grid are not checked again, so the reject update and
                ' its mail go out at most once per load for a row.
                If grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("CAUTOREJECTED")) <> "Y" Then

                    Dim ldrequestdate As Date

                    ldrequestdate = grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("DREQUESTDATE"))

                    Dim oDataset As DataTable
                    oDataset = New DataTable

                    ' Passes the request date and the gnBrokRedemDays value from Load to the
                    ' database function fn_nexttradedate over the link. Its dLastDate result is
                    ' taken as the last day on which the row may be approved.
                    lcquery = "  Select  ldbo.fn_nexttradedate@cmldlink(To_Date('" & ldrequestdate.ToString("dd/MM/yyyy") & "','dd/MM/yyyy')," & gnBrokRedemDays & ",0) as dLastDate from dual    "

                    oDataset = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcErrormessage)

                    If lcErrormessage.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(lcErrormessage.Substring(2), Me.Text)
                        Exit Sub
                    End If

                    Dim lddateNow As DateTime = Now
                    ' The comparison is strict and uses only today's date part. If dLastDate is
                    ' day D, the row is still accepted on D and is auto-rejected from the
                    ' following day.
                    If lddateNow.Date > oDataset.Rows(0).Item("dLastDate") Then
                        lcErrormessage = String.Empty
                        lcquery = String.Empty

                        ' Sets cautoreject and creject to Y, which GetDataForPassing excludes, so
                        ' the row is gone after the next reload. The update also writes the
                        ' operator into Cbruser and the row's branch remark into crejectby.
                        lcquery = " Update Tblstockbrokcldetails set Cbruser = '" & gcUserId.ToUpper & "',"
                        lcquery = lcquery & " crejectby = '" & Replace(grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("CBRREMARK")) & "", "'", "''") & "',"
                        lcquery = lcquery & " cautoreject = 'Y',creject = 'Y' "

                        lcquery = lcquery & " Where  NCOMMONCLIENTNUMBER = " & grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("NCOMMONCLIENTNUMBER"))
                        lcquery = lcquery & " and    To_Date(To_char(drequestdate, 'dd/MM/yyyy'),'dd/MM/yyyy') = to_Date('" & Format(grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("DREQUESTDATE")), "dd/MM/yyyy") & "','dd/MM/yyyy')"

                        Dim lnretcode As Integer = 0
                        Try
                            lnretcode = LD_Execute(lcquery)
                        Catch ex As Exception
                            CatchOperations(ex, Nothing)
                            Exit Sub
                        End Try

                        ' Setting the grid flag to Y makes grvwMain_RowStyle paint the row and
                        ' stops the check above from running again. Unticking keeps the row out of
                        ' the next pass or reject.
                        grvwMain.SetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("CAUTOREJECTED"), "Y")
                        grvwMain.UnselectRow(grvwMain.FocusedRowHandle)

                        Dim lcmailbody As String

                        lcmailbody = " Brokerage reduction cut off days for approval is exceeded for the UCC " & grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("CTERMINALID")) & " OR the list of UCCs. "
                        lcmailbody &= "<p>"

                        lcmailbody &= "Client Code " & grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, "CTERMINALID") & Environment.NewLine
                        lcmailbody &= "<p>"


                        Dim lcsubject As String
                        lcsubject = String.Empty

                        lcsubject = "Brokerage reduction approval exceeded to cut off days"

                        ' The empty branch argument makes SendMail look up the address of the
                        ' operator stored in this row's CBRUSER cell.
                        SendMail(lcsubject, lcmailbody, "", grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("CBRUSER")).ToString.Trim)

                    End If
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' After a Yes, reads every approved request (cStatusFlag Y) not yet generated and writes a
    ''' delivery file and a jobbing file to the program's start-up folder. It then flags the same
    ''' set as generated. Each run overwrites both files, because the StreamWriter is opened without
    ''' append.
    ''' </summary>
    Private Sub cmdGenerate_Click(sender As Object, e As EventArgs) Handles cmdGenerate.Click
        Dim lnretcode As Integer

        Try

            If XtraMessageBox.Show("Do You Want To Generate File ", Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                Dim lcErrorMessg As String
                Dim lcquery As String

                Dim oDataset As DataTable
                oDataset = New DataTable

                lcquery = String.Empty

                lcErrorMessg = String.Empty

                lcquery = ""
                ' Nvl turns a missing proposed code into a single space, so the later Trim gives
                ' an empty field instead of meeting DBNull.
                lcquery &= "   Select Tblldcldetails.Cterminalid, tblstockbrokcldetails.ncommonclientnumber,"

                lcquery &= "         Nvl(tblstockbrokcldetails.CDELIVERYPROPOSEDBROKCODE, ' ') as CDELIVERYPROPOSEDBROKCODE,"
                lcquery &= "         Nvl(tblstockbrokcldetails.CJOBBINGPROPOSEDBROKCODE, ' ') as CJOBBINGPROPOSEDBROKCODE"

                lcquery &= "    from tblstockbrokcldetails, Tblldcldetails"
                lcquery &= "    Where cStatusFlag = 'Y'"
                lcquery &= "    and Nvl(cFileGenerated, 'N') <> 'Y'"
                lcquery &= "    and tblstockbrokcldetails.ncommonclientnumber ="
                lcquery &= "        Tblldcldetails.ncommonclientnumber"

                oDataset = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcErrorMessg)

                If lcErrorMessg.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcErrorMessg.Substring(2), Me.Text)
                    Exit Sub
                End If


                Dim lcdeliveryFileName As String
                lcdeliveryFileName = "BrokReduDeli.txt"

                Dim lcJobbingFileName As String

                lcJobbingFileName = "BrokReduJob.txt"

                Dim swriter As New System.IO.StreamWriter(Application.StartupPath & "\" & lcdeliveryFileName)

                Dim swriterdummyline As String
                ' Each comma-separated item becomes one output line, so every request gives four
                ' BSE lines from this list and four NSE lines from the next. The C item keeps its
                ' trailing space in the output.
                swriterdummyline = "NM,C ,OU,FS"

                Dim swriterJobbingdummyline As String
                swriterJobbingdummyline = "NW,NN,OU,FS"

                Dim swriterLine As String

                ' Each line holds the UCC, the proposed code, the exchange, the item, today's date
                ' as dd/MM/yyyy and a 0, followed by a trailing comma. Example: a row with UCC A1
                ' and code D5 starts with the line A1,D5,BSE,NM, then the date, then 0 and the
                ' trailing comma.
                For lnindex As Integer = 0 To oDataset.Rows.Count - 1

                    Dim arr As String() = swriterdummyline.Split(New Char() {","c})

                    For Each part In arr

                        swriterLine = oDataset.Rows(lnindex).Item("CTERMINALID") & ","

                        swriterLine &= Trim(oDataset.Rows(lnindex).Item("CDELIVERYPROPOSEDBROKCODE")) & ","
                        swriterLine &= "BSE,"
                        swriterLine &= part & ","
                        swriterLine &= Now.Date.ToString("dd/MM/yyyy") & ","
                        swriterLine &= "0,"

                        swriter.WriteLine(swriterLine)

                    Next


                    Dim arrJobbing As String() = swriterJobbingdummyline.Split(New Char() {","c})

                    For Each partt In arrJobbing

                        swriterLine = oDataset.Rows(lnindex).Item("CTERMINALID") & ","

                        ' The NSE lines of this file also take the delivery code, so every line in
                        ' the delivery file carries that one code.
                        swriterLine &= Trim(oDataset.Rows(lnindex).Item("CDELIVERYPROPOSEDBROKCODE")) & ","
                        swriterLine &= "NSE,"
                        swriterLine &= partt & ","
                        swriterLine &= Now.Date.ToString("dd/MM/yyyy") & ","
                        swriterLine &= "0,"

                        swriter.WriteLine(swriterLine)

                    Next

                Next

                ' Closing here ends the delivery file before the jobbing file is opened.
                swriter.Flush()
                swriter.Close()

                Dim lcJobbingwriter As New System.IO.StreamWriter(Application.StartupPath & "\" & lcJobbingFileName)


                ' The jobbing file repeats the same eight lines per request, with the jobbing code
                ' on each.
                For lnindex As Integer = 0 To oDataset.Rows.Count - 1

                    Dim arr As String() = swriterdummyline.Split(New Char() {","c})

                    For Each part In arr


                        swriterLine = oDataset.Rows(lnindex).Item("CTERMINALID") & ","

                        swriterLine &= Trim(oDataset.Rows(lnindex).Item("CJOBBINGPROPOSEDBROKCODE")) & ","
                        swriterLine &= "BSE,"
                        swriterLine &= part & ","
                        swriterLine &= Now.Date.ToString("dd/MM/yyyy") & ","
                        swriterLine &= "0,"

                        lcJobbingwriter.WriteLine(swriterLine)

                    Next

                    Dim arrJobbing As String() = swriterJobbingdummyline.Split(New Char() {","c})

                    For Each partt In arrJobbing

                        swriterLine = oDataset.Rows(lnindex).Item("CTERMINALID") & ","

                        swriterLine &= Trim(oDataset.Rows(lnindex).Item("CJOBBINGPROPOSEDBROKCODE")) & ","
                        swriterLine &= "NSE,"
                        swriterLine &= partt & ","
                        swriterLine &= Now.Date.ToString("dd/MM/yyyy") & ","
                        swriterLine &= "0,"

                        lcJobbingwriter.WriteLine(swriterLine)

                    Next

                Next

                lcJobbingwriter.Flush()
                lcJobbingwriter.Close()

                ' This update repeats the select's conditions, so it flags the rows just written,
                ' and it runs only after both files are closed. If it fails, the files stay
                ' written while the rows remain unflagged, so they are picked up again on the next
                ' run.
                lcquery = ""
                lcquery &= "   Update tblstockbrokcldetails"
                lcquery &= "      Set cFileGenerated = 'Y'"
                lcquery &= "    Where ncommonclientnumber in"

                lcquery &= "          (Select tblstockbrokcldetails.ncommonclientnumber"
                lcquery &= "             from tblstockbrokcldetails, Tblldcldetails"
                lcquery &= "            Where cStatusFlag = 'Y'"
                lcquery &= "              and Nvl(cFileGenerated, 'N') <> 'Y'"
                lcquery &= "              and tblstockbrokcldetails.ncommonclientnumber ="
                lcquery &= "                  Tblldcldetails.ncommonclientnumber)"

                lnretcode = 0
                Try
                    lnretcode = LD_Execute(lcquery)
                Catch ex As Exception
                    CatchOperations(ex, Nothing)
                    Exit Sub
                End Try

                XtraMessageBox.Show("File Generated Succefully")

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns empty text for Nothing or DBNull and HTML-encodes anything else. For example, a
    ''' remark a&lt;b reads as a&amp;lt;b in the HTML mail body.
    ''' </summary>
    Private Function HtmlText(value As Object) As String
        If value Is Nothing OrElse value Is DBNull.Value Then
            Return String.Empty
        End If
        Return System.Net.WebUtility.HtmlEncode(value.ToString())
    End Function

    ''' <summary>
    ''' Finds the recipient address, takes the current operator's address as CC, and wraps the body
    ''' in a greeting and a closing. It sends through SMTP when gcEmailbysmtp is Y and through
    ''' Outlook otherwise. A blank lcBranch means lcUSerid names the recipient operator directly.
    ''' </summary>
    Public Sub SendMail(lcSubject As String, lcBodyMess As String, lcBranch As String, lcUSerid As String)

        Try

            Dim lcquery As String = String.Empty

            If String.IsNullOrWhiteSpace(lcBranch) Then

                lcquery = lcquery & " select cuseremail from tbluserlevel Where cOperator = '" & lcUSerid.Trim & "'"

            Else


                ' With a branch, the recipients are that branch's operators with cAllowDplogin Y.
                ' An AM sender narrows them to RM users and an RM sender to CH users, while BR and
                ' CH senders target every such operator.
                lcquery = lcquery & " Select cuseremail"
                lcquery = lcquery & " from tbluserlevel"
                lcquery = lcquery & " Where cOperator in (Select cOperator"
                lcquery = lcquery & " from tblccmiesubbranch"

                lcquery = lcquery & " Where cbranchcode = '" & lcBranch.Trim & "'"

                lcquery = lcquery & " and cAllowDplogin = 'Y')"

                Select Case mcDesigNation
                    Case "AM"
                        lcquery = lcquery & " and cdesignation = 'RM'"
                    Case "RM"
                        lcquery = lcquery & " and cdesignation = 'CH'"
                End Select

            End If


            Dim rsChecking As New DataTable
            Dim lcErrorMessg As String = String.Empty
            rsChecking = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcErrorMessg)

            ' A failed look-up gives Nothing, and LD_DataTable has shown its error.
            If rsChecking Is Nothing Then Exit Sub
            ' Only the first row's cuseremail becomes the To address. That value may hold several
            ' addresses, split at commas in the SMTP path and at commas or semicolons in the
            ' Outlook path.
            If Not rsChecking Is Nothing AndAlso rsChecking.Rows.Count = 0 Then
                XtraMessageBox.Show("No Email Id Found in Email Details Table", Me.Text)
                Exit Sub
            End If

            Dim lcEmailTo As String
            lcEmailTo = rsChecking.Rows(0).Item("cuseremail")


            Dim cdpo As Object


            Dim lcEmailCC As String, lncnt As Integer
            Dim lncnt2 As Integer

            ' Copies in the sender's own address, and a missing row just leaves CC empty.
            lcquery = " select cuseremail from tbluserlevel Where cOperator = '" & gcUserId.Trim.ToUpper & "'"

            rsChecking = New DataTable
            lcErrorMessg = String.Empty
            rsChecking = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcErrorMessg)


            lcEmailCC = String.Empty

            If rsChecking IsNot Nothing AndAlso rsChecking.Rows.Count > 0 Then

                lcEmailCC = rsChecking.Rows(0).Item("cuseremail")

            End If

            Dim objMail As Net.Mail.MailMessage


            Dim lobjOutlook As Outlook.Application
            Dim lobjmailitm As Object
            Dim lcEmailidfrom As String
            Dim lcarr1() As String

            objMail = New Net.Mail.MailMessage


            Dim lbemail As Boolean


            If gcEmailbysmtp = "Y" Then

                ' An empty subject is replaced by one based on the designation. Any other
                ' designation leaves the subject unset.
                If String.IsNullOrEmpty(lcSubject) Then
                    Select Case Me.mcDesigNation
                        Case "BR"
                            objMail.Subject = "Brokerage Slab Change Request LOCATON - UCC "
                        Case "AM", "RM", "CH"
                            objMail.Subject = "Brokerage Slab Change Request -UCC-LOCATION "

                    End Select
                Else
                    objMail.Subject = lcSubject
                End If


                ' The body is HTML with <p> breaks, so Environment.NewLine adds no visible line
                ' break.
                objMail.Body = "Dear Sir / Madam," & Environment.NewLine

                objMail.Body = objMail.Body & "<p>"
                objMail.Body = objMail.Body & "   " & lcBodyMess & Environment.NewLine
                objMail.Body = objMail.Body & "<p>"
                objMail.Body = objMail.Body & "<p>"
                objMail.Body = objMail.Body & "<p>"
                objMail.Body = objMail.Body & "<p>"
                objMail.Body = objMail.Body & "Thanks and Regards"

            Else

                lobjOutlook = New Outlook.Application()

                lobjmailitm = lobjOutlook.CreateItem(Outlook.OlItemType.olMailItem)

                If String.IsNullOrEmpty(lcSubject) Then
                    Select Case Me.mcDesigNation
                        Case "BR"
                            lobjmailitm.Subject = "Brokerage Slab Change Request LOCATON - UCC "
                        Case "AM", "RM", "CH"
                            lobjmailitm.Subject = "Brokerage Slab Change Request -UCC-LOCATION "

                    End Select
                Else
                    lobjmailitm.Subject = lcSubject

                End If

                lobjmailitm.htmlbody = "Dear Sir / Madam," & Environment.NewLine

                lobjmailitm.htmlbody = lobjmailitm.htmlbody & "<p>"
                lobjmailitm.htmlbody = lobjmailitm.htmlbody & "   " & lcBodyMess & Environment.NewLine
                lobjmailitm.htmlbody = lobjmailitm.htmlbody & "<p>"
                lobjmailitm.htmlbody = lobjmailitm.htmlbody & "<p>"
                lobjmailitm.htmlbody = lobjmailitm.htmlbody & "<p>"
                lobjmailitm.htmlbody = lobjmailitm.htmlbody & "<p>"
                lobjmailitm.htmlbody = lobjmailitm.htmlbody & "<p>"
                lobjmailitm.htmlbody = lobjmailitm.htmlbody & "Thanks and Regards"

            End If

            If gcEmailbysmtp = "Y" Then
                objMail.From = New Net.Mail.MailAddress(gcEmailfrom)

                ' Each comma-separated part of the stored address becomes one To recipient.
                lcarr1 = lcEmailTo.Split(",")

                For lncnt2 = 0 To lcarr1.Length - 1

                    objMail.To.Add(New Net.Mail.MailAddress(lcarr1(lncnt2)))

                Next

                objMail.IsBodyHtml = True

                If (Not String.IsNullOrWhiteSpace(lcEmailCC)) Then
                    objMail.CC.Add(New Net.Mail.MailAddress(lcEmailCC))
                End If

                ' The Using blocks dispose the message and the client after the send. EnableSsl is
                ' False, so the connection is unencrypted.
                Using objMail
                Using SmtpMail As New Net.Mail.SmtpClient()

                SmtpMail.Credentials = New System.Net.NetworkCredential(gcemailuserid, gcemailpass)
                SmtpMail.Host = gcEmailHost
                SmtpMail.Port = gnEmailPort
                SmtpMail.EnableSsl = False

                SmtpMail.Send(objMail)

                lbemail = True
                End Using
                End Using


            Else

                cdpo = lobjmailitm.Attachments

                ' Walks the address text and splits at whichever of comma or semicolon comes
                ' first. Setting lncnt to the separator's position lets Next step past it.
                ' Example: a@x,b@y;c@z gives a@x (the comma at 4 comes before the semicolon at 8),
                ' then b@y from 5 up to the semicolon, then c@z from 9 as the rest. Empty text
                ' adds no recipient, and a trailing separator ends the loop without adding an
                ' empty one.
                For lncnt = 1 To Len(lcEmailTo)

                    If InStr(lncnt, lcEmailTo, ",") > 0 AndAlso (InStr(lncnt, lcEmailTo, ";") = 0 OrElse InStr(lncnt, lcEmailTo, ",") < InStr(lncnt, lcEmailTo, ";")) Then

                        lcEmailidfrom = Mid(lcEmailTo, lncnt, InStr(lncnt, lcEmailTo, ",") - lncnt)

                        lobjmailitm.Recipients.Add(lcEmailidfrom)

                        lncnt = InStr(lncnt, lcEmailTo, ",")

                    ElseIf InStr(lncnt, lcEmailTo, ";") > 0 Then

                        lcEmailidfrom = Mid(lcEmailTo, lncnt, InStr(lncnt, lcEmailTo, ";") - lncnt)
                        lobjmailitm.Recipients.Add(lcEmailidfrom)
                        lncnt = InStr(lncnt, lcEmailTo, ";")

                    Else

                        lcEmailidfrom = Mid(lcEmailTo, lncnt)

                        lobjmailitm.Recipients.Add(lcEmailidfrom)
                        Exit For

                    End If

                Next

                ' Saves the item and then sends it through the local Outlook application.
                lobjmailitm.Save()

                lobjmailitm.Send()

            End If

        Catch ex As Exception

            CatchOperations(ex, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' Marks each selected request as rejected by the current operator with today's date and mails
    ''' the operator in its CBRUSER cell, once per row. It then reloads the grid, so rejected rows
    ''' vanish through the creject filter. No designation or stage check applies here.
    ''' </summary>
    Private Sub cmdReject_Click(sender As Object, e As EventArgs) Handles cmdReject.Click

        Try
            If grvwMain.SelectedRowsCount = 0 Then
                XtraMessageBox.Show("Select Atleast Single Record For Rejection")
                Exit Sub
            End If

            Dim lcquery As String
            lcquery = String.Empty

            Dim lcmailbody As String
            lcmailbody = String.Empty


            For lnIndex As Integer = 0 To grvwMain.RowCount - 1

                If grvwMain.IsRowSelected(lnIndex) Then
                    lcmailbody &= "Client Code " & grvwMain.GetRowCellValue(lnIndex, "CTERMINALID") & Environment.NewLine
                    lcmailbody &= "<p>"
                    ' Trunc(SysDate) stores the reject date without a time. The row key is the
                    ' same client number and request day used by the pass and auto-reject updates.
                    lcquery = " Update Tblstockbrokcldetails set crejectby = '" & gcUserId.ToUpper & "',"
                    lcquery = lcquery & " drejectdate = Trunc(SysDate) , creject = 'Y' "

                    lcquery = lcquery & " Where  NCOMMONCLIENTNUMBER = " & grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("NCOMMONCLIENTNUMBER"))
                    lcquery = lcquery & " and    To_Date(To_char(drequestdate, 'dd/MM/yyyy'),'dd/MM/yyyy') = to_Date('" & Format(grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("DREQUESTDATE")), "dd/MM/yyyy") & "','dd/MM/yyyy')"

                    Dim lcErrorMessg As String
                    lcErrorMessg = String.Empty

                    Dim lnretcode As Integer = 0
                    Try
                        lnretcode = LD_Execute(lcquery)
                    Catch ex As Exception
                        ' A failed update stops the loop. Earlier rows stay rejected and mailed,
                        ' and the grid keeps its old rows.
                        CatchOperations(ex, Nothing)
                        Exit Sub
                    End Try

                    Dim lcMessBody As String
                    lcMessBody = String.Empty

                    lcMessBody = "Brokerage Reduction has been Rejected By " & gcUserId.Trim & " For Below UCC Codes " & Environment.NewLine
                    lcMessBody &= "<p>"
                    lcMessBody &= "Client Code " & grvwMain.GetRowCellValue(lnIndex, "CTERMINALID") & Environment.NewLine

                    Dim lcSubject As String
                    lcSubject = String.Empty
                    lcSubject = "Brokerage Reduction Rejected"

                    SendMail(lcSubject, lcMessBody, "", grvwMain.GetRowCellValue(lnIndex, grvwMain.Columns("CBRUSER")).ToString.Trim)

                End If
            Next

            XtraMessageBox.Show("Brokerare Rejected Succefully")
            Dim oDataset As New DataTable
            oDataset = GetDataForPassing()
            grConMain.DataSource = oDataset

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the pending list by joining the four tables on the common client number, dropping
    ''' rows already approved, generated, auto-rejected or rejected. Branch logins get
    ''' Branchfilter's extra condition on the client's branch code. The designation then limits rows
    ''' to its stage: BR sees rows with no BR user, AM rows passed by BR but not AM, RM rows passed
    ''' by AM but not RM, and CH rows passed by RM but not CH. Any other designation gets no stage
    ''' filter. On an error it returns an empty table after showing the message.
    ''' </summary>
    Private Function GetDataForPassing() As DataTable

        Try

            Dim lcquery As String
            lcquery = String.Empty

            Dim lcErrormessage As String
            lcErrormessage = String.Empty

            lcquery = String.Empty
            lcquery &= "     Select Tblldcldetails.Cterminalid,"
            lcquery &= "            tblclmast.cclientname,"
            lcquery &= "            tblldcldpbank.cbranchcode, "
            ' Trunc removes the time, so the grid date and the later dd/MM/yyyy keys refer to the
            ' request day.
            lcquery &= "            Trunc(DREQUESTDATE) as DREQUESTDATE,"
            lcquery &= "            Tblstockbrokcldetails.Ndpholdingvalue ,"
            lcquery &= "            tblclmast.Ncommonclientnumber,"
            lcquery &= "            Tblstockbrokcldetails.Nfinalclialbalance,"
            lcquery &= "            Tblstockbrokcldetails.Nledgerbalance,"
            lcquery &= "            Tblstockbrokcldetails.Nlastfyturnover,"
            lcquery &= "            Tblstockbrokcldetails.Nlastfybrokerage,"
            lcquery &= "            Tblstockbrokcldetails.Ncurrentfyturnover,"
            lcquery &= "            Tblstockbrokcldetails.Ncurrentfybrokerage,"
            lcquery &= "            Tblstockbrokcldetails.Nchequsubmit,"
            lcquery &= "            Tblstockbrokcldetails.Nvaluechequsubmit,"
            lcquery &= "            Tblstockbrokcldetails.Nchequbounce,"
            lcquery &= "            Tblstockbrokcldetails.Dlastchequbounce,"
            lcquery &= "            Tblstockbrokcldetails.Ndeliverycurrentbrok,"
            lcquery &= "            Tblstockbrokcldetails.Njobbingcurrentbrok,"
            lcquery &= "            Tblstockbrokcldetails.Ndeliveryproposedbrok,"
            lcquery &= "            Tblstockbrokcldetails.Njobbingproposedbrok,"
            lcquery &= "            Tblstockbrokcldetails.cdeliveryproposedbrokCode,"
            lcquery &= "            Tblstockbrokcldetails.cjobbingproposedbrokCode,"
            lcquery &= "            Tblstockbrokcldetails.Cremark,"
            lcquery &= "            Tblstockbrokcldetails.Cbrremark,"
            lcquery &= "            Tblstockbrokcldetails.Cbruser,"
            lcquery &= "            Tblstockbrokcldetails.Camuser,"
            lcquery &= "            Tblstockbrokcldetails.Camremark,"
            lcquery &= "            Tblstockbrokcldetails.Crmuser,"
            lcquery &= "            Tblstockbrokcldetails.Crmremark,"
            lcquery &= "            Tblstockbrokcldetails.Cchuser,"
            lcquery &= "            Tblstockbrokcldetails.Cchremark,"
            ' A two-space placeholder column gives the grid a CAUTOREJECTED cell that
            ' grvwMain_SelectionChanged can set to Y. Nothing in the database fills it.
            lcquery &= "            '  ' as cAutoRejected   "
            lcquery &= "       From Tblstockbrokcldetails, Tblldcldetails, tblclmast,tblldcldpbank"

            lcquery &= "      Where Tblstockbrokcldetails.Ncommonclientnumber ="
            lcquery &= "            Tblldcldetails.Ncommonclientnumber"

            lcquery &= "        and Tblstockbrokcldetails.Ncommonclientnumber ="
            lcquery &= "            tblclmast.Ncommonclientnumber"

            lcquery &= "        and Tblstockbrokcldetails.Ncommonclientnumber =       tblldcldpbank.Ncommonclientnumber"

            ' Nvl with a space keeps rows whose flag is null, since comparing a null with <> would
            ' drop them.
            lcquery &= "        and Nvl(Tblstockbrokcldetails.Cstatusflag,' ') <> 'Y' "

            lcquery &= "        and Nvl(Tblstockbrokcldetails.Cfilegenerated,' ') <> 'Y'"

            lcquery &= "         and Nvl(cAutoReject, ' ') <> 'Y'"
            lcquery &= "         and Nvl(creject, ' ') <> 'Y'"
            If gLoginType = LoginType.Branch Then
                lcquery &= Branchfilter("tblclmast.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If


            Select Case mcDesigNation
                Case "BR"
                    ' Nvl(x,' ') = ' ' treats a null and a single space alike as not yet passed.
                    ' This is why each stage test pairs a blank check on its own user column with
                    ' a non-blank check on the previous stage's user column.
                    lcquery &= "      and Nvl(cBruser,' ') = ' '  "
                Case "AM"
                    lcquery &= "      and Nvl(cAmuser,' ') = ' '  "
                    lcquery &= "      and Nvl(cBruser,' ')  <> ' '  "

                Case "RM"
                    lcquery &= "      and Nvl(cRmuser,' ') = ' '  "
                    lcquery &= "      and Nvl(cAmuser,' ')  <> ' '  "

                Case "CH"
                    lcquery &= "      and Nvl(cChuser,' ') = ' '  "
                    lcquery &= "      and Nvl(cRmuser,' ')  <> ' '  "

            End Select

            Dim lds As New DataTable

            lds = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcErrormessage)

            If lcErrormessage.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrormessage.Substring(2), Me.Text)
                Return New DataTable
            End If
            Return lds

        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Return New DataTable
        End Try

    End Function
End Class
