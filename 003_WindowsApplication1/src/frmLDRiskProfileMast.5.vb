' Maintains risk profile rows (a risk code, a firm number, three "B" and three "A" hair cut
' levels) held in tblriskprofile over the cmldlink database link. Toolbar clicks are turned into
' private events, and their handlers set the mode field mcUact ("I" insert, "U" update, "D"
' delete, "" browsing), which decides whether navigation, grid clicks and validation respond.
' OnSave sends every field to one stored procedure, and on success refreshForm reloads the
' navigator key table, the detail grid and the shown record. DisplayRecords is the single path
' that fills the edit fields and the firm grid from a risk code and firm pair. Because of Option
' Compare Text, every string "=" test here, including the toolbar item names, ignores case.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Public Class frmLDRiskProfileMast
    ''' <summary>
    ''' The toolbar helper, connection and common functions objects are set to Nothing on Exit, so
    ''' no handler can use them after the form has been told to close.
    ''' </summary>
    Dim moLDToolBar As New LDToolBar
    Dim moLdconn As New LDconnection
    ''' <summary>
    ''' Holds the key list (risk code in column 0, firm number in column 1) bound to the navigator,
    ''' so navigator positions are row indexes into it; the grid and display routines use local
    ''' tables of the same name so this one is not replaced.
    ''' </summary>
    Dim moDatatable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Stays False until the user confirms Exit; while it is False, FormClosing cancels every close
    ''' request.
    ''' </summary>
    Dim mbFormClose As Boolean
    ''' <summary>
    ''' These events are raised only by brMainMenu_ItemClick and are handled by this same form, one
    ''' handler per toolbar button.
    ''' </summary>
    Private Event frmSave()
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmDelete()
    Private Event frmExit()
    Private Event frmBrowse()
    Private Event frmExcel()
    Private Event frmSearch()
    Private Event frmRefresh()
    ''' <summary>
    ''' When True, the next DisplayRecords call keeps the firm grid as it is; DisplayRecords resets
    ''' it to False every time.
    ''' </summary>
    Dim mbcalledbyfirm As Boolean = False
    Dim mcUact As String
    ''' <summary>
    ''' Keys of the row just saved, which refreshForm uses to select that row again and then clears.
    ''' </summary>
    Dim mcriskcode As String = ""
    Dim mnrecpos As Integer = 0
    Dim mcfirmno As String = ""
    Public Sub New()
        ' The wait form is raised before the controls are built and is closed at the end of Load.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub
    Private Sub frmLDRiskProfileMast_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If mbFormClose = False Then
                ' Cancelling here means only the confirmed Exit path can close the form.
                e.Cancel = True
            End If
            ' SetWorkingSet runs on every close request, whether or not the close is cancelled.
            SetWorkingSet()
        Catch ex As Exception
            ' The exception is passed as an Object to CatchOperations together with the form and
            ' read back afterwards; every handler below closes with the same pattern.
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub
    Private Sub frmLDRiskProfileMast_frmAdd() Handles Me.frmAdd
        Try
            Dim lcrole As String = "LDRiskProfileMasterAdd"
            Dim lcobj As String = ""
            ' The role check comes first; when it fails the handler returns without changing the
            ' form.
            If Checkrole(lcrole, lcobj) = False Then
                Exit Sub
            End If

            ' Controls are cleared and unlocked and the mode becomes "I", which later makes Save
            ' check for blank fields and makes OnSave show the saving message.
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, True)
            mcUact = "I"
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")

            ' Refresh and Exit are switched off while entering data, so the record must be saved,
            ' cancelled or cleared with Escape first.
            For Each lcitem As Object In brMainMenu.Items
                If lcitem.name = "Refresh" Or lcitem.name = "Exit" Then
                    lcitem.enabled = False
                End If
            Next

            ' The firm grid is emptied and the navigator locked so the position cannot move during
            ' entry; the firm combo is shown only in this mode, as refreshForm hides it again.
            grConFirmDetail.DataSource = Nothing
            dnFillDisplay.Enabled = False
            ccboFirmnumber.Visible = True
            ccboFirmnumber.Focus()

        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub
    Private Sub frmLDRiskProfileMast_frmBrowse() Handles Me.frmBrowse
        Try
            Dim lcQuery As String
            Dim lcserver_Date As String
            Dim Joinarray() As String
            Dim myBrowse As New FrmCommonBrowse
            lcQuery = ""
            ' Lists every profile with display captions; pcBrowseInputString names the two key
            ' columns the browse form returns.
            lcQuery = lcQuery & " select tblriskprofile.nriskprofilecode as ""Risk Code"",tblriskprofile.cfirmnumber as ""Firm Number"" ,tblriskprofile.nbhaircutlevel1 as ""B.Hair Cut Level1"",tblriskprofile.nbhaircutlevel2 as ""B.Hair Cut Level2"",tblriskprofile.nbhaircutlevel3 as ""B.Hair Cut Level3"", "
            lcQuery = lcQuery & " tblriskprofile.nahaircutlevel1 as ""A.Hair Cut Level1"", tblriskprofile.nahaircutlevel2 as ""A.Hair Cut Level2"", tblriskprofile.nahaircutlevel3 as ""A.Hair Cut Level3"" from tblriskprofile@cmldlink "
            lcQuery = lcQuery & " order by nriskprofilecode,cfirmnumber "
            myBrowse.pcBrowseInputString = "nriskprofilecode,cfirmnumber"

            With myBrowse
                .pcBrowFormCap = Trim(Me.Text)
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
                ' The returned string is split on commas, with the risk code first and the firm
                ' number second, matching the order of pcBrowseInputString.
                Joinarray = Split(myBrowse.pcBrowRetString, ",")
                If Joinarray.Count > 0 Then
                    DisplayRecords(Joinarray(0), Joinarray(1))
                End If
                ' Setting the navigator position also raises PositionChanged, which moves the grid
                ' focus to the same row.
                dnFillDisplay.Position = .pnNetPosition
            End With

        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub

    Private Sub frmLDRiskProfileMast_frmDelete() Handles Me.frmDelete
        Try
            Dim lcrole As String = "LDRiskProfileMasterDel"
            Dim lcobj As String = ""
            If Checkrole(lcrole, lcobj) = False Then
                Exit Sub
            End If
            ' Deletion needs a record on screen; the mode "D" is sent to the stored procedure
            ' through OnSave, which does the actual delete.
            If ctxtRiskCode.Text.Trim <> "" Then
                If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    mcUact = "D"
                    OnSave()
                End If
            Else
                XtraMessageBox.Show("Data does not Exist for Deletion", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub

    Private Sub frmLDRiskProfileMast_frmEdit() Handles Me.frmEdit
        Try
            Dim lcrole As String = "LDRiskProfileMasterEdit"
            Dim lcobj As String = ""
            If Checkrole(lcrole, lcobj) = False Then
                Exit Sub
            End If

            ' Editing is allowed only when the navigator table has rows; unlike Add, the fields
            ' keep the values of the shown record.
            If moDatatable.Rows.Count > 0 Then
                mcUact = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                For Each lcitem As Object In brMainMenu.Items
                    If lcitem.name = "Refresh" Or lcitem.name = "Exit" Then
                        lcitem.enabled = False
                    End If
                Next
                dnFillDisplay.Enabled = False
                ccboFirmnumber.Focus()
            Else
                XtraMessageBox.Show("No Risk Profile Details Exist", "ZENSATRO -" & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub

    Private Sub frmLDRiskProfileMast_frmExcel() Handles Me.frmExcel
        ' The file name carries a timestamp of day, month, two-digit year, hour, minute and
        ' second, so repeated exports do not share a name.
        Dim rptname As String = "RiskProfile_" & Now.ToString("ddMMyyHHmmss") & ".xlsx"
        Try
            grvwRiskProfileDetails.ExportToXlsx(gcLocalOutPutFolder & "\" & rptname)
            ' After the grid view is written to the output folder, the file is formatted with a
            ' title, a cell range and the grid's column and row counts.
            Format_GridExcelfile(gcLocalOutPutFolder & "\" & rptname, "Risk Profile Details", "A1:H8", grvwRiskProfileDetails.Columns.Count, grvwRiskProfileDetails.RowCount, "")
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub

    Private Sub frmLDRiskProfileMast_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' The flag is set before Close so FormClosing lets this close go through.
                mbFormClose = True
                moLdcommFunc = Nothing
                moLdconn = Nothing
                moLDToolBar = Nothing
                moDatatable = Nothing
                ' Menu items on the main menu form are switched back on once this form is leaving.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuLDRiskProfileMaster.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub

    Private Sub frmLDRiskProfileMast_frmRefresh() Handles Me.frmRefresh
        Try
            refreshForm()
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub

    Private Sub frmLDRiskProfileMast_frmSave() Handles Me.frmSave
        Try
            Dim lcAns As String
            ' Blank checks apply only to inserts; in update mode the firm and risk code come from
            ' a loaded record.
            If mcUact = "I" Then
                If ccboFirmnumber.Text = String.Empty Then
                    XtraMessageBox.Show("Firm number cannot be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub
                End If
                If ctxtRiskCode.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Risk Code cannot be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ctxtRiskCode.Focus()
                    Exit Sub
                End If
            End If
            ' Yes saves, No returns and leaves the form in its edit state, and Cancel discards the
            ' entry through refreshForm.
            lcAns = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            If lcAns = vbYes Then
                OnSave()
            ElseIf lcAns = vbNo Then
                Exit Sub
            ElseIf lcAns = vbCancel Then
                refreshForm()
            End If
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub

    ''' <summary>
    ''' Sends the whole form to ZENSATRO.sp_ldriskprofilemast with mcUact as icuact. The same call
    ''' handles insert, update and delete.
    ''' </summary>
    Private Sub OnSave()
        ' The wait text depends only on whether the mode is "I"; every other mode shows the
        ' deleting message.
        Try
            Dim lcValue As String
            Dim lcColValbuff As ArrayList
            If mcUact = "I" Then
                WaitForm.Instance("Saving...", Me) = True
            Else
                WaitForm.Instance("Deleting...", Me) = True
            End If
            lcColValbuff = New ArrayList
            With lcColValbuff
                ' Each parameter is one string of name, direction (O or I), type (C or N) and
                ' value joined by "¥"; the first is the output result read back as lcValue.
                .Add("Oresult¥O¥C¥")
                .Add("icfirmnumber¥I¥C¥" & ccboFirmnumber.Text.ToString.Trim)
                ' Only the first four characters of the financial year are sent.
                .Add("infinancialyear¥I¥N¥" & gcFinancialyear.Substring(0, 4))
                .Add("inriskprofilecode¥I¥N¥" & ctxtRiskCode.Text.ToString.Trim)
                ' Val turns each level into a number, so blank text becomes 0 and "12.5x" becomes
                ' 12.5.
                .Add("inbhaircutlevel1¥I¥N¥" & Val(ctxtBFLevelI.Text.ToString.Trim))
                .Add("inbhaircutlevel2¥I¥N¥" & Val(ctxtBFLevelII.Text.ToString.Trim))
                .Add("inbhaircutlevel3¥I¥N¥" & Val(ctxtBFLevelIII.Text.ToString.Trim))
                .Add("inahaircutlevel1¥I¥N¥" & Val(ctxtAFLevelI.Text.ToString.Trim))
                .Add("inahaircutlevel2¥I¥N¥" & Val(ctxtAFLevelII.Text.ToString.Trim))
                .Add("inahaircutlevel3¥I¥N¥" & Val(ctxtAFLevelIII.Text.ToString.Trim))
                .Add("icuact¥I¥C¥" & mcUact)
            End With
            ' The wait form is closed before the procedure runs, so messages from the result are
            ' not hidden behind it.
            WaitForm.Instance("Loading...", Nothing) = False
            lcValue = LD_ExecProcedure("ZENSATRO.sp_ldriskprofilemast", lcColValbuff, gcUserId, gcUserPass, gcDataString(0), 1)
            ' A result starting with "99" is success and its text from the third character on is
            ' shown, so "99Saved" shows "Saved"; any other result shows text from the eighth
            ' character on.
            If Not lcValue.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcValue.Substring(7), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ' On failure the form stays in its edit mode with the entered values, so the user
                ' can correct them and save again.
                Exit Sub
            Else
                XtraMessageBox.Show(lcValue.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ' After a delete the keys stay empty, so refreshForm shows the row at the old
                ' navigator position instead of looking for the deleted one.
                mcriskcode = ""
                If Not mcUact = "D" Then
                    mcriskcode = ctxtRiskCode.Text.ToString.Trim
                    ' Only the part of the combo text before the first comma is kept as the firm
                    ' number used to find the row again.
                    mcfirmno = ccboFirmnumber.Text.ToString.Split(","c)(0).Trim
                End If
            End If
            refreshForm()
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub
    ''' <summary>
    ''' Resets the form to browsing: mode cleared, fields cleared and locked, Save off and all other
    ''' buttons on, then the key table, grid and shown record reloaded.
    ''' </summary>
    Private Sub refreshForm()
        Try
            mcUact = ""
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each lcitem As Object In brMainMenu.Items
                If lcitem.name = "Save" Then
                    lcitem.enabled = False
                Else
                    lcitem.enabled = True
                End If
            Next
            ' The position is saved before FillDNFillDisplay rebinds the navigator and put back
            ' after the grid reload, so the same index is shown again; after a delete that index
            ' lands on the following row.
            mnrecpos = dnFillDisplay.Position
            FillDNFillDisplay()
            fillgriddetails()
            dnFillDisplay.Position = mnrecpos
            dnFillDisplay.Enabled = True
            grvwRiskProfileDetails.FocusedRowHandle = mnrecpos
            ' Without a saved key, the row at the restored position is shown, if the table has any
            ' rows.
            If mcriskcode = "" Then
                If moDatatable.Rows.Count > 0 Then
                    DisplayRecords(moDatatable.Rows(dnFillDisplay.Position)(0).ToString, moDatatable.Rows(dnFillDisplay.Position)(1).ToString)
                End If
            Else
                ' After a save, the risk code and firm saved in OnSave are shown and the navigator
                ' is moved to that row.
                DisplayRecords(mcriskcode, mcfirmno)
                ' Linear search for the saved pair, comparing trimmed values; if no row matches,
                ' the restored position stays.
                For lnpos As Integer = 0 To moDatatable.Rows.Count - 1
                    If moDatatable.Rows(lnpos)(0).ToString.Trim = mcriskcode And moDatatable.Rows(lnpos)(1).ToString.Trim = mcfirmno Then
                        dnFillDisplay.Position = lnpos
                        Exit For
                    End If
                Next
                ' The keys are cleared so the next refresh falls back to position again.
                mcriskcode = ""
                mcfirmno = ""
            End If
            ' The firm combo is visible only while adding.
            ccboFirmnumber.Visible = False
            grvwFirmDetail.OptionsBehavior.Editable = False
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub
    Private Sub frmLDRiskProfileMast_frmSearch() Handles Me.frmSearch
        Try
            Dim lcSearch As New frmCommonSearch
            Dim lcsearchsql As String = ""
            Dim joinarray() As String

            ' Set the SQL ....................

            lcsearchsql = lcsearchsql & " select tblriskprofile.nriskprofilecode as ""Risk Code"",tblriskprofile.cfirmnumber as ""Firm Number"" "
            lcsearchsql = lcsearchsql & " From tblriskprofile@cmldlink "

            ' pHelpon is cleared before the search form opens.
            pHelpon = ""

            With lcSearch
                .pcSearchFormCap = "Find : " & Me.Text
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = lcsearchsql
                .OrderBy = " order by nriskprofilecode"
                ' Search fields are pairs of caption and column joined by "§", with pairs
                ' separated by "¥".
                .SearchFiledsList = "Risk Code§tblriskprofile.nriskprofilecode¥Firm Number§tblriskprofile.cfirmnumber"
            End With
            lcSearch.grvwSearch.OptionsView.ShowAutoFilterRow = True
            lcSearch.ShowDialog(Me)
            If lcSearch.pcSearchRetString <> "" Then
                ' The search form returns risk code and firm number joined by "¥".
                joinarray = Split(lcSearch.pcSearchRetString, "¥")
                DisplayRecords(joinarray(0).Trim, joinarray(1).Trim)
                dnFillDisplay.Position = lcSearch.pnNetPosition
            End If
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub

    Private Sub frmLDRiskProfileMast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape only asks to clear while adding or editing; refreshForm then throws the entry
            ' away.
            If e.KeyCode = Keys.Escape Then
                If mcUact = "I" Or mcUact = "U" Then
                    If XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                        refreshForm()
                    End If
                End If
            End If
            ' P and N step the navigator by simulating its buttons, but only while browsing, so
            ' typing those letters into a field during entry is not taken as navigation.
            If Not mcUact = "I" And Not mcUact = "U" Then
                If e.KeyCode = Keys.P Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub
    Private Sub frmLDRiskProfileMast_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        Dim lcToolBar As New ArrayList
        Dim lcvalue As New ArrayList
        ' KeyPreview lets the form's KeyDown see keys before the focused control does.
        Me.KeyPreview = True
        Try
            With lcToolBar
                ' Each entry is a caption, with "&" before the access key, and an index after "$",
                ' which LD_ToolBar turns into the toolbar items whose names the other handlers
                ' test.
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
            moLDToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, lcToolBar)
            ' The key table must be filled before DisplayRecords below, which reads it at the
            ' navigator's position.
            FillDNFillDisplay()
            FillFirmnumber()
            fillgriddetails()
            If moDatatable.Rows.Count > 0 Then
                DisplayRecords(moDatatable.Rows(dnFillDisplay.Position)(0).ToString, moDatatable.Rows(dnFillDisplay.Position)(1).ToString)
            End If
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each lcitem As Object In brMainMenu.Items
                If lcitem.name = "Save" Then
                    lcitem.enabled = False
                Else
                    lcitem.enabled = True
                End If
            Next
            ' The window's close button is disabled, leaving Exit as the way to close the form.
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the key table with all risk code and firm pairs and binds the navigator to its
    ''' view, so navigator positions match row indexes used elsewhere.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            Dim cserver_Date As String = ""
            Dim lcSelect As String = ""
            lcSelect = lcSelect & " Select tblriskprofile.nriskprofilecode ,tblriskprofile.cfirmnumber "
            lcSelect = lcSelect & " From tblriskprofile@cmldlink "
            lcSelect = lcSelect & " order by nriskprofilecode,cfirmnumber "
            moDatatable = GetDataTable(lcSelect)
            dnFillDisplay.DataSource = moDatatable.DefaultView
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub
    ''' <summary>
    ''' Fills the firm combo with every firm code from tblfirmcreation, with nulls added as empty
    ''' strings; the reader is closed whether or not rows came back.
    ''' </summary>
    Public Sub FillFirmnumber()
        Try
            Dim lcSelect As String = ""
            Dim lcServer_date As String = ""
            Dim mcReader As Oracle.ManagedDataAccess.Client.OracleDataReader
            ccboFirmnumber.Properties.Items.Clear()
            lcServer_date = ""
            lcSelect = ""
            lcSelect = lcSelect & " Select tblfirmcreation.CUSERFIRMCODE as ""CFIRMNUMBER"" from tblfirmcreation@cmldlink "
            lcSelect = lcSelect & " order by tblfirmcreation.CUSERFIRMCODE "
            mcReader = moLdconn.LD_DataReader(lcSelect, gcUserId, gcUserPass, gcDataString(0), lcServer_date, Nothing)
            ' With no rows the combo is left empty and the font is not set.
            If Not mcReader.HasRows Then
                mcReader.Close()
                Exit Sub
            End If
            With mcReader
                While .Read
                    ccboFirmnumber.Properties.Items.Add(IIf(IsDBNull(mcReader("CFIRMNUMBER")), "", mcReader("CFIRMNUMBER")))
                End While
            End With
            mcReader.Close()
            ccboFirmnumber.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub
    ''' <summary>
    ''' Has no Try of its own, so a failure reaches the handler of whichever routine called it.
    ''' </summary>
    Private Sub fillgriddetails()
        Dim lcSelect As String = ""
        Dim lcServer_date As String = ""
        lcSelect = ""
        lcServer_date = ""
        ' The risk code is converted with to_char so the grid cell holds text, which the grid
        ' click handlers trim and test for blank.
        lcSelect = lcSelect & " select tblriskprofile.cfirmnumber as ""Firm Number"",to_char(tblriskprofile.nriskprofilecode) as ""Risk Code"" ,tblriskprofile.nbhaircutlevel1 as ""B.Hair Cut Level1"",tblriskprofile.nbhaircutlevel2 as ""B.Hair Cut Level2"",tblriskprofile.nbhaircutlevel3 as ""B.Hair Cut Level3"", "
        lcSelect = lcSelect & " tblriskprofile.nahaircutlevel1 as ""A.Hair Cut Level1"", tblriskprofile.nahaircutlevel2 as ""A.Hair Cut Level2"", tblriskprofile.nahaircutlevel3 as ""A.Hair Cut Level3"" from tblriskprofile@cmldlink "
        lcSelect = lcSelect & " order by nriskprofilecode,cfirmnumber "
        ' A local table shadows the field, so loading the grid never replaces the navigator's key
        ' table.
        Dim moDatatable As DataTable
        moDatatable = GetDataTable(lcSelect)
        ' The grid is detached first so an empty result leaves it blank rather than showing old
        ' rows.
        grConRiskProfileDetails.DataSource = Nothing
        If Not moDatatable Is Nothing Then
            If moDatatable.Rows.Count > 0 Then
                grConRiskProfileDetails.DataSource = moDatatable
                grvwRiskProfileDetails.OptionsBehavior.Editable = False
                SetGridFeatures(grvwRiskProfileDetails)
                ShowGridSummary(grvwRiskProfileDetails)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads one profile into the fields and, unless the call came from the firm grid, lists every
    ''' firm that shares the risk code.
    ''' </summary>
    Private Sub DisplayRecords(ByVal lcRiskcode As String, ByVal lcfirm As String)
        Try
            Dim lcSelect As String = ""
            Dim lcServer_date As String = ""
            lcSelect = ""
            lcServer_date = ""
            lcSelect = lcSelect & " select tblriskprofile.cfirmnumber,tblriskprofile.nriskprofilecode,tblriskprofile.nbhaircutlevel1,tblriskprofile.nbhaircutlevel2,tblriskprofile.nbhaircutlevel3, "
            lcSelect = lcSelect & " tblriskprofile.nahaircutlevel1, tblriskprofile.nahaircutlevel2, tblriskprofile.nahaircutlevel3 from tblriskprofile@cmldlink "
            ' Quotes are doubled before the values go into the SQL text, so O'Neil becomes
            ' O''Neil.
            lcSelect = lcSelect & " where tblriskprofile.nriskprofilecode='" & Replace(lcRiskcode, "'", "''") & "'"
            ' With an empty firm, only the risk code filters, and the first row in firm order is
            ' the one shown.
            If Not lcfirm = "" Then
                lcSelect = lcSelect & " and tblriskprofile.cfirmnumber = '" & Replace(lcfirm, "'", "''") & "' "
            End If
            lcSelect = lcSelect & " order by nriskprofilecode,cfirmnumber "


            Dim moDatatable As DataTable
            moDatatable = GetDataTable(lcSelect)

            If Not moDatatable Is Nothing Then
                If moDatatable.Rows.Count > 0 Then
                    ' Only the first row is used; if no row matches, the fields keep what they
                    ' held.
                    ccboFirmnumber.Text = moDatatable.Rows(0)("CFIRMNUMBER").ToString.Trim
                    ctxtRiskCode.Text = moDatatable.Rows(0)("NRISKPROFILECODE").ToString.Trim
                    ctxtBFLevelI.Text = moDatatable.Rows(0)("NBHAIRCUTLEVEL1").ToString.Trim
                    ctxtBFLevelII.Text = moDatatable.Rows(0)("NBHAIRCUTLEVEL2").ToString.Trim
                    ctxtBFLevelIII.Text = moDatatable.Rows(0)("NBHAIRCUTLEVEL3").ToString.Trim
                    ctxtAFLevelI.Text = moDatatable.Rows(0)("NAHAIRCUTLEVEL1").ToString.Trim
                    ctxtAFLevelII.Text = moDatatable.Rows(0)("NAHAIRCUTLEVEL2").ToString.Trim
                    ctxtAFLevelIII.Text = moDatatable.Rows(0)("NAHAIRCUTLEVEL3").ToString.Trim
                End If
            End If
            moDatatable = Nothing
            ' Skipped when the firm grid itself was clicked, so the grid is not rebuilt under that
            ' click.
            If Not mbcalledbyfirm Then
                ' The local table is Nothing at this point, so this clears the firm grid before
                ' the new query.
                grConFirmDetail.DataSource = moDatatable
                lcSelect = ""
                lcSelect = lcSelect & " SELECT CFIRMNUMBER  as ""FirmName"""
                lcSelect = lcSelect & " FROM tblriskprofile@cmldlink where tblriskprofile.nriskprofilecode =" & "'" & Replace(lcRiskcode, "'", "''") & "'"
                moDatatable = LD_DataTable(lcSelect, gcUserId, gcUserPass, gcDataString(0), lcServer_date)
                If Not moDatatable Is Nothing Then
                    If moDatatable.Rows.Count > 0 Then
                        grConFirmDetail.DataSource = moDatatable
                        grvwFirmDetail.OptionsBehavior.Editable = False
                    End If
                End If
            End If
            mbcalledbyfirm = False
            moDatatable = Nothing
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub
    ''' <summary>
    ''' Dispatches each toolbar click by item name to the matching private event; names not listed
    ''' do nothing.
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
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub
    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            Dim lnPosition As Integer
            Dim lcButtonName As String
            ' The target row is worked out from the current position: at position 3, Next gives 4
            ' and Prev gives 2; with 10 rows Last gives 9. Other button types keep the current
            ' position.
            lnPosition = dnFillDisplay.Position
            lcButtonName = e.Button.ButtonType.ToString
            If lcButtonName = "First" Then
                lnPosition = 0
            ElseIf lcButtonName = "Last" Then
                lnPosition = moDatatable.Rows.Count - 1
            ElseIf lcButtonName = "Next" Then
                lnPosition += 1
            ElseIf lcButtonName = "Prev" Then
                lnPosition = lnPosition - 1
            End If
            mbcalledbyfirm = False
            ' Out-of-range targets, such as Prev at position 0, display nothing.
            If lnPosition >= 0 And lnPosition <= moDatatable.Rows.Count - 1 Then
                DisplayRecords(moDatatable.Rows(lnPosition)(0).ToString, moDatatable.Rows(lnPosition)(1).ToString)
            End If
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub
    ''' <summary>
    ''' Bound to KeyUp, so arrow keys have already moved the focused row when it is read.
    ''' </summary>
    Private Sub grvwRiskProfileDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwRiskProfileDetails.KeyUp
        Try
            If Not mcUact = "I" And Not mcUact = "U" Then
                Dim lnrow As Integer
                lnrow = grvwRiskProfileDetails.FocusedRowHandle
                ' Negative row handles are not data rows and are ignored.
                If lnrow < 0 Then
                    Exit Sub
                End If
                If Not grvwRiskProfileDetails.GetRowCellValue(lnrow, "Risk Code").ToString.Trim = "" Then
                    DisplayRecords(grvwRiskProfileDetails.GetRowCellValue(lnrow, "Risk Code"), grvwRiskProfileDetails.GetRowCellValue(lnrow, "Firm Number"))
                    ' The grid row handle is copied to the navigator position, which relies on the
                    ' grid and navigator queries both sorting by risk code then firm number.
                    dnFillDisplay.Position = lnrow
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub
    Private Sub grvwFirmDetail_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwFirmDetail.RowCellClick
        Try
            If mcUact = "I" Or mcUact = "U" Then
                Exit Sub
            End If
            ' The flag keeps the firm grid intact while the clicked firm's profile for the current
            ' risk code is loaded.
            mbcalledbyfirm = True
            Dim lccode As String
            lccode = ctxtRiskCode.Text
            DisplayRecords(lccode, grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "FirmName"))
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub
    Private Sub grvwRiskProfileDetails_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwRiskProfileDetails.RowCellClick
        Try
            If Not mcUact = "I" And Not mcUact = "U" Then
                Dim lnrow As Integer
                lnrow = grvwRiskProfileDetails.FocusedRowHandle
                If lnrow < 0 Then
                    Exit Sub
                End If
                If Not grvwRiskProfileDetails.GetRowCellValue(lnrow, "Risk Code").ToString.Trim = "" Then
                    DisplayRecords(grvwRiskProfileDetails.GetRowCellValue(lnrow, "Risk Code"), grvwRiskProfileDetails.GetRowCellValue(lnrow, "Firm Number"))
                    dnFillDisplay.Position = lnrow
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub
    Private Sub ctxtRiskCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtRiskCode.Validating
        Try
            ' Blank risk codes are only reported while adding or editing.
            If mcUact = "" Then
                Exit Sub
            End If
            If ctxtRiskCode.Text.Trim = "" Then
                XtraMessageBox.Show("Please Enter Risk Code", Me.Text)
                ctxtRiskCode.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub
    Private Sub frmLDRiskProfileMast_SizeChanged(sender As System.Object, e As System.EventArgs) Handles Me.SizeChanged
        Try
            ' When maximized, the main menu's logo and motto controls are sent behind this form.
            If Me.WindowState = FormWindowState.Maximized Then
                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                With frmMenu
                End With
            End If
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub

    Private Sub dnFillDisplay_PositionChanged(sender As System.Object, e As System.EventArgs) Handles dnFillDisplay.PositionChanged
        Try
            ' Keeps the grid's focused row in step with the navigator; negative positions are
            ' ignored.
            If dnFillDisplay.Position >= 0 Then
                grvwRiskProfileDetails.FocusedRowHandle = dnFillDisplay.Position
            End If
        Catch ex As Exception
            Dim lcerrDesc As Object = ex
            CatchOperations(lcerrDesc, Me)
            ex = lcerrDesc
        End Try
    End Sub
    Private Sub ccboFirmnumber_KeyDown(sender As Object, e As KeyEventArgs) Handles ccboFirmnumber.KeyDown
        ' Space opens the firm combo's drop-down list.
        If e.KeyCode = Keys.Space Then
            ccboFirmnumber.ShowPopup()
        End If
    End Sub
End Class
