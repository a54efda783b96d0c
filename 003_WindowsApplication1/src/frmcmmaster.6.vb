' Maintains document master records, each of which ties a proof type to a document code and
' description and may carry an uploaded format file; records are shown through a grid, a data
' navigator and edit fields. Toolbar clicks become private events, and their handlers query the
' database through ModDataCall, send the action and field values to a stored procedure, and then
' reload the grid and the navigator. The mode string mCucat records which action is under way, and
' it steers validation, key handling, grid clicks and the id lookup. The shared table moGridSet is
' overwritten by each loading routine, so what it holds at any moment depends on which of them ran
' last.
Option Compare Text
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Partial Public Class frmCmMaster
    Implements IMenuDetails

    ''' <summary>
    ''' Builds the toolbar items on brMainMenu and switches their enabled state by action name;
    ''' released on Exit.
    ''' </summary>
    Private moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Filled in turn by FillGridDetails, FillDNFillDisplay and GetNewDocumentid. Column 0 is the
    ''' document id in all three queries, and that column is what the navigation, grid and display
    ''' code reads.
    ''' </summary>
    Private moGridSet As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Action mode: "I" while adding, "U" while editing, "D" during a delete, "R" after a refresh,
    ''' "S" after a find and "" after a save or cancel. It starts as Nothing, which VB string
    ''' comparison treats as equal to "", so tests against "" also hold before any action.
    ''' </summary>
    Private mCucat As String
    ''' <summary>
    ''' Set only by the Exit handler. Until it is set, FormClosing cancels every close request.
    ''' </summary>
    Private mbFormClose As Boolean
    ''' <summary>
    ''' Popup that previews the file picked for upload; Load assigns it as the popup of pcDocument.
    ''' </summary>
    Private loPcLoadDoc As New DevExpress.XtraEditors.PopupContainerControl
    ''' <summary>
    ''' Only one of this viewer and the picture editor below sits in the popup at a time, chosen by
    ''' the file's extension.
    ''' </summary>
    Private loPdfViewerLoadDoc As New DevExpress.XtraPdfViewer.PdfViewer
    Private lopicedit As New DevExpress.XtraEditors.PictureEdit
    ''' <summary>
    ''' Name of the picked upload file without its folder. Save sends it as icfilename and clears it
    ''' after a successful save.
    ''' </summary>
    Private mcfilename As String = ""
    ''' <summary>
    ''' Full path of the file last written to the download folder by a grid double-click.
    ''' </summary>
    Private lcfilepath As String = ""
    ''' <summary>
    ''' Id of the record last filled in by DisplayRecords; the download button reads the stored file
    ''' by this id.
    ''' </summary>
    Private mndocumentid As Integer = 0

    ''' <summary>
    ''' These events are raised by brMainmenu_ItemClick, and frmRefresh is also raised by Esc in
    ''' KeyDown; every handler for them lives in this class.
    ''' </summary>
    Private Event frmSave()
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmRefresh()
    Private Event frmDelete()
    Private Event frmExit()
    Private Event frmExcel()
    Private Event frmBrowse()
    Private Event frmSearch()
#Region " frmActivated"
    ''' <summary>
    ''' The wait form is switched on before the controls are built and is switched off at the end of
    ''' Load.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' The window's close button is disabled in Load, so only the Exit handler can close the form,
    ''' by setting mbFormClose first.
    ''' </summary>
    Private Sub frmCmMaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not mbFormClose Then
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region " Framework Defined Events"
    ''' <summary>
    ''' Catches the frmBrowse button click event
    ''' </summary>
    ''' <remarks>This procedure is used to access the Browse form</remarks>
    Private Sub frmCmMaster_frmBrowse() Handles Me.frmBrowse
        ' Opens the common browse dialog over all documents joined to their proof descriptions and
        ' then shows the chosen record.
        Dim lcBrowQuery As String
        Dim loCommonBrowse As FrmCommonBrowse
        Try
            ' A blank document code means no record is on screen, and then the browse is not
            ' offered.
            If ctxtDocumentCode.Text.Trim <> "" Then
                loCommonBrowse = New FrmCommonBrowse
                lcBrowQuery = " Select tblCmdocument.nDocumentid as ""DocumentId"","
                lcBrowQuery = lcBrowQuery & " tblCmdocument.cProofid as ""ProofId"","
                lcBrowQuery = lcBrowQuery & " tblCmProof.cProofdesc as ""ProofDescription"","
                lcBrowQuery = lcBrowQuery & " tblCmdocument.cDocumentcode as ""DocumentCode"","
                lcBrowQuery = lcBrowQuery & " tblCmdocument.cDocumentdesc as ""DocumentDescription"""
                lcBrowQuery = lcBrowQuery & " From tblCmdocument tblCmdocument,tblCmproof tblCmproof"
                lcBrowQuery = lcBrowQuery & " Where tblCmdocument.cProofid = tblcmproof.cProofid"
                lcBrowQuery = lcBrowQuery & " Order by tblCmdocument.cDocumentdesc"
                With loCommonBrowse
                    .pcBrowFormCap = "Browse :Document Master Details"
                    ' One width for each of the five selected columns, in query order.
                    .pcColWidth = "120,80,200,80,200"
                    .pcBrowQuery = lcBrowQuery
                    .grvwBrowse.OptionsView.ColumnAutoWidth = False
                    .pcBrowseInputString = "CDOCUMENTDESC"
                    .ShowDialog(Me)
                    ' An empty return string means the dialog closed without a choice.
                    If .pcBrowRetString = String.Empty Then
                        Exit Sub
                    End If
                    ' The returned string is read as the document id, and the dialog's
                    ' pnNetPosition is applied to both the navigator and the grid focus.
                    Call DisplayRecords(CInt(loCommonBrowse.pcBrowRetString))
                    dnFillDisplay.Position = CInt(.pnNetPosition)
                    grvwCmMaster.FocusedRowHandle = CInt(.pnNetPosition)
                End With
            Else
                XtraMessageBox.Show("Data does not Exists", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one document and its proof description by id and copies the four values into the edit
    ''' fields. An id of 0, a missing table or an empty result all leave the fields and mndocumentid
    ''' as they were.
    ''' </summary>
    Private Sub DisplayRecords(ByVal lnDocumentid As Integer)
        Dim lcErrorString As String
        Dim lcQuery As String
        Dim loDatatable As DataTable
        Try
            lcErrorString = ""
            If lnDocumentid = 0 Then
                lnDocumentid = 0
                Exit Sub
            End If
            lcQuery = " Select tblCmdocument.cProofid as CPROOFID,"
            lcQuery = lcQuery & "tblCmProof.cProofdesc as CPROOFDESC, "
            lcQuery = lcQuery & " tblCmdocument.cDocumentcode as cDocumentcode,"
            lcQuery = lcQuery & "tblCmdocument.cDocumentdesc as cDocumentdesc "
            lcQuery = lcQuery & " From tblCmdocument tblCmdocument,tblCmproof tblCmproof "
            lcQuery = lcQuery & " Where tblCmdocument.cProofid = tblCmproof.cProofid"
            ' The id is joined into the text directly, so only integers reach this query.
            lcQuery = lcQuery & " and tblCmdocument.nDocumentid = " & lnDocumentid

            loDatatable = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorString)

            If loDatatable Is Nothing Then Exit Sub
            If loDatatable.Rows.Count = 0 Then Exit Sub
            ' mndocumentid changes only when a row was found, so it always matches the record on
            ' screen.
            mndocumentid = lnDocumentid
            leDocumenttype.Text = Trim(loDatatable(0)("CPROOFID").ToString)
            ctxtProofDescription.Text = Trim(loDatatable(0)("CPROOFDESC").ToString)
            ctxtDocumentCode.Text = Trim(loDatatable(0)("cDocumentcode").ToString)
            ctxtDocumentDescription.Text = Trim(loDatatable(0)("cDocumentdesc").ToString)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every proof id with its description, ordered by id, into the document type lookup. The
    ''' CPROOFDESC column is what the LostFocus handler reads back.
    ''' </summary>
    Private Sub FillComboBox()
        Dim lcErrorstr As String
        Dim lcQuery As String = ""

        lcQuery = lcQuery & " Select tblCmproof.cProofid as CPROOFID, tblCmproof.cProofdesc as CPROOFDESC "
        lcQuery = lcQuery & " From tblCmproof tblCmproof Order by tblCmproof.cProofid "

        lcErrorstr = LD_FillLookUpCombo(leDocumenttype, lcQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)

    End Sub
    Private Sub leDocumenttype_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leDocumenttype.LostFocus
        ' Copies the description of the selected lookup row into the proof description field,
        ' which stays read-only.
        ctxtProofDescription.Text = leDocumenttype.GetColumnValue("CPROOFDESC")
        ctxtProofDescription.Enabled = False
    End Sub

    Private Sub leDocumenttype_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leDocumenttype.Validating
        e.Cancel = False
        ' In refresh mode the fields are blanked on purpose, so the blank check is skipped there.
        If mCucat <> "R" Then
            If leDocumenttype.Text.Trim = "" Then
                XtraMessageBox.Show("Document Type Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Catches the frmDelete button click event
    ''' </summary>
    ''' <remarks>This procedure contains the code to Delete a 
    ''' Document Proof Details</remarks>
    Private Sub frmCmMaster_frmDelete() Handles Me.frmDelete
        ' The role key and subtitle are checked before anything else; without the role the handler
        ' does nothing.
        Dim lcTitle As String = "DOCUMENTMASTERDEL"
        Dim lcSubTitle As String = "Document Master"
        Dim loParam As ArrayList
        Dim lnDocumentid As Integer
        Dim lcValue As String
        If Not Checkrole(lcTitle, lcSubTitle) Then Exit Sub
        Try
            If leDocumenttype.Text.ToString <> "" Then
                If XtraMessageBox.Show("Do You Want To Delete", "Document Proof Details", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ' The mode must be "D" before GetNewDocumentid runs, so that the id is looked
                    ' up by proof type and code rather than by Max.
                    mCucat = "D"
                    Dim loparamarray As New ArrayList
                    GetNewDocumentid()
                    ' GetNewDocumentid has just replaced moGridSet, so row 0 holds the id of the
                    ' record matching the type and code on screen.
                    lnDocumentid = moGridSet.Rows(0)(0)
                    With loparamarray
                        ' Each entry is one argument to ZENSATRO.sp_document, written as four
                        ' ¥-separated fields with the value last.
                        .Add("Oresult¥O¥C¥")
                        .Add("icUact¥I¥C¥" & mCucat)
                        .Add("icproofid¥I¥C¥" & leDocumenttype.Text.ToString)
                        .Add("icdocumentcode¥I¥C¥" & ctxtDocumentCode.Text.ToString)
                        .Add("icdocumentdesc¥I¥C¥" & ctxtDocumentDescription.Text.ToString)
                        .Add("indocumentid¥I¥N¥" & lnDocumentid)
                    End With
                    loParam = loparamarray
                    lcValue = ModDataCall.LD_ExecProcedure("ZENSATRO.sp_document", loParam, gcUserId, gcUserPass, gcDataString(0), 1)
                    ' A reply that begins with "99" takes the refresh path; any other reply shows
                    ' its text after the first two characters and stops.
                    If lcValue.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(Trim(lcValue.Substring(2)), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        XtraMessageBox.Show(Trim(lcValue.Substring(2)), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        ' FillGridDetails runs last here, so moGridSet ends as the full grid
                        ' table, and its first row is shown below.
                        Call FillDNFillDisplay()
                        Call FillGridDetails()
                        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                        ' Fields are cleared and locked before the first remaining record, if any,
                        ' is filled back in.
                        moLdcommFunc.LD_ClearControls(Me)
                        moLdcommFunc.LD_EnableChange(Me, False)
                        If moGridSet.Rows.Count <> 0 Then
                            Call DisplayRecords(moGridSet.Rows(0)(0))
                        End If
                        dnFillDisplay.Enabled = True
                    End If
                End If
            Else
                XtraMessageBox.Show("Data does not Exists for Deletion", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Catches the frmEdit button click event
    ''' </summary>
    ''' <remarks>This procedure contains the code to Edit a 
    ''' Document Proof Details</remarks>
    Private Sub frmCmMaster_frmEdit() Handles Me.frmEdit
        Dim lcTitle As String = "DOCUMENTMASTEREDIT"
        Dim lcSubTitle As String = "Document Master"
        If Not Checkrole(lcTitle, lcSubTitle) Then Exit Sub
        Try
            ' An empty document type means no record is loaded, so editing is refused.
            If leDocumenttype.Text.Trim <> "" Then
                mCucat = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                ' The proof type and code are locked because Save, outside insert mode, finds the
                ' record's id by those two values.
                leDocumenttype.Enabled = False
                ctxtProofDescription.Enabled = False
                ctxtDocumentCode.Enabled = False
                dnFillDisplay.Enabled = True
                ' Overrides the toolbar helper so that Save is the only item enabled while
                ' editing.
                For Each loitem In brMainMenu.Items
                    If loitem.name = "Save" Then
                        loitem.enabled = True
                    Else
                        loitem.enabled = False
                    End If
                Next
            Else
                XtraMessageBox.Show("Data does not Exists for Edit", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            ' Upload controls start disabled whether or not a record was found; ticking
            ' chkUploadFormat enables them while a mode is set.
            btnLoadDoc.Enabled = False
            pcDocument.Enabled = False

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Catches the frmExit button click event
    ''' </summary>
    ''' <remarks>This procedure is used to Exit the 
    ''' Document Proof Details Screen</remarks>
    Private Sub frmCmMaster_frmExit() Handles Me.frmExit
        Try
            ' On Yes the menu items are re-enabled, the helpers are released and the form closes;
            ' on No nothing changes.
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mbFormClose = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnudocmaster.Enabled = True
                End With

                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Catches the frmAdd button click event
    ''' </summary>
    ''' <remarks>This procedure contains the code to Add a 
    ''' new Document Proof Details</remarks>
    Private Sub frmCmMaster_frmAdd() Handles Me.frmAdd
        Dim lcTitle As String = "DOCUMENTMASTERADD"
        Dim lcSubTitle As String = "Document Master"
        ' Without the add role the form is left exactly as it was.
        If Not Checkrole(lcTitle, lcSubTitle) Then Exit Sub
        Try
            ' Fields are cleared and unlocked for a new record, and the mode becomes "I" so that
            ' Save takes the next id.
            moLdcommFunc.LD_ClearControls(Me)
            mCucat = "I"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
            ' Exit is disabled while adding, so the form cannot close in the middle of an insert.
            For Each loitem In brMainMenu.Items
                If loitem.name = "Exit" Then
                    loitem.enabled = False
                End If
            Next
            ctxtProofDescription.Enabled = False
            btnLoadDoc.Enabled = False
            pcDocument.Enabled = False
            dnFillDisplay.Enabled = True
            ' The proof list is reloaded so that proofs added since Load can be chosen.
            Call FillComboBox()
            leDocumenttype.Focus()

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Catches the frmRefresh button click event
    ''' </summary>
    ''' <remarks>This procedure is used to refresh the 
    ''' Document PRoof Details Screen</remarks>
    Private Sub frmCmMaster_frmRefresh() Handles Me.frmRefresh
        Try
            If XtraMessageBox.Show("Do You Want To Refresh", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                ' "R" is set before clearing so that the Validating handlers do not complain about
                ' the fields being emptied.
                mCucat = "R"
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                For Each loitem In brMainMenu.Items
                    If loitem.name = "Save" Then
                        loitem.enabled = False
                    Else
                        loitem.enabled = True
                    End If
                Next
                ' FillDNFillDisplay runs last here, so moGridSet ends as the id-only navigator
                ' table; its column 0 is still the id.
                Call FillGridDetails()
                Call FillDNFillDisplay()
                dnFillDisplay.Enabled = True
                If moGridSet.Rows.Count <> 0 Then
                    Call DisplayRecords(moGridSet.Rows(0)(0))
                End If
                btnLoadDoc.Text = ""
                pcDocument.Text = ""

            Else
                ' Answering No keeps the current add or edit going and restores the field locks
                ' that suit that mode.
                If mCucat = "I" Then
                    mCucat = "I"
                    moLdcommFunc.LD_EnableChange(Me, True)
                    leDocumenttype.Focus()

                ElseIf mCucat = "U" Then
                    mCucat = "U"
                    moLdcommFunc.LD_EnableChange(Me, True)
                    leDocumenttype.Enabled = False

                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Catches the frmSave button click event
    ''' </summary>
    ''' <remarks>This procedure is used to Save the
    ''' Details of Document Proof</remarks>
    Private Sub frmCmMaster_frmSave() Handles Me.frmSave
        Dim lcMessage As String
        Dim loParam As ArrayList
        Dim lcValue As String
        Try
            ' The three required fields are checked in screen order, and focus moves to the first
            ' empty one.
            If leDocumenttype.Text.Trim = "" Then
                XtraMessageBox.Show("Document Type Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leDocumenttype.Focus()
                Exit Sub
            End If
            If ctxtDocumentCode.Text = "" Then
                XtraMessageBox.Show("Document Code can not be Left Empty", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ctxtDocumentCode.Focus()
                Exit Sub
            End If
            If ctxtDocumentDescription.Text = "" Then
                XtraMessageBox.Show("Document Description can not be Left Empty", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ctxtDocumentDescription.Focus()
                Exit Sub
            End If

            ' The Yes, No and Cancel replies are compared against vbYes, vbNo and vbCancel below.
            lcMessage = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            If lcMessage = vbYes Then
                Dim loparamarray As New ArrayList
                Dim lnValue As Integer = 0
                ' Fills moGridSet with either the current highest id (insert) or the id matching
                ' the proof type and code (other modes).
                GetNewDocumentid()
                If moGridSet.Rows.Count <> 0 Then
                    If mCucat = "I" Then
                        ' Insert takes the highest id plus one: a highest id of 41 gives 42. On an
                        ' empty table Max still returns one row holding NULL, so Val("") gives 0
                        ' and the new id is 1.
                        lnValue = Val(moGridSet.Rows(0)(0).ToString) + 1
                    Else
                        lnValue = moGridSet.Rows(0)(0)
                    End If
                Else
                    ' No row at all also starts numbering at 1.
                    lnValue = 1
                End If
                ' When the upload box is ticked, the file must be chosen and sent by FTP before
                ' the stored procedure runs, so a failed transfer leaves the database untouched.
                If chkUploadFormat.Checked Then
                    If btnLoadDoc.Text = "" Then
                        XtraMessageBox.Show("Please select the file for upload", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    Else

                        If Not Ftp_Transfer(btnLoadDoc.Text, gcHostname, Nothing, Nothing, CInt(Val(gcFTPportnumber.Trim)), "DOCUMENT") Then
                            MessageBox.Show("Unable to transfer file through ftp.")
                            Exit Sub
                        End If


                    End If
                End If

                With loparamarray
                    .Add("Oresult¥O¥C¥")
                    .Add("icUact¥I¥C¥" & mCucat)
                    .Add("icproofid¥I¥C¥" & leDocumenttype.Text.ToString)
                    .Add("icdocumentcode¥I¥C¥" & ctxtDocumentCode.Text.ToString)
                    .Add("icdocumentdesc¥I¥C¥" & ctxtDocumentDescription.Text.ToString)
                    .Add("indocumentid¥I¥N¥" & lnValue)
                    ' The checkbox becomes "Y" or "N" for the procedure.
                    .Add("icuploadformat¥I¥C¥" & IIf(chkUploadFormat.Checked, "Y", "N"))
                    .Add("icfilename¥I¥C¥" & mcfilename)
                End With
                loParam = loparamarray
                lcValue = ModDataCall.LD_ExecProcedure("ZENSATRO.sp_document", loParam, gcUserId, gcUserPass, gcDataString(0), 1)
                If lcValue.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show((lcValue.Substring(7)), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    XtraMessageBox.Show(lcValue.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ' After a successful save both data sources are reloaded and the saved id is
                    ' shown again, so the navigator and grid include a new record.
                    Call FillDNFillDisplay()
                    Call FillGridDetails()
                    Call DisplayRecords(lnValue)
                    moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                    moLdcommFunc.LD_EnableChange(Me, False)
                    dnFillDisplay.Enabled = True
                    ' Clearing the mode makes chkUploadFormat changes ignored until the next add
                    ' or edit.
                    mCucat = ""
                    btnLoadDoc.Text = ""
                    mcfilename = ""
                End If

            ElseIf lcMessage = vbNo Then
                moLdcommFunc.LD_EnableChange(Me, True)
                If mCucat = "U" Then leDocumenttype.Enabled = False

            ElseIf lcMessage = vbCancel Then
                mCucat = ""
                moLdcommFunc.LD_EnableChange(Me, False)
                For Each loitem In brMainMenu.Items
                    If loitem.name = "Save" Then
                        loitem.enabled = False
                    Else
                        loitem.enabled = True
                    End If
                Next
                Call FillGridDetails()
                Call FillDNFillDisplay()
                If moGridSet.Rows.Count <> 0 Then
                    Call DisplayRecords(moGridSet.Rows(0)(0))
                Else
                    moLdcommFunc.LD_ClearControls(Me)
                    moLdcommFunc.LD_EnableChange(Me, False)
                End If
                dnFillDisplay.Enabled = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Catches the frmSearch button click event
    ''' </summary>
    ''' <remarks>This procedure is used to perform the search of
    ''' Document Proof Details</remarks>
    Private Sub frmCmMaster_frmSearch() Handles Me.frmSearch
        ' Opens the common search form over documents joined to their proofs and shows the record
        ' the user picks.
        Dim lcSearchQuery As String
        Dim loCommonSearch As frmCommonSearch
        Dim lsplit() As String
        Try
            If ctxtDocumentCode.Text.Trim <> "" Then
                loCommonSearch = New frmCommonSearch
                ' The mode becomes "S" so that grid clicks and the navigator keys work while the
                ' search is open.
                mCucat = "S"
                lcSearchQuery = ""
                lcSearchQuery = lcSearchQuery & " Select tblCmdocument.nDocumentid as ""Document Id"","
                lcSearchQuery = lcSearchQuery & " tblCmdocument.cProofid as ""Proof Id"","
                lcSearchQuery = lcSearchQuery & " tblCmProof.cProofdesc as ""Proof Description"","
                lcSearchQuery = lcSearchQuery & " tblCmdocument.cDocumentcode as ""Document Code"","
                lcSearchQuery = lcSearchQuery & " tblCmdocument.cDocumentdesc as ""Document Description"""
                lcSearchQuery = lcSearchQuery & " From tblCmdocument tblCmdocument,tblCmproof tblCmproof"
                lcSearchQuery = lcSearchQuery & " Where tblCmdocument.cProofid = tblCmproof.cProofid"

                With loCommonSearch
                    pHelpon = ""
                    .Text = "Find : Document Master Details"
                    .StartPosition = FormStartPosition.CenterParent
                    ' Each ¥-separated entry in this string is written as a caption, then §, then
                    ' the column name.
                    .SearchFiledsList = "Description§tblCmdocument.cDocumentdesc¥Proof ID§tblCmdocument.cProofid¥Document Code§tblCmdocument.cDocumentcode¥Document ID§tblCmdocument.nDocumentid"
                    .SearchSQL = lcSearchQuery
                    .ctxtSreachText.Text.ToUpper()
                    ' The order clause is passed apart from SearchSQL.
                    .OrderBy = " Order By tblCmdocument.cDocumentdesc "
                    .ShowDialog()
                    ' An empty ResultList means the search closed without a selection.
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    ' The first ¥-separated field of the returned string is used as the document
                    ' id, the navigator position and the grid row handle.
                    lsplit = Split(loCommonSearch.pcSearchRetString, "¥")
                    Call DisplayRecords(lsplit(0))
                    dnFillDisplay.Position = lsplit(0)
                    grvwCmMaster.FocusedRowHandle = lsplit(0)
                End With

            Else
                XtraMessageBox.Show("Data does not Exists", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Form-wide shortcuts whose meaning depends on the current mode.
    ''' </summary>
    Private Sub frmCmMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim lcActn As String
        Try
            lcActn = mCucat
            If lcActn = "I" Or lcActn = "U" Then
                ' Allow detection of this keystroke only when editing and I or U mode is on
                '
                If e.KeyCode = Keys.Escape Then
                    '
                    ' Esc from I or U mode must refresh the form
                    ' instead of closing it
                    '
                    RaiseEvent frmRefresh()
                ElseIf e.KeyCode = Keys.F1 Then
                    ' F1 during add or edit opens this screen's topic in the help file next to the
                    ' executable.
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2978")
                End If
            End If

            ' P and N step through records only when no add or edit is under way, so typing those
            ' letters into a field being edited does not move the record.
            If lcActn <> "I" And lcActn <> "U" Then
                If e.KeyCode = Keys.P Then
                    ' Allow detection of this keystroke only when I or U mode is off
                    '
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                    Exit Sub
                ElseIf e.KeyCode = Keys.N Then
                    ' N moves to the next record
                    '
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region " Form Properties"
    Private Sub frmCmMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim lcBypassByBuild As String = ""
        ' Disables the window's close button so that closing goes through the Exit item.
        moLdcommFunc.LD_DisableCloseButton(Handle)
        Try
            ' Form top left corner
            '
            Top = 0
            Left = 0

            Dim ToolBarButtons As ArrayList
            Dim loArrayList As ArrayList
            ToolBarButtons = New ArrayList
            loArrayList = New ArrayList
            ' ItemClick and the enable loops compare item names such as "Save" and "Exit", so the
            ' names LD_ToolBar gives these items must keep matching those strings.
            With ToolBarButtons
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
            moLDToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, ToolBarButtons)


            ' FillDNFillDisplay runs after the grid fill, so moGridSet ends as the id-only table
            ' in description order, the same order as the grid.
            Call FillGridDetails()
            Call FillDNFillDisplay()
            Call FillComboBox()
            ' The popup has to be attached before pcDocument can open it.
            pcDocument.Properties.PopupControl = loPcLoadDoc
            ' With no records the fields are cleared and locked instead of filled.
            If moGridSet.Rows.Count <> 0 Then
                Call DisplayRecords(moGridSet.Rows(0)(0))
            Else
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
            End If

            ' Only Save starts disabled, and each item's hint is set to its name.
            For Each loitem In brMainMenu.Items
                If loitem.name = "Save" Then
                    loitem.enabled = False
                Else
                    loitem.enabled = True
                End If
                loitem.hint = loitem.name
            Next

            Call moLdcommFunc.LD_DisableCloseButton(Handle)
            ' Closes the wait form that the constructor opened.
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' This procedure is used to fill the data navigator
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillDNFillDisplay()
        ' Loads every document id in description order and binds the navigator to it, so a
        ' navigator position indexes both this table and the grid's rows.
        Try
            Dim lcErrorString As String
            Dim lcString As String
            lcErrorString = ""
            lcString = " Select tblCmdocument.nDocumentid as nDocumentid "
            lcString = lcString & " From tblCmdocument tblCmdocument Order By tblCmdocument.cDocumentdesc "

            ' This replaces moGridSet, so whatever the grid fill put there before is gone.
            moGridSet = ModDataCall.LD_DataTable(lcString, gcUserId, gcUserPass, gcDataString(0), lcErrorString)

            dnFillDisplay.DataSource = moGridSet.DefaultView
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' This procedure contains the code to fill the controls on the form whenever the 
    ''' DataNavigator is clicked
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Dim lnPosition As Integer
        Try
            grvwCmMaster.OptionsSelection.MultiSelect = False
            lnPosition = dnFillDisplay.Position
            ' First, Last, Next and Prev change the position; any other button keeps the current
            ' one.
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lnPosition = 0
                Case "Last"
                    ' With 5 rows, Last gives position 4.
                    lnPosition = moGridSet.Rows.Count - 1
                Case "Next"
                    lnPosition = lnPosition + 1
                Case "Prev"
                    lnPosition = lnPosition - 1
            End Select
            ' Only positions inside the table are shown. With 5 rows at position 4, Next gives 5,
            ' which fails the check, so nothing changes.
            If lnPosition >= 0 And lnPosition <= moGridSet.Rows.Count - 1 Then
                ' Each accepted move is logged as a navigate action against this screen's menu
                ' item.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnudocmaster)
                DisplayRecords(moGridSet.Rows(lnPosition)(0).ToString)


            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a toolbar item click into the private event of the same name.
    ''' </summary>
    Private Sub brMainmenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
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
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtGroupDescription_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtDocumentDescription.Validating
        Try
            ' As with the other fields, refresh mode skips the blank check.
            If mCucat <> "R" Then
                e.Cancel = False
                If ctxtDocumentDescription.Text = "" Then
                    XtraMessageBox.Show("Document Description can not be Left Empty", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ctxtDocumentCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtDocumentCode.KeyDown _
    , leDocumenttype.KeyDown, ctxtDocumentDescription.KeyDown
        Dim lcControlname As Object
        Try
            If e.KeyCode = Keys.F1 Then
                ' Each field opens its own help topic in ZENSATRO.chm.
                lcControlname = sender.name
                If lcControlname = "leDocumenttype" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2321")
                ElseIf lcControlname = "ctxtDocumentCode" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2322")
                ElseIf lcControlname = "ctxtDocumentDescription" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2323")
                End If

            ElseIf e.KeyCode = Keys.Space AndAlso sender Is leDocumenttype Then
                ' Space in the document type field opens its list.
                leDocumenttype.ShowPopup()

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Requires a document code and refuses a proof type and code pair that already exists in the
    ''' table.
    ''' </summary>
    Private Sub ctxtDocumentCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtDocumentCode.Validating
        Dim lcErrorStr As String
        Dim lcValue As String
        Dim loDatatable As DataTable
        Try
            If mCucat <> "R" Then
                e.Cancel = False
                If ctxtDocumentCode.Text = "" Then
                    XtraMessageBox.Show("Document Code can not be Left Empty", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    e.Cancel = True
                Else
                    lcErrorStr = ""
                    ' Single quotes in both values are doubled before they are joined into the SQL
                    ' literals.
                    lcValue = " Select tblCmdocument.cProofid as cProofid From tblCmdocument tblCmdocument " & _
                                " Where tblCmdocument.cProofid = '" & Replace(leDocumenttype.Text, "'", "''") & "' " & _
                                " and tblCmdocument.cDocumentcode = '" & Replace(ctxtDocumentCode.Text, "'", "''") & "' "
                    loDatatable = ModDataCall.LD_DataTable(lcValue, gcUserId, gcUserPass, gcDataString(0), lcErrorStr)

                    ' Any matching row stops focus from leaving the field.
                    If loDatatable.Rows.Count > 0 Then
                        XtraMessageBox.Show("Document Type and Document Code already Exists in Document Master", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        e.Cancel = True
                    End If

                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region " User Defined Functions"
    ''' <summary>
    ''' This procedure is used to get the New Value for Document ID
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetNewDocumentid()
        ' In insert mode fetches the highest id; in every other mode fetches the id of the row
        ' whose proof type and code match the fields. The result replaces moGridSet, so callers
        ' read row 0 at once and reload the table afterwards.
        Try
            Dim lcErrorString As String
            Dim lcQuery As String
            lcErrorString = ""
            lcQuery = ""
            If mCucat = "I" Then
                lcQuery = lcQuery & " Select Max(nDocumentid) as nDocumentid "
                lcQuery = lcQuery & "from tblCmdocument tblCmdocument "
            Else
                lcQuery = lcQuery & " Select nDocumentid as nDocumentid "
                lcQuery = lcQuery & "from tblCmdocument tblCmdocument "
                ' Quotes are doubled here in the same way as in the duplicate check.
                lcQuery = lcQuery & " Where tblCmdocument.cProofid = '" & Replace(leDocumenttype.Text, "'", "''") & "' "
                lcQuery = lcQuery & " and tblCmdocument.cDocumentcode = '" & Replace(ctxtDocumentCode.Text, "'", "''") & "' "
            End If
            moGridSet = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorString)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' This procedure is used to fill the details in the grid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillGridDetails()
        ' Loads every document with its proof description, stored format and file name, in
        ' description order, and binds it to the grid.
        Dim lcErrorStr As String
        Dim lcQuery As String
        Try
            lcErrorStr = ""
            lcQuery = ""
            lcQuery = lcQuery & " Select  tblCmdocument.ndocumentid as ""Document Id"", tblCmdocument.cProofid as ""Proof Id"","
            lcQuery = lcQuery & " tblCmProof.cProofdesc as ""Proof Description"","
            lcQuery = lcQuery & " tblCmdocument.cDocumentcode as ""Document Code"","
            lcQuery = lcQuery & " tblCmdocument.cDocumentdesc as ""Document Description"" ,"
            lcQuery = lcQuery & "   tblCmdocument.PDOCFORMAT as ""PDOCFORMAT"","
            lcQuery = lcQuery & "   tblCmdocument.cfilename            as ""File Name"""
            lcQuery = lcQuery & " From tblCmdocument tblCmdocument,tblCmproof tblCmproof "
            lcQuery = lcQuery & " Where tblCmdocument.cProofid = tblCmproof.cProofid "
            lcQuery = lcQuery & " Order by tblCmdocument.cDocumentdesc "
            moGridSet = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorStr)
            ' A missing table leaves the grid bound to its previous data.
            If moGridSet IsNot Nothing Then
                If moGridSet.Rows.Count > 0 Then
                    grCMMasterDetails.DataSource = moGridSet.DefaultView
                    grvwCmMaster.OptionsView.ColumnAutoWidth = False
                    ' The column layout is set only when rows exist; PDOCFORMAT holds the stored
                    ' file bytes, which are hidden in the grid and read on double-click.
                    grvwCmMaster.Columns("PDOCFORMAT").Visible = False
                    grvwCmMaster.BestFitColumns()
                    SetGridFeatures(grvwCmMaster)
                Else
                    grCMMasterDetails.DataSource = moGridSet.DefaultView
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grDocumentDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grCMMasterDetails.Click
        Dim lnRow As Integer

        Try
            ' During add or edit, grid clicks are ignored so that they cannot overwrite fields
            ' being typed in.
            If mCucat = "I" Or mCucat = "U" Then
                Exit Sub
            End If
            ' Maps the focused view row to its index in the bound table; a negative value means no
            ' row has focus.
            lnRow = grvwCmMaster.GetFocusedDataSourceRowIndex()

            If (lnRow < 0) Then
                Exit Sub
            End If

            ' moGridSet is read by that index, which lines up with the grid because both data
            ' sources are ordered by description.
            DisplayRecords(moGridSet.Rows(lnRow)(0))
            dnFillDisplay.Position = lnRow


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub grCMMasterDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles grCMMasterDetails.KeyDown
        Dim lnRow As Integer

        Try
            ' The same guard as the click handler applies to key presses on the grid.
            If mCucat = "I" Or mCucat = "U" Then
                Exit Sub
            End If
            lnRow = grvwCmMaster.GetFocusedDataSourceRowIndex()

            If (lnRow < 0) Then
                Exit Sub
            End If

            DisplayRecords(moGridSet.Rows(lnRow)(0))
            dnFillDisplay.Position = lnRow

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grDocumentDetails_ProcessGridKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grCMMasterDetails.ProcessGridKey
        Dim lnRow As Integer
        Try
            If mCucat = "I" Or mCucat = "U" Then
                Exit Sub
            End If
            lnRow = grvwCmMaster.GetFocusedDataSourceRowIndex()
            If (lnRow < 0) Then
                Exit Sub
            End If
            ' Arrow down to get next row
            '
            If e.KeyCode = Keys.Down Then
                ' Runs before the grid moves its focus, so the neighbouring visible row is shown.
                ' The first/last checks keep the row handle plus or minus 1 inside the view.
                If grvwCmMaster.IsLastRow = False Then
                    lnRow = grvwCmMaster.GetDataSourceRowIndex(grvwCmMaster.FocusedRowHandle + 1)
                    DisplayRecords(moGridSet.Rows(lnRow)(0))
                    dnFillDisplay.Position = lnRow
                End If
                ' Arrow Up to get previous row
                '
            ElseIf e.KeyCode = Keys.Up Then
                If grvwCmMaster.IsFirstRow = False Then
                    lnRow = grvwCmMaster.GetDataSourceRowIndex(grvwCmMaster.FocusedRowHandle - 1)
                    DisplayRecords(moGridSet.Rows(lnRow)(0))
                    dnFillDisplay.Position = lnRow
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Catches the frmExcel button click event
    ''' </summary>
    ''' <remarks>This procedure is used to access the export of 
    ''' Excel sheet through FrmSpreadSheet form</remarks>
    Private Sub frmCmMaster_frmExcel() Handles Me.frmExcel
        ' Passes the grid view to the spreadsheet form for export.
        FrmSpreadSheet.ShowDocument(grvwCmMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub

#End Region

#Region " User Defined Events"

    Private Sub frmCmMaster_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Only a maximised window sends the menu form's logo and motto controls to the back; the
        ' other states change nothing.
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
    End Sub
#End Region

#Region "IMenu Details"
    ''' <summary>
    ''' Gives the menu item that stands for this screen; Exit and navigation auditing use the same
    ''' item.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnudocmaster
        End Get
    End Property
    Private Sub chkUploadFormat_CheckedChanged(sender As Object, e As EventArgs) _
    Handles chkUploadFormat.CheckedChanged
        ' With no mode set, ticking the box does not change the upload controls.
        If mCucat = "" Then
            Exit Sub
        End If
        If chkUploadFormat.Checked = True Then
            btnLoadDoc.Enabled = True
            pcDocument.Enabled = True
        Else
            btnLoadDoc.Enabled = False
            pcDocument.Enabled = False
        End If
    End Sub

    Private Sub btnLoadDoc_Click(sender As Object, e As EventArgs) Handles btnLoadDoc.Click
        ' Both preview controls are removed first, so the popup holds only the one added for the
        ' new file.
        loPcLoadDoc.Controls.Remove(loPdfViewerLoadDoc)
        loPcLoadDoc.Controls.Remove(lopicedit)
        OpenFileDialog1.FileName = "  "
        ' The pattern after | is the list of extensions the dialog accepts.
        OpenFileDialog1.Filter = "(*.PDF;*.JPG;*.JPEG;*.TIF;*.TIFF)|*.PDF;*.JPG;*.JPEG;*.TIF;"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The full path goes in the button text for the FTP transfer, and the bare name goes
            ' to mcfilename for the procedure.
            btnLoadDoc.Text = OpenFileDialog1.FileName
            mcfilename = OpenFileDialog1.SafeFileName
            ' A name containing ".PDF" in any case gets the PDF viewer; every other file is loaded
            ' as an image.
            If UCase(OpenFileDialog1.FileName).IndexOf(".PDF") > 0 Then


                loPdfViewerLoadDoc.Dock = DockStyle.Fill
                loPcLoadDoc.Controls.Add(loPdfViewerLoadDoc)
                loPdfViewerLoadDoc.LoadDocument(OpenFileDialog1.FileName)


            Else
                lopicedit.Dock = DockStyle.Fill
                lopicedit.Image = Image.FromFile(OpenFileDialog1.FileName)
                loPcLoadDoc.Controls.Add(lopicedit)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Shows FrmViewPDF only when sourceStream holds data.
    ''' </summary>
    Private Sub pcDocument_DoubleClick(sender As Object, e As EventArgs) Handles pcDocument.DoubleClick
        Dim lcDocName As Object
        Try
            Dim sourceStream As New MemoryStream
            lcDocName = sender.name
            If lcDocName = "pcDocument" Then
                If loPdfViewerLoadDoc.PageCount > 0 Then
                Else
                End If
            End If

            If sourceStream.Length > 0 Then
                FrmViewPDF.PdfViewer1.LoadDocument(sourceStream)
                FrmViewPDF.ShowDialog(Me)

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the focused row's stored format bytes to the local download folder and opens the
    ''' file: a PDF in an external program or the built-in viewer, and anything else in the image
    ''' viewer form.
    ''' </summary>
    Private Sub grvwCmMaster_DoubleClick(sender As Object, e As EventArgs) Handles grvwCmMaster.DoubleClick
        Dim loarchive As New CCMService.Entity.Archive
        Dim lcdocumentname As String = ""
        Dim myFile As System.IO.FileStream
        Dim buffer() As Byte = New Byte(2047) {}
        Dim lcDocuId As String
        Try
            lcDocuId = btnLoadDoc.Text

            ' A row with no stored format does nothing.
            If IsDBNull(grvwCmMaster.GetRowCellValue(grvwCmMaster.FocusedRowHandle, "PDOCFORMAT")) = False Then
                buffer = grvwCmMaster.GetRowCellValue(grvwCmMaster.FocusedRowHandle, "PDOCFORMAT")
                ' The saved name is the row's file name with the prefix "DOC_FORMAT_", so a stored
                ' "id.pdf" becomes "DOC_FORMAT_id.pdf".
                lcdocumentname = "DOC_FORMAT_" & grvwCmMaster.GetRowCellValue(grvwCmMaster.FocusedRowHandle, "File Name").trim()


                ' An old copy is deleted first, because OpenOrCreate on its own would leave
                ' trailing bytes from a longer earlier file.
                If System.IO.File.Exists(gcLocalOutPutFolder & "\DOCUMENT\DOWNLOAD\" & lcdocumentname) Then
                    System.IO.File.Delete((gcLocalOutPutFolder & "\DOCUMENT\DOWNLOAD\" & lcdocumentname))
                End If

                myFile = New System.IO.FileStream((gcLocalOutPutFolder & "\DOCUMENT\DOWNLOAD\" & lcdocumentname), System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.ReadWrite)

                myFile.Write(buffer, 0, buffer.Length)
                myFile.Close()
                myFile = Nothing
                lcfilepath = gcLocalOutPutFolder & "\DOCUMENT\DOWNLOAD\" & lcdocumentname

                If buffer.Length >= 0 Then
                    If UCase(lcfilepath).IndexOf(".PDF") > 0 Then
                        If My.Computer.FileSystem.FileExists(lcfilepath) Then
                            Try
                                ' Two external programs are tried by name in turn, and when both
                                ' fail to start, the file's bytes are loaded into FrmViewPDF.
                                System.Diagnostics.Process.Start("acrobat", """" & lcfilepath & """")
                            Catch ex As Exception
                                Try
                                    System.Diagnostics.Process.Start("AcroRd32", """" & lcfilepath & """")
                                Catch ex3 As Exception
                                    Dim ms As New MemoryStream(File.ReadAllBytes(lcfilepath))
                                    With FrmViewPDF
                                        FrmViewPDF.PdfViewer1.LoadDocument(ms)
                                        FrmViewPDF.Show()
                                    End With
                                End Try
                            End Try

                        Else
                            MsgBox("File not found.")
                        End If
                    Else
                        ' Non-PDF files are handed to frmVSign by path.
                        With frmVSign
                            .loadimagefromfile(lcfilepath)
                            .Text = "View Document"
                            .Show()
                        End With

                    End If
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try


    End Sub
    Private Sub btnDownload_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Reads the stored format of the record on screen by mndocumentid, writes it to the download
    ''' folder and then copies it to the place chosen in a save dialog.
    ''' </summary>
    Private Sub BtnDownload_Click1(sender As Object, e As EventArgs) Handles BtnDownload.Click
        Dim lcdocumentname As String = ""
        Dim myfilepath As String = ""
        Dim buffer() As Byte = New Byte(2047) {}
        Dim dtDoc As New DataTable
        Dim SelectedsaveFileName As String = ""
        Dim lcdaquery As String = ""
        lcdaquery = ""
        lcdaquery = lcdaquery & " select tblcmdocument.cfilename,tblcmdocument.pdocformat "
        lcdaquery = lcdaquery & " from tblcmdocument "
        lcdaquery = lcdaquery & " where tblcmdocument.ndocumentid=" & mndocumentid
        dtDoc = GetDataTable(lcdaquery)
        If dtDoc.Rows.Count > 0 Then
            ' Only a stored format is written; a record without one makes the button do nothing.
            If IsDBNull(dtDoc.Rows(0)("PDOCFORMAT")) = False Then
                lcdocumentname = "DOC_FORMAT_" & dtDoc.Rows(0)("CFILENAME").trim()
                myfilepath = gcLocalOutPutFolder & "\DOCUMENT\DOWNLOAD\" & lcdocumentname
                ' The old copy is deleted before writing for the same reason as on double-click.
                If System.IO.File.Exists(myfilepath) Then
                    System.IO.File.Delete(myfilepath)
                End If
                Dim myFile As New System.IO.FileStream(myfilepath, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.ReadWrite)
                Dim doc() As Byte = dtDoc.Rows(0)("PDOCFORMAT")
                myFile.Write(doc, 0, doc.Length)

                myFile.Close()
                myFile = Nothing
                doc = Nothing

                ' The dialog opens in the output folder with the generated name filled in.
                With frmMenu.Cmdlg
                    .Title = "Download Format"                                              'Set the Dialog Title
                    .InitialDirectory = gcLocalOutPutFolder                                 'Set the initial Directory of the Dialog
                    .FileName = lcdocumentname                                                 'set the filename dialog
                    .CheckFileExists = False                                                   'set to the dialog not to check If a file by that name exists
                    .CheckPathExists = True                                                           'set to check that the path exists
                    If .ShowDialog() <> Windows.Forms.DialogResult.OK Then                      'Show the Dialog
                        Exit Sub
                    End If

                End With

                If frmMenu.Cmdlg.FileName = "" Then
                    Exit Sub
                Else
                    Dim SourceFile As String = myfilepath
                    Dim DestinationFile As String = frmMenu.Cmdlg.FileName

                    ' The copy overwrites any file at the destination and is skipped when the user
                    ' picks the download file itself, which would otherwise copy a file onto
                    ' itself.
                    If Path.GetFullPath(DestinationFile) <> Path.GetFullPath(SourceFile) Then System.IO.File.Copy(SourceFile, DestinationFile, True)
                End If

            End If
        End If
    End Sub
#End Region

    ' Joined from frmCmMaster.vb, the other version: the designer's component container.
    Private components As System.ComponentModel.IContainer
End Class
