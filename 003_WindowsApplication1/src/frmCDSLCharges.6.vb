' Maintains CDSL client fee masters: a header of main fee code, firm, description, AMC type,
' default and holding flags, plus a grid of dated charge rows for each fee code. Toolbar clicks
' are raised as private events. Add loads a blank template grid and Edit unlocks the loaded one.
' Save and Delete write the grid to a CSV file, then pass that file name with the header values to
' one stored procedure. The handlers share the mode letter in mcUact, the AMC code in mnamccode
' and the firm number in mnfirmnumber. After a save, delete or refresh, Refreshform reloads the
' navigator list, the header and the grid in that order, because the grid query reads the header
' controls; Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports System.IO
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports System.Text
''' <summary>
''' Implements IMenuDetails only through the Menu property at the end, which ties the form to its
''' main-menu item.
''' </summary>
Public Class frmCDSLCharges
    Implements IMenuDetails

    ''' <summary>
    ''' Builds the toolbar buttons in BrMainMenu and switches them between the New, Edit and read
    ''' states.
    ''' </summary>
    Dim moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Rows bound to the charges grid. SetGridDetails and FillGridDetails replace it and
    ''' grvwCharges_ValidateRow adds rows to it, so inserted rows that were not saved are lost on
    ''' the next reload.
    ''' </summary>
    Dim moDataTable As New DataTable
    ''' <summary>
    ''' Navigator list from FillDNDisplay: column 0 is the main code, 1 the firm number and 2 the
    ''' description. Positions of dnFillDisplay index into it.
    ''' </summary>
    Dim moChargeDetails As New DataTable
    Dim moExcelExp As New DataTable
    Dim moBrowseData As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    Dim mcUact As String = String.Empty
    Dim tnMaxColumns As Integer
    Dim IsExiting As Boolean
    ''' <summary>
    ''' Set only by Exit; FormClosing cancels every close while it is False.
    ''' </summary>
    Dim mbFormClose As Boolean
    ''' <summary>
    ''' Firm of the current header, taken from leDP when it is validated or after a save or delete;
    ''' Refreshform passes it with mcmaincode to DisplayRecords.
    ''' </summary>
    Dim mnfirmnumber As Integer
    ''' <summary>
    ''' AMC type code from 0 to 14, set from the leAMC text in leAMC_Validating or from the stored
    ''' record in DisplayRecords; sent as inamccode and checked by Save.
    ''' </summary>
    Dim mnamccode As Integer
    ''' <summary>
    ''' Main code last saved or deleted; once set, Refreshform shows this record instead of the
    ''' navigator's current row.
    ''' </summary>
    Dim mcmaincode As String = String.Empty
    ''' <summary>
    ''' Holds one CSV line while GenerateFile builds it.
    ''' </summary>
    Dim lcgeneratefile As String = String.Empty
    ''' <summary>
    ''' Name of the last CSV written by GenerateFile, sent to the procedure as icimportfilename.
    ''' </summary>
    Dim lcFile As String = String.Empty
    Dim ltmstring As String = String.Empty
    ''' <summary>
    ''' Save and Refreshform set this to N, which makes SetGridDetails and DisplayRecords filter by
    ''' firm. It starts as a single space, so an Add before any refresh loads fee codes of all
    ''' firms.
    ''' </summary>
    Dim gcMultipleDP As String = " "
    ''' <summary>
    ''' Oracle directory name read by SetCDSLOutputFolder and sent as icfiledirectory; it stays
    ''' empty if no such directory is found.
    ''' </summary>
    Dim mccdsloutput As String = String.Empty
    ''' <summary>
    ''' Set only by Browse and cleared at the end of DisplayRecords, so only the next display skips
    ''' the firm filter.
    ''' </summary>
    Dim callbybrowse As Boolean = False
    ''' <summary>
    ''' Navigator position kept across the list reload in Refreshform.
    ''' </summary>
    Dim mnrecpos As Integer = 0
    ''' <summary>
    ''' Date editor that SetGridDetails gives to the ToDate column, using an advancing-caret date
    ''' mask.
    ''' </summary>
    Dim repodateedit As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
    Public Sub New()
        ' The wait form opened here is closed at the end of the Load handler.
        MyBase.New()
        ' call splash screen
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

