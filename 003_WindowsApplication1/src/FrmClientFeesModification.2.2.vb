' Lets a user choose a client and edit that client's NSDL and CDSL fee-code periods in two grids,
' then save or transmit them. Toolbar clicks become the form's Edit, Save, Browse, Find and Exit
' events. Browse, Find and the navigator load a client by common client number, and Edit unlocks
' the grids and sets mcUact to "U". Saving writes each grid that has rows to a CSV file, sends it
' with Ftptransfer and passes its name to ZENSATRO.sp_feesmodification. Load, Browse, Find and
' Edit turn the Transmit button off, and only a successful save turns it back on, so a transmit
' always follows a save. Text comparison mode makes every string comparison here case-insensitive.
Option Compare Text
Imports CCMService
Imports CCMService.Entity
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Partial Public Class FrmClientFeesModification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    Friend moldToolBar As New LDToolBar
    Friend moldCommonFunction As New LDcommonFunctions
    ''' <summary>
    ''' Rows of clients that the navigator steps through, read by Load and the navigator buttons;
    ''' each row must carry ncommonclientnumber.
    ''' </summary>
    Dim moDtDataNavigator As New DataTable
    Dim moccmToolTip As New CCMToolTipCtrl
    Dim RepoNSDLFeesDetails As New RepositoryItemGridLookUpEdit()
    ''' <summary>
    ''' Lookup editor for CDSL fee codes, filled in edit mode and attached to the CDSL grid's first
    ''' column.
    ''' </summary>
    Dim RepoCDSLFeesDetails As New RepositoryItemGridLookUpEdit()
    ''' <summary>
    ''' Common client number sent to the stored procedure on every save.
    ''' </summary>
    Dim mcCommonClient As String = ""
    ''' <summary>
    ''' Common client number picked in Find, used to reload both grids and the client details.
    ''' </summary>
    Dim CommonClient As String = ""
    ''' <summary>
    ''' Names of the CSV files written by the latest save; each save sets them again.
    ''' </summary>
    Dim lFileNSDLFees As String = ""
    Dim lFileCDSLFees As String = ""
    ''' <summary>
    ''' Shows the loading wait form before InitializeComponent runs; Load hides it once the first
    ''' record is displayed.
    ''' </summary>
    Public Sub New()

        WaitForm.Instance("Loading...", Me) = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Cancels every close request while mbClose is False; FrmExit sets it to True after the user
    ''' confirms, so that path lets the close through.
    ''' </summary>
    Private Sub FrmClientFeesModification_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mbClose = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub FrmClientFeesModification_FrmBrowse() Handles Me.FrmBrowse
        Dim lcBrowseClientNo As String
        Dim lsArray() As String
        Dim myAddDel As New FrmCommonBrowse
        lcBrowseClientNo = ""
        ' Oracle query: decode turns status codes into labels, and the (+) outer joins keep
        ' clients that lack CDSL or NSDL details, showing blanks there. Only transmitted clients
        ' not of account type 1 are listed.
        lcBrowseClientNo &= " select tblclmast.ncommonclientnumber as ""Common Client Number"","
        lcBrowseClientNo &= " tblclmast.cclientcode as ""Client Code"","
        lcBrowseClientNo &= " tblclmast.cclientname as ""Client Name"","
        lcBrowseClientNo &= " decode(tblclmast.cclientstatus,'T','Transmitted','A','Active')       as ""Status"","
        lcBrowseClientNo &= " tblaccounttype.caccountdesc as ""Account Type"","
        lcBrowseClientNo &= " tblcdslcldetails.cclientboid as ""CDSL Client Code"","
        lcBrowseClientNo &= " tblnsdlcldetails.cclientboid as ""NSDL Client Code"""
        lcBrowseClientNo &= " from tblclmast,tblaccounttype,tblcdslcldetails,tblnsdlcldetails"
        lcBrowseClientNo &= " where tblclmast.naccounttype = tblaccounttype.naccounttype"
        lcBrowseClientNo &= " and tblclmast.ncommonclientnumber=tblcdslcldetails.ncommonclientnumber(+)"
        lcBrowseClientNo &= " and tblclmast.ncommonclientnumber=tblnsdlcldetails.ncommonclientnumber(+)"
        lcBrowseClientNo &= " and tblaccounttype.naccounttype <> 1"
        lcBrowseClientNo &= " and tblclmast.cclientstatus = 'T'"

        ' Branch users see only their own branch's clients; the filter text is appended to the
        ' where clause.
        If gLoginType = LoginType.Branch Then
            lcBrowseClientNo &= (Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE"))
        End If

        With myAddDel
            .pcBrowFormCap = "Browse : Client Fees Modification"
            .pcBrowQuery = lcBrowseClientNo
            ' One width per selected column, seven in all.
            .pcColWidth = "100,100,100,100,100,100,100"
            .ShowDialog()
        End With


        ' The first comma-separated field of the returned row is the common client number; an
        ' empty return leaves the current record shown.
        lsArray = Split(myAddDel.pcBrowRetString, ",")
        If myAddDel.pcBrowRetString <> "" Then
            DisplayRecords(lsArray(0))
        End If
        ' Transmit stays off until the newly shown client has been saved.
        btnTransmitInLD.Enabled = False
    End Sub

    Private Sub FrmClientFeesModification_FrmEdit() Handles Me.FrmEdit
        Dim lcSqlQuery As String = ""
        Dim lcErrMsg As String = ""
        Dim lcDtClient As New DataTable
        lcSqlQuery &= " select tblclmast.cclientcode,tblclmast.cclientstatus"
        lcSqlQuery &= " from tblclmast"
        lcSqlQuery &= " where tblclmast.cclientstatus in ('A', 'T')"
        ' Quotes in the typed client code are doubled so they stay inside the SQL literal; editing
        ' is allowed only if that code exists with status A or T.
        lcSqlQuery &= " and tblclmast.cclientcode = '" & Replace(Me.cTxtClientCode.Text, "'", "''") & "'"
        lcDtClient = LD_DataTable(lcSqlQuery, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)
        If lcDtClient.Rows.Count > 0 Then
            ' In edit mode the navigator is locked so the record cannot change mid-edit, both
            ' grids become editable, and the Exit item is disabled.
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Edit")
            dnFillDisplay.Enabled = False
            grVwNSDLFeesDetails.OptionsBehavior.Editable = True
            grVwCDSLFeesDetails.OptionsBehavior.Editable = True
            For Each Barbutton In LDBarManager.Items
                If Barbutton.name = "Exit" Then
                    Barbutton.enabled = False
                End If
            Next
            '==============================================================================
            'Set Properties of Checkbox of Delete Column
            '==============================================================================
            Dim lcErrorMEssage As String = ""
            Dim lcSql As String = ""
            ' The delete check boxes store decimals: 1 when ticked, and 0 when cleared, grayed or
            ' null; the NSDL grid's delete handler later compares that value's text with "1".
            With repochkcdslfeedel
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = 0
                .NullText = 0D
            End With
            With repochknsdlfeedel
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = 0
                .NullText = 0D
            End With
            ' NSDL fee codes come from GetRepoNsdlFeesCode; CDSL codes are queried below.
            Call GetRepoNsdlFeesCode()
            btnTransmitInLD.Enabled = False

            '===================================================================================
            'Load the Cdsl Fees Lookup
            '==================================================================================

            RepoCDSLFeesDetails.NullText = " "
            Dim lcdtCDSLFees As DataTable = Nothing
            lcSql = ""
            lcSql &= "SELECT DISTINCT DPCDSL.TBLCLIENTFEE.CFEESMAINCODE as ""Fees Code"" "
            ' Distinct fee codes are read over the CMCDSLLINK database link, using Oracle's
            ' table@link syntax.
            lcSql &= "FROM DPCDSL.TBLCLIENTFEE@CMCDSLLINK "
            lcdtCDSLFees = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrorMEssage)
            ' The lookup is attached to the CDSL grid's first column only when codes come back;
            ' otherwise that column keeps its current editor.
            If lcdtCDSLFees IsNot Nothing Then
                If lcdtCDSLFees.Rows.Count > 0 Then
                    With RepoCDSLFeesDetails
                        .DisplayMember = "Fees Code"
                        .ValueMember = "Fees Code"
                        .DataSource = lcdtCDSLFees.DefaultView
                        ' Space closes the drop-down, and hiding the text box means a code is
                        ' chosen from the list rather than typed.
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    grVwCDSLFeesDetails.Columns(0).ColumnEdit = RepoCDSLFeesDetails
                End If
            End If
            ' Marks update mode; the column-focus handler and the F10 key handling both check this
            ' flag.
            mcUact = "U"
        Else
            XtraMessageBox.Show("You cannot Edit this Record. Record is not active or Transmitted", "ZENSATRO - Client Fees Modification")
        End If
    End Sub
    ''' <summary>
    ''' After confirmation, sets mbClose so FormClosing allows the close, and re-enables the main
    ''' menu items before closing.
    ''' </summary>
    Private Sub FrmClientFeesModification_FrmExit() Handles Me.FrmExit
        If XtraMessageBox.Show(" Do You want to Exit this Form ?", "ZENSATRO - Client Fees Modification", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mbClose = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuClientFeesMidification.Enabled = True
            End With
            Close()
        End If
    End Sub
    Private Sub FrmClientFeesModification_FrmFind() Handles Me.FrmFind
        Try
            Dim lsArray() As String
            Dim myfind As New frmCommonSearch
            pHelpon = "Client"
            myfind.ShowDialog()
            ' The search returns one row joined with ¥: field 0 is the client code, 1 the name, 3
            ' the account type and 4 the common client number; field 2 is not used here.
            lsArray = Split(myfind.pcSearchRetString, "¥")
            If myfind.pcSearchRetString <> "" Then
                CommonClient = lsArray(4).ToString()
                cTxtClientCode.Text = lsArray(0)
                cTxtClientName.Text = lsArray(1)
                cTxtAccountType.Text = lsArray(3)
                ShowNSDLGrid(CommonClient)
                ShowCDSLGrid(CommonClient)
                GetClientDetails(CommonClient)
                ' Keeps the navigator in step with the found record.
                dnFillDisplay.Position = myfind.pnNetPosition
            End If
            btnTransmitInLD.Enabled = False
        Catch ex As Exception
            Dim objerror As Object = ex
            CatchOperations(objerror, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Save and Transmit share onsave; the flag reaches the procedure's ictransmit parameter as N
    ''' or Y.
    ''' </summary>
    Private Sub FrmClientFeesModification_FrmSave() Handles Me.FrmSave
        Call onsave("N"c)
    End Sub
    Private Sub btnTransmitInLD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransmitInLD.Click
        Call onsave("Y"c)
    End Sub

    Private Sub onsave(ByVal lcldtransmit As Char)
        ' Both files share one name built from GetRandomFileName, the current date as eight
        ' day-month-year digits, and .csv. Only the NSDLFees or CDSLFees prefix differs, so one
        ' save produces a matching pair.
        Dim lcFileName As String = GetRandomFileName()
        lcFileName = lcFileName & Format(Now, "ddMMyyyy") & ".csv"
        Dim lcResultNsdl As String = ""
        Dim lcResultCdsl As String = ""
        lFileNSDLFees = "NSDLFees" & lcFileName
        lFileCDSLFees = "CDSLFees" & lcFileName
        ' The NSDL writer is opened before the row check, so the file is created even when the
        ' NSDL grid is empty.
        Dim myFile As New StreamWriter(gcLocalOutPutFolder & "\" & lFileNSDLFees, False, System.Text.Encoding.Default)
        Dim lcLine As String

        If grVwNSDLFeesDetails.RowCount > 0 Then
            With grVwNSDLFeesDetails
                ' Each row becomes fee code, from-date and to-date separated by commas, read by
                ' field name; values are joined as text, so dates appear in their string form.
                For lcRow As Integer = 0 To .RowCount - 1
                    lcLine = ""
                    lcLine &= .GetRowCellValue(lcRow, "CFEESMAINCODE") & ","
                    lcLine &= .GetRowCellValue(lcRow, "DFROMDATE") & ","
                    lcLine &= .GetRowCellValue(lcRow, "DTODATE")
                    myFile.WriteLine(lcLine)
                Next
                ' A line of four commas follows the last row.
                myFile.WriteLine(",,,,")
                myFile.Close()
            End With
            ' The file is sent with Ftptransfer before the procedure runs; the procedure receives
            ' only the file name and gcOutputfolder, not the local path.
            Call Ftptransfer(gcLocalOutPutFolder, lFileNSDLFees)
            Dim NSDLCldetails As ArrayList = New ArrayList
            ' Parameters are ¥-separated strings. Oresult, marked O, receives the result string
            ' checked below. The others, marked I, pass the fixed action U, the client, the file,
            ' the folder, the depository and the transmit flag.
            NSDLCldetails.Add("Oresult¥O¥C¥")
            NSDLCldetails.Add("icuact¥I¥C¥U")
            NSDLCldetails.Add("incommonclientnumber¥I¥C¥" & mcCommonClient)
            NSDLCldetails.Add("icfilename¥I¥C¥" & lFileNSDLFees)
            NSDLCldetails.Add("icfiledir¥I¥C¥" & gcOutputfolder)
            NSDLCldetails.Add("icoption¥I¥C¥NSDL")
            NSDLCldetails.Add("ictransmit¥I¥C¥" & lcldtransmit)
            lcResultNsdl = LD_ExecProcedure("ZENSATRO.sp_feesmodification", NSDLCldetails, gcUserId, gcUserPass, gcDataString(0), 1)

            ' Both grids are locked once the NSDL file is submitted, whatever the result.
            grVwNSDLFeesDetails.OptionsBehavior.Editable = False
            grVwCDSLFeesDetails.OptionsBehavior.Editable = False

        End If


        If grVwCDSLFeesDetails.RowCount > 0 Then
            myFile = New StreamWriter(gcLocalOutPutFolder & "\" & lFileCDSLFees, False, System.Text.Encoding.Default)
            With grVwCDSLFeesDetails
                For lcRow As Integer = 0 To .RowCount - 1
                    lcLine = ""
                    ' The CDSL grid is read by column name rather than by field name.
                    lcLine &= .GetRowCellValue(lcRow, .Columns("Fees Code")) & ","
                    lcLine &= .GetRowCellValue(lcRow, .Columns("From Date")) & ","
                    lcLine &= .GetRowCellValue(lcRow, .Columns("To Date"))
                    myFile.WriteLine(lcLine)
                Next
                myFile.WriteLine(",,,,")
                myFile.Close()
            End With
            Call Ftptransfer(gcLocalOutPutFolder, lFileCDSLFees)
            Dim CDSLCldetails As ArrayList = New ArrayList
            CDSLCldetails.Add("Oresult¥O¥C¥")
            CDSLCldetails.Add("icuact¥I¥C¥U")
            CDSLCldetails.Add("incommonclientnumber¥I¥C¥" & mcCommonClient)
            CDSLCldetails.Add("icfilename¥I¥C¥" & lFileCDSLFees)
            CDSLCldetails.Add("icfiledir¥I¥C¥" & gcOutputfolder)
            CDSLCldetails.Add("icoption¥I¥C¥CDSL")
            CDSLCldetails.Add("ictransmit¥I¥C¥" & lcldtransmit)
            lcResultCdsl = LD_ExecProcedure("ZENSATRO.sp_feesmodification", CDSLCldetails, gcUserId, gcUserPass, gcDataString(0), 1)

            grVwCDSLFeesDetails.OptionsBehavior.Editable = False
            grVwCDSLFeesDetails.OptionsBehavior.Editable = False

        End If

        ' Leaving edit mode below needs a result starting with "99" from the one depository saved,
        ' or from either of the two; otherwise a message shows and the form stays in edit mode.
        ' Substring(3) drops the two-character code and the character after it.
        If lcResultNsdl <> "" And lcResultCdsl <> "" Then
            If lcResultCdsl.Substring(0, 2) <> "99" And lcResultNsdl.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcResultCdsl.Substring(3), "ZENSATRO - Client Fees Modification")
                Exit Sub
            Else
                XtraMessageBox.Show(lcResultCdsl.Substring(3), "ZENSATRO - Client Fees Modification")
            End If
        ElseIf lcResultNsdl <> "" Then
            If lcResultNsdl.Substring(0, 2) = "99" And lcResultCdsl = "" Then
                XtraMessageBox.Show(lcResultNsdl.Substring(3), "ZENSATRO - Client Fees Modification")
            Else
                XtraMessageBox.Show(lcResultNsdl.Substring(3), "ZENSATRO - Client Fees Modification")
                Exit Sub
            End If
        ElseIf lcResultCdsl <> "" Then
            If lcResultCdsl.Substring(0, 2) = "99" And lcResultNsdl = "" Then
                XtraMessageBox.Show(lcResultCdsl.Substring(3), "ZENSATRO - Client Fees Modification")
            Else
                XtraMessageBox.Show(lcResultCdsl.Substring(3), "ZENSATRO - Client Fees Modification")
                Exit Sub
            End If
        End If

        ' Runs only when the result checks above allow it: edit mode ends, the navigator is
        ' unlocked and Transmit becomes available. If neither grid has rows, both results stay
        ' empty and this runs with no message.
        mcUact = ""
        moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
        dnFillDisplay.Enabled = True
        moldToolBar.LD_EnableDisableToolBar(LDBarManager, "ZENSATRO - Client Fees Modification")
        btnTransmitInLD.Enabled = True

    End Sub


    ''' <summary>
    ''' Computes the target from the navigator's current position: at position 3, Next gives 4 and
    ''' Prev gives 2, while First and Last jump to the ends of moDtDataNavigator.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Dim lcnBeginPos As Integer = dnFillDisplay.Position
        If e.Button.ButtonType = NavigatorButtonType.First Then
            lcnBeginPos = 0
        ElseIf e.Button.ButtonType = NavigatorButtonType.Next Then
            lcnBeginPos = lcnBeginPos + 1
        ElseIf e.Button.ButtonType = NavigatorButtonType.Prev Then
            lcnBeginPos = lcnBeginPos - 1
        ElseIf e.Button.ButtonType = NavigatorButtonType.Last Then
            lcnBeginPos = moDtDataNavigator.Rows.Count - 1
        End If

        ' An out-of-range target, such as Prev at 0 giving -1, is ignored and the current client
        ' stays shown.
        If lcnBeginPos >= 0 And lcnBeginPos < moDtDataNavigator.Rows.Count Then
            DisplayRecords(moDtDataNavigator.Rows(lcnBeginPos)("ncommonclientnumber"))
        End If
    End Sub
    ''' <summary>
    ''' Escape always calls GetRefresh; F10 opens the quick search only outside insert and update
    ''' modes.
    ''' </summary>
    Private Sub FrmClientFeesModification_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            GetRefresh()
        End If
        If mcUact = "I" Or mcUact = "U" Then
        Else
            If e.KeyCode = Keys.F10 Then
                ' The quick search receives the current mode through pAddinfo and the ClientFees
                ' option, and opens as a child of the main menu window.
                pAddinfo = mcUact
                Dim myCommonSearch = New frmQuickSearch
                myCommonSearch.SendToBack()
                myCommonSearch.mcloption = "ClientFees"
                myCommonSearch.MdiParent = frmMenu
                BringToFront()
                myCommonSearch.Show()
            End If
        End If
    End Sub


    Private Sub FrmClientFeesModification_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Left = 0
        Top = 0
        Dim lcArryToolb As New ArrayList
        ' Each entry is a caption, with & before its access key, followed by $ and a number passed
        ' to LD_ToolBar.
        lcArryToolb.Add("&Edit" & "$1")
        lcArryToolb.Add("&Save" & "$1")
        lcArryToolb.Add("&Browse" & "$3")
        lcArryToolb.Add("&Find" & "$4")
        lcArryToolb.Add("E&xit" & "$5")
        moldToolBar.LD_ToolBar(Me, LDBarManager, Bar1, lcArryToolb)
        FillDnDisplay()
        moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
        moldCommonFunction.LD_EnableChange(Me, False)
        ' Shows the first navigator row, so the list filled by FillDnDisplay must not be empty;
        ' otherwise Rows(0) fails.
        DisplayRecords(moDtDataNavigator.Rows(0)("ncommonclientnumber").ToString)
        GetRepoNsdlFeesCode()
        ' Closes the wait form opened in the constructor.
        WaitForm.Instance("Loading...", Nothing) = False
        btnTransmitInLD.Enabled = False
    End Sub

    ''' <summary>
    ''' Routes toolbar clicks to the form events by item name; under text comparison, names match
    ''' regardless of case.
    ''' </summary>
    Private Sub LDBarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        If e.Item.Name = "Edit" Then
            RaiseEvent FrmEdit()
        ElseIf e.Item.Name = "Save" Then
            RaiseEvent FrmSave()
        ElseIf e.Item.Name = "Browse" Then
            RaiseEvent FrmBrowse()
        ElseIf e.Item.Name = "Find" Then
            RaiseEvent FrmFind()
        ElseIf e.Item.Name = "Exit" Then
            RaiseEvent FrmExit()
        End If
    End Sub

    ''' <summary>
    ''' Removes a row whose Delete box was ticked, after confirmation, but only if it is the last
    ''' row and the grid holds more than one. The row focused after the deletion gets the open-ended
    ''' to-date, so the remaining last period runs on.
    ''' </summary>
    Private Sub grVwNSDLFeesDetails_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwNSDLFeesDetails.CellValueChanged
        Try
            ' RowCount is turned into text and compared with numbers through VB's implicit
            ' conversion; with 3 rows, only handle 2 can be deleted.
            If grVwNSDLFeesDetails.GetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, "Delete").ToString = "1" And grVwNSDLFeesDetails.RowCount.ToString() <> 1 Then
                If grVwNSDLFeesDetails.FocusedRowHandle = (grVwNSDLFeesDetails.RowCount.ToString() - 1) Then
                    If XtraMessageBox.Show("Do You want to Delete this Record", "ZENSATRO - Client Fees Modification", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        grVwNSDLFeesDetails.DeleteRow(grVwNSDLFeesDetails.FocusedRowHandle)
                        grVwNSDLFeesDetails.SetFocusedRowCellValue("DTODATE", "31-12-2999")
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception goes to CatchOperations with no owner form.
            Dim objerror As Object = ex
            CatchOperations(objerror, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills dates for a row as the user moves across its columns in edit mode, once a fee code is
    ''' present. A missing from-date follows the previous row, and a missing to-date becomes
    ''' 31/12/2999.
    ''' </summary>
    Private Sub grVwNSDLFeesDetails_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwNSDLFeesDetails.FocusedColumnChanged
        Try
            Dim lcDate As DateTime
            ' Does nothing while mcUact is empty, that is, outside edit mode.
            If mcUact = "" Then Exit Sub
            Dim lnCurrentRow = grVwNSDLFeesDetails.FocusedRowHandle
            With grVwNSDLFeesDetails
                If IsDBNull(.GetRowCellValue(lnCurrentRow, "CFEESMAINCODE")) = False Then
                    If IsDBNull(.GetRowCellValue(lnCurrentRow, "DFROMDATE")) = True Then

                        ' When the previous row has a to-date, the new row starts the day after
                        ' it, e.g. a to-date of 31/03 gives a from-date of 01/04, with no time of
                        ' day.
                        If lnCurrentRow > 0 AndAlso (.GetRowCellValue(lnCurrentRow - 1, "DTODATE")).ToString < "31/12/2999" Then
                            ' The check above compares the previous to-date's text with
                            ' "31/12/2999" in text sort order, not as dates. A previous row still
                            ' holding that open-ended value gives no follow-on from-date.
                            .OptionsBehavior.Editable = True
                            lcDate = .GetRowCellValue(lnCurrentRow - 1, "DTODATE")
                            lcDate = lcDate.AddDays(1)
                            .SetRowCellValue(lnCurrentRow, "DFROMDATE", lcDate.Date)
                        End If
                    End If
                    If IsDBNull(.GetRowCellValue(lnCurrentRow, "DTODATE")) = True Then
                        .SetRowCellValue(lnCurrentRow, "DTODATE", "31/12/2999")
                    End If

                    ' Validates the active cell editor after the dates are filled.
                    .ValidateEditor()
                End If
            End With
        Catch ex As Exception
            Dim objerror As Object = ex
            CatchOperations(objerror, Nothing)
        End Try
    End Sub

End Class
