' Maintains SIP client detail records: a header with UCC code, client, branch, status, tenure and
' period, plus a grid of scrip codes and quantities. Toolbar clicks raise private events handled
' in this class, and mcUact ("I" for add, "U" for edit, "" otherwise) decides whether the grid
' handlers act and which action the stored procedure receives. Tenure, trigger day and period from
' fill in the dates in that order. Saving checks the grid rows, writes them to a CSV, sends the
' file by FTP and then calls ZENSATRO.sp_SIPclientDetails with the header fields. Option Compare
' Text makes every string comparison case-insensitive, including toolbar item names and status
' texts.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout

Public Class frmSIPclientDetails

    ''' <summary>
    ''' Reused by DisplayRecords: it first holds the header query result and then the scrip rows,
    ''' and the grid ends up bound to its DefaultView.
    ''' </summary>
    Dim moDataTable As New DataTable
    Dim moLDToolBar As New LDToolBar
    Dim moLdcommFunc As New LDcommonFunctions

    ''' <summary>
    ''' FormClosing cancels every close unless this is True, and in this class only the Exit handler
    ''' sets it.
    ''' </summary>
    Private IsExiting As Boolean

    Private mbFormClose As Boolean

    Private movalidate As New clsValidate
    ''' <summary>
    ''' Filled from the first matching row when the UCC code is validated.
    ''' </summary>
    Public mcfirmnumber As String
    Public mcowncode As String
    ''' <summary>
    ''' "I" while adding and "U" while editing. It is cleared after a successful save or a Cancel.
    ''' Grid key and row handlers exit while it is empty.
    ''' </summary>
    Private mcUact As String
    ''' <summary>
    ''' Name of the CSV built by GenerateFile and passed to the procedure. An empty value after
    ''' GenerateFile makes Save stop.
    ''' </summary>
    Private mfileScriptDetail As String = ""
    ''' <summary>
    ''' Time-based suffix that makes up the CSV file name.
    ''' </summary>
    Private ltmstring As String = ""
    Private lcfile As String = ""
    ''' <summary>
    ''' Buffer for one CSV line. It is rebuilt for each grid row.
    ''' </summary>
    Private lcgeneratefile As String = ""

    ''' <summary>
    ''' The wait indicator raised before InitializeComponent is cleared near the end of the Load
    ''' handler.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub


    Private Sub frmSIPclientDetails_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Because Load also disables the close button, confirming through the Exit toolbar item is
        ' the way this form closes.
        If Not IsExiting Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' These private events are raised by brMainMenu_ItemClick and handled in this same class.
    ''' </summary>
    Private Event frmSave()
    Private Sub frmSIPclientDetails_frmAdd() Handles Me.frmAdd
        Try

            ' If the role check fails, the form is left untouched.
            If Not Checkrole("SIPCLIENTDETADD", "SIP Client Details") Then Exit Sub

            ' Controls are cleared before the insert mode is set, so no values from a previously
            ' displayed record reach the new one.
            moLdcommFunc.LD_ClearControls(Me)

            mcUact = "I"

            'GET AUTO SIP REF NUMBER
            Dim lcStrSqltext, lcref As String
            lcref = ""
            lcStrSqltext = ""

            ' Each Add click takes the next value of the Oracle sequence as the new reference
            ' number, even if the record is never saved.
            lcStrSqltext = "select zensatro.SEQREFNUMBER.NEXTVAL as NEXTVAL from dual"
            lcref = movalidate.GetRecord(lcStrSqltext)
            ctxtSIPrefno.Text = lcref

            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")

            ' Exit stays disabled while adding. Later, a Save answered with Cancel or an Escape
            ' clear enables every item except Save.
            For Each bar In brMainMenu.Items
                If bar.name = "Exit" Then
                    bar.enabled = False
                End If
            Next

            ctxtFreqauncy.Text = "Monthly"

            ' Branch users always create records as Active. Head-office users keep the status
            ' combo and may choose a status.
            If gLoginType = LoginType.Branch Then
                cmbSIPstatus.Text = "Active"
                cmbSIPstatus.Enabled = False
            End If

            ctxtAuthoUser.Text = gcUserId
            ctxtAuthoUser.Enabled = False
            ' The period dates stay disabled until ctxtTenure_Validating accepts a tenure of 12,
            ' 18 or 24.
            dPeriodfrom.Enabled = False
            dPeriodTo.Enabled = False


            ' Unbinding the grid drops its rows, so setGridScrip sees a row count of 0 and binds a
            ' fresh one-row table.
            grconSIPclientdet.DataSource = Nothing

            dPeriodfrom.Text = ""
            dPeriodTo.Text = ""

            setGridScrip()

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Event frmBrowse()
    Private Sub frmSIPclientDetails_frmBrowse() Handles Me.frmBrowse
        Try
            Dim LcSqlText As String
            Dim objBrowse As New FrmCommonBrowse

            LcSqlText = ""
            ' DISTINCT is needed because DisplayRecords reads several rows per reference number,
            ' one per scrip. The browse list therefore shows each reference once.
            LcSqlText = LcSqlText & " Select distinct Trim(TBLSIPCLIENTDET.nsiprefno) as ""SIP Ref No"", Trim(TBLSIPCLIENTDET.cucccode) as ""UCC Code"" ,"
            LcSqlText = LcSqlText & " Trim(TBLSIPCLIENTDET.csipstatus) as ""SIP Status"" ,Trim(TBLSIPCLIENTDET.cclientname) as ""Client Name"","
            LcSqlText = LcSqlText & " Trim(TBLSIPCLIENTDET.cbranchname) as ""Branch Name"" ,Trim(TBLSIPCLIENTDET.cbranchregion) as ""Branch Region"""
            LcSqlText = LcSqlText & " from TBLSIPCLIENTDET "
            ' The always-true condition gives a WHERE clause that the branch filter can extend.
            LcSqlText = LcSqlText & " where 1 = 1 "
            If gLoginType = LoginType.Branch Then
                ' The branch name is padded to 10 characters with spaces before the branch filter
                ' compares it.
                LcSqlText = LcSqlText & Branchfilter(" rpad(cbranchname,10,' ')", "CCOMMONBRANCHCODE")
            End If
            objBrowse.pcBrowFormCap = "Browse : SIP Client Details"
            objBrowse.pcColWidth = "100,200"
            WaitForm.Instance("Loading...", Nothing) = False
            objBrowse.pcBrowQuery = LcSqlText
            ' The value returned from this column is the reference number that DisplayRecords
            ' loads.
            objBrowse.pcBrowseInputString = "nsiprefno"
            objBrowse.ShowDialog(Me)
            objBrowse.Dispose()
            ' If nothing was picked, no record is loaded.
            If objBrowse.pcBrowRetString = String.Empty Then Exit Sub
            DisplayRecords(objBrowse.pcBrowRetString)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one reference number in two queries. The first reads the header fields from the first
    ''' row into the controls, and the second binds every scrip row of that reference to the grid.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            ' Formatting the grid first means it has its blank-row source and captions even if the
            ' lookup finds nothing.
            setGridScrip()
            Dim strsql, LcStrError As String
            strsql = ""
            LcStrError = ""
            ' In VB, comparing a string to Nothing is also true for "", so an empty selection
            ' exits here as well.
            If Lcstr = Nothing Then
                Exit Sub

            End If
            strsql = " "

            strsql = strsql & " Select tblsipclientdet.ncommonclientnumber as ""ncommonclientnumber"",Trim(tblsipclientdet.nsiprefno) as ""nsiprefno"" ,Trim(tblsipclientdet.cucccode) as ""cucccode"" ,"
            strsql = strsql & " Trim(tblsipclientdet.csipstatus) as ""csipstatus"" ,Trim(tblsipclientdet.cclientname) as ""cclientname"","
            strsql = strsql & " Trim(tblsipclientdet.cbranchname) as ""cbranchname"" ,Trim(tblsipclientdet.cbranchregion) as ""cbranchregion"","
            strsql = strsql & " tblsipclientdet.dperiodfrom as ""dperiodfrom"", tblsipclientdet.dperiodto as ""dperiodto"","
            strsql = strsql & " Trim(tblsipclientdet.ctriggerdate) as ""ctriggerdate"", Trim(tblsipclientdet.cfrequency) as ""cfrequency"","
            strsql = strsql & " Trim(tblsipclientdet.cauthremark) as ""cauthremark"", Trim(tblsipclientdet.cauthuser) as ""cauthuser"","
            strsql = strsql & " tblsipclientdet.ntenure as ""ntenure"""
            strsql = strsql & " from tblsipclientdet "
            ' Single quotes are doubled so the value stays inside the SQL literal. For example,
            ' A'1 becomes 'A''1'.
            strsql = strsql & "  Where Trim(tblsipclientdet.nsiprefno) =  '" & Lcstr.Trim.Replace("'", "''") & "' "

            moDataTable = LD_DataTable(strsql, gcUserId, gcUserPass, gcDataString(0), LcStrError)
            ' The error string starts with a two-character status, and "99" counts as success. Any
            ' other status shows the text after those two characters.
            If Not LcStrError.Trim.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(LcStrError.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            If moDataTable.Rows.Count > 0 Then

                ' The common client number is kept for Save, which sends it as
                ' incommonclientnumber.
                mnCommonClientnumber = Trim(moDataTable.Rows(0)("ncommonclientnumber").ToString)

                ctxtSIPrefno.Text = Trim(moDataTable.Rows(0)("nsiprefno").ToString)
                cmbSIPstatus.Text = Trim(moDataTable.Rows(0)("csipstatus").ToString)
                ctxtBranchname.Text = Trim(moDataTable.Rows(0)("cbranchname").ToString)
                ctxtUCCcode.Text = Trim(moDataTable.Rows(0)("cucccode").ToString)
                ctxtClientname.Text = Trim(moDataTable.Rows(0)("cclientname").ToString)
                ctxtBranchregion.Text = Trim(moDataTable.Rows(0)("cbranchregion").ToString)
                ' CDate parses the stored dates as text under the current culture.
                dPeriodfrom.DateTime = CDate(moDataTable.Rows(0)("dperiodfrom").ToString.Trim)
                dPeriodTo.DateTime = CDate(moDataTable.Rows(0)("dperiodto").ToString.Trim)
                ctxtFreqauncy.Text = Trim(moDataTable.Rows(0)("cfrequency").ToString)
                ctxtAuthoStatus.Text = Trim(moDataTable.Rows(0)("cauthremark").ToString)
                ctxtAuthoUser.Text = Trim(moDataTable.Rows(0)("cauthuser").ToString)
                ctxtTenure.Text = Trim(moDataTable.Rows(0)("ntenure").ToString)
                ' The stored day is set as EditValue, which matches the lookup's ValueMember
                ' "Date" (one of 7, 14, 21 or 28).
                leTriggerDate.EditValue = Trim(moDataTable.Rows(0)("ctriggerdate").ToString)

                strsql = ""
                ' The aliases OOWNCODE, FIBSACCT and QUANTITY are the field names that
                ' setGridScrip, the Save check and GenerateFile read from the grid.
                strsql = strsql & " SELECT   Trim(tblsipclientdet.cscripcode) as ""OOWNCODE"", Trim(tblsipclientdet.cscripname) as ""FIBSACCT"","
                strsql = strsql & " Trim(tblsipclientdet.nquantity) as ""QUANTITY""	  "
                strsql = strsql & " from tblsipclientdet "
                strsql = strsql & "  Where Trim(tblsipclientdet.nsiprefno) =  '" & Lcstr.Trim.Replace("'", "''") & "' "
            End If

            moDataTable = LD_DataTable(strsql, gcUserId, gcUserPass, gcDataString(0), LcStrError)

            ' When the query returns no rows, the grid keeps whatever source it already had.
            If Not moDataTable Is Nothing Then
                If moDataTable.Rows.Count > 0 Then
                    grconSIPclientdet.DataSource = moDataTable.DefaultView
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    Private Event frmEdit()
    Private Sub frmSIPclientDetails_frmEdit() Handles Me.frmEdit
        Try
            ' And binds tighter than Or, so editing is allowed for a branch user on a Reject or
            ' Active record, or for any head-office user. A branch user on any other status gets
            ' no response.
            If gLoginType = LoginType.Branch And cmbSIPstatus.Text = "Reject" Or gLoginType = LoginType.Branch And cmbSIPstatus.Text = "Active" Or gLoginType = LoginType.HO Then

                If Not Checkrole("SIPCLIENTDETEDIT", "SIP Client Details") Then Exit Sub

                mcUact = "U"

                moLdcommFunc.LD_EnableChange(Me, True)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                ' Only Save stays enabled, so the user must go through the Save dialog to leave
                ' edit mode.
                For Each bar In brMainMenu.Items
                    If bar.name = "Save" Then
                        bar.enabled = True
                    Else
                        bar.enabled = False
                    End If
                Next


                ' The reference number and the client fields set from the UCC code stay as loaded
                ' during an edit.
                ctxtSIPrefno.Enabled = False

                ' Only head-office users may change the SIP status while editing.
                If gLoginType = LoginType.HO Then
                    cmbSIPstatus.Enabled = True
                Else
                    cmbSIPstatus.Enabled = False
                End If

                ctxtBranchname.Enabled = False
                ctxtUCCcode.Enabled = False
                ctxtClientname.Enabled = False
                ctxtBranchregion.Enabled = False


            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Event frmExit()
    Private Sub frmSIPclientDetails_frmExit() Handles Me.frmExit
        Try

            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Setting this flag lets the Close call below pass the FormClosing check.
                IsExiting = True
                mbFormClose = True
                ' The menu entry for this form is re-enabled so it can be opened again.
                frmMenu.mnuSIPclientDetails.Enabled = True

                ' The helper objects are dropped just before Close, so nothing after this point
                ' may use them.
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDataTable = Nothing

                Me.Close()
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the save steps in a fixed order: check quantities, adjust the status, write the CSV,
    ''' ask for confirmation, FTP the file, then call the procedure. The file transfer must succeed
    ''' before the database is touched.
    ''' </summary>
    Private Sub frmSIPclientDetails_frmSave() Handles Me.frmSave
        Try
            Dim lcAns, lcStrError As String
            Dim arlGenInfo As ArrayList
            ' Every grid row with a scrip code needs a quantity. Blank text, or text that converts
            ' to zero such as "0" or "0.00", stops the save.
            For i As Integer = 0 To grvwSIPclientDet.RowCount - 1

                If Not grvwSIPclientDet.GetRowCellValue(i, "OOWNCODE").ToString.Trim = "" Then
                    If grvwSIPclientDet.GetRowCellValue(i, "QUANTITY").ToString.Trim = "" OrElse grvwSIPclientDet.GetRowCellValue(i, "QUANTITY").ToString.Trim = 0 Then
                        XtraMessageBox.Show("Script Quantity should be more than 0", "ZENSATRO - frmsave")
                        Exit Sub
                    End If
                End If

            Next


            ' A branch user saving a record in Reject status sends it back as Active.
            If gLoginType = LoginType.Branch And cmbSIPstatus.Text = "Reject" Then
                cmbSIPstatus.Text = "Active"
            End If

            GenerateFile()
            If mfileScriptDetail = "" Then Exit Sub
            ' The answer is stored as text and compared with the numeric DialogResult codes.
            ' Besides 6 and 7, Cancel is 2.
            lcAns = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            'btn value for YES =6, no=7
            If lcAns = 6 Then

                ' The CSV is sent from the local output folder. If the transfer fails, nothing is
                ' written to the database.
                If Not Ftptransfer(gcLocalOutPutFolder, mfileScriptDetail) Then
                    Exit Sub
                End If

                ' Each parameter is written as name¥direction¥type¥value. The first entry is the
                ' only output, named oresult. Only the reference number and the tenure use N as
                ' their type.
                arlGenInfo = New ArrayList
                With arlGenInfo
                    .Add("oresult¥O¥C¥")
                    .Add("iuact¥I¥C¥" & mcUact)
                    .Add("incommonclientnumber¥I¥C¥" & CStr(mnCommonClientnumber))
                    .Add("insiprefno¥I¥N¥" & ctxtSIPrefno.Text.Trim)
                    .Add("icucccode¥I¥C¥" & ctxtUCCcode.Text.Trim)
                    .Add("icsipstatus¥I¥C¥" & cmbSIPstatus.Text.Trim)
                    .Add("icclientname¥I¥C¥" & ctxtClientname.Text.Trim)
                    .Add("icbranchname¥I¥C¥" & ctxtBranchname.Text.Trim)
                    .Add("icbranchregion¥I¥C¥" & ctxtBranchregion.Text.Trim)
                    .Add("idPeriodfrom¥I¥C¥" & dPeriodfrom.Text.ToString.Trim)
                    .Add("idPeriodto¥I¥C¥" & dPeriodTo.Text.ToString.Trim)
                    .Add("icTriggerDate¥I¥C¥" & leTriggerDate.EditValue)
                    .Add("icfrequency¥I¥C¥" & ctxtFreqauncy.Text.Trim)
                    .Add("icAuthremark¥I¥C¥" & ctxtAuthoStatus.Text.Trim)
                    .Add("icAuthuser¥I¥C¥" & ctxtAuthoUser.Text.Trim)
                    ' The procedure gets the output folder and the CSV name. The file itself was
                    ' already sent by Ftptransfer.
                    .Add("icfiledirectory¥I¥C¥" & gcOutputfolder)
                    .Add("icScriptfile¥I¥C¥" & mfileScriptDetail)
                    .Add("inTenure¥I¥N¥" & ctxtTenure.Text)
                End With

                ' The result uses the same convention, where a leading "99" means success and the
                ' remaining text is the message.
                lcStrError = LD_ExecProcedure("ZENSATRO.sp_SIPclientDetails", arlGenInfo, gcUserId, gcUserPass, gcDataString(0), 1)

                If Not lcStrError.Substring(0, 2) = "99" Then
                    XtraMessageBox.Show(lcStrError.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Else
                    XtraMessageBox.Show(lcStrError.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ' After a successful save, the toolbar and controls return to browse state.
                    ' Clearing mcUact also turns off the grid row handlers.
                    moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                    moLdcommFunc.LD_EnableChange(Me, False)
                    mcUact = ""
                End If

                Exit Sub
            ElseIf lcAns = 7 Then
                ' On No the form stays in edit mode; a record being added keeps the insert action.
                If mcUact <> "I" Then mcUact = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                Exit Sub
            ElseIf lcAns = 2 Then
                mcUact = ""
                moLdcommFunc.LD_EnableChange(Me, False)

                For Each bar In brMainMenu.Items

                    If bar.name = "Save" Then
                        bar.enabled = False
                    Else
                        bar.enabled = True
                    End If

                Next

                Exit Sub
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    Private Sub frmSIPclientDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape offers to clear the form. Yes clears and locks the controls, re-enables the
            ' toolbar except Save, and unbinds the grid.
            If e.KeyCode = Keys.Escape Then
                Dim lcAns As String
                lcAns = XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If lcAns = 6 Then
                    moLdcommFunc.LD_ClearControls(Me)
                    moLdcommFunc.LD_EnableChange(Me, False)

                    For Each bar In brMainMenu.Items

                        If bar.name = "Save" Then
                            bar.enabled = False
                        Else
                            bar.enabled = True
                        End If

                    Next

                    ' Unbinding the grid here lets the next setGridScrip call rebind a single
                    ' blank row.
                    grconSIPclientdet.DataSource = Nothing
                Else
                    If lcAns = 7 Then
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub


    Private Sub frmSIPclientDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Disabling the title-bar close button leaves the Exit toolbar item as the way to close
        ' the form.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)

        Try
            Dim arrToolTips As New ArrayList
            Dim lcSqlText As String
            lcSqlText = ""

            ' Each entry is a caption, with & marking its access key, then $ and a number, in the
            ' order the toolbar setup receives them.
            With arrToolTips

                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Save$2")
                .Add("&Find$3")
                .Add("&Browse$4")
                .Add("E&xit$5")

            End With

            ' The form opens read-only, and only Save is disabled until Add or Edit.
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each bar In brMainMenu.Items

                If bar.name = "Save" Then
                    bar.enabled = False
                Else
                    bar.enabled = True
                End If

            Next

            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar5, arrToolTips)


            WaitForm.Instance("Loading...", Nothing) = False
            ' The period dates start empty. The trigger day and the tenure fill them later.
            dPeriodfrom.EditValue = Nothing
            dPeriodTo.EditValue = Nothing
            ' A single space as NullText makes empty lookup cells show blank.
            RepoleScripCode.NullText = " "
            RepoleScripName.NullText = " "
            ctxtAuthoUser.Text = gcUserId
            ctxtAuthoUser.Enabled = False


            setGridScrip()


        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try


    End Sub
    Private Event frmAdd()
    Private Event frmRefresh()
    Private Event frmDelete()
    Private Event frmSearch()

    ''' <summary>
    ''' Toolbar items are matched by name, which Option Compare Text makes case-insensitive, and
    ''' each match raises the event of the same name.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmSearch()
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    Private Sub ctxtUCCcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtUCCcode.KeyDown

        Try
            ' F2 opens a search over NACH-registered clients. Branch users only see clients that
            ' pass the branch filter.
            If e.KeyCode = Keys.F2 Then
                Dim lcSearchfiledList, lcOrderBy, lcSqlText As String
                lcSearchfiledList = ""
                lcOrderBy = ""
                lcSqlText = ""

                lcSqlText = lcSqlText & " select tblnachregentry.cucccode as ""UCC Code"", "
                lcSqlText = lcSqlText & " tblldcldetails.cowncode AS ""Backoffice Code"","
                lcSqlText = lcSqlText & " tblclmast.cclientname as ""Client Name"","
                lcSqlText = lcSqlText & " tblclmast.ncommonclientnumber as ""Common Client Number"","
                lcSqlText = lcSqlText & " tblldcldpbank.cbranchcode as ""Branch Code"","
                lcSqlText = lcSqlText & " tblldcldetails.crocode as ""Region Code"""
                lcSqlText = lcSqlText & " from tblclmast, tblldcldpbank, tblnachregentry ,tblldcldetails"
                lcSqlText = lcSqlText & " where tblclmast.ncommonclientnumber = tblldcldpbank.ncommonclientnumber"
                lcSqlText = lcSqlText & " and tblclmast.ncommonclientnumber = tblnachregentry.ncommonclientnumber  "
                lcSqlText = lcSqlText & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber  "
                If gLoginType = LoginType.Branch Then
                    lcSqlText = lcSqlText & Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
                End If

                ' Each search field is written as caption§column, and the entries are separated by
                ' ¥.
                lcSearchfiledList = "UCC Code§tblnachregentry.cucccode¥Backoffice Code§tblldcldetails.cowncode¥Client Name§tblclmast.cclientname¥Common Client Number§tblclmast.ncommonclientnumber¥Branch Code§tblldcldpbank.cbranchcode¥Region Code§tblldcldetails.crocode"

                Using objSearch As New frmCommonSearch

                With objSearch
                    pHelpon = ""

                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = lcSearchfiledList
                    .SearchSQL = lcSqlText
                    .OrderBy = lcOrderBy
                    .ShowDialog()
                    ' Exit Sub inside Using still disposes the search form.
                    If .ResultList.Trim = "" Then Exit Sub


                    Dim arrstrSplit() As String
                    ' The result fields come back separated by ¥ in the query's column order.
                    ' Index 0 is the UCC code and index 3 is the common client number.
                    arrstrSplit = Split(objSearch.pcSearchRetString, "¥")
                    ' Only the code and the client number are set here. The name, branch and
                    ' region are filled when the box's Validating handler runs.
                    sender.Text = arrstrSplit(0)
                    mnCommonClientnumber = CLng(arrstrSplit(3))
                End With
                End Using
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)

        End Try

    End Sub

    Private Sub ctxtUCCcode_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtUCCcode.MouseEnter
    End Sub

    ''' <summary>
    ''' Looks up the typed UCC code with the same joins as the F2 search. It fills the client,
    ''' branch and region from the first row, or clears them and warns when there is no match.
    ''' </summary>
    Private Sub ctxtUCCcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtUCCcode.Validating

        Dim strsql, lcstrError As String
        strsql = ""
        lcstrError = ""
        ' This local table hides the field of the same name, so the form's moDataTable is not
        ' changed here.
        Dim moDataTable As New DataTable

        Try

            strsql = ""

            strsql = strsql & " select DISTINCT tblldcldetails.cowncode , tblclmast.cclientname,tblclmast.ncommonclientnumber,"
            strsql = strsql & " tblldcldpbank.CBRANCHCODE,tblldcldetails.crocode, tblldcldetails.cfirmnumber"
            strsql = strsql & " from tblclmast, tblldcldpbank, tblnachregentry ,tblldcldetails"
            strsql = strsql & " where tblclmast.ncommonclientnumber = tblldcldpbank.ncommonclientnumber"
            strsql = strsql & " and tblclmast.ncommonclientnumber = tblnachregentry.ncommonclientnumber  "
            strsql = strsql & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber  "
            ' The quotes in the typed code are doubled before the code is placed in the literal.
            strsql = strsql & " and tblnachregentry.cucccode ='" & ctxtUCCcode.Text.Replace("'", "''") & "'"
            If gLoginType = LoginType.Branch Then
                strsql = strsql & Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
            moDataTable = LD_DataTable(strsql, gcUserId, gcUserPass, gcDataString(0), lcstrError)

            If moDataTable.Rows.Count > 0 Then
                ctxtClientname.Text = moDataTable.Rows(0)("cclientname").ToString.Trim
                ctxtBranchname.Text = moDataTable.Rows(0)("CBRANCHCODE").ToString.Trim
                ctxtBranchregion.Text = moDataTable.Rows(0)("crocode").ToString.Trim
                mcfirmnumber = moDataTable.Rows(0)("cfirmnumber").ToString.Trim
                mcowncode = moDataTable.Rows(0)("cowncode").ToString.Trim
                mnCommonClientnumber = CLng(moDataTable.Rows(0)("ncommonclientnumber").ToString.Trim)

            Else

                ' With no match, the client number is reset to 0, so the cleared fields do not
                ' keep the previous client.
                ctxtClientname.Text = ""
                ctxtBranchname.Text = ""
                ctxtBranchregion.Text = ""
                mnCommonClientnumber = 0
                XtraMessageBox.Show("UCC Code does not exist in Nach Registration", "Invalid UCC Code")
                ctxtUCCcode.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try

    End Sub

    ''' <summary>
    ''' Fills the trigger-day lookup with the fixed days 7, 14, 21 and 28, built as a UNION ALL over
    ''' dual.
    ''' </summary>
    Private Sub leTriggerDate_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leTriggerDate.HandleCreated
        Dim strsql, lcStrError As String
        Dim dt As DataTable
        strsql = ""
        lcStrError = ""

        Try
            ' The setup only runs while no source is set. A recreated handle therefore does not
            ' add the Date column a second time.
            If leTriggerDate.Properties.DataSource Is Nothing Then
                strsql = strsql & "Select  '7' as ""Date"" from dual "
                strsql = strsql & " Union All Select '14' as ""Date"" from dual "
                strsql = strsql & " Union All Select '21' as ""Date"" from dual "
                strsql = strsql & " Union All Select '28' as ""Date"" from dual "

                dt = LD_DataTable(strsql, gcUserId, gcUserPass, gcDataString(0), lcStrError)

                With leTriggerDate
                    .Properties.DataSource = dt.DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The list never drops down. Typing autocompletes against the four days, and
                    ' Space is the close-up key.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Date", 40, "Date"))
                    .Properties.DisplayMember = "Date"
                    .Properties.ValueMember = "Date"
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

                End With
            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the scrip rows currently in the grid to a CSV in the local output folder. On success
    ''' mfileScriptDetail holds the file name, and an exception leaves it empty.
    ''' </summary>
    Private Sub GenerateFile()
        Try
            Dim strfilePath As String = ""
            'cln input file
            ltmstring = Format(Now(), "HHmmssss") & ".csv"
            mfileScriptDetail = "ScripDetail" & ltmstring


            strfilePath = "\ScripDetail" & ltmstring
            ' An older file with the same name is deleted first. The writer below also opens with
            ' append set to False.
            If System.IO.File.Exists(gcLocalOutPutFolder & strfilePath) Then
                Kill(gcLocalOutPutFolder & strfilePath)
            End If
            ' Encoding.Default is the system ANSI code page on .NET Framework.
            Dim sw As New System.IO.StreamWriter(gcLocalOutPutFolder & strfilePath, False, System.Text.Encoding.Default)

            With grvwSIPclientDet

                ' Writing stops at the first row whose code is missing or blank. This is normally
                ' the trailing blank row that the grid handlers append.
                For lnRowsCount = 0 To grvwSIPclientDet.RowCount - 1
                    If .GetRowCellValue(lnRowsCount, "OOWNCODE") Is Nothing Then Exit For
                    If .GetRowCellValue(lnRowsCount, "OOWNCODE").ToString.Trim = "" Then
                        Exit For
                    Else

                        If Not .GetRowCellValue(lnRowsCount, "OOWNCODE").ToString.Trim = "" Then
                            If .GetRowCellValue(lnRowsCount, "QUANTITY").ToString.Trim = "" Then
                                XtraMessageBox.Show("QUANTITY cannot be left blank", "ZENSATRO - frmsave")
                                sw.Close()
                                Exit Sub
                            End If
                        End If

                        lcgeneratefile = ""
                        ' Each line is code, name and quantity, each followed by a comma. For
                        ' example, code X1, name N1 and quantity 10 give "X1,N1,10,".
                        lcgeneratefile &= .GetRowCellValue(lnRowsCount, "OOWNCODE") + ","
                        lcgeneratefile &= .GetRowCellValue(lnRowsCount, "FIBSACCT") + ","
                        lcgeneratefile &= .GetRowCellValue(lnRowsCount, "QUANTITY").ToString() + ","
                        sw.WriteLine(lcgeneratefile)
                    End If
                Next
            End With
            ' A line of four commas is written after the data rows.
            sw.WriteLine(",,,,")
            sw.Close()

        Catch ex As Exception
            ' Clearing the name on an exception makes Save stop before the FTP step.
            mfileScriptDetail = ""
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Only when the grid has no rows does it bind a one-row table with a blank code, a blank name
    ''' and quantity 0. In every case it then reapplies the view options, captions and editors. It
    ''' needs the fields OOWNCODE, FIBSACCT and QUANTITY to be present.
    ''' </summary>
    Private Sub setGridScrip()
        Try
            Dim lcStrSql As String
            lcStrSql = ""
            Dim dt As New DataTable
            Dim lcStrError As String
            lcStrError = ""

            If grvwSIPclientDet.RowCount = 0 Then
                dt = Nothing
                lcStrSql = ""
                ' The single space trims to "", so the Save check and GenerateFile treat this
                ' starter row as empty.
                lcStrSql = " SELECT ' ' AS ""OOWNCODE"",' ' as ""FIBSACCT"", "
                lcStrSql = lcStrSql & " 0 AS ""QUANTITY"" "
                lcStrSql = lcStrSql & " FROM DUAL "

                dt = LD_DataTable(lcStrSql, gcUserId, gcUserPass, gcDataString(0), lcStrError)
                grconSIPclientdet.DataSource = dt
            End If

            ' Filtering, grouping, sorting, column menus and column moving are turned off, so row
            ' handles follow the data order that GenerateFile writes.
            With grvwSIPclientDet
                .OptionsView.ShowGroupPanel = False
                .OptionsCustomization.AllowFilter = False
                .OptionsCustomization.AllowGroup = False
                .OptionsCustomization.AllowSort = False
                .OptionsMenu.EnableColumnMenu = False
                .OptionsCustomization.AllowColumnMoving = False
            End With

            With grvwSIPclientDet

                .Columns("OOWNCODE").Caption = "Scrip Code"
                .Columns("OOWNCODE").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                .Columns("OOWNCODE").ColumnEdit = RepoleScripCode


                .Columns("FIBSACCT").Caption = "Scrip Name"
                .Columns("FIBSACCT").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                .Columns("FIBSACCT").ColumnEdit = RepoleScripName


                .Columns("QUANTITY").Caption = "Quantity"
                .Columns("QUANTITY").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

            End With

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' F2 in the Scrip Code column opens a search of the company table through the cmldlink
    ''' database link. It only works in add or edit mode and needs a focused data row.
    ''' </summary>
    Private Sub RepoleScripCode_KeyDown(sender As Object, e As KeyEventArgs) Handles RepoleScripCode.KeyDown

        Dim strSQL As String = ""

        Try

            If mcUact = "" Then Exit Sub

            Dim MlngGridRow As Integer = grvwSIPclientDet.FocusedRowHandle
            ' A negative handle means no data row is focused, for example the new-item row, so
            ' nothing is set.
            If MlngGridRow < 0 Then Exit Sub

            If grvwSIPclientDet.FocusedColumn.FieldName = "OOWNCODE" Then

                If e.KeyCode = Keys.F2 Then

                    Dim objScripMaster As New frmCommonSearch
                    Dim mdt As New DataTable

                    strSQL = strSQL & " Select distinct company.OOWNCODE as ""Scrip Code"", "
                    strSQL = strSQL & " company.FIBSACCT as ""Scrip Name"""
                    strSQL = strSQL & " from company@cmldlink "

                    With objScripMaster
                        .pcSearchFormCap = "Find : Scrip Code"
                        .StartPosition = FormStartPosition.CenterParent
                        .SearchFiledsList = "Scrip Code§company.OOWNCODE¥Scrip Name§company.FIBSACCT"
                        .SearchSQL = strSQL
                        .ctxtSreachText.Text.ToUpper()
                        .OrderBy = "order by oowncode"
                        .ShowDialog()
                    End With


                    ' The returned code and name come back ¥-separated in that order and are
                    ' written into the focused row.
                    If objScripMaster.pcSearchRetString <> "" Then
                        Dim arSplit() As String
                        arSplit = Split(objScripMaster.pcSearchRetString, "¥")
                        grvwSIPclientDet.SetRowCellValue(MlngGridRow, "OOWNCODE", arSplit(0).ToString.Trim)
                        grvwSIPclientDet.SetRowCellValue(MlngGridRow, "FIBSACCT", arSplit(1).ToString.Trim)

                    End If
                    objScripMaster.Dispose()
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub


    Private Sub dPeriodfrom_Validating(sender As Object, e As CancelEventArgs) Handles dPeriodfrom.Validating
        Try

            ' Period to is period from plus tenure minus one months. For example, day 7 of month 1
            ' with tenure 12 gives day 7 of month 12. A non-numeric tenure raises an exception,
            ' which is caught.
            Dim period As Date = dPeriodfrom.Text
            dPeriodTo.Text = period.AddMonths(ctxtTenure.Text - 1)
            dPeriodTo.Focus()

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Sets period from to the next occurrence of the trigger day. With trigger 7, on the 5th it
    ''' gives the 7th of this month, and on the 10th it gives the 7th of next month.
    ''' </summary>
    Private Sub leTriggerDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leTriggerDate.Validating
        If leTriggerDate.Text.Trim <> "" Then
            ' The date is built day-first, with the day padded to two digits, and is then parsed
            ' by CDate under the current culture.
            Dim str As String = leTriggerDate.Text.Trim.PadLeft(2, "0"c) & "/" & Now.ToString("MM/yyyy")
            Dim period As String = String.Empty

            If Now.Date > CDate(str) Then
                period = leTriggerDate.Text.Trim.PadLeft(2, "0"c) & "/" & Now.AddMonths(1).ToString("MM/yyyy")
            Else
                period = str
            End If
            dPeriodfrom.DateTime = period
        End If
    End Sub


    ''' <summary>
    ''' Leaving the Scrip Name column on the last row, once that row has a scrip code, appends a new
    ''' row and focuses it, so the list grows as codes are entered.
    ''' </summary>
    Private Sub grvwSIPclientDet_FocusedColumnChanged(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwSIPclientDet.FocusedColumnChanged
        If mcUact = "" Then
            Exit Sub
        End If

        If grvwSIPclientDet.RowCount = 0 Then Exit Sub

        If grvwSIPclientDet.GetRowCellValue(grvwSIPclientDet.FocusedRowHandle, "OOWNCODE").ToString.Trim = "" Then Exit Sub

        If e.PrevFocusedColumn.FieldName = "FIBSACCT" Then
            With grvwSIPclientDet

                If .RowCount - 1 = .FocusedRowHandle Then
                    .AddNewRow()
                    .UpdateCurrentRow()
                    .FocusedRowHandle = .RowCount - 1
                End If

            End With
        End If

    End Sub

    ''' <summary>
    ''' When a filled last row is validated, a blank row is appended and focused. This is the same
    ''' growth rule as the column-change handler, so entry can continue row by row.
    ''' </summary>
    Private Sub grvwSIPclientDet_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwSIPclientDet.ValidateRow
        Try
            If mcUact = "" Then
                Exit Sub
            End If

            If (grvwSIPclientDet.RowCount - 1) = grvwSIPclientDet.FocusedRowHandle Then
                Dim intRow As Integer = grvwSIPclientDet.FocusedRowHandle
                If Not grvwSIPclientDet.GetRowCellValue(intRow, "OOWNCODE").ToString.Trim = "" Then

                    grvwSIPclientDet.AddNewRow()
                    grvwSIPclientDet.UpdateCurrentRow()
                    grvwSIPclientDet.FocusedRowHandle = (grvwSIPclientDet.RowCount - 1)

                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Only 12, 18 and 24 are accepted. A valid tenure enables both period dates and moves focus to
    ''' period from. Any other value keeps focus on the tenure box and shows a message.
    ''' </summary>
    Private Sub ctxtTenure_Validating(sender As Object, e As CancelEventArgs) Handles ctxtTenure.Validating
        If ctxtTenure.Text.Trim = "12" Or ctxtTenure.Text.Trim = "18" Or ctxtTenure.Text.Trim = "24" Then
            dPeriodfrom.Focus()
            dPeriodfrom.Enabled = True
            dPeriodTo.Enabled = True
        Else
            XtraMessageBox.Show("Tenure should be 12, 18 or 24 Months.")
            ctxtTenure.Focus()
        End If
    End Sub

End Class