#Region "Toolbar Button "

    ''' <summary>
    ''' Private events raised by BrMainMenu_ItemClick and handled by the frmCharges_ methods below,
    ''' one for each toolbar button name.
    ''' </summary>
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmDelete()
    Private Event frmRefresh()
    Private Event frmSave()
    Private Event frmBrowse()
    Private Event frmPrint()
    Private Event frmExcel()
    Private Event frmExit()

    ''' <summary>
    ''' Deletes the shown fee master through the same stored procedure as Save, with iUact set to D,
    ''' and needs the CDSLCHARGEDEL role. GenerateFile runs before the prompt, so a CSV is written
    ''' even when the user answers No. If writing fails, the exception skips both the prompt and the
    ''' call.
    ''' </summary>
    Private Sub frmCharges_frmDelete() Handles Me.frmDelete
        Dim LcResult As String
        Dim lcSpname As String
        Dim lcOresult As String
        Dim oneachControl As Object
        If Not (generalmodule.Checkrole("CDSLCHARGEDEL", Text)) Then
            Exit Sub
        End If
        Try
            GenerateFile()
            ' Yes deletes and No leaves everything as it is. Cancel skips the call but still falls
            ' through to the reset and refresh below.
            LcResult = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Text, MessageBoxButtons.YesNoCancel)
            If LcResult = vbYes Then
                mcUact = "D"
                Dim lcTable As New ArrayList
                With lcTable
                    .Add("Oresult¥O¥C¥")
                    .Add("infirmnumber¥I¥N¥" & leDP.GetColumnValue("NFIRMNUMBER").ToString.Trim())
                    .Add("iUact¥I¥C¥" & mcUact)
                    .Add("icfiledirectory¥I¥C¥" & mccdsloutput)
                    .Add("icimportfilename¥I¥C¥" & lcFile)
                    .Add("icfeesmaincode¥I¥C¥" & ctxtMainCode.Text)
                    .Add("icfeesdescription¥I¥C¥" & ctxtDesc.Text)
                    If chkDefault.Checked Then
                        .Add("insetasdefault¥I¥N¥" & 1)
                    Else
                        .Add("insetasdefault¥I¥N¥" & 0)
                    End If
                    If chkAMC.Checked Then
                        .Add(" inholdingcheck¥I¥N¥" & 1)
                    Else
                        .Add(" inholdingcheck¥I¥N¥" & 0)
                    End If
                    .Add("icoperator¥I¥C¥" & ctxtOperator.Text)
                    .Add("inamccode¥I¥N¥" & mnamccode)
                End With
                lcSpname = " ZENSATRO.SP_CDSLCLIENTFEES"
                lcOresult = ModDataCall.LD_ExecProcedure(lcSpname, lcTable, gcUserId, gcUserPass, gcDataString(0), 1)
                ' A result starting with 99 counts as success; the text after the first two
                ' characters is shown in both cases.
                If lcOresult.Substring(0, 2) <> "99" Then
                    Call DevExpress.XtraEditors.XtraMessageBox.Show(lcOresult.Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Call DevExpress.XtraEditors.XtraMessageBox.Show(lcOresult.Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    ' Kept so Refreshform redisplays this code and firm instead of the navigator's
                    ' current row.
                    mcmaincode = ctxtMainCode.Text.ToString.Trim()
                    mnfirmnumber = leDP.GetColumnValue("NFIRMNUMBER").ToString.Trim()
                End If
            ElseIf LcResult = vbNo Then
                Exit Sub
            End If
            ' Back to read mode: fields are locked and every toolbar item except Save is enabled.
            mcUact = "R"
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each oneachControl In BrMainMenu.Items
                If oneachControl.name = "Save" Then
                    oneachControl.enabled = False
                Else
                    oneachControl.enabled = True
                End If
            Next
            Refreshform()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Unlocks the loaded record for update and needs the CDSLCHARGEEDIT role. The firm lookup
    ''' stays locked, so the record's firm cannot change. In the grid only the amounts, InclInCds
    ''' and ToDate can be edited; FromDate changes only through grvwCharges_ValidateRow.
    ''' </summary>
    Private Sub frmCharges_frmEdit() Handles Me.frmEdit
        Dim oneachControl As Object
        If Not (generalmodule.Checkrole("CDSLCHARGEEDIT", Text)) Then
            Exit Sub
        End If
        Try
            ' The first grid row must carry a fee code, meaning a record with charge rows is
            ' loaded.
            If Not (grvwCharges.GetRowCellValue(0, "FeeCode").ToString.Trim = "") Then
                If moDataTable.Rows.Count > 0 Then
                    mcUact = "U"
                    ctxtDesc.Enabled = True
                    leAMC.Enabled = True
                    chkAMC.Enabled = True
                    chkDefault.Enabled = True
                    leDP.Enabled = False
                    With grvwCharges
                        .OptionsBehavior.Editable = True
                        .Columns("Description").OptionsColumn.AllowEdit = False
                        .Columns("FromDate").OptionsColumn.AllowEdit = False
                    End With
                    moLDToolBar.LD_EnableDisableToolBar(BrMainMenu, "Edit")
                    ' Refresh and Exit are turned off while editing, so the user leaves this mode
                    ' through Save or by pressing Escape.
                    For Each oneachControl In BrMainMenu.Items
                        If oneachControl.name = "Refresh" Or oneachControl.name = "Exit" Then
                            oneachControl.enabled = False
                        End If
                    Next
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("No Fees Details Exist", "ZENSATRO -" + Text, MessageBoxButtons.OK)
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select the record first", "ZENSATRO -" + Text, MessageBoxButtons.OK)
                Exit Sub

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Lists every fee master across firms, translating namccode with the same 0 to 14 names as
    ''' leAMC_Validating, and shows the table in the spreadsheet form.
    ''' </summary>
    Private Sub frmCharges_frmExcel() Handles Me.frmExcel
        Dim lcstring As String
        Try
            Dim lcExcelData As DataTable
            lcstring = ""
            lcstring = ""
            lcstring = lcstring + " SELECT distinct tblClFees.cFeesmaincode as ""Main Fees Code"" , " + _
                " tblClFees.nfirmnumber as ""Firm"", " + _
                " tblClFees.cFeesDescription as ""Fee Description"", " + _
                " tblClFees.cOperator as ""Operator"", tblcompany.ndpid as ""DP ID"", " + _
                " decode(tblclfees.namccode,0,'Yearly',1,'Yearly Prorata',2,'Yearly Fixed',3,'Half Yearly',4,'Half Yearly Prorata',5,'Half Yearly Fixed',6,'Quarterly',7,'Quarterly Prorata'," + _
                " 8,'Quarterly Fixed',9,'Monthly',10,'Monthly Prorata',11,'Monthly Fixed',12,'Yearly Prorata (Monthly)',13,'Life Time AMC',14,'Yearly Prorata (Quarterly)') as ""Charge AMC""," + _
                " tblclfees.csetasdefault as ""Set as Default"", tblclfees.choldingcheck as ""Holding Check"" " + _
                " from tblClFees@cmcdsllink,tblcompany@cmcdsllink " + _
                " where tblcompany.nFirmnumber =tblClFees.nFirmnumber"
            lcExcelData = getDataTable(lcstring)
            FrmSpreadSheet.ShowDocument(lcExcelData, Me, True, Nothing, Nothing, False, True, False)
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Inserts (I) or updates (U) according to mcUact. The grid editor is committed first,
    ''' GenerateFile writes the CSV, the user confirms, the holding rule is checked and then the
    ''' procedure is called.
    ''' </summary>
    Private Sub frmCharges_frmSave() Handles Me.frmSave
        Dim LcResult, lcSpname As String
        Dim fldataSql As ArrayList
        Dim lcOresult As String
        Dim oneachControl As Object
        Try
            ' Without this, a value still open in a cell editor would not reach the row that
            ' GenerateFile reads.
            grvwCharges.CloseEditor()
            GenerateFile()
            LcResult = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Text, MessageBoxButtons.YesNoCancel)
            ' A holding check is accepted only with codes 0, 1, 2 and 6 to 12. For example Half
            ' Yearly (3) or Life Time AMC (13) with chkAMC ticked is refused. This check runs
            ' after the prompt, so even a Yes answer stops here.
            If mnamccode > 2 And mnamccode <> 12 And mnamccode <> 6 And mnamccode <> 7 And mnamccode <> 8 And mnamccode <> 9 And mnamccode <> 10 And mnamccode <> 11 And chkAMC.Checked = True Then
                MsgBox("Holding criteria  is only for Yearly/Quarterly AMC Combinaltion. ", MsgBoxStyle.Information, "CDSL : " + Text)
                chkDefault.Focus()
                Exit Sub
            End If
            If LcResult = vbYes Then
                fldataSql = New ArrayList

                With fldataSql
                    .Add("Oresult¥O¥C¥")
                    .Add("infirmnumber¥I¥N¥" & leDP.GetColumnValue("NFIRMNUMBER").ToString.Trim)
                    .Add("iUact¥I¥C¥" & mcUact)
                    .Add("icfiledirectory¥I¥C¥" & mccdsloutput)
                    .Add("icimportfilename¥I¥C¥" & lcFile)
                    .Add("icfeesmaincode¥I¥C¥" & ctxtMainCode.Text.ToString.Trim)
                    .Add("icfeesdescription¥I¥C¥" & ctxtDesc.Text.ToString.Trim)
                    If chkDefault.Checked Then
                        .Add("insetasdefault¥I¥N¥" & 1)
                    Else
                        .Add("insetasdefault¥I¥N¥" & 0)
                    End If
                    If chkAMC.Checked Then
                        .Add(" inholdingcheck¥I¥N¥" & 1)
                    Else
                        .Add(" inholdingcheck¥I¥N¥" & 0)
                    End If
                    .Add("icoperator¥I¥C¥" & ctxtOperator.Text.ToString.Trim)
                    .Add("inamccode¥I¥N¥" & mnamccode)
                End With
                lcSpname = "ZENSATRO.SP_CDSLCLIENTFEES"
                lcOresult = ModDataCall.LD_ExecProcedure(lcSpname, fldataSql, gcUserId, gcUserPass, gcDataString(0), 1)
                ' On a result not starting with 99 the message is shown and the form stays in edit
                ' mode, so the user can correct the data and save again.
                If lcOresult.Substring(0, 2) <> "99" Then
                    Call DevExpress.XtraEditors.XtraMessageBox.Show(lcOresult.Substring(7), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Call DevExpress.XtraEditors.XtraMessageBox.Show(lcOresult.Substring(4), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    mcmaincode = ctxtMainCode.Text.ToString.Trim()
                    mnfirmnumber = leDP.GetColumnValue("NFIRMNUMBER").ToString.Trim()
                End If
            ElseIf LcResult = vbNo Then
                Exit Sub
            End If
            mcUact = "R"
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each oneachControl In BrMainMenu.Items
                If oneachControl.name = "Save" Then
                    oneachControl.enabled = False
                Else
                    oneachControl.enabled = True
                End If
            Next
            ' N makes the following refresh and later Adds filter by firm.
            gcMultipleDP = "N"
            Refreshform()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new fee master and needs the CDSLCHARGEADD role. It clears and unlocks the form,
    ''' defaults the DP to the first DP id returned, sets the operator to the current user and loads
    ''' a template grid of fee codes.
    ''' </summary>
    Private Sub frmCharges_frmAdd() Handles Me.frmAdd
        Dim oneachControl As Object
        Dim lcstring, lcresult As String
        Dim lcdt As DataTable
        If Not (generalmodule.Checkrole("CDSLCHARGEADD", Text)) Then
            Exit Sub
        End If
        Try
            moLdcommFunc.LD_ClearControls(Me)
            mcUact = "I"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(BrMainMenu, "New")
            For Each oneachControl In BrMainMenu.Items
                If oneachControl.name = "Refresh" Or oneachControl.name = "Exit" Then
                    oneachControl.enabled = False
                End If
            Next
            lcstring = ""
            lcresult = ""
            lcdt = New DataTable
            lcstring = ""
            lcstring = lcstring + "Select distinct tblcompany.ndpid as ""NDPID"" " + _
                                "from  tblcompany@cmcdsllink "
            ' Rows(0) needs at least one company row; an empty result raises an error that
            ' CatchOperations handles.
            lcdt = getDataTable(lcstring)
            leDP.Text = lcdt.Rows(0)("NDPID").ToString.Trim

            ctxtOperator.Text = generalmodule.gcUserId
            leDP.Enabled = True
            ctxtOperator.Enabled = False

            ' SetGridDetails filters by whatever mnfirmnumber last held from leDP validation or a
            ' save or delete, which need not be the DP set just above.
            SetGridDetails()
            ctxtMainCode.Focus()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, re-enables the main-menu items and sets mbFormClose so that FormClosing
    ''' lets Close proceed.
    ''' </summary>
    Private Sub frmCharges_frmExit() Handles Me.frmExit
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" + Text, _
                       MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                mbFormClose = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuCDSLCharges.Enabled = True
                End With
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDataTable = Nothing
                Me.Close()
                generalmodule.SetWorkingSet()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmCharges_frmRefresh() Handles Me.frmRefresh
        Try
            Refreshform()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmCharges_frmPrint() Handles Me.frmPrint
    End Sub

    ''' <summary>
    ''' Opens the common browse dialog over all fee masters, with the main code as the returned
    ''' field. A non-empty return is displayed without the firm filter. Its grid is loaded
    ''' afterwards because FillGridDetails reads the header that DisplayRecords has just filled.
    ''' </summary>
    Private Sub frmCharges_frmBrowse() Handles Me.frmBrowse
        Dim lcQuery As String
        Dim loBrw As FrmCommonBrowse
        Try
            loBrw = New FrmCommonBrowse
            lcQuery = ""
            lcQuery = lcQuery + " SELECT distinct tblClFees.cFeesmaincode as ""Main Fees Code"" , " + _
                " tblClFees.nfirmnumber as ""Firm"", " + _
                " tblClFees.cFeesDescription as ""Fee Description"", " + _
                " tblClFees.cOperator as ""Operator"", tblcompany.ndpid as ""DP ID"", " + _
                " decode(tblclfees.namccode,0,'Yearly',1,'Yearly Prorata',2,'Yearly Fixed',3,'Half Yearly',4,'Half Yearly Prorata',5,'Half Yearly Fixed',6,'Quarterly',7,'Quarterly Prorata'," + _
                " 8,'Quarterly Fixed',9,'Monthly',10,'Monthly Prorata',11,'Monthly Fixed',12,'Yearly Prorata (Monthly)',13,'Life Time AMC',14,'Yearly Prorata (Quarterly)') as ""Charge AMC"", tblclfees.csetasdefault as ""Set as Default"", tblclfees.choldingcheck as ""Holding Check"" " + _
                " from tblClFees@cmcdsllink,tblcompany@cmcdsllink " + _
                " where tblcompany.nFirmnumber =tblClFees.nFirmnumber"

            With loBrw
                .pcBrowFormCap = "Browse : " + Text
                .Width = Me.Width
                .pcBrowQuery = lcQuery
                .pcBrowseInputString = "cFeesmaincode"
                .ShowDialog(Me)
            End With
            ' An empty return means the dialog was closed without a choice.
            If loBrw.pcBrowRetString = String.Empty Then
                Exit Sub
            Else
                callbybrowse = True
                DisplayRecords(loBrw.pcBrowRetString, 0)

                FillGridDetails()
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Disables the window close button, builds the toolbar and locks the form. It then loads the
    ''' output folder, the navigator list, the lookups, the first record and its grid in that order,
    ''' because the grid load needs the header filled by DisplayRecords.
    ''' </summary>
    Private Sub frmCharges_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        frmMenu.PicApexLogo.SendToBack()
        frmMenu.PnlCntrApexlogo.SendToBack()
        frmMenu.lblapexMoto.SendToBack()
        frmMenu.PnlApexMoto.SendToBack()

        Dim lcstring As String
        Dim fllcfields As ArrayList
        Dim oneachControl As Object

        Try
            fllcfields = New ArrayList()
            lcstring = ""
            With fllcfields

                ' Each entry is a caption, a dollar sign and an index; the ampersand marks the
                ' access key.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("&Refresh$4")
                .Add("&Browse$5")
                .Add("E&xit$8")

            End With

            moLDToolBar.LD_ToolBar(Me, BrMainMenu, brToolBar, fllcfields)

            moLdcommFunc.LD_EnableChange(Me, False)

            For Each oneachControl In BrMainMenu.Items
                If oneachControl.name = "Save" Then
                    oneachControl.enabled = False
                Else
                    oneachControl.enabled = True
                End If
                ' The hint shown for each item is its name.
                oneachControl.hint = oneachControl.name
            Next

            Me.Text = "CDSL Charges Master"
            SetCDSLOutputFolder()
            FillDNDisplay()
            FillComboBox()
            ' A record is displayed only when the list has rows. FillGridDetails still runs and
            ' clears the grid if nothing matches.
            If moChargeDetails.Rows.Count > 0 Then
                DisplayRecords(moChargeDetails.Rows(dnFillDisplay.Position)(0).ToString, moChargeDetails.Rows(dnFillDisplay.Position)(1))
            End If
            FillGridDetails()
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmCharges_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If mcUact = "I" Or mcUact = "U" Then
                If e.KeyCode = Keys.Escape Then
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        frmCharges_frmRefresh()
                    End If
                End If
            Else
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

    ''' <summary>
    ''' Dispatches by item name; a name not listed does nothing.
    ''' </summary>
    Private Sub BrMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BrMainMenu.ItemClick

        Try
            If (e.Item.Name = "Add") Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf (e.Item.Name = "Browse") Then
                RaiseEvent frmBrowse()
            ElseIf (e.Item.Name = "Print") Then
                RaiseEvent frmPrint()
            ElseIf (e.Item.Name = "Excel") Then
                RaiseEvent frmExcel()
            ElseIf (e.Item.Name = "Exit") Then

                RaiseEvent frmExit()
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


#Region "Control Method(s)"

    ''' <summary>
    ''' Keeps mnfirmnumber in step with the chosen DP, reading the NFIRMNUMBER column of the lookup
    ''' rows loaded by FillComboBox.
    ''' </summary>
    Private Sub leDP_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leDP.Validating
        Try
            mnfirmnumber = leDP.GetColumnValue("NFIRMNUMBER").ToString.Trim()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the AMC description to its code in the same order as the decode in the SQL queries.
    ''' Text that matches no name leaves mnamccode unchanged.
    ''' </summary>
    Private Sub leAMC_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leAMC.Validating
        Dim lcamccode As String
        Try
            lcamccode = (leAMC.Text)
            If lcamccode = "Yearly" Then
                mnamccode = 0
            ElseIf lcamccode = "Yearly Prorata" Then
                mnamccode = 1
            ElseIf lcamccode = "Yearly Fixed" Then
                mnamccode = 2
            ElseIf lcamccode = "Half Yearly" Then
                mnamccode = 3
            ElseIf lcamccode = "Half Yearly Prorata" Then
                mnamccode = 4
            ElseIf lcamccode = "Half Yearly Fixed" Then
                mnamccode = 5
            ElseIf lcamccode = "Quarterly" Then
                mnamccode = 6
            ElseIf lcamccode = "Quarterly Prorata" Then
                mnamccode = 7
            ElseIf lcamccode = "Quarterly Fixed" Then
                mnamccode = 8
            ElseIf lcamccode = "Monthly" Then
                mnamccode = 9
            ElseIf lcamccode = "Monthly Prorata" Then
                mnamccode = 10
            ElseIf lcamccode = "Monthly Fixed" Then
                mnamccode = 11
            ElseIf lcamccode = "Yearly Prorata (Monthly)" Then
                mnamccode = 12
            ElseIf lcamccode = "Life Time AMC" Then
                mnamccode = 13
            ElseIf lcamccode = "Yearly Prorata (Quarterly)" Then
                mnamccode = 14
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Allows at most one default fee master. When the box is ticked in any non-blank mode, it
    ''' counts rows with CSETASDEFAULT = 'Y' across all of tblclfees. A count of 1 or more shows the
    ''' message and clears the tick.
    ''' </summary>
    Private Sub chkDefault_Click(sender As System.Object, e As System.EventArgs) Handles chkDefault.Click
        Dim lcstring As String
        Dim lcchk As String
        Dim lcdt As DataTable
        Try
            If RTrim(mcUact) = "" Then
                Exit Try
            End If
            If chkDefault.Checked = True Then
                lcstring = ""
                lcchk = "'"
                lcdt = New DataTable
                lcstring = ""
                lcstring = lcstring + "select count(*) from  tblclfees@cmcdsllink where CSETASDEFAULT='Y' "
                lcdt = getDataTable(lcstring)
                If lcdt.Rows(0)(0) > 0 Then
                    Call DevExpress.XtraEditors.XtraMessageBox.Show("Only one Fees Code is set as default", "ZENSATRO - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    chkDefault.Checked = False
                    lcdt = Nothing

                End If
                lcdt = Nothing
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the field's tooltip in the status bar while the field has focus.
    ''' </summary>
    Private Sub ctxtMainCode_GotFocus(sender As Object, e As System.EventArgs) Handles ctxtMainCode.GotFocus
        Try
            stBarMessage.Caption = ctxtMainCode.ToolTip
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtDesc_GotFocus(sender As Object, e As System.EventArgs) Handles ctxtDesc.GotFocus
        Try
            stBarMessage.Caption = ctxtDesc.ToolTip
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When maximized, pushes the main form's logo and motto controls to the back; the other window
    ''' states change nothing.
    ''' </summary>
    Private Sub frmCDSLCharges_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged

        Try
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
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Any close not started by Exit is cancelled, so the form closes only from the toolbar;
    ''' SetWorkingSet runs in both cases.
    ''' </summary>
    Private Sub frmCDSLCharges_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mbFormClose = False Then
            e.Cancel = True
        End If
        generalmodule.SetWorkingSet()
    End Sub

    ''' <summary>
    ''' Runs when a grid row is committed. It does nothing in blank mode or for negative row
    ''' handles, which do not refer to data rows.
    ''' </summary>
    Private Sub grvwCharges_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles grvwCharges.ValidateRow

        Dim ldToDate As Date
        Dim lnRowHandle As Integer
        Dim dtrow As DataRow
        Try

            If mcUact = "" Then
                Exit Try
            End If
            lnRowHandle = e.RowHandle
            If lnRowHandle < 0 Then
                Exit Try
            End If

            ' An empty result here means the row has no ToDate; e.Valid = False keeps the row from
            ' being committed until one is given.
            If Format(grvwCharges.GetRowCellValue(e.RowHandle, "ToDate"), "dd/MM/yyyy").ToString = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("To date for fees cannot be blank", "ZENSATRO - " & Text)
                e.Valid = False
                grvwCharges.Focus()
                Exit Sub
            End If
            ' When a row ends before the open-ended date and the next row is not already for the
            ' same fee, a follow-on row is inserted directly
            ' after it. For example, a ToDate on the last day of a month gives the new row a
            ' FromDate on the first of the next month. The new row ends at 31/12/2999, has zero
            ' amounts and InclInCds N, so the periods stay contiguous.
            If grvwCharges.GetRowCellValue(e.RowHandle, "ToDate") < "31/12/2099 12:00:00 AM" Then
                ' The follow-on period starts the day after ToDate. AddDays carries over month and
                ' year ends, so the last day of December leads to the first of January.
                ldToDate = CDate(grvwCharges.GetRowCellValue(e.RowHandle, "ToDate"))
                ldToDate = ldToDate.AddDays(1)

                If e.RowHandle + 1 < grvwCharges.RowCount AndAlso Convert.ToString(grvwCharges.GetRowCellValue(e.RowHandle + 1, "FeeCode")) = Convert.ToString(grvwCharges.GetRowCellValue(e.RowHandle, "FeeCode")) Then
                    ' The next row already continues this fee, so only its FromDate follows on.
                    grvwCharges.SetRowCellValue(e.RowHandle + 1, "FromDate", ldToDate)
                Else
                    dtrow = moDataTable.NewRow()
                    ' FeeCode and Description are copied so that GenerateFile, which stops at the
                    ' first blank FeeCode, also writes the new row.
                    dtrow(0) = grvwCharges.GetRowCellValue(e.RowHandle, "FeeCode")
                    dtrow(1) = grvwCharges.GetRowCellValue(e.RowHandle, "Description")
                    moDataTable.Rows.InsertAt(dtrow, e.RowHandle + 1)
                    ' Rebinding shows the inserted row. The SetRowCellValue calls by handle assume
                    ' the grid shows rows in table order, so that handle e.RowHandle + 1 is the
                    ' inserted row.
                    grChargesmaster.DataSource = moDataTable.DefaultView
                    grvwCharges.UpdateCurrentRow()
                    With grvwCharges
                        .SetRowCellValue(e.RowHandle + 1, "FixedAmt", 0)
                        .SetRowCellValue(e.RowHandle + 1, "MinAmt", 0)
                        .SetRowCellValue(e.RowHandle + 1, "MaxAmt", 0)
                        .SetRowCellValue(e.RowHandle + 1, "Percent", 0)
                        .SetRowCellValue(e.RowHandle + 1, "PerCert", 0)
                        .SetRowCellValue(e.RowHandle + 1, "FreeInst", 0)
                        .SetRowCellValue(e.RowHandle + 1, "InclInCds", "N")
                        .SetRowCellValue(e.RowHandle + 1, "FromDate", ldToDate)
                        .SetRowCellValue(e.RowHandle + 1, "ToDate", "31/12/2999")
                    End With
                End If

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "User defined Function(s)"

    ''' <summary>
    ''' leDP lists DP ids with their firm numbers, which GetColumnValue("NFIRMNUMBER") reads
    ''' throughout the form. leAMC lists the category 33 descriptions, with the same text in both
    ''' columns.
    ''' </summary>
    Private Sub FillComboBox()
        Dim lcsqlstring As String
        Try

            lcsqlstring = " Select distinct tblcompany.ndpid as ""NDPID"", " + _
            " tblcompany.nfirmnumber as ""NFIRMNUMBER"" " + _
            " from  tblcompany@cmcdsllink order by ndpid "
            leDP.Properties.DataSource = generalmodule.GetDataTable(lcsqlstring)

            lcsqlstring = " Select ccatdesc as ""cdesc1"", ccatdesc as ""cdesc2"" " + _
                          " from  tblgencat@cmcdsllink where ncatcd=33 "
            leAMC.Properties.DataSource = generalmodule.GetDataTable(lcsqlstring)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the navigator list of fee masters sorted by main code; DISTINCT keeps one row for each
    ''' main code, firm and description.
    ''' </summary>
    Private Sub FillDNDisplay()
        Dim lcSearchString As String = " SELECT distinct tblClFees.cFeesmaincode as cFeesmaincode , tblClFees.nfirmnumber, tblClFees.cFeesDescription as cFeesDescription " + _
                                      " from  tblClFees@cmcdsllink, tblcompany@cmcdsllink, tblgencat@cmcdsllink " + _
                                      " Where tblcompany.nFirmnumber =tblClFees.nFirmnumber order by cfeesmaincode"

        Try
            moChargeDetails = generalmodule.GetDataTable(lcSearchString)
            dnFillDisplay.DataSource = moChargeDetails

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the blank grid for Add: rows for each non-zero fee code with empty amounts, InclInCds
    ''' N and the fixed From and To dates written in the query. The firm filter uses mnfirmnumber
    ''' only when gcMultipleDP is N.
    ''' </summary>
    Private Sub SetGridDetails()
        Dim lcSearchString As String
        Dim lnFeeCode As String
        Try
            lcSearchString = ""
            lnFeeCode = ""
            moDataTable = Nothing
            lcSearchString = ""
            lcSearchString = lcSearchString + "SELECT distinct tblClFees.nFeescode as ""FeeCode"" ," + _
                    "tblDpClFees.cFeesDescription as ""Description""," + _
                    "'' as ""FixedAmt""," + _
                    "'' as ""MinAmt"" ," + _
                    "''  as ""MaxAmt"" ," + _
                    "'' as ""Percent"" ," + _
                    "'' as ""PerCert""," + _
                    "'' as ""FreeInst""," + _
                    "'N' as ""InclInCds""," + _
                    "'01/01/1980' as ""FromDate""," + _
                    "'31/12/2999' as ""ToDate""" + _
                    " from  tblClFees@cmcdsllink," + _
                    "  tblDpClFees@cmcdsllink " + _
                    " Where(tblClFees.nFeesCode = tblDpClFees.nFeesCode)" + _
                    " and 	tblclfees.nfeescode!=0"
            If gcMultipleDP = "N" Then
                lcSearchString = lcSearchString & "and 	tblclfees.nfirmnumber =" & mnfirmnumber
            End If
            lcSearchString = lcSearchString + " order by tblClFees.nFeescode "

            moDataTable = generalmodule.getDataTable(lcSearchString)
            repodateedit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            ' When no fee codes come back, the grid keeps its previous data source.
            If moDataTable.Rows.Count > 0 Then
                grChargesmaster.DataSource = moDataTable.DefaultView
                With grvwCharges
                    .Columns("FeeCode").Visible = False
                    .Columns("Description").Width = 280
                    .Columns("FromDate").Width = 100
                    .Columns("ToDate").Width = 100
                    .Columns("InclInCds").Width = 100
                    .OptionsBehavior.Editable = True
                    ' Description and FromDate stay read-only while ToDate uses the date editor;
                    ' grvwCharges_ValidateRow fills FromDate for the follow-on rows.
                    .Columns("Description").OptionsColumn.AllowEdit = False
                    .Columns("FromDate").OptionsColumn.AllowEdit = False
                    .Columns("ToDate").ColumnEdit = repodateedit

                End With

            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the header controls from the first row of the fee master matching cfeecode, with
    ''' quotes in the code doubled inside the SQL literal. The firm filter is added only when
    ''' gcMultipleDP is N and the call did not come from Browse. If nothing matches, the controls
    ''' keep their previous values.
    ''' </summary>
    Private Sub DisplayRecords(ByVal cfeecode As String, ByVal lnfirmnumber As Integer)
        Dim lcSearchString As String
        Dim lcGetFeeString As String
        Dim lcGetFirmNumber As String
        Dim lcdataTable As New DataTable
        Try
            lcSearchString = ""
            lcGetFeeString = ""
            lcGetFirmNumber = ""

            lcSearchString = ""
            lcSearchString = lcSearchString + " SELECT distinct tblClFees.nfirmnumber,tblClFees.cFeesmaincode as cFeesmaincode , " + _
                                              " tblClFees.cFeesDescription as cFeesDescription, " + _
                                              " tblClFees.cOperator as cOperator," + _
                                              " tblcompany.ndpid as ndpid, " + _
                                              " tblgencat.ccatdesc as ccatdesc,tblclfees.namccode, " + _
                                              " decode(tblclfees.namccode,0,'Yearly',1,'Yearly Prorata',2,'Yearly Fixed',3,'Half Yearly',4,'Half Yearly Prorata',5,'Half Yearly Fixed',6,'Quarterly',7,'Quarterly Prorata'," + _
                                              " 8,'Quarterly Fixed',9,'Monthly',10,'Monthly Prorata',11,'Monthly Fixed',12,'Yearly Prorata (Monthly)',13,'Life Time AMC',14,'Yearly Prorata (Quarterly)') as camcdesc," + _
                                              " tblclfees.csetasdefault as csetasdefault," + _
                                              " tblclfees.choldingcheck  as choldingcheck" + _
                                              " from tblClFees@cmcdsllink,tblcompany@cmcdsllink,tblgencat@cmcdsllink " + _
                                              " Where tblClFees.cFeesmaincode =" + "'" + Replace(cfeecode, "'", "''") + "'" + _
                                              " and tblcompany.nFirmnumber =tblClFees.nFirmnumber" + _
                                              " and tblgencat.ncatcd = 33"


            If gcMultipleDP = "N" Then
                If Not callbybrowse Then
                    lcSearchString = lcSearchString & " and 	tblclfees.nfirmnumber =" & lnfirmnumber
                End If

            End If

            lcdataTable = generalmodule.getDataTable(lcSearchString)
            If lcdataTable.Rows.Count > 0 Then
                leDP.Text = lcdataTable.Rows(0)("ndpid").ToString
                ctxtMainCode.Text = lcdataTable.Rows(0)("cFeesmaincode").ToString()
                ctxtDesc.Text = lcdataTable.Rows(0)("cFeesDescription").ToString()
                ' mnamccode is taken from the record, so Save sends this code unless leAMC is
                ' validated again.
                mnamccode = lcdataTable.Rows(0)("namccode")
                leAMC.EditValue = lcdataTable.Rows(0)("namccode")
                leAMC.Text = lcdataTable.Rows(0)("camcdesc").ToString().Trim()
                ctxtOperator.Text = lcdataTable.Rows(0)("cOperator").ToString()
                ' Only N clears a box; any other stored value ticks it.
                If lcdataTable.Rows(0)("csetasdefault") = "N" Then
                    chkDefault.Checked = False
                Else
                    chkDefault.Checked = True
                End If
                If lcdataTable.Rows(0)("choldingcheck") = "N" Then
                    chkAMC.Checked = False
                Else
                    chkAMC.Checked = True
                End If
            End If
            callbybrowse = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the saved charge rows into a read-only grid and hides the helper columns; if none
    ''' match, the grid is cleared. Edit later makes the grid editable again.
    ''' </summary>
    Private Sub FillGridDetails()
        Dim lcSearchString As String
        Dim lnFeeCode As String
        Try
            lcSearchString = ""
            lnFeeCode = ""
            moDataTable = Nothing
            lcSearchString = ""
            lcSearchString = lcSearchString + "SELECT distinct tblClFees.nFeescode as ""FeeCode"" ," + _
                "tblDpClFees.cFeesDescription as ""Description""," + _
                "tblClFees.nFixedamount as ""FixedAmt""," + _
                "tblClFees.nMinimum as ""MinAmt"" ," + _
                "tblClFees.nMaximum  as ""MaxAmt"" ," + _
                "tblClFees.nPercentage as ""Percent"" ," + _
                "tblClFees.nPercertificate as ""PerCert""," + _
                "tblclfees.nfreeinstructions as ""FreeInst""," + _
                "tblclfees.cincludecdslchgsinrate as ""InclInCds""," + _
                "tblclfees.dfromdate as ""FromDate""," + _
                "tblclfees.dtodate as ""ToDate""," + _
                "tbldpclfees.nadditionalcharges as ""naddcharge""," + _
                "tblclfees.csetasdefault as  ""cdefault""," + _
                "tblclfees.namccode as ""namccode""," + _
                "tblclfees.NFREEINSTRuCTIONS as ""ninstrunct""," + _
                "tblclfees.choldingcheck as ""choldchk""" + _
                " from tblClFees@cmcdsllink," + _
                " tblDpClFees@cmcdsllink " + _
                " Where(tblClFees.nFeesCode = tblDpClFees.nFeesCode)" + _
                " and 	tblclfees.nfeescode!=0"
            ' Loads the saved charge rows for the main code now shown in ctxtMainCode and the firm
            ' selected in leDP. Those fields must be filled first.
            lcSearchString = lcSearchString + " and 	tblClFees.cFeesmaincode='" + ctxtMainCode.Text.Replace("'", "''") + "'"
            ' With no DP selected, the firm filter is dropped and rows for the main code from all
            ' firms are loaded.
            If leDP.GetColumnValue("NFIRMNUMBER") IsNot Nothing Then
                lcSearchString = lcSearchString + " and 	tblClFees.nfirmnumber =" + leDP.GetColumnValue("NFIRMNUMBER").ToString.Trim()
            End If

            lcSearchString = lcSearchString + " order by tblClFees.nFeescode "

            moDataTable = generalmodule.getDataTable(lcSearchString)
            If moDataTable.Rows.Count > 0 Then

                grChargesmaster.DataSource = moDataTable.DefaultView
                grvwCharges.OptionsBehavior.Editable = False
                SetGridFeatures(grvwCharges)

                With grvwCharges
                    .Columns("FeeCode").Visible = False
                    .Columns("naddcharge").Visible = False
                    .Columns("namccode").Visible = False
                    .Columns("ninstrunct").Visible = False
                    .Columns("choldchk").Visible = False
                    .Columns("cdefault").Visible = False
                    .Columns("Description").Width = 280
                    .Columns("FromDate").Width = 100
                    .Columns("ToDate").Width = 100
                    .Columns("InclInCds").Width = 100
                    .Columns("FixedAmt").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    ' Three-section pattern: positive and negative values show without decimals
                    ' and zero shows blank, so 0 appears empty and -5 appears as -5.
                    .Columns("FixedAmt").DisplayFormat.FormatString = "#;-#; "
                    .Columns("MinAmt").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("MinAmt").DisplayFormat.FormatString = "#;-#; "
                    .Columns("MaxAmt").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("MaxAmt").DisplayFormat.FormatString = "#;-#; "
                    .Columns("Percent").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("Percent").DisplayFormat.FormatString = "#;-#; "
                    .Columns("PerCert").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("PerCert").DisplayFormat.FormatString = "#;-#; "
                    .Columns("FreeInst").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("FreeInst").DisplayFormat.FormatString = "#;-#; "
                End With

            Else
                grChargesmaster.DataSource = Nothing
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to read mode and reloads it. The navigator position is saved before
    ''' FillDNDisplay replaces the data source and restored afterwards, so the same index is shown
    ''' even if the list changed.
    ''' </summary>
    Private Sub Refreshform()
        Dim oneachControl As Object
        Try
            Me.Cursor = Cursors.WaitCursor
            mcUact = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each oneachControl In BrMainMenu.Items
                If oneachControl.name = "Save" Then
                    oneachControl.enabled = False
                Else
                    oneachControl.enabled = True
                End If
            Next
            mnrecpos = dnFillDisplay.Position
            FillDNDisplay()
            dnFillDisplay.Position = mnrecpos
            gcMultipleDP = "N"
            ' Until a save or delete sets mcmaincode, the record at the navigator position is
            ' shown; this needs at least one row in moChargeDetails.
            If mcmaincode = "" Or mnfirmnumber.ToString = "" Then
                DisplayRecords(moChargeDetails.Rows(dnFillDisplay.Position)(0).ToString, moChargeDetails.Rows(dnFillDisplay.Position)(1))
            Else
                DisplayRecords(mcmaincode, mnfirmnumber)
            End If

            FillGridDetails()
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Works out the target index from the current position: First gives 0, Next adds 1, Prev
    ''' subtracts 1, Last gives count - 1 and any other button keeps the current one. Out of range,
    ''' such as Prev at 0 giving -1, nothing new is displayed, but FillGridDetails still reloads the
    ''' grid for the header on screen.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Dim lnPointer As Integer
        Try
            lnPointer = dnFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lnPointer = 0
                Case "Next"
                    lnPointer = lnPointer + 1
                Case "Prev"
                    lnPointer = lnPointer - 1
                Case "Last"
                    lnPointer = moChargeDetails.Rows.Count - 1
            End Select
            If lnPointer >= 0 And lnPointer <= moChargeDetails.Rows.Count - 1 Then
                DisplayRecords(moChargeDetails.Rows(lnPointer)("cFeesmaincode").ToString, moChargeDetails.Rows(lnPointer)(1).ToString)
            End If
            FillGridDetails()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the Oracle directory object named CDSLOUTPUT and owned by SYS through the database
    ''' link. The directory name, not a path, is later sent as icfiledirectory.
    ''' </summary>
    Private Sub SetCDSLOutputFolder()
        Dim loDt As DataTable
        Dim lcSelect As String
        Try
            lcSelect = " select directory_name as VALUE from dba_directories@cmcdsllink where dba_directories.directory_name='CDSLOUTPUT' and owner='SYS'"
            loDt = generalmodule.GetDataTable(lcSelect)
            If loDt.Rows.Count > 0 Then
                mccdsloutput = loDt.Rows(0)("value").ToString
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the grid to a CSV named clfees plus the current HHmmss time under gcCDSLoutput, e.g.
    ''' clfees140509.csv at 14:05:09, replacing any file of that name. There is no Catch here, so
    ''' errors reach Save or Delete before their prompt.
    ''' </summary>
    Private Sub GenerateFile()
        Dim lcTr As String
        Dim lcSch As String
        Dim sw As StreamWriter = Nothing
        Try
            lcTr = ""
            ltmstring = Format(Now, "HHmmss") + ".csv"
            lcFile = "clfees" & ltmstring
            lcTr = gcCDSLoutput & "/cdsloutput\" + lcFile
            If File.Exists(lcTr) Then
                Kill(lcTr)
            End If
            ' False overwrites the file; Encoding.Default is the system's ANSI code page.
            sw = New StreamWriter(lcTr, False, System.Text.Encoding.Default)
            With grvwCharges
                For nRow As Integer = 0 To .RowCount - 1

                    ' Rows are written until the first missing or blank FeeCode; each line holds
                    ' eleven values, each followed by a comma.
                    If .GetRowCellValue(nRow, "FeeCode") Is Nothing Then Exit For
                    If .GetRowCellValue(nRow, "FeeCode").ToString.Trim = "" Then
                        Exit For
                    End If
                    lcgeneratefile = ""
                    lcgeneratefile = lcgeneratefile + .GetRowCellValue(nRow, "FeeCode").ToString.Trim() + ","
                    lcgeneratefile = lcgeneratefile + .GetRowCellValue(nRow, "Description").ToString.Trim() + ","
                    lcgeneratefile = lcgeneratefile + .GetRowCellValue(nRow, "FixedAmt").ToString.Trim() + ","
                    lcgeneratefile = lcgeneratefile + .GetRowCellValue(nRow, "MinAmt").ToString.Trim() + ","
                    lcgeneratefile = lcgeneratefile + .GetRowCellValue(nRow, "MaxAmt").ToString.Trim() + ","
                    lcgeneratefile = lcgeneratefile + .GetRowCellValue(nRow, "Percent").ToString.Trim() + ","
                    lcgeneratefile = lcgeneratefile + .GetRowCellValue(nRow, "PerCert").ToString.Trim() + ","
                    lcgeneratefile = lcgeneratefile + .GetRowCellValue(nRow, "FreeInst").ToString.Trim() + ","
                    lcgeneratefile = lcgeneratefile + .GetRowCellValue(nRow, "InclInCds").ToString.Trim() + ","
                    lcSch = CStr(.GetRowCellValue(nRow, "FromDate"))
                    lcgeneratefile = lcgeneratefile + lcSch + ","
                    lcSch = CStr(.GetRowCellValue(nRow, "ToDate"))
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(nRow, "ToDate") + ","
                    sw.WriteLine(lcgeneratefile)
                Next
            End With
            ' A closing line of commas follows the rows. Finally closes the writer again in case
            ' an error came first, and closing it a second time has no effect.
            sw.WriteLine(",,,,")
            sw.Close()
        Finally
            If sw IsNot Nothing Then
                sw.Close()
            End If
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Returns the main-menu item for IMenuDetails; Shadows hides the inherited Form.Menu property.
    ''' </summary>
    Public Shadows ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuCDSLCharges
        End Get
    End Property

End Class
