' Maintains the NBFC POA slip book master, where each record ties a client code, firm number and
' book number to a depository, a cheque range and an entry count. The toolbar click handler raises
' private events, and their handlers switch the form between viewing, insert ("I"), update ("U")
' and delete ("D") modes through mcUact. Records are read with SQL built from strings, and all
' inserts, updates and deletes go through one stored procedure call in OnSave. Afterwards
' refreshForm reloads the navigator table and the grid in the same order and redisplays a record,
' so the navigator position and the grid row handle keep pointing at the same record. With Option
' Compare Text, string comparisons such as toolbar item names and mode letters ignore case.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class frmldNbfcPoaslipbook
    Private moLDToolBar As LDToolBar = New LDToolBar
    Private moLdconn As LDconnection = New LDconnection
    ''' <summary>
    ''' Navigator source filled by FillDNFillDisplay. Each row's columns 0, 1 and 2 are client code,
    ''' firm number and book number, which is the order DisplayRecords takes them in.
    ''' </summary>
    Private moDatatable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Only the Exit handler sets this to True. Until then FormClosing cancels every close request.
    ''' </summary>
    Private mbFormClose As Boolean
    ''' <summary>
    ''' Each toolbar action has its own parameterless delegate and private event.
    ''' brMainMenu_ItemClick raises them, and the handlers below in this class receive them.
    ''' </summary>
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmSearchEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Event frmSave As frmSaveEventHandler
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private Event frmSearch As frmSearchEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    ''' <summary>
    ''' Set by a click on the firm grid so that DisplayRecords leaves that grid's data in place.
    ''' DisplayRecords resets it after each call.
    ''' </summary>
    Private mbcalledbyfirm As Boolean = False
    ''' <summary>
    ''' Current mode: empty while viewing, "I" for insert, "U" for update, "D" for delete. OnSave
    ''' passes it to the stored procedure, and the key, grid and navigator handlers check it before
    ''' acting.
    ''' </summary>
    Private mcUact As String
    ''' <summary>
    ''' Client code and book number of the last saved record. When both are set, refreshForm shows
    ''' that record again instead of the one at the navigator position.
    ''' </summary>
    Private mcclientcode As String = ""
    Private mcbookno As String = ""
    ''' <summary>
    ''' Holds the navigator position across the reload in refreshForm.
    ''' </summary>
    Private mnrecpos As Integer = 0
    Private mcfirmno As String = ""
    Public Sub New()
        MyBase.New()
        ' The wait form opens before the controls are built. The end of the Load handler closes
        ' it.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub
    Private Sub frmldNbfcPoaslipbook_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form's own close box is disabled in Load. Only the Exit handler sets mbFormClose, so
        ' that is the only way to close the form.
        If mbFormClose = False Then
            e.Cancel = True
        End If
    End Sub
    Private Sub frmldNbfcPoaslipbook_frmAdd() Handles Me.frmAdd
        Try
            Dim lcAuthMenu As String = "LDNbfcPoaslipmastAdd"
            Dim lcAuthType As String = ""
            ' When the role check fails, the handler leaves the form exactly as it was.
            If generalmodule.Checkrole(lcAuthMenu, lcAuthType) = False Then
                Exit Sub
            End If
            ' Blanks and unlocks every control for a new record. The navigator and the firm grid
            ' are detached so nothing can load a different record over the entry.
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, True)
            mcUact = "I"
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
            ' Refresh and Exit are switched off as well, so the user can leave insert mode only by
            ' saving or by pressing Escape.
            For Each Item In brMainMenu.Items
                If Item.name = "Refresh" Or Item.name = "Exit" Then
                    Item.enabled = False
                End If
            Next
            grConFirmDetail.DataSource = Nothing
            dnFillDisplay.Enabled = False
            ' The firm combo is shown only while adding. refreshForm hides it again.
            ccboFirmnumber.Visible = True
            ctxtClientName.Enabled = False
            ccboFirmnumber.Focus()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmldNbfcPoaslipbook_frmBrowse() Handles Me.frmBrowse
        Dim lcBrowse As New FrmCommonBrowse
        Try
            Dim lcQuery As String
            lcQuery = ""
            ' The selected columns carry display captions for the browse grid. The join to ldfibs
            ' on client code and firm number adds the client name and leaves out books that have
            ' no matching account.
            lcQuery = lcQuery & " select tblnbfcpoaslipbook.cclientcode as ""Client Code"",tblnbfcpoaslipbook.cfirmnumber as ""Firm Number"",tblnbfcpoaslipbook.nbooknumber as ""Book No"","
            lcQuery = lcQuery & " ldfibs.fibsacct as ""Client Name"",tblnbfcpoaslipbook.cdepository as ""Depository"","
            lcQuery = lcQuery & " tblnbfcpoaslipbook.nstartchequeno as ""Start Cheque#"", tblnbfcpoaslipbook.nendchequeno as ""End Cheque#"", tblnbfcpoaslipbook.nentriesallowed as ""Entries Allowed"""
            lcQuery = lcQuery & " From tblnbfcpoaslipbook@cmldlink,ldfibs@cmldlink "
            lcQuery = lcQuery & " where tblnbfcpoaslipbook.cclientcode =ldfibs.oowncode"
            lcQuery = lcQuery & " and tblnbfcpoaslipbook.cfirmnumber =ldfibs.firmnumber"
            lcQuery = lcQuery & " order by cclientcode,nbooknumber "
            ' The three key columns come back in this order, comma-separated, in pcBrowRetString.
            ' They feed DisplayRecords as client code, firm number and book number.
            lcBrowse.pcBrowseInputString = "cclientcode,cfirmnumber,nbooknumber"
            With lcBrowse
                .pcBrowFormCap = Text.Trim
                .Width = 400
                .grvwBrowse.OptionsView.ColumnAutoWidth = False
                .pcBrowQuery = lcQuery
                .grvwBrowse.OptionsView.ShowAutoFilterRow = True
                .StartPosition = FormStartPosition.Manual
                .Location = New Point(200, 200)
                .mbmultivalue = True
                .ShowDialog(Me)
                If .pcBrowRetString = String.Empty Then
                    Exit Sub
                End If
                Dim lcValues() As String = Split(lcBrowse.pcBrowRetString, ",")
                If lcValues.Count > 0 Then
                    DisplayRecords(lcValues(0), lcValues(1), lcValues(2))
                End If
                ' Moves the navigator to the row the browse form reports, which also moves the
                ' focused row of the book grid.
                dnFillDisplay.Position = .pnNetPosition
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            lcBrowse.Dispose()
        End Try
    End Sub
    Private Sub frmldNbfcPoaslipbook_frmDelete() Handles Me.frmDelete
        Try
            Dim lcAuthMenu As String = "LDNbfcPoaslipmastDel"
            Dim lcAuthType As String = ""
            If generalmodule.Checkrole(lcAuthMenu, lcAuthType) = False Then
                Exit Sub
            End If
            ' Deletion needs a displayed record. The client code box is empty after a refresh on
            ' an empty table and after Add.
            If ctxtClientCode.Text.Trim <> "" Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    mcUact = "D"
                    ' Calls OnSave directly with mode "D". This skips the firm and client
                    ' validation and the save prompt in frmSave.
                    OnSave()
                End If
            Else
                XtraMessageBox.Show("Data does not Exist for Deletion", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmldNbfcPoaslipbook_frmEdit() Handles Me.frmEdit
        Try
            Dim lcAuthMenu As String = "LDNbfcPoaslipmastEdit"
            Dim lcAuthType As String = ""
            If generalmodule.Checkrole(lcAuthMenu, lcAuthType) = False Then
                Exit Sub
            End If
            ' Editing is allowed only when the navigator table holds at least one record.
            If moDatatable.Rows.Count > 0 Then
                mcUact = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                For Each Item In brMainMenu.Items
                    If Item.name = "Refresh" Or Item.name = "Exit" Then
                        Item.enabled = False
                    End If
                Next
                dnFillDisplay.Enabled = False
                ' The book number and client code identify the record and stay locked. The firm
                ' number stays editable, and the firm combo is not made visible in this mode.
                ctxtBookNo.Enabled = False
                ctxtClientCode.Enabled = False
                ctxtClientName.Enabled = False
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("No NBFC POA Details Exist", "ZENSATRO -" & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmldNbfcPoaslipbook_frmExcel() Handles Me.frmExcel
        ' The file name carries a timestamp of day, month, two-digit year, hours, minutes and
        ' seconds. Two exports within the same second would therefore use the same file name.
        Dim lcfilename As String = "NBFCPOA_" & Now.ToString("ddMMyyHHmmss") & ".xlsx"
        Try
            ' Exports the book grid as it is currently shown into the local output folder, then
            ' passes the file to the shared formatter with a title and the grid's column and row
            ' counts.
            grvwBookDetails.ExportToXlsx(gcLocalOutPutFolder & "\" & lcfilename)
            generalmodule.Format_GridExcelfile(gcLocalOutPutFolder & "\" & lcfilename, "NBFC POA Slip Book Details", "A1:H8", grvwBookDetails.Columns.Count, grvwBookDetails.RowCount, "")
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmldNbfcPoaslipbook_frmExit() Handles Me.frmExit
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' The flag must be set before Me.Close, otherwise FormClosing would cancel the
                ' close.
                mbFormClose = True
                moLdcommFunc = Nothing
                moLdconn = Nothing
                moLDToolBar = Nothing
                moDatatable = Nothing

                ' Turns the main menu items back on, including the one that opens this form.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuldNbfcPoaslipmast.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmldNbfcPoaslipbook_frmRefresh() Handles Me.frmRefresh
        Try
            refreshForm()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmldNbfcPoaslipbook_frmSave() Handles Me.frmSave
        Try
            ' Firm and client are required only when inserting. In update mode both come from the
            ' displayed record.
            If mcUact = "I" Then
                If ccboFirmnumber.Text = String.Empty Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Firm number not be left blank", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub
                End If
                If ctxtClientCode.Text.ToString.Trim = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Client Code Can Not be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ctxtClientCode.Focus()
                    Exit Sub
                End If
            End If
            Dim LcsqlString As String = ""
            Dim lcResult As String = ""
            Dim loclass As New clsValidate

            ' The firm combo can hold several firms separated by commas. Each part is trimmed, so
            ' "F1, F2" is checked as "F1" and then "F2".
            Dim lcfirmnumber() As String = Split(ccboFirmnumber.Text, ",", , vbTextCompare)
            For incount As Integer = 0 To lcfirmnumber.Count - 1
                LcsqlString = ""
                lcResult = ""
                LcsqlString &= " SELECT FIRMNUMBER FROM LDFIBS@CMLDLINK"
                ' The client must exist in ldfibs for every selected firm, with an account code
                ' starting "In-". The first firm with no match stops the save and is named in the
                ' message.
                LcsqlString &= " WHERE LDFIBS.CODE LIKE 'In-%' "
                LcsqlString &= " AND LDFIBS.FIRMNUMBER ='" & lcfirmnumber(incount).Trim.Replace("'", "''") & "'"
                LcsqlString &= " AND LDFIBS.OOWNCODE ='" & ctxtClientCode.Text.Trim.Replace("'", "''") & "' "
                lcResult = loclass.GetRecord(LcsqlString)
                If lcResult = "" Then
                    XtraMessageBox.Show("Client Code Not Exist In Firm :" & lcfirmnumber(incount), Me.Text)
                    Exit Sub
                End If
            Next
            ' Yes saves and No returns with the entries kept. Cancel throws the entries away
            ' through refreshForm.
            lcResult = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            If lcResult = vbYes Then
                OnSave()
            ElseIf lcResult = vbNo Then
                Exit Sub
            ElseIf lcResult = vbCancel Then
                refreshForm()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub OnSave()
        Try
            ' The wait caption follows the mode, and the same stored procedure handles insert,
            ' update and delete.
            If mcUact <> "D" Then
                WaitForm.Instance("Saving...", Me) = True
            Else
                WaitForm.Instance("Deleting...", Me) = True
            End If
            Dim lcsqlstr As String
            Dim arrParam As New ArrayList
            ' Each parameter is a ¥-separated string of a name, two single-letter codes and a
            ' value, which LD_ExecProcedure reads. The first entry has no value and receives the
            ' procedure's result text.
            With arrParam
                .Add("Oresult¥O¥C¥")
                .Add("icfirmnumber¥I¥C¥" & ccboFirmnumber.Text.ToString.Trim)
                ' Only the first four characters of the global financial year string are sent.
                .Add("infinancialyear¥I¥N¥" & gcFinancialyear.Substring(0, 4))
                .Add("icclientcode¥I¥C¥" & ctxtClientCode.Text.ToString.Trim)
                .Add("icdepository¥I¥C¥" & leDepository.Text.ToString.Trim)
                ' Val turns empty or non-numeric text into 0, so blank numeric fields are sent as
                ' zero instead of raising an error.
                .Add("inbooknumber¥I¥N¥" & Val(ctxtBookNo.Text.ToString.Trim))
                .Add("instartchqnumber¥I¥N¥" & Val(ctxtStartCheque.Text.ToString.Trim))
                .Add("inendchqnumber¥I¥N¥" & Val(ctxtEndCheque.Text.ToString.Trim))
                .Add("inentriesallowed¥I¥N¥" & Val(ctxtEntriesAllowed.Text.ToString.Trim))
                ' The page count is the inclusive cheque range. For example, start 101 and end 150
                ' gives 150 - 101 + 1 = 50.
                .Add("intotalpages¥I¥N¥" & Val(ctxtEndCheque.Text.ToString.Trim) - Val(ctxtStartCheque.Text.ToString.Trim) + 1)
                .Add("icuact¥I¥C¥" & mcUact)
            End With
            WaitForm.Instance("Loading...", Nothing) = False
            lcsqlstr = LD_ExecProcedure("ZENSATRO.sp_ldnbfcpoadetails", arrParam, gcUserId, gcUserPass, gcDataString(0))
            ' A result starting with "99" counts as success, and the text after those two
            ' characters is shown. Any other result shows the text from the eighth character on
            ' and leaves the form in its current mode. A result shorter than these offsets raises
            ' an exception that the Catch block handles.
            If Not (lcsqlstr.Substring(0, 2) = "99") Then
                XtraMessageBox.Show(lcsqlstr.Substring(7), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            XtraMessageBox.Show(lcsqlstr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            ' After a delete the remembered client code is cleared, so refreshForm falls back to
            ' the navigator position. After an insert or update, the saved client and book are
            ' redisplayed.
            mcclientcode = ""
            If mcUact <> "D" Then
                mcclientcode = ctxtClientCode.Text.ToString.Trim
                mcbookno = ctxtBookNo.Text.ToString.Trim
            End If
            refreshForm()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    Private Sub frmldNbfcPoaslipbook_frmSearch() Handles Me.frmSearch
        Try
            Dim loSearch As New frmCommonSearch
            Dim lcSearchField As String
            Dim lcValues() As String

            lcSearchField = ""
            ' Search returns client code, firm number and book number in this column order, so
            ' after splitting on ¥ the parts map straight onto DisplayRecords.
            lcSearchField &= " select tblnbfcpoaslipbook.cclientcode as ""Client Code"",tblnbfcpoaslipbook.cfirmnumber as ""Firm Number"",tblnbfcpoaslipbook.nbooknumber as ""Book No"""
            lcSearchField &= " From ldbo.tblnbfcpoaslipbook@cmldlink "

            pHelpon = ""
            With loSearch
                .pcSearchFormCap = "Find : " & Me.Text
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = lcSearchField
                .OrderBy = " order by cclientcode"
                ' Each entry pairs a caption with its column, caption and column separated by §,
                ' and entries separated by ¥.
                .SearchFiledsList = "Client Code§tblnbfcpoaslipbook.cclientcode¥Firm Number§tblnbfcpoaslipbook.cfirmnumber¥Book No§tblnbfcpoaslipbook.nbooknumber"
            End With
            loSearch.grvwSearch.OptionsView.ShowAutoFilterRow = True
            loSearch.ShowDialog(Me)
            If Not loSearch.pcSearchRetString = "" Then
                lcValues = Split(loSearch.pcSearchRetString, "¥")
                DisplayRecords(lcValues(0).Trim, lcValues(1).Trim, lcValues(2).Trim)
                dnFillDisplay.Position = loSearch.pnNetPosition
            End If
            loSearch.Dispose()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmldNbfcPoaslipbook_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Escape offers to discard entries only in insert or update mode. It does nothing
                ' while viewing.
                If mcUact = "I" Or mcUact = "U" Then
                    If XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        refreshForm()
                    End If
                End If
            End If
            ' P and N step the navigator only while viewing. KeyPreview, set in Load, sends these
            ' keys to the form before the focused control gets them.
            If Not (mcUact = "I") And Not (mcUact = "U") Then
                If e.KeyCode = Keys.P Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmldNbfcPoaslipbook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0
        Dim toOolBar As New ArrayList
        Dim ToolTip As New ArrayList
        Me.KeyPreview = True
        Try
            With toOolBar
                ' Each entry is a caption, with & marking the access key, followed by a number
                ' after $ that LD_ToolBar reads.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("&Refresh$8")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, toOolBar)
            ' The navigator table has to be filled before the record at the navigator position is
            ' looked up below.
            FillDNFillDisplay()
            FillFirmnumber()
            fillgriddetails()
            If (moDatatable.Rows.Count > 0) Then
                DisplayRecords(moDatatable.Rows(dnFillDisplay.Position).Item(0).ToString(), moDatatable.Rows(dnFillDisplay.Position).Item(1).ToString(), moDatatable.Rows(dnFillDisplay.Position).Item(2).ToString())
            End If
            ' The form opens read-only, with every toolbar item enabled except Save.
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each Item In brMainMenu.Items
                If Item.name = "Save" Then
                    Item.enabled = False
                Else
                    Item.enabled = True
                End If
            Next
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub DisplayRecords(ByVal lcclientcode As String, ByVal lcfirm As String, lcbooknumber As String)
        Try
            Dim lcstrsql As String
            Dim lcresult As String
            Dim lcdata As DataTable
            lcstrsql = ""
            lcresult = ""
            lcstrsql = ""
            ' Reads one record joined to ldfibs for the client name. The book number is inserted
            ' without quotes as a numeric literal, and the firm filter is added only when a firm
            ' is given.
            lcstrsql &= " select tblnbfcpoaslipbook.cclientcode,tblnbfcpoaslipbook.nbooknumber,ldfibs.fibsacct,"
            lcstrsql &= " tblnbfcpoaslipbook.cfirmnumber, tblnbfcpoaslipbook.cdepository,"
            lcstrsql &= " tblnbfcpoaslipbook.nstartchequeno, tblnbfcpoaslipbook.nendchequeno, tblnbfcpoaslipbook.nentriesallowed"
            lcstrsql &= " From tblnbfcpoaslipbook@cmldlink,ldfibs@cmldlink "
            lcstrsql &= " where tblnbfcpoaslipbook.cclientcode ='" & Replace(lcclientcode, "'", "''") & "'"
            lcstrsql &= " and tblnbfcpoaslipbook.nbooknumber =" & lcbooknumber
            lcstrsql &= " and tblnbfcpoaslipbook.cclientcode =ldfibs.oowncode"
            lcstrsql &= " and tblnbfcpoaslipbook.cfirmnumber =ldfibs.firmnumber"
            If Not (lcfirm = "") Then
                lcstrsql &= " and tblnbfcpoaslipbook.cfirmnumber = '" & lcfirm.Replace("'", "''") & "' "
            End If
            lcstrsql &= " order by cclientcode,nbooknumber "
            lcdata = GetDataTable(lcstrsql)
            If Not (lcdata Is Nothing) Then
                If lcdata.Rows.Count > 0 Then
                    ' Only the first matching row is shown. When nothing matches, the controls
                    ' keep their previous values.
                    ccboFirmnumber.Text = lcdata.Rows(0)("CFIRMNUMBER").ToString.Trim
                    ctxtClientCode.Text = lcdata.Rows(0)("CCLIENTCODE").ToString.Trim
                    ctxtClientName.Text = lcdata.Rows(0)("FIBSACCT").ToString.Trim
                    ctxtBookNo.Text = lcdata.Rows(0)("NBOOKNUMBER").ToString.Trim
                    ' The depository lookup uses the same column as value and display member, so
                    ' setting EditValue selects the matching entry.
                    leDepository.EditValue = lcdata.Rows(0)("CDEPOSITORY").ToString.Trim
                    leDepository.Text = lcdata.Rows(0)("CDEPOSITORY").ToString.Trim
                    ctxtStartCheque.Text = lcdata.Rows(0)("NSTARTCHEQUENO").ToString.Trim
                    ctxtEndCheque.Text = lcdata.Rows(0)("NENDCHEQUENO").ToString.Trim
                    ctxtEntriesAllowed.Text = lcdata.Rows(0)("NENTRIESALLOWED").ToString.Trim
                End If
            End If
            lcdata = Nothing
            ' Unless the firm grid triggered this call, the grid is cleared and then refilled with
            ' every firm holding this client and book. If the query returns no rows, the grid
            ' stays empty.
            If Not mbcalledbyfirm Then
                grConFirmDetail.DataSource = lcdata
                lcstrsql = ""
                lcstrsql &= " SELECT CFIRMNUMBER  as ""FirmName"""
                lcstrsql &= " FROM tblnbfcpoaslipbook@cmldlink where tblnbfcpoaslipbook.cclientcode ='" & Replace(lcclientcode, "'", "''") & "'"
                lcstrsql &= " and tblnbfcpoaslipbook.nbooknumber =" & lcbooknumber
                lcdata = LD_DataTable(lcstrsql, gcUserId, gcUserPass, gcDataString(0), lcresult)
                If Not (lcdata Is Nothing) Then
                    If lcdata.Rows.Count > 0 Then
                        grConFirmDetail.DataSource = lcdata
                        grvwFirmDetail.OptionsBehavior.Editable = False
                    End If
                End If
            End If
            ' The firm-grid flag applies to one call only, so later navigation reloads the firm
            ' list again.
            mbcalledbyfirm = False
            lcdata = Nothing
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FillDNFillDisplay()
        Try
            Dim lcresult As String = ""
            Dim lcStrSql As String = ""
            ' Uses the same join and sort order as fillgriddetails. Because of this, navigator
            ' position N and book grid row handle N refer to the same record, and PositionChanged
            ' and the grid handlers rely on that.
            lcStrSql &= " Select tblnbfcpoaslipbook.cclientcode ,tblnbfcpoaslipbook.cfirmnumber,tblnbfcpoaslipbook.nbooknumber"
            lcStrSql &= " From tblnbfcpoaslipbook@cmldlink,ldfibs@cmldlink "
            lcStrSql &= " where tblnbfcpoaslipbook.cclientcode =ldfibs.oowncode"
            lcStrSql &= " and tblnbfcpoaslipbook.cfirmnumber =ldfibs.firmnumber"
            lcStrSql &= " order by cclientcode,nbooknumber,tblnbfcpoaslipbook.cfirmnumber "
            moDatatable = GetDataTable(lcStrSql)
            dnFillDisplay.DataSource = moDatatable.DefaultView
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub refreshForm()
        Try
            ' Returns to view mode: the mode is cleared, the controls are blanked and locked, and
            ' only Save is disabled.
            mcUact = ""
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each Item In brMainMenu.Items
                If Item.name = "Save" Then
                    Item.enabled = False
                Else
                    Item.enabled = True
                End If
            Next
            ' The position is saved before the table is replaced and then restored, so the user
            ' stays near the same row after a save or delete.
            mnrecpos = dnFillDisplay.Position
            FillDNFillDisplay()
            fillgriddetails()
            dnFillDisplay.Position = mnrecpos
            dnFillDisplay.Enabled = True
            ' The Or means a missing client code or a missing book number both fall back to the
            ' record at the navigator position, and then only when the table has rows.
            If mcclientcode = "" Or mcbookno = "" Then
                If moDatatable.Rows.Count > 0 Then
                    DisplayRecords(moDatatable.Rows(dnFillDisplay.Position).Item(0).ToString(), moDatatable.Rows(dnFillDisplay.Position).Item(1).ToString(), moDatatable.Rows(dnFillDisplay.Position).Item(2).ToString())
                End If
            Else
                ' The firm comes from the focused row of the firm grid, which still holds the
                ' previous record's firm list at this point.
                DisplayRecords(mcclientcode, CType(grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "FirmName"), String), mcbookno)
            End If
            ccboFirmnumber.Visible = False
            grvwFirmDetail.OptionsBehavior.Editable = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Public Sub FillFirmnumber()
        Try
            ' Clears the list first so the combo never shows the same firm twice when this is
            ' called again. Each firm code from tblfirmcreation is added in code order.
            ccboFirmnumber.Properties.Items.Clear()
            Dim lcstrsql As String
            Dim lcresult As String
            lcresult = ""
            lcstrsql = ""
            lcstrsql = ""
            lcstrsql &= " Select tblfirmcreation.CUSERFIRMCODE as ""CFIRMNUMBER"" from tblfirmcreation@cmldlink "
            lcstrsql &= " order by tblfirmcreation.CUSERFIRMCODE "
            Dim oledatareader = moLdconn.LD_DataReader(lcstrsql, gcUserId, gcUserPass, gcDataString(0), lcresult, Nothing)
            ' When the query returns no rows, the reader is closed and the combo stays empty.
            If oledatareader.HasRows = False Then
                oledatareader.Close()
                Exit Sub
            Else
                With oledatareader
                    Do While .Read
                        ' A null firm code is added as an empty item.
                        ccboFirmnumber.Properties.Items.Add(IIf((IsDBNull(oledatareader("CFIRMNUMBER"))), "", oledatareader("CFIRMNUMBER")))
                    Loop
                End With
                oledatareader.Close()
                ccboFirmnumber.Properties.Appearance.Font = New Font("Bookman Old Style", 7.8!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub fillgriddetails()
        Dim lcstrsql As String = ""
        Dim lcresult As String = ""
        lcstrsql = ""
        lcstrsql &= " select tblnbfcpoaslipbook.cclientcode as ""Client Code"",tblnbfcpoaslipbook.nbooknumber as ""Book No"",ldfibs.fibsacct as ""Client Name"","
        lcstrsql &= " tblnbfcpoaslipbook.cfirmnumber as ""Firm Number"", tblnbfcpoaslipbook.cdepository as ""Depository"","
        lcstrsql &= " tblnbfcpoaslipbook.nstartchequeno as ""Start Cheque#"", tblnbfcpoaslipbook.nendchequeno as ""End Cheque#"", tblnbfcpoaslipbook.nentriesallowed as ""Entries Allowed"""
        lcstrsql &= " From tblnbfcpoaslipbook@cmldlink,ldfibs@cmldlink "
        lcstrsql &= " where tblnbfcpoaslipbook.cclientcode =ldfibs.oowncode"
        lcstrsql &= " and tblnbfcpoaslipbook.cfirmnumber =ldfibs.firmnumber"
        lcstrsql &= " order by cclientcode,nbooknumber,tblnbfcpoaslipbook.cfirmnumber "
        Dim lcdata As DataTable = GetDataTable(lcstrsql)
        If Not (lcdata Is Nothing) Then
            ' With no rows, the grid shows an empty table.
            grConBookDetails.DataSource = lcdata
            ' Read-only mode, grid features and the summary are set up only when there are rows.
            If lcdata.Rows.Count > 0 Then
                grvwBookDetails.OptionsBehavior.Editable = False
                SetGridFeatures(grvwBookDetails)
                ShowGridSummary(grvwBookDetails)
            End If
        End If
    End Sub
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' The names compared here are the captions from Load with & removed. Under Option
            ' Compare Text the comparison ignores case.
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
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub leDepository_HandleCreated(sender As Object, e As EventArgs) Handles leDepository.HandleCreated
        Dim lcstrsql As String = ""
        Dim lcresult As String = ""
        ' Builds a fixed two-item list, CDSL and NSDL, from Oracle's dual table each time the
        ' editor's handle is created.
        leDepository.Properties.DataSource = Nothing
        Try
            With leDepository
                If .Properties.DataSource Is Nothing Then
                    lcstrsql = ""
                    lcstrsql &= " Select 'CDSL' as cdepository from dual union all " & " Select 'NSDL' as cdepository from dual "
                    .Properties.DataSource = LD_DataTable(lcstrsql, gcUserId, gcUserPass, gcDataString(0), lcresult).DefaultView
                    ' A column is added only if none exists, so creating the handle again does not
                    ' add a duplicate.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CDEPOSITORY", 30, "Depository"))
                    End If
                    .Properties.DisplayMember = "CDEPOSITORY"
                    .Properties.ValueMember = "CDEPOSITORY"
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ctxtClientCode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtClientCode.KeyDown
        Dim lcSearchField As String
        Dim mysearch As frmCommonSearch
        Dim lcValues() As String
        Try
            mysearch = New frmCommonSearch
            lcSearchField = ""
            ' The F2 lookup works only in insert or update mode.
            If mcUact = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                pHelpon = ""
                lcSearchField = ""
                lcSearchField &= " SELECT LDFIBS.FIBSACCT AS ""ACCOUNT NAME"",LDFIBS.OOWNCODE AS ""BO CODE"",LDFIBS.CTERMCODE AS ""TERMINAL CODE"",LDFIBS.FIRMNUMBER AS ""FIRM NUMBER"" FROM LDFIBS@CMLDLINK "
                ' The firm combo text is turned into an IN list by replacing ", " with "','". For
                ' example, "F1, F2" becomes IN('F1','F2').
                lcSearchField &= " WHERE  LDFIBS.CODE LIKE 'In-%' AND LDFIBS.FIRMNUMBER In('" & ccboFirmnumber.Text.Replace("'", "''").Replace(", ", "','") & "')"
                With mysearch
                    .pcSearchFormCap = "Find : DP ID"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = lcSearchField
                    .SearchFiledsList = "ACCOUNT NAME§LDFIBS.FIBSACCT¥BO CODE§LDFIBS.OOWNCODE¥TERMINAL CODE§LDFIBS.CTERMCODE¥FIRM NUMBER§LDFIBS.FIRMNUMBER"
                    .OrderBy = "ORDER BY LDFIBS.CTERMCODE,LDFIBS.FIRMNUMBER"
                End With
                mysearch.ShowDialog(Me)
                If Not mysearch.pcSearchRetString = "" Then
                    lcValues = Split(mysearch.pcSearchRetString, "¥")
                    ' Search columns come back in select order, so part 1 is the BO code, which
                    ' goes to the client code, and part 0 is the account name.
                    ctxtClientCode.Text = lcValues(1).ToString
                    ctxtClientName.Text = lcValues(0).ToString
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            If mysearch IsNot Nothing Then mysearch.Dispose()
        End Try
    End Sub
    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            Dim lcposition As Integer
            ' The target position is worked out from the current position and the pressed button.
            ' Nothing is loaded when it falls outside the table, for example Prev at position 0
            ' gives -1.
            lcposition = dnFillDisplay.Position
            Dim ButtonName As String = e.Button.ButtonType.ToString()

            If ButtonName = "First" Then
                lcposition = 0
            ElseIf ButtonName = "Last" Then
                lcposition = moDatatable.Rows.Count - 1
            ElseIf ButtonName = "Next" Then
                lcposition += 1
            ElseIf ButtonName = "Prev" Then
                lcposition -= 1
            End If
            ' Clears the firm-grid flag so the firm list is rebuilt for the newly shown record.
            mbcalledbyfirm = False
            If lcposition >= 0 And lcposition <= moDatatable.Rows.Count - 1 Then
                DisplayRecords(moDatatable.Rows(lcposition).Item(0).ToString(), moDatatable.Rows(lcposition).Item(1).ToString(), moDatatable.Rows(lcposition).Item(2).ToString())
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub grvwBookDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwBookDetails.KeyDown
        Try
            ' Grid selection loads records only while viewing, so entries in progress are not
            ' overwritten.
            If Not (mcUact = "I") And Not (mcUact = "U") Then
                Dim lnrowno As Integer = grvwBookDetails.FocusedRowHandle
                ' A negative handle is a special DevExpress row, such as the auto-filter row, and
                ' is not a data row.
                If lnrowno < 0 Then
                    Exit Sub
                End If
                If Not (grvwBookDetails.GetRowCellValue(lnrowno, "Client Code").ToString.Trim = "") Then
                    DisplayRecords(grvwBookDetails.GetRowCellValue(lnrowno, "Client Code"), grvwBookDetails.GetRowCellValue(lnrowno, "Firm Number"), grvwBookDetails.GetRowCellValue(lnrowno, "Book No"))
                    ' Row handle and navigator position line up because both sources share one
                    ' sort order. Setting the position keeps the navigator in step.
                    dnFillDisplay.Position = lnrowno
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub grvwBookDetails_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwBookDetails.RowCellClick
        Try
            If Not (mcUact = "I") And Not (mcUact = "U") Then
                Dim lnrowno As Integer = grvwBookDetails.FocusedRowHandle
                If lnrowno < 0 Then
                    Exit Sub
                End If
                If Not (grvwBookDetails.GetRowCellValue(lnrowno, "Client Code").ToString.Trim = "") Then
                    DisplayRecords(grvwBookDetails.GetRowCellValue(lnrowno, "Client Code"), grvwBookDetails.GetRowCellValue(lnrowno, "Firm Number"), grvwBookDetails.GetRowCellValue(lnrowno, "Book No"))
                    dnFillDisplay.Position = lnrowno
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub grvwFirmDetail_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwFirmDetail.RowCellClick
        Try
            ' Sets the flag before DisplayRecords so that call reloads the record for the clicked
            ' firm without rebuilding the firm grid the user is clicking in.
            If mcUact = "I" Or mcUact = "U" Then Exit Sub
            mbcalledbyfirm = True
            Dim lcclientcode As String = ctxtClientCode.Text
            DisplayRecords(lcclientcode, CType(grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "FirmName"), String), ctxtBookNo.Text.ToString.Trim)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ctxtBookNo_Validating(sender As Object, e As CancelEventArgs) Handles ctxtBookNo.Validating
        Dim lc_strsql As String
        Dim lc_result As String
        Try
            lc_strsql = ""
            lc_result = ""
            Dim loclass As New clsValidate
            ' The duplicate check runs only in insert mode. It fails when the book number already
            ' exists for any of the selected firms.
            If mcUact = "I" Then
                lc_strsql = ""
                lc_strsql &= " Select tblnbfcpoaslipbook.cclientcode ,tblnbfcpoaslipbook.cfirmnumber,tblnbfcpoaslipbook.nbooknumber"
                lc_strsql &= " From ldbo.tblnbfcpoaslipbook@cmldlink"
                ' The firm text is normalised to plain commas and then quoted. For example, "F1,
                ' F2" becomes ('F1','F2').
                lc_strsql = lc_strsql & " where tblnbfcpoaslipbook.cfirmnumber In ('" & ccboFirmnumber.Text.Replace("'", "''").Replace(", ", ",").Replace(",", "','") & "')"
                lc_strsql = lc_strsql & " and tblnbfcpoaslipbook.nbooknumber =" & Val(ctxtBookNo.Text.Trim)
                lc_result = loclass.GetRecord(lc_strsql)
                If Not (lc_result = "") Then
                    XtraMessageBox.Show("Book No. already Used for this no", Me.Text)
                    ' Cancelling the validation keeps focus on the book number until a number not
                    ' yet used is entered.
                    e.Cancel = True
                    ctxtBookNo.Focus()
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmldNbfcPoaslipbook_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        Try
            ' When the form is maximised, the logo and motto controls on the main menu form are
            ' sent behind other controls.
            If Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
                With (frmMenu)
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Or Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
                With (frmMenu)
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub dnFillDisplay_PositionChanged(sender As Object, e As EventArgs) Handles dnFillDisplay.PositionChanged
        Try
            ' A negative position, which occurs when the navigator has no rows, is not copied to
            ' the grid.
            If dnFillDisplay.Position >= 0 Then
                grvwBookDetails.FocusedRowHandle = dnFillDisplay.Position
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
