' Maintains holiday records for one of three data sources, chosen by nHolidayindex (1, 2 or 3),
' each read through its own database link and written through a single stored procedure. Toolbar
' clicks raise private events. Their handlers move the form between a browse state and an insert,
' update or delete state held in mcUact, and each one branches on nHolidayindex for its role
' check, SQL and captions. moDatatable holds the date and firm keys behind the record navigator,
' the main grid lists every holiday, and DisplayRecords loads one record plus the firms sharing
' its date. Option Compare Text makes every string = here case-insensitive, including the
' toolbar-name and mcUact checks.
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid


Public Class frmHolidayMaster

    '--------------------------------------------------------------
    Private moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Key rows behind dnFillDisplay, as FillDNFillDisplay selects them: column 0 is the holiday
    ''' date and column 1 the firm number or DP ID. Navigator positions are used directly as row
    ''' indexes into this table.
    ''' </summary>
    Private moDatatable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Stays False until the Exit handler is confirmed, so FormClosing cancels every other attempt
    ''' to close the window.
    ''' </summary>
    Dim mbFormClose As Boolean
    ''' <summary>
    ''' These events are raised only from brMainMenu_ItemClick, and each is handled by a
    ''' frmHolidayMaster_* method in this class.
    ''' </summary>
    Private Event frmSave()
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmDelete()
    Private Event frmExit()
    Private Event frmBrowse()
    Private Event frmExcel()
    Private Event frmSearch()
    ''' <summary>
    ''' Selects the data source (1, 2 or 3). Every handler branches on it for role names, SQL,
    ''' captions and stored-procedure input. Load reads it, so the caller sets it before the form is
    ''' shown.
    ''' </summary>
    Public nHolidayindex As Integer
    ''' <summary>
    ''' Set True by a click in the firm grid, so that the next DisplayRecords keeps the current firm
    ''' list instead of re-querying it. DisplayRecords resets it at its end, and the navigator
    ''' clears it before each display.
    ''' </summary>
    Dim mbcalledbyfirm As Boolean = False
    ''' <summary>
    ''' Action code: "I" after Add, "U" after Edit, "D" just before a delete, and empty after
    ''' refreshForm. It is sent to the stored procedure as icuact, and while it is "I" or "U" the
    ''' grid clicks and P/N key navigation do nothing.
    ''' </summary>
    Dim mcUact As String
    ''' <summary>
    ''' Holiday date text remembered after a successful insert or update. While it is non-empty,
    ''' refreshForm shows this date, with no firm filter, instead of the navigator's row. Only
    ''' OnSave assigns it.
    ''' </summary>
    Dim mcholiday As String = ""
    ''' <summary>
    ''' Navigator position saved across the reload in refreshForm, so the same index is restored
    ''' afterwards.
    ''' </summary>
    Dim mnrecpos As Integer = 0
    Dim mcfirmno As String = ""
    '--------------------------------------------------------------

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    '-------------------------------------------------------------------------------
    Private Sub frmHolidayMaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only frmExit sets mbFormClose, so the window closes only through the Exit toolbar item
        ' after confirmation.
        If mbFormClose = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmHolidayMaster_frmAdd() Handles Me.frmAdd
        Try
            ' Each source has its own add role. A failed check ends the handler before any control
            ' or state changes.
            If nHolidayindex = 1 Then
                If Not Checkrole("LDHolidayMasterAdd", "") Then
                    Exit Sub
                End If
            ElseIf nHolidayindex = 2 Then
                If Not Checkrole("CDSLHolidayMasterAdd", "") Then
                    Exit Sub
                End If
            ElseIf nHolidayindex = 3 Then
                If Not Checkrole("NSDLHolidayMasterAdd", "") Then
                    Exit Sub
                End If
            End If

            ' Clears and unlocks the editors. mcUact "I" then makes frmSave validate firm and
            ' date, and makes the stored procedure receive an insert.
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, True)

            mcUact = "I"
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")

            ' Refresh and Exit stay disabled until refreshForm enables all items except Save
            ' again.
            For Each item In brMainMenu.Items
                If item.name = "Refresh" Or item.name = "Exit" Then item.enabled = False
            Next

            ' The firm list for the previous date is dropped and the navigator locked, so no other
            ' record can be loaded over the entry being typed.
            grConFirmDetail.DataSource = Nothing
            dnFillDisplay.Enabled = False
            ' The firm combo is shown only while adding; refreshForm hides it again.
            ccboFirmnumber.Visible = True

            ' Holiday and last-modified dates default to today. Operator and financial year come
            ' from the session globals and are locked.
            ddpHolidayDate.DateTime = Format(Today, "dd/MM/yyyy")
            ddplastmodified.DateTime = Format(Today, "dd/MM/yyyy")
            ddplastmodified.Enabled = False
            ctxtfinyear.Text = gcFinancialyear
            ctxtOperator.Text = gcUserId
            ctxtOperator.Enabled = False
            ctxtfinyear.Enabled = False
            ccboFirmnumber.Focus()
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmHolidayMaster_frmBrowse() Handles Me.frmBrowse
        Dim lcfrmBrowse As New FrmCommonBrowse
        Try
            Dim lsgrpBrowRetString() As String
            Dim lcSql As String

            ' Each branch sets the query shown in the browse dialog and pcBrowseInputString, which
            ' lists the date column before the firm column. That is the same order in which the
            ' returned string is split below.
            If nHolidayindex = 1 Then
                lcSql = ""
                ' decode maps nsegment 0 to 3 to the same market names that the leHolidayMarket
                ' lookup uses.
                lcSql = lcSql & " Select dholiday as ""Holiday"",cfirmnumber as ""Firm Number"",cdescription as ""Description"",decode(nsegment,0,'All Market',1,'Capital Market',2,'Commodity Market',3,'Currency Market') as ""Segment"" "
                lcSql = lcSql & " From ldbo.tblholidaymaster@cmldlink "
                lcSql = lcSql & "order by dholiday "
                lcfrmBrowse.pcBrowseInputString = "dholidaydate,cfirmnumber"
            ElseIf nHolidayindex = 2 Then
                lcSql = ""
                lcSql = lcSql & " select tblholiday.dholidaydate as ""Holiday"",tblcompany.ndpid as ""DP ID"",tblholiday.cholidaydescription as ""Description"",tblholiday.coperator as ""Operator"",dlastmodifieddate as ""Last Modified Date"""
                lcSql = lcSql & " from tblholiday@cmcdsllink, tblcompany@cmcdsllink "
                lcSql = lcSql & " where tblholiday.nfirmnumber = tblcompany.nfirmnumber "
                lcfrmBrowse.pcBrowseInputString = "dholidaydate,ndpid"

            ElseIf nHolidayindex = 3 Then
                lcSql = ""
                lcSql = lcSql & " select tblholiday.dholidaydate as ""Holiday"",tblcompany.cdpid as ""DP ID"",tblholiday.cholidaydescription as ""Description"",tblholiday.coperator as ""Operator"",dlastmodifieddate as ""Last Modified Date"""
                lcSql = lcSql & " from tblholiday@cmnsdllink, tblcompany@cmnsdllink "
                lcSql = lcSql & " where tblholiday.nfirmnumber = tblcompany.nfirmnumber "
                lcfrmBrowse.pcBrowseInputString = "dholidaydate,cdpid"
            End If


            With lcfrmBrowse
                .pcBrowFormCap = Me.Text
                .Width = 400
                .grvwBrowse.OptionsView.ColumnAutoWidth = False
                .pcBrowQuery = lcSql
                .grvwBrowse.OptionsView.ShowAutoFilterRow = True
                .StartPosition = FormStartPosition.Manual
                .Location = New Point(200, 200)
                .mbmultivalue = True
                .ShowDialog(Me)

                ' An empty return string means the dialog closed without a choice, so the form is
                ' left unchanged.
                If .pcBrowRetString = String.Empty Then
                    Exit Sub
                End If

                ' The returned pair is read as date then firm. For example, "dd/mm/yyyy,F01" gives
                ' date "dd/mm/yyyy" and firm "F01".
                lsgrpBrowRetString = Split(lcfrmBrowse.pcBrowRetString, ",")
                If lsgrpBrowRetString.Count > 0 Then
                    DisplayRecords(lsgrpBrowRetString(0), lsgrpBrowRetString(1))
                End If
                ' Moving the navigator also focuses the matching main-grid row through
                ' dnFillDisplay_PositionChanged.
                dnFillDisplay.Position = .pnNetPosition
            End With
        Catch ex As Exception : CatchOperations(ex, Me)
        Finally
            ' Disposed in Finally, so the dialog is released after an early Exit Sub or an error
            ' as well.
            lcfrmBrowse.Dispose()
        End Try
    End Sub

    Private Sub frmHolidayMaster_frmDelete() Handles Me.frmDelete
        Try
            ' Each source has its own delete role; without it nothing happens.
            If nHolidayindex = 1 Then
                If Not Checkrole("LDHolidayMasterDel", "") Then
                    Exit Sub
                End If
            ElseIf nHolidayindex = 2 Then

                If Not Checkrole("CDSLHolidayMasterDel", "") Then
                    Exit Sub
                End If
            ElseIf nHolidayindex = 3 Then

                If Not Checkrole("NSDLHolidayMasterDel", "") Then
                    Exit Sub
                End If
            End If

            ' A blank date means no record is loaded. On confirmation the delete goes straight to
            ' OnSave with mcUact "D", bypassing frmSave's validation and its Yes/No/Cancel prompt.
            If Not (ddpHolidayDate.Text.Trim = "") Then
                If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    mcUact = "D"
                    OnSave()
                End If
            Else
                XtraMessageBox.Show("Data does not Exists for Deletion", "ZENSATRO - " & Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmHolidayMaster_frmEdit() Handles Me.frmEdit
        Try
            '----------------------------------
            If nHolidayindex = 1 Then
                If Not Checkrole("LDHolidayMasterEdit", "") Then
                    Exit Sub
                End If
            ElseIf nHolidayindex = 2 Then
                If Not Checkrole("CDSLHolidayMasterEdit", "") Then
                    Exit Sub
                End If
            ElseIf nHolidayindex = 3 Then
                If Not Checkrole("NSDLHolidayMasterEdit", "") Then
                    Exit Sub
                End If
            End If
            '----------------------------------

            If moDatatable.Rows.Count > 0 Then
                ' Editing needs at least one key row. In edit the holiday date is locked. The firm
                ' combo is locked as well, except for index 1, where it stays editable.
                mcUact = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                ddpHolidayDate.Enabled = False
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                For Each item In brMainMenu.Items
                    If item.name = "Refresh" Or item.name = "Exit" Then item.enabled = False
                Next
                dnFillDisplay.Enabled = False
                ddplastmodified.Enabled = False
                If Not nHolidayindex = 1 Then
                    ccboFirmnumber.Enabled = False
                End If
                ctxtfinyear.Enabled = False
                ctxtDescription.Focus()
            Else
                XtraMessageBox.Show("No Holiday Details Exist", "ZENSATRO -" & Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmHolidayMaster_frmExcel() Handles Me.frmExcel
        Try
            ' Exports the main holiday grid view through the shared spreadsheet form.
            FrmSpreadSheet.ShowDocument(grvwHoliday, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmHolidayMaster_frmExit() Handles Me.frmExit
        Try
            ' On confirmation it does four things in order. It sets mbFormClose so FormClosing
            ' lets Close through, releases the helper objects, and enables the main-menu entries,
            ' including all three holiday master items. Only then does it close the form.
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                mbFormClose = True
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDatatable = Nothing
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuLDHolidayMaster.Enabled = True
                    .mnuCDSLHolidayMaster.Enabled = True
                    .mnuNSDLHolidayMaster.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmHolidayMaster_frmSave() Handles Me.frmSave
        Try
            ' Only inserts are validated here. Updates go straight to the save prompt.
            If mcUact = "I" Then
                ccboFirmnumber.Focus()
                If ccboFirmnumber.Text = String.Empty Then
                    XtraMessageBox.Show("Firm number not be left blank", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub
                End If
                If ddpHolidayDate.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Holiday Can Not be left blank", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub
                End If
            End If
            ' Yes saves. No returns with the form still in its insert or update state. Cancel
            ' discards the edits through refreshForm.
            Dim lcMessageBox As String = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Text, MessageBoxButtons.YesNoCancel)
            If lcMessageBox = vbYes Then
                OnSave()
            ElseIf lcMessageBox = vbNo Then
                Exit Sub
            ElseIf lcMessageBox = vbCancel Then
                refreshForm()
            End If
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub OnSave()
        Try
            WaitForm.Instance("Saving...", Me) = True
            ' Builds the stored-procedure parameter list. Each entry is a parameter name followed
            ' by ¥-separated fields, with the value last, in the form LD_ExecProcedure reads.
            Dim laList As New ArrayList

            With laList
                .Add("Oresult¥O¥C¥")
                .Add("icuact¥I¥C¥" & mcUact)
                .Add("inmenuindex¥I¥N¥" & nHolidayindex)
                ' The firm number is sent with a trailing comma.
                .Add("icfirmnumber¥I¥C¥" & ccboFirmnumber.Text.ToString.Trim & ",")
                .Add("icfinancialyear¥I¥C¥" & ctxtfinyear.Text.ToString.Trim)
                ' Only the first ten characters of the date text are sent, the dd/mm/yyyy part. A
                ' shorter text throws in Substring, and the save ends in CatchOperations.
                .Add("icholidaydate¥I¥C¥" & ddpHolidayDate.Text.ToString.Substring(0, 10) & "")
                .Add("icdescription¥I¥C¥" & ctxtDescription.Text.ToString.Trim)
                .Add("icoparator¥I¥C¥" & ctxtOperator.Text.ToString.Trim)
                ' The market value is the lookup's NMARKET value (0 to 3), not the displayed name.
                .Add("inholidaymarket¥I¥N¥" & leHolidayMarket.EditValue)
                If Not nHolidayindex = 1 Then
                    .Add("icholidaydate¥I¥C¥" & ddpHolidayDate.Text.ToString.Substring(0, 10) & "")
                Else
                    .Add("icholidaydate¥I¥C¥")
                End If


            End With
            ' The wait form is hidden before the procedure runs, so message boxes below are not
            ' covered.
            WaitForm.Instance("Loading...", Nothing) = False
            Dim lcresult As String
            ' Runs the procedure with the session user, password and first gcDataString entry, and
            ' returns a status string.
            lcresult = LD_ExecProcedure("ZENSATRO.sp_holidaymaster", laList, gcUserId, gcUserPass, gcDataString(0), 1)
            ' A result beginning "99" counts as success: the text from index 2 is shown and the
            ' form refreshed, so "99Record saved" shows "Record saved". Any other result shows the
            ' text from index 7 and leaves the form in its current edit state.
            If Not lcresult.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcresult.Substring(7), "ZENSATRO - " & Text, MessageBoxButtons.OK)
            Else

                XtraMessageBox.Show(lcresult.Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                ' After a delete mcholiday stays empty, so refreshForm returns to the saved
                ' navigator position. After an insert or update it holds the saved date, so that
                ' record is shown.
                mcholiday = ""
                If Not mcUact = "D" Then
                    mcholiday = ddpHolidayDate.Text.ToString.ToString.Trim
                End If

                refreshForm()
            End If
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmHolidayMaster_frmSearch() Handles Me.frmSearch
        Try
            Dim lcfrmsearch As New frmCommonSearch
            Dim lcSql As String
            Dim laSearhRetString As String()
            lcSql = ""

            ' Each query puts the firm or DP ID first and the date second. The returned string
            ' follows that order.
            If nHolidayindex = 1 Then
                lcSql = lcSql & " Select cfirmnumber as ""Firm Number"",dholiday as ""Holiday"",cdescription as ""Description"""
                lcSql = lcSql & " From ldbo.tblholidaymaster@cmldlink "
            ElseIf nHolidayindex = 2 Then
                lcSql = ""
                lcSql = lcSql & " select tblcompany.ndpid as ""DP ID"",tblholiday.dholidaydate as ""Holiday"",tblholiday.cholidaydescription as ""Description"""
                lcSql = lcSql & " from tblholiday@cmcdsllink, tblcompany@cmcdsllink "
                lcSql = lcSql & " where tblholiday.nfirmnumber = tblcompany.nfirmnumber "

            ElseIf nHolidayindex = 3 Then
                lcSql = ""
                lcSql = lcSql & " select tblcompany.cdpid as ""DP ID"",tblholiday.dholidaydate as ""Holiday"",tblholiday.cholidaydescription as ""Description"""
                lcSql = lcSql & " from tblholiday@cmnsdllink, tblcompany@cmnsdllink "
                lcSql = lcSql & " where tblholiday.nfirmnumber = tblcompany.nfirmnumber "

            End If

            pHelpon = ""

            With lcfrmsearch

                .pcSearchFormCap = "Find : " & Me.Text
                .StartPosition = FormStartPosition.CenterParent

                .SearchSQL = lcSql
                ' SearchFiledsList pairs each caption with its column using §, and separates the
                ' pairs with ¥.
                If nHolidayindex = 1 Then
                    .OrderBy = " order by dholiday"
                    .SearchFiledsList = "Firm Number§cfirmnumber¥Holiday§dholiday¥Description§cdescription"
                ElseIf nHolidayindex = 2 Then
                    .OrderBy = " order by dholidaydate"
                    .SearchFiledsList = "DP ID§ndpid¥Holiday§dholidaydate¥Description§cholidaydescription"
                ElseIf nHolidayindex = 3 Then
                    .OrderBy = " order by dholidaydate"
                    .SearchFiledsList = "DP ID§cdpid¥Holiday§dholidaydate¥Description§cholidaydescription"
                End If
            End With
            lcfrmsearch.grvwSearch.OptionsView.ShowAutoFilterRow = True
            lcfrmsearch.ShowDialog(Me)

            If Not lcfrmsearch.pcSearchRetString = "" Then

                ' For example, "F01¥dd/mm/yyyy¥..." gives element 0 "F01" and element 1
                ' "dd/mm/yyyy". DisplayRecords takes the date first, so the elements are passed in
                ' reverse.
                laSearhRetString = Split(lcfrmsearch.pcSearchRetString, "¥")
                DisplayRecords(laSearhRetString(1).Trim, laSearhRetString(0).Trim)
                ' Moving the navigator also focuses the matching main-grid row through
                ' PositionChanged.
                dnFillDisplay.Position = lcfrmsearch.pnNetPosition

            End If
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub
    '-------------------------------------------------------
    Private Sub frmHolidayMaster_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape offers to discard an open insert or update. In the browse state it does
            ' nothing.
            If e.KeyCode = Keys.Escape Then

                If mcUact = "I" Or mcUact = "U" Then
                    If XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        refreshForm()
                    End If
                End If
            End If

            ' P and N step back and forward only outside insert and update. DoClick goes through
            ' the navigator's own button click, which loads the record.
            If Not mcUact = "I" And Not mcUact = "U" Then

                If e.KeyCode = Keys.P Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try

    End Sub

    '-------------------------------------------------------
    Private Sub frmHolidayMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Disabling the window's close button works together with mbFormClose, so Exit is the only
        ' way out.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Dim lcMessagestring As String = ""
        Try

            Me.Top = 0
            Me.Left = 0
            Dim laToolBar As New ArrayList
            Dim laDefaultData As New ArrayList

            ' Toolbar captions, with & marking the accelerator and a $ suffix, in the format
            ' LD_ToolBar reads. ItemClick dispatches on the item names.
            With laToolBar
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")

            End With
            ' Sets the title and the firm label per source. Index 1 hides the last-modified field.
            ' Indexes 2 and 3 hide the market lookup, because DisplayRecords fixes their market to
            ' All Market.
            If nHolidayindex = 1 Then
                Me.Text = "LD Holiday Master"
                lblFirmordp.Text = "Firm"
                layoutctrlLastModifieddate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            ElseIf nHolidayindex = 2 Then
                Me.Text = "CDSL Holiday Master"
                lblFirmordp.Text = "DP ID"
                layoutctrlHolidayMarket.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

            ElseIf nHolidayindex = 3 Then
                Me.Text = "NSDL Holiday Master"
                lblFirmordp.Text = "DP ID"
                layoutctrlHolidayMarket.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

            End If
            moLDToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, laToolBar)

            ' Order matters here: moDatatable must be filled before the first record is read from
            ' it at the navigator position.
            FillDNFillDisplay()

            '------------------------------------------------
            Fillfirmnumber(ccboFirmnumber)
            fillgriddetails()
            ' An empty key table leaves the editors blank.
            If (moDatatable.Rows.Count > 0) Then
                DisplayRecords(moDatatable.Rows(dnFillDisplay.Position).Item(0).ToString, moDatatable.Rows(dnFillDisplay.Position).Item(1).ToString)

            End If
            ' Locks the editors and enables every toolbar item but Save, the same browse state
            ' that refreshForm restores.
            moLdcommFunc.LD_EnableChange(Me, False)
            '------------------------------------------------

            For Each item In brMainMenu.Items
                If item.name = "Save" Then
                    item.enabled = False
                Else
                    item.enabled = True
                End If
            Next
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)
            ctxtfinyear.Text = gcFinancialyear
            ctxtfinyear.Enabled = False
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads only the key pair (date, then firm or DP ID) of every holiday into moDatatable and
    ''' binds the navigator to its default view. Index 1 is ordered by date, while the index 2 and 3
    ''' queries have no ORDER BY.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Dim lcMessageString, lcSql As String
        Try
            lcMessageString = ""
            lcSql = ""
            If nHolidayindex = 1 Then
                lcSql = lcSql & " Select tblholidaymaster.dholiday ,tblholidaymaster.cfirmnumber"
                lcSql = lcSql & " From ldbo.tblholidaymaster@cmldlink "
                lcSql = lcSql & "order by dholiday "
            ElseIf nHolidayindex = 2 Then
                lcSql = " select tblholiday.dholidaydate,tblcompany.ndpid from tblholiday@cmcdsllink,tblcompany@cmcdsllink where tblholiday.nfirmnumber = tblcompany.nfirmnumber"
            ElseIf nHolidayindex = 3 Then
                lcSql = " select tblholiday.dholidaydate,tblcompany.cdpid from tblholiday@cmnsdllink,tblcompany@cmnsdllink where tblholiday.nfirmnumber = tblcompany.nfirmnumber"
            End If

            moDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcMessageString)
            dnFillDisplay.DataSource = moDatatable.DefaultView
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the record for a date and optional firm into the editors. Unless a firm-grid click
    ''' caused the call, it then lists every firm or DP ID with a holiday on that date. Dates
    ''' compare at day level: the first ten characters of lcholidaydate are read as dd/mm/yyyy and
    ''' the stored value is cut to the day with to_char/to_date. So input like "dd/mm/yyyy hh:mm:ss"
    ''' matches whatever the time. Single quotes are doubled before being embedded in the SQL.
    ''' </summary>
    Private Sub DisplayRecords(ByVal lcholidaydate As String, ByVal lcfirm As String)
        Dim lcMessageString, lcSql As String
        Try
            Dim ldtHolidayMasterDisp As DataTable
            lcSql = ""
            lcMessageString = ""
            If nHolidayindex = 1 Then
                lcSql = ""
                lcSql = lcSql & " Select cfirmnumber,dholiday,cdescription,nsegment as nmarket,decode(nsegment,0,'All Market',1,'Capital Market',2,'Commodity Market',3,'Currency Market') as cmarket "
                lcSql = lcSql & " From ldbo.tblholidaymaster@cmldlink "
                lcSql = lcSql & " where to_date(to_char(dholiday,'dd/mm/yyyy'),'dd/mm/yyyy') =to_date('" & lcholidaydate.ToString.Substring(0, 10).Replace("'", "''") & "','dd/mm/yyyy') "
                ' An empty firm matches every firm on that date, and only the first row is
                ' displayed. refreshForm relies on this when it passes "" with a saved date.
                If Not lcfirm = "" Then
                    lcSql = lcSql & " and tblholidaymaster.cfirmnumber = '" & lcfirm.Replace("'", "''") & "' "
                End If
                lcSql = lcSql & "order by dholiday "

            ElseIf nHolidayindex = 2 Then
                lcSql = ""
                ' Indexes 2 and 3 alias their columns to the index 1 names and return market 0 /
                ' All Market, so the fill block below reads the same columns for every source.
                ' Only index 3 also returns the financial year.
                lcSql = lcSql & " select tblcompany.ndpid as cfirmnumber,tblholiday.dholidaydate as dholiday,tblholiday.cholidaydescription as cdescription,0 as nmarket,'All Market' as cmarket,tblholiday.coperator as coperator,"
                lcSql = lcSql & " tblholiday.dlastmodifieddate from tblholiday@cmcdsllink, tblcompany@cmcdsllink "
                lcSql = lcSql & " where tblholiday.nfirmnumber = tblcompany.nfirmnumber "
                lcSql = lcSql & " and to_date(to_char(dholidaydate,'dd/mm/yyyy'),'dd/mm/yyyy') =to_date('" & lcholidaydate.ToString.Substring(0, 10).Replace("'", "''") & "','dd/mm/yyyy') "
                If Not lcfirm = "" Then
                    lcSql = lcSql & " and tblcompany.ndpid = '" & lcfirm.Replace("'", "''") & "'"
                End If
                lcSql = lcSql & "order by dholidaydate,cfirmnumber "

            ElseIf nHolidayindex = 3 Then
                lcSql = ""
                lcSql = lcSql & " select tblcompany.cdpid as cfirmnumber,tblholiday.dholidaydate as dholiday,tblholiday.cholidaydescription as cdescription,0 as nmarket,'All Market' as cmarket,tblholiday.coperator as coperator,"
                lcSql = lcSql & " tblholiday.cfinancialyear,tblholiday.dlastmodifieddate from tblholiday@cmnsdllink, tblcompany@cmnsdllink "
                lcSql = lcSql & " where tblholiday.nfirmnumber = tblcompany.nfirmnumber "
                lcSql = lcSql & " and to_date(to_char(dholidaydate,'dd/mm/yyyy'),'dd/mm/yyyy') =to_date('" & lcholidaydate.ToString.Substring(0, 10).Replace("'", "''") & "','dd/mm/yyyy') "
                If Not lcfirm = "" Then
                    lcSql = lcSql & " and tblcompany.cdpid = '" & lcfirm.Replace("'", "''") & "'"
                End If
                lcSql = lcSql & "order by dholidaydate,cfirmnumber "
            End If


            ldtHolidayMasterDisp = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcMessageString)


            ' A null or empty result leaves the editors as they were.
            If Not ldtHolidayMasterDisp Is Nothing Then
                If ldtHolidayMasterDisp.Rows.Count > 0 Then
                    ccboFirmnumber.Text = ldtHolidayMasterDisp.Rows(0).Item("CFIRMNUMBER").ToString.Trim
                    ddpHolidayDate.Text = ldtHolidayMasterDisp.Rows(0).Item("DHOLIDAY").ToString.Trim
                    ctxtDescription.Text = ldtHolidayMasterDisp.Rows(0).Item("CDESCRIPTION").ToString.Trim
                    leHolidayMarket.EditValue = ldtHolidayMasterDisp.Rows(0).Item("NMARKET")
                    leHolidayMarket.Text = ldtHolidayMasterDisp.Rows(0).Item("CMARKET")

                    If nHolidayindex = 3 Then
                        ctxtfinyear.Text = ldtHolidayMasterDisp.Rows(0).Item("CFINANCIALYEAR").ToString.Trim
                    Else
                        ctxtfinyear.Text = gcFinancialyear
                    End If

                    If Not nHolidayindex = 1 Then
                        ddplastmodified.Text = ldtHolidayMasterDisp.Rows(0).Item("DLASTMODIFIEDDATE").ToString.Trim
                    End If

                    ' For index 1 the operator shown is the current user and is locked. For 2 and
                    ' 3 it is the stored operator.
                    If nHolidayindex = 1 Then
                        ctxtOperator.Text = gcUserId
                        ctxtOperator.Enabled = False
                    Else
                        ctxtOperator.Text = ldtHolidayMasterDisp.Rows(0).Item("COPERATOR")
                    End If

                End If
            End If
            ' The variable is cleared before the firm grid is bound. The firm grid is therefore
            ' emptied first, and stays empty if the query below returns no rows.
            ldtHolidayMasterDisp = Nothing

            ' Skipped after a firm-grid click, so the firm list and its focused row stay as they
            ' are.
            If mbcalledbyfirm = False Then
                grConFirmDetail.DataSource = ldtHolidayMasterDisp

                If nHolidayindex = 1 Then
                    lcSql = ""
                    ' The alias FirmName is the column grvwFirmDetail_RowCellClick reads. For
                    ' indexes 2 and 3 only the grid caption is changed to DP ID.
                    lcSql = lcSql & " SELECT CFIRMNUMBER  as ""FirmName"""
                    lcSql = lcSql & " FROM ldbo.tblholidaymaster@cmldlink where to_date(to_char(dholiday,'dd/mm/yyyy'),'dd/mm/yyyy') =to_date('" & lcholidaydate.ToString.Substring(0, 10).Replace("'", "''") & "','dd/mm/yyyy') "
                ElseIf nHolidayindex = 2 Then
                    lcSql = ""
                    lcSql = lcSql & " SELECT trim(tblcompany.ndpid)  as ""FirmName"" FROM tblholiday@cmcdsllink, tblcompany@cmcdsllink"
                    lcSql = lcSql & " where tblholiday.nfirmnumber = tblcompany.nfirmnumber and to_date(to_char(dholidaydate,'dd/mm/yyyy'),'dd/mm/yyyy') =to_date('" & lcholidaydate.ToString.Substring(0, 10).Replace("'", "''") & "','dd/mm/yyyy') "
                ElseIf nHolidayindex = 3 Then
                    lcSql = ""
                    lcSql = lcSql & " SELECT trim(tblcompany.cdpid)  as ""FirmName"" FROM tblholiday@cmnsdllink, tblcompany@cmnsdllink"
                    lcSql = lcSql & " where tblholiday.nfirmnumber = tblcompany.nfirmnumber and to_date(to_char(dholidaydate,'dd/mm/yyyy'),'dd/mm/yyyy') =to_date('" & lcholidaydate.ToString.Substring(0, 10).Replace("'", "''") & "','dd/mm/yyyy') "
                End If

                ldtHolidayMasterDisp = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcMessageString)
                If Not ldtHolidayMasterDisp Is Nothing Then
                    If ldtHolidayMasterDisp.Rows.Count > 0 Then
                        grConFirmDetail.DataSource = ldtHolidayMasterDisp
                        grvwFirmDetail.OptionsBehavior.Editable = False

                        If Not nHolidayindex = 1 Then
                            grvwFirmDetail.Columns(0).Caption = "DP ID"
                        End If

                    End If
                End If
            End If
            ' Reset so that the next call from any other path reloads the firm list.
            mbcalledbyfirm = False
            ldtHolidayMasterDisp = Nothing
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the main grid with every holiday for the source under readable captions. The captions
    ''' "Holiday", "Firm Number" and "DP ID" are the names the grid handlers read back. There is no
    ''' Try here, so exceptions reach the caller's Catch. An empty result leaves the grid's previous
    ''' data source in place.
    ''' </summary>
    Private Sub fillgriddetails()
        Dim lcMessageString As String = ""
        Dim ldtHolidayMasterGrid As DataTable
        Dim lcSql As String
        lcSql = ""

        If nHolidayindex = 1 Then
            lcSql = ""
            lcSql = lcSql & " Select cfirmnumber as ""Firm Number"",to_date(to_char(tblholidaymaster.dholiday,'dd/MM/yyyy'),'dd/MM/yyyy') as ""Holiday"",cdescription as ""Description"",decode(nsegment,0,'All Market',1,'Capital Market',2,'Commodity Market',3,'Currency Market') as ""Segment"" "
            lcSql = lcSql & " From ldbo.tblholidaymaster@cmldlink "
            lcSql = lcSql & "order by dholiday "
        ElseIf nHolidayindex = 2 Then
            lcSql = ""
            lcSql = lcSql & " select trim(tblcompany.ndpid) as ""DP ID"",tblholiday.dholidaydate as ""Holiday"",tblholiday.cholidaydescription as ""Description"","
            lcSql = lcSql & " tblholiday.coperator as ""Operator"",to_date(to_char(dlastmodifieddate,'dd/MM/yyyy'),'dd/MM/yyyy')  as ""Last Modified Date"""
            lcSql = lcSql & " from tblholiday@cmcdsllink, tblcompany@cmcdsllink "
            lcSql = lcSql & " where tblholiday.nfirmnumber = tblcompany.nfirmnumber "
        ElseIf nHolidayindex = 3 Then
            lcSql = ""
            lcSql = lcSql & " select trim(tblcompany.cdpid) as ""DP ID"",tblholiday.cfinancialyear as ""Financial Year"",tblholiday.dholidaydate as ""Holiday"",tblholiday.cholidaydescription as ""Description"","
            lcSql = lcSql & " tblholiday.coperator as ""Operator"",to_date(to_char(dlastmodifieddate,'dd/MM/yyyy'),'dd/MM/yyyy')  as ""Last Modified Date"""
            lcSql = lcSql & " from tblholiday@cmnsdllink, tblcompany@cmnsdllink "
            lcSql = lcSql & " where tblholiday.nfirmnumber = tblcompany.nfirmnumber "
        End If

        ' Runs with the same session credentials as every other query on this form.
        ldtHolidayMasterGrid = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcMessageString)

        If Not ldtHolidayMasterGrid Is Nothing Then
            If ldtHolidayMasterGrid.Rows.Count > 0 Then
                grConHoliday.DataSource = ldtHolidayMasterGrid
                grvwHoliday.OptionsBehavior.Editable = False
                SetGridFeatures(grvwHoliday)
                ShowGridSummary(grvwHoliday)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dispatches by toolbar item name to the private events. Names not listed here are ignored.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmSearch()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If

        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    '-------------------------------------------------------
    Private Sub leHolidayMarket_HandleCreated(sender As Object, e As System.EventArgs) Handles leHolidayMarket.HandleCreated
        ' Builds the market lookup from a four-row query on dual, with values 0 to 3 and their
        ' names. NMARKET is the value that OnSave sends as inholidaymarket, and CMARKET is the
        ' text shown. Because DataSource is cleared first, the list is rebuilt each time the
        ' handle is created, while its columns are added only once.
        Dim lcMessageString, lcSql As String
        lcMessageString = ""
        lcSql = ""
        leHolidayMarket.Properties.DataSource = Nothing
        Try
            With leHolidayMarket
                If .Properties.DataSource Is Nothing Then
                    lcSql = ""
                    lcSql = lcSql & " Select 0 as ""NMARKET"",'All Market' as ""CMARKET"" from dual union all  Select 1 as ""NMARKET"",'Capital Market' as ""CMARKET"" from dual "
                    lcSql = lcSql & " union all Select 2 as ""NMARKET"",'Commodity Market' as ""CMARKET"" from dual union all Select 3 as ""NMARKET"",'Currency Market' as ""CMARKET"" from dual"
                    .Properties.DataSource = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcMessageString).DefaultView

                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NMARKET", 30, "Market Type"))
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CMARKET", 10, "Market Type"))
                    End If
                    .Properties.DisplayMember = "CMARKET"
                    .Properties.ValueMember = "NMARKET"
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
                    ' Hides the numeric value column, so the popup lists only market names.
                    .Properties.Columns(0).Visible = False

                End If
            End With
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    '-------------------------------------------------------

    Private Sub refreshForm()
        ' Returns the form to the browse state. It clears mcUact, locks the editors, enables every
        ' item but Save, reloads the keys and the grid, and restores the navigator position.
        Try
            mcUact = ""
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each item In brMainMenu.Items
                If item.name = "Save" Then
                    item.enabled = False
                Else
                    item.enabled = True
                End If
            Next
            ' The position is read before FillDNFillDisplay rebinds the navigator and is set back
            ' afterwards. For example, at position 3 before a save, the navigator is set to 3
            ' again after the reload.
            mnrecpos = dnFillDisplay.Position
            FillDNFillDisplay()
            fillgriddetails()
            dnFillDisplay.Position = mnrecpos
            dnFillDisplay.Enabled = True
            ' With no remembered date, the record at the restored position is shown. Otherwise the
            ' remembered date is shown with no firm filter.
            If mcholiday = "" Then
                If (moDatatable.Rows.Count > 0) Then
                    DisplayRecords(moDatatable.Rows(dnFillDisplay.Position).Item(0).ToString, moDatatable.Rows(dnFillDisplay.Position).Item(1).ToString)
                End If
            Else
                DisplayRecords(mcholiday, "")
            End If

            ' Hides the firm combo that Add showed.
            ccboFirmnumber.Visible = False
            grvwFirmDetail.OptionsBehavior.Editable = False
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub
    '-------------------------------------------------------

    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        ' Computes the target index from the button type and loads that row of moDatatable.
        ' Targets outside 0 to Count-1 are ignored: with 5 rows at position 4, Next gives 5 and
        ' nothing is loaded. First gives 0 and Last gives Count-1.
        Try
            Dim lnPos As Integer
            lnPos = dnFillDisplay.Position

            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lnPos = 0
                Case "Last"
                    lnPos = moDatatable.Rows.Count - 1
                Case "Next"
                    lnPos += 1
                Case "Prev"
                    lnPos -= 1
            End Select
            ' Clearing the flag makes DisplayRecords reload the firm list for the new date.
            mbcalledbyfirm = False

            If lnPos >= 0 And lnPos <= moDatatable.Rows.Count - 1 Then
                DisplayRecords(moDatatable.Rows(lnPos).Item(0).ToString, moDatatable.Rows(lnPos).Item(1).ToString)
            End If

        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grvwFirmDetail_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwFirmDetail.RowCellClick
        Try
            ' Ignored while adding or editing, so a click cannot overwrite typed values.
            If mcUact = "I" Or mcUact = "U" Then
                Exit Sub
            End If
            ' The flag keeps the firm list in place while the editors switch to the clicked firm
            ' on the same date.
            mbcalledbyfirm = True
            Dim lcchkdatepkBankDATE As String
            lcchkdatepkBankDATE = ddpHolidayDate.Text.ToString.Trim
            DisplayRecords(lcchkdatepkBankDATE, grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "FirmName"))
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' This handler is wired to KeyUp, so arrow keys that move grid focus load the newly focused
    ''' row. It does nothing during insert or update.
    ''' </summary>
    Private Sub grvwHoliday_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grvwHoliday.KeyUp
        Dim lnRow As Integer
        Try
            If Not mcUact = "I" And Not mcUact = "U" Then
                lnRow = grvwHoliday.FocusedRowHandle
                ' Negative row handles, such as the auto-filter row, are ignored.
                If (lnRow < 0) Then
                    Exit Sub
                End If

                ' Rows with a blank Holiday are ignored.
                If Not (grvwHoliday.GetRowCellValue(lnRow, "Holiday")).ToString.Trim = "" Then
                    ' Index 1 reads the Firm Number column and the others read DP ID, matching the
                    ' captions fillgriddetails gives.
                    If nHolidayindex = 1 Then
                        DisplayRecords(grvwHoliday.GetRowCellValue(lnRow, "Holiday"), grvwHoliday.GetRowCellValue(lnRow, "Firm Number"))
                    Else
                        DisplayRecords(grvwHoliday.GetRowCellValue(lnRow, "Holiday"), grvwHoliday.GetRowCellValue(lnRow, "DP ID"))
                    End If
                    ' The navigator is set to the grid row handle, keeping both on the same index.
                    dnFillDisplay.Position = lnRow
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Mouse-click counterpart of the KeyUp handler, with the same checks: outside insert and
    ''' update, a valid row with a Holiday loads that record and moves the navigator.
    ''' </summary>
    Private Sub grvwHoliday_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwHoliday.RowCellClick
        Dim lnRow As Integer
        Try
            If Not mcUact = "I" And Not mcUact = "U" Then
                lnRow = grvwHoliday.FocusedRowHandle
                If (lnRow < 0) Then
                    Exit Sub
                End If

                If Not (grvwHoliday.GetRowCellValue(lnRow, "Holiday")).ToString.Trim = "" Then
                    If nHolidayindex = 1 Then
                        DisplayRecords(grvwHoliday.GetRowCellValue(lnRow, "Holiday"), grvwHoliday.GetRowCellValue(lnRow, "Firm Number"))
                    Else
                        DisplayRecords(grvwHoliday.GetRowCellValue(lnRow, "Holiday"), grvwHoliday.GetRowCellValue(lnRow, "DP ID"))
                    End If
                    dnFillDisplay.Position = lnRow
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps grid focus on the navigator's row. A negative position, such as an empty source, is
    ''' skipped.
    ''' </summary>
    Private Sub dnFillDisplay_PositionChanged(sender As Object, e As EventArgs) Handles dnFillDisplay.PositionChanged
        Try
            If Not (dnFillDisplay.Position < 0) Then
                grvwHoliday.FocusedRowHandle = dnFillDisplay.Position
            End If
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ccboFirmnumber_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ccboFirmnumber.KeyDown
        ' Space opens the firm drop-down without the mouse.
        If e.KeyCode = Keys.Space Then
            ccboFirmnumber.ShowPopup()
        End If
    End Sub
End Class
