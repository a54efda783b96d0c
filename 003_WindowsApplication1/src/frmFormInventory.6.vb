Option Compare Text

Imports System.Text.RegularExpressions
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Public Class frmFormInventory

    ''' <summary>
    ''' Fills the form's toolbar and switches its items on and off by mode.
    ''' </summary>
    Private moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Distinct nserialno values in ascending order; a row index here is the navigator position,
    ''' and the navigator and DisplayInventoryRecord look batches up through it.
    ''' </summary>
    Private moInventorytable As New DataTable
    Private moblanktable As New DataTable
    Private moExcelExp As New DataTable
    Private moViewGrid As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Current mode: I (Add), U (Edit) and D (Delete) are set by the handlers, refreshForm ends
    ''' with R, and the empty string holds before the first refresh.
    ''' </summary>
    Private mcUact As String
    Private tnMaxColumns As Integer
    Private IsExiting As Boolean
    ''' <summary>
    ''' FormClosing cancels every close until the Exit handler sets this flag.
    ''' </summary>
    Private mbFormClose As Boolean
    Private ltmstring As String = ""
    Private lcfile As String = ""
    Private lcgeneratefile As String = ""
    Private mclstatus As Char = ""
    ''' <summary>
    ''' Each private delegate and event pair lets brMainMenu_ItemClick raise an action by toolbar
    ''' item name, and a Handles Me.frm… method receives it.
    ''' </summary>
    Private Delegate Sub frmAddEventHandler() 'Purpose :add event to perform in frmAdd
    Private Event frmAdd As frmAddEventHandler
    Private Delegate Sub frmEditEventHandler()
    Private Event frmEdit As frmEditEventHandler
    Private Delegate Sub frmDeleteEventHandler()
    Private Event frmDelete As frmDeleteEventHandler
    Private Delegate Sub frmRefreshEventHandler()
    Private Event frmRefresh As frmRefreshEventHandler
    Private Delegate Sub frmSaveEventHandler()
    Private Event frmSave As frmSaveEventHandler
    Private Delegate Sub frmBrowseEventHandler()
    Private Event frmBrowse As frmBrowseEventHandler
    Private Delegate Sub frmPrintEventHandler()
    Private Event frmPrint As frmPrintEventHandler
    Private Delegate Sub frmExcelEventHandler()
    Private Event frmExcel As frmExcelEventHandler
    Private Delegate Sub frmExitEventHandler()
    Private Event frmExit As frmExitEventHandler
    Private RepMICRCode As New Repository.RepositoryItemLookUpEdit
    Private Reptexteditamt As New Repository.RepositoryItemTextEdit
    Private Repchkedit As New Repository.RepositoryItemCheckEdit
    Private RepchkInReject As New Repository.RepositoryItemCheckEdit
    Private Reptxtcheque As New Repository.RepositoryItemTextEdit
    Private mbcheckgrid As Boolean = False
    Private mnTabIndex As Integer = 0
    Private mbcallInDetailInOut As Boolean
    ''' <summary>
    ''' Next serial number as text, made by genSerialNo.
    ''' </summary>
    Private mcmaxsrno As String
    Private mcInwardno As String = ""
    Private mcoutwardno As String = ""
    ''' <summary>
    ''' Navigator position kept while refreshForm reloads moInventorytable.
    ''' </summary>
    Private mnrecpos As Integer = 0
    ''' <summary>
    ''' Serial of the last saved batch; when it is set, refreshForm shows this batch instead of the
    ''' first one.
    ''' </summary>
    Private mcserial As String = ""

    Public Sub New()

        ' The wait form is shown before the controls are built and is hidden at the end of the
        ' Load handler.
        WaitForm.Instance("Loading...", Me) = True

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Closing by any route is cancelled until frmExit sets mbFormClose, so the Exit confirmation
    ''' is the only way out.
    ''' </summary>
    Private Sub frmFormInventory_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If mbFormClose = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the form into insert mode for a new batch. The role check runs before the Try, so a
    ''' refused user leaves the form untouched.
    ''' </summary>
    Private Sub frmFormInventory_frmAdd() Handles Me.frmAdd
        If generalmodule.Checkrole("INVENTORYDETAILSADD", "Form Inventory Add") = False Then Exit Sub
        Try
            Call moLdcommFunc.LD_ClearControls(Me)
            Call moLdcommFunc.LD_EnableChange(Me, True)
            ' The navigator, serial number, date, doc type and total are locked: the serial and
            ' total are computed and the date is fixed to now.
            DNFillDisplayinventory.Enabled = False
            ntxtinvinwardno.Enabled = False
            ddpinvinward.Enabled = False
            ddpinvinward.DateTime = Date.Now
            ctxtinvinwdoctype.Text = "NEW APPLICATION FORMS"
            ctxtinvinwdoctype.Enabled = False
            ntxtinvinwtotalforms.Enabled = False
            ' Gives the grid one blank row with the columns the save loop reads until
            ' ntxtinvinwformto_Validating fills real rows.
            Call Setemptygrid()

            ' The mode is set before genSerialNo so that validators fired by later focus changes
            ' see insert mode.
            mcUact = "I"
            Call genSerialNo()

            Call moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
            ' Refresh and Exit are turned off after the generic New toolbar state, so the user can
            ' leave only by Save or by Escape (see the form's KeyDown).
            For Each loToolbarItem In brMainMenu.Items
                If loToolbarItem.name = "Refresh" Or loToolbarItem.name = "Exit" Then
                    loToolbarItem.enabled = False
                End If
            Next
            leactype.Focus()
            ntxtinvinwtotalforms.Enabled = False

            grvwinventory.OptionsBehavior.Editable = True

        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a batch from a dialog and shows it.
    ''' </summary>
    Private Sub frmFormInventory_frmBrowse() Handles Me.frmBrowse
        Try
            Dim loBrowse As New FrmCommonBrowse
            Dim lcQuery As String = ""
            ' Returns one row per batch (serial, date, account description, doc type, series),
            ' joined to tblaccounttype on naccounttype.
            lcQuery = lcQuery & " Select distinct tblinventory.nserialno  as ""SerialNo"","
            lcQuery = lcQuery & " tblinventory.dentrydate as ""EntryDate"","
            lcQuery = lcQuery & " tblaccounttype.caccountdesc as ""A/c Type"","
            lcQuery = lcQuery & " tblinventory.cdoctype as ""Doc Type"","
            lcQuery = lcQuery & " tblinventory.cformseries as ""Form Series"""
            lcQuery = lcQuery & " from tblinventory,tblaccounttype"
            lcQuery = lcQuery & " where tblinventory.naccounttype=tblaccounttype.naccounttype"
            lcQuery = lcQuery & " order by nserialno"
            With loBrowse
                .pcBrowFormCap = "Browse: " & Me.Text
                .Width = 500
                .grvwBrowse.OptionsView.ColumnAutoWidth = True
                .pcBrowQuery = lcQuery
                .pcBrowseInputString = "nserialno"
                .ShowDialog(Me)
                ' An empty return string means the dialog was closed without a choice.
                If .pcBrowRetString = String.Empty Then
                    Exit Sub
                End If
            End With
            Call DisplayInventoryRecord(loBrowse.pcBrowRetString)
            ' Moves the navigator to the row the dialog returns so that later Next and Prev start
            ' from the chosen batch.
            DNFillDisplayinventory.Position = loBrowse.pnNetPosition
        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the displayed batch through SP_FORMINWARD with mode D, after a role check and a
    ''' Yes/No/Cancel prompt.
    ''' </summary>
    Private Sub frmFormInventory_frmDelete() Handles Me.frmDelete

        If generalmodule.Checkrole("INVENTORYDETAILSDEL", "Form Inventory Delete") = False Then Exit Sub
        Try
            Dim lcMessageBoxValue As String
            Dim lcQuery As String = ""
            Dim lcSerialno As String = ""
            Dim lcInwarddate As String = ""
            Dim lcInclbankcode As String = ""
            Dim lcAccounttype As String = ""
            Dim lcDeActFilename As String = ""
            ' INWARD.csv in the server output folder is recreated to hold only the ",,,," line
            ' that Save also writes last; its name and folder go to the procedure.
            lcfile = "INWARD.csv"

            lcDeActFilename = generalmodule.gcServerOutPutFolder & lcfile
            If System.IO.File.Exists(lcDeActFilename) = True Then
                Kill(lcDeActFilename)
            End If
            FileOpen(1, lcDeActFilename, OpenMode.Append)
            Print(1, ",,,,")
            FileClose(1)

            ' The DialogResult is stored as its numeric text and compared with vbYes, vbNo and
            ' vbCancel, which have the same values (6, 7 and 2).
            lcMessageBoxValue = XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)


            Dim loArrayList As New ArrayList
            If lcMessageBoxValue = vbYes Then
                mcUact = "D"
                WaitForm.Instance("Deleting...", Me) = True
                With loArrayList
                    .Add("Oresult" & gcFldDelimiter & "O" & gcFldDelimiter & "C" & gcRowDelimiter)
                    .Add("icUact" & gcFldDelimiter & "I" & gcFldDelimiter & "C" & gcFldDelimiter & mcUact)

                    .Add("inserialno" & gcFldDelimiter & "I" & gcFldDelimiter & "N" & gcFldDelimiter & Val(ntxtinvinwardno.Text.ToString.Trim))
                    ' Delete sends the date as type D in dd-MMM-yyyy form, while Save sends it as
                    ' type C in dd/MM/yyyy form.
                    .Add("identrydate" & gcFldDelimiter & "I" & gcFldDelimiter & "D" & gcFldDelimiter & ddpinvinward.DateTime.ToString("dd-MMM-yyyy"))
                    .Add("icinvinwseries" & gcFldDelimiter & "I" & gcFldDelimiter & "C" & gcFldDelimiter & ctxtinvinwseries.Text)
                    .Add("inaccounttype" & gcFldDelimiter & "I" & gcFldDelimiter & "N" & gcFldDelimiter & leactype.GetColumnValue("NACCOUNTTYPE"))
                    .Add("icdoctype" & gcFldDelimiter & "I" & gcFldDelimiter & "C" & gcFldDelimiter & UCase(ctxtinvinwdoctype.Text))
                    .Add("icmaker" & gcFldDelimiter & "I" & gcFldDelimiter & "C" & gcFldDelimiter & gcUserId)
                    .Add("icfilename" & gcFldDelimiter & "I" & gcFldDelimiter & "C" & gcFldDelimiter & lcfile)
                    .Add("icfiledirectory" & gcFldDelimiter & "I" & gcFldDelimiter & "C" & gcFldDelimiter & gcOutputfolder)

                End With
                WaitForm.Instance("Loading...", Nothing) = False

                Dim lcRetVal As String = ""
                lcRetVal = ""
                lcRetVal = ModDataCall.LD_ExecProcedure("ZENSATRO.SP_FORMINWARD", loArrayList, gcUserId, gcUserPass, gcDataString(0), 1)
                ' The reply starts with a two-character code where 99 means success, and the rest
                ' is the message; only a failure is shown here, and both outcomes refresh.
                If Not lcRetVal.Substring(0, 2) = "99" Then
                    XtraMessageBox.Show(lcRetVal.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                End If
                Call refreshForm()
            ElseIf lcMessageBoxValue = vbNo Then
                Exit Sub
            ElseIf lcMessageBoxValue = vbCancel Then
                Call refreshForm()
            End If

        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Switches to update mode on the displayed batch. Serial, date, doc type and total stay
    ''' locked, so the save sends the same batch keys and only the series, account type and grid
    ''' change.
    ''' </summary>
    Private Sub frmFormInventory_frmEdit() Handles Me.frmEdit
        If generalmodule.Checkrole("INVENTORYDETAILSEDIT", "Form Inventory Edit") = False Then Exit Sub
        Try
            mcUact = "U"
            Call moLdcommFunc.LD_EnableChange(Me, True)
            Call moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            For Each loToolbarItem In brMainMenu.Items
                If loToolbarItem.name = "Refresh" Or loToolbarItem.name = "Exit" Then
                    loToolbarItem.enabled = False
                End If
            Next
            ddpinvinward.Enabled = False
            ctxtinvinwdoctype.Enabled = False
            ntxtinvinwtotalforms.Enabled = False
            ntxtinvinwardno.Enabled = False
            DNFillDisplayinventory.Enabled = False
            grvwinventory.OptionsBehavior.Editable = True
        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the distinct serial list into moInventorytable and binds the navigator to it; when
    ''' the query returns Nothing, the field is set to Nothing and the navigator keeps its old
    ''' source.
    ''' </summary>
    Private Sub FillDNFillDisplay()

        Try
            Dim lcquerystring As String
            Dim lcmsgvalue As String
            lcmsgvalue = ""
            lcquerystring = ""
            lcquerystring = lcquerystring + " select distinct tblinventory.nserialno as nserialno "
            lcquerystring = lcquerystring + " from tblinventory order by tblinventory.nserialno "
            moInventorytable = ModDataCall.LD_DataTable(lcquerystring, gcUserId, gcUserPass, gcDataString(0), lcmsgvalue)
            If Not moInventorytable Is Nothing Then
                DNFillDisplayinventory.DataSource = moInventorytable.DefaultView
            End If
        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the Browse query and exports the result to an .xlsx file in the local output folder,
    ''' named with a 12-digit ddMMyyHHmmss stamp. A browse form that is never shown hosts the grid
    ''' used for the export and the spreadsheet view. Nothing is exported when the query returns no
    ''' rows.
    ''' </summary>
    Private Sub frmFormInventory_frmExcel() Handles Me.frmExcel
        Try
            Dim lcFilename As String
            lcFilename = "FORMINVENTORY_" & Now.ToString("ddMMyyHHmmss") & ".Xls"

            Dim loViewGrid As DataTable
            Dim loBrowse As New FrmCommonBrowse
            Dim lcQuery As String = ""
            Dim lsMsg As String = ""
            lcQuery = lcQuery & " Select distinct tblinventory.nserialno  as ""SerialNo"","
            lcQuery = lcQuery & " tblinventory.dentrydate as ""EntryDate"","
            lcQuery = lcQuery & " tblaccounttype.caccountdesc as ""A/c Type"","
            lcQuery = lcQuery & " tblinventory.cdoctype as ""Doc Type"","
            lcQuery = lcQuery & " tblinventory.cformseries as ""Form Series"""
            lcQuery = lcQuery & " from tblinventory,tblaccounttype"
            lcQuery = lcQuery & " where tblinventory.naccounttype=tblaccounttype.naccounttype"
            lcQuery = lcQuery & " order by nserialno"
            loViewGrid = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lsMsg)
            If Not loViewGrid Is Nothing Then
                If loViewGrid.Rows.Count > 0 Then
                    loBrowse.grconBrowse.DataSource = loViewGrid
                    loBrowse.grvwBrowse.ExportToXlsx(gcLocalOutPutFolder & "\" & lcFilename)
                    Call FrmSpreadSheet.ShowDocument(loBrowse.grvwBrowse, Me, True, Nothing, Nothing, False, False, False)
                End If
            End If
            ' Unbinds the table from the hidden browse grid once the export and display are done.
            loBrowse.grconBrowse.DataSource = Nothing

        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Only after Yes does the form allow itself to close: mbFormClose lets FormClosing pass, and
    ''' the main menu items are enabled again first.
    ''' </summary>
    Private Sub frmFormInventory_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                IsExiting = True
                mbFormClose = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuforminventory.Enabled = True
                End With

                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmFormInventory_frmRefresh() Handles Me.frmRefresh
        Try
            Call refreshForm()
        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmFormInventory_frmSave() Handles Me.frmSave
        ' Commits a cell still being edited so that GetRowCellValue reads the new value.
        grvwinventory.CloseEditor()
        Dim lcQuery As String = ""
        Dim lcrecvalue As String = ""
        Dim lcMessageBoxValue As String

        Try
            If Me.ntxtinvinwformfrom.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Form Start Number can not be left blank", "ZENSATRO - " & Me.Text)
                Me.ntxtinvinwformfrom.Focus()
                Exit Sub
            End If
            If Me.ntxtinvinwformto.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Form To Number can not be left blank", "ZENSATRO - " & Me.Text)
                Me.ntxtinvinwformto.Focus()
                Exit Sub
            End If
            If Me.ctxtinvinwseries.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Form Series Number can not be left blank", "ZENSATRO - " & Me.Text)
                Me.ctxtinvinwseries.Focus()
                Exit Sub
            End If
            ' Only the digits are compared, for example "AB0100" against "AB0099" gives 100 > 99,
            ' so the start field is cleared.
            If Val(Regex.Replace(ntxtinvinwformfrom.Text, "[^\d]", "")) > Val(Regex.Replace(ntxtinvinwformto.Text, "[^\d]", "")) Then
                XtraMessageBox.Show("Form Start Number can not be greater than Form End Number", "ZENSATRO - " & Me.Text)
                Me.ntxtinvinwformfrom.Text = ""
                Me.ntxtinvinwformfrom.Focus()
                Exit Sub
            End If

            lcfile = "INWARD.csv"
            ' The file is overwritten each time (append False) and written with the system's
            ' default ANSI encoding.
            Dim loFS = New System.IO.StreamWriter(gcLocalOutPutFolder + "\" + lcfile, False, System.Text.Encoding.Default)
            Dim io As Integer
            For io = 0 To grvwinventory.RowCount - 1

                ' Writing stops at the first row that has no FORMNO value.
                If grvwinventory.GetRowCellValue(io, "FORMNO") Is Nothing Then
                    Exit For
                End If
                lcgeneratefile = ""

                ' Each line holds DEL, FORMNO, branch code, status, used-on date and remarks, each
                ' followed by a comma; only FORMNO is written untrimmed.
                lcgeneratefile = lcgeneratefile + grvwinventory.GetRowCellValue(io, "DEL").ToString.Trim + ","
                lcgeneratefile = lcgeneratefile + grvwinventory.GetRowCellValue(io, "FORMNO").ToString + ","
                lcgeneratefile = lcgeneratefile + grvwinventory.GetRowCellValue(io, "CBRANCHCODE").ToString.Trim + ","
                lcgeneratefile = lcgeneratefile + grvwinventory.GetRowCellValue(io, "CSTATUS").ToString.Trim + ","
                lcgeneratefile = lcgeneratefile + grvwinventory.GetRowCellValue(io, "DFORMUSEDON").ToString.Trim + ","
                lcgeneratefile = lcgeneratefile + grvwinventory.GetRowCellValue(io, "CREMARKS").ToString.Trim + ","

                loFS.WriteLine(lcgeneratefile)
            Next
            ' The ",,,," line marks the end of the data, as in the file written by Delete.
            loFS.WriteLine(",,,,")
            loFS.Close()
            lcMessageBoxValue = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            ' If the transfer fails, the method ends before the procedure is called, whatever the
            ' answer to the prompt.
            If Ftptransfer(gcLocalOutPutFolder, "\" + lcfile) = False Then
                Exit Sub
            End If
            Dim loArrayList As New ArrayList
            If lcMessageBoxValue = vbYes Then
                WaitForm.Instance("Saving...", Me) = True

                With loArrayList
                    .Add("Oresult" & gcFldDelimiter & "O" & gcFldDelimiter & "C" & gcRowDelimiter)
                    .Add("icUact" & gcFldDelimiter & "I" & gcFldDelimiter & "C" & gcFldDelimiter & mcUact)
                    .Add("inserialno" & gcFldDelimiter & "I" & gcFldDelimiter & "N" & gcFldDelimiter & Val(ntxtinvinwardno.Text.ToString.Trim))
                    .Add("identrydate" & gcFldDelimiter & "I" & gcFldDelimiter & "C" & gcFldDelimiter & ddpinvinward.DateTime.ToString("dd/MM/yyyy"))
                    .Add("icinvinwseries" & gcFldDelimiter & "I" & gcFldDelimiter & "C" & gcFldDelimiter & ctxtinvinwseries.Text)
                    .Add("inaccounttype" & gcFldDelimiter & "I" & gcFldDelimiter & "N" & gcFldDelimiter & leactype.GetColumnValue("NACCOUNTTYPE"))
                    .Add("icdoctype" & gcFldDelimiter & "I" & gcFldDelimiter & "C" & gcFldDelimiter & UCase(ctxtinvinwdoctype.Text))
                    .Add("icmaker" & gcFldDelimiter & "I" & gcFldDelimiter & "C" & gcFldDelimiter & gcUserId)
                    .Add("icfilename" & gcFldDelimiter & "I" & gcFldDelimiter & "C" & gcFldDelimiter & lcfile)
                    .Add("icfiledirectory" & gcFldDelimiter & "I" & gcFldDelimiter & "C" & gcFldDelimiter & gcOutputfolder)

                End With
                WaitForm.Instance("Loading...", Nothing) = False
                Dim lcRetVal As String = ""
                lcRetVal = ""
                lcRetVal = ModDataCall.LD_ExecProcedure("ZENSATRO.SP_FORMINWARD", loArrayList, gcUserId, gcUserPass, gcDataString(0), 1)
                ' A reply code other than 99 shows the message and keeps the form in edit mode so
                ' that the user can correct and save again.
                If Not lcRetVal.Substring(0, 2) = "99" Then
                    XtraMessageBox.Show(lcRetVal.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(lcRetVal.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

                ' Remembering the serial makes refreshForm redisplay the batch just saved.
                If Not mcUact = "D" Then
                    mcserial = ntxtinvinwardno.Text
                End If
                Call refreshForm()
            ElseIf lcMessageBoxValue = vbNo Then
                Exit Sub
            ElseIf lcMessageBoxValue = vbCancel Then
                Call refreshForm()
            End If

        Catch ex As Exception
            FileClose(1)
            Call generalmodule.CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Escape asks whether to drop the unsaved Add or Edit and resets through refreshForm;
    ''' KeyPreview, set in Load, lets the form see the key before the focused control.
    ''' </summary>
    Private Sub frmFormInventory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If mcUact = "I" Or mcUact = "U" Then
                If e.KeyCode = Windows.Forms.Keys.Escape Then
                    If XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        Call refreshForm()
                    End If
                End If

            End If
        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the toolbar, fills the account-type lookup, locks the controls and shows the first
    ''' batch, then hides the wait form that the constructor opened.
    ''' </summary>
    Private Sub frmFormInventory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The window's close button is disabled, which leaves the Exit item as the way to close.
        Call moLdcommFunc.LD_DisableCloseButton(Me.Handle)

        Me.Top = 0
        Me.Left = 0
        With frmMenu
            .PicApexLogo.SendToBack()
            .PnlCntrApexlogo.SendToBack()
            .lblapexMoto.SendToBack()
            .PnlApexMoto.SendToBack()

        End With


        Try
            Me.KeyPreview = True
            Dim loArrayList As New ArrayList
            Dim lcMsg As String = ""
            DNFillDisplayinventory.Enabled = True
            With loArrayList
                ' Each item is a caption with & marking the access key, followed by $ and a number
                ' that is passed to LD_ToolBar unchanged.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$3")
                .Add("&Save$2")
                .Add("&Refresh$4")
                .Add("&Browse$5")
                .Add("Ex&cel$6")
                .Add("E&xit$7")
            End With
            Call moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, loArrayList)

            fillcombobox()
            Call moLdcommFunc.LD_EnableChange(Me, False)
            ' View mode: every toolbar item is enabled except Save.
            For Each loToolbarItem In brMainMenu.Items
                If loToolbarItem.name = "Save" Then
                    loToolbarItem.enabled = False
                Else
                    loToolbarItem.enabled = True
                End If
            Next

            ' The check editor stores 1 when ticked and 0 when cleared, grayed or null, which
            ' matches the numeric DEL column of the grid queries.
            With repochk
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Inactive
                .NullText = 0D
                .ValueGrayed = 0D
            End With

            Call FillDNFillDisplay()
            ' When no batch exists, the grid stays unbound and the header stays empty.
            If moInventorytable.Rows.Count > 0 Then
                Call DisplayInventoryRecord(moInventorytable.Rows(0).Item(0).ToString)

            End If

            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads account types into leactype, hides column 0 (the id) and selects the first entry.
    ''' </summary>
    Private Sub fillcombobox()

        Try
            Dim lsmsg, lcquerystring As String
            Dim comboTable As New DataTable
            lcquerystring = ""
            lcquerystring = lcquerystring + " Select tblaccounttype.naccounttype,"
            lcquerystring = lcquerystring + " tblaccounttype.caccountdesc "
            lcquerystring = lcquerystring + " from tblaccounttype tblaccounttype "

            lsmsg = LD_FillLookUpCombo(leactype, lcquerystring, gcUserId, gcUserPass, gcDataString(0), Nothing)
            leactype.Properties.Columns(0).Visible = False
            leactype.ItemIndex = 0

        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Routes a toolbar click to its event by item name; under Option Compare Text the names match
    ''' whatever their case.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Print" Then
                RaiseEvent frmPrint()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Clears and locks the form, enables every toolbar item except Save, reloads the serial list
    ''' and shows mcserial or the first batch, leaving mcUact as R.
    ''' </summary>
    Private Sub refreshForm()
        Try
            mcUact = ""
            Call moLdcommFunc.LD_ClearControls(Me)
            Call moLdcommFunc.LD_EnableChange(Me, False)
            For Each loToolbarItem In brMainMenu.Items
                If loToolbarItem.name = "Save" Then
                    loToolbarItem.enabled = False
                Else
                    loToolbarItem.enabled = True
                End If
            Next
            ' Saves the position before FillDNFillDisplay rebinds the navigator, then puts it
            ' back.
            mnrecpos = DNFillDisplayinventory.Position
            DNFillDisplayinventory.Enabled = True
            Call FillDNFillDisplay()
            DNFillDisplayinventory.Position = mnrecpos

            grvwinventory.OptionsBehavior.Editable = False

            ' mcserial is not cleared here, so after a save each later refresh shows that saved
            ' batch.
            If mcserial = "" Then
                If moInventorytable.Rows.Count > 0 Then
                    Call DisplayInventoryRecord(moInventorytable.Rows(0).Item(0).ToString)
                End If
            Else
                Call DisplayInventoryRecord(mcserial)
            End If

            mcUact = "R"

        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the serial box to one more than the highest nserialno; an empty table gives 1.
    ''' </summary>
    Private Sub genSerialNo()
        Dim lcMsg, lcQuery, lcQuery1 As String
        Dim ltbl As DataTable

        Try
            ltbl = New DataTable
            lcQuery = "" : lcQuery1 = ""
            lcMsg = ""
            lcQuery = ""

            lcQuery = lcQuery & " Select max(tblinventory.nserialno) AS nserialno"
            lcQuery = lcQuery & " from tblinventory"

            ltbl = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcMsg)
            If ltbl.Rows.Count > 0 Then
                ' MAX returns one row even for an empty table, and its value turns into "" here,
                ' which gives 1.
                mcmaxsrno = ltbl.Rows(0).Item("nserialno").ToString.Trim
                If mcmaxsrno = "" Then
                    mcmaxsrno = 1
                Else
                    ' VB adds a numeric string and a number as numbers, so "41" + 1 gives 42.
                    mcmaxsrno = mcmaxsrno + 1
                End If
            Else
                mcmaxsrno = 1
            End If

            ntxtinvinwardno.Text = mcmaxsrno

        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' When the form is maximised, the main menu's logo panels are sent behind it, as in Load.
    ''' </summary>
    Private Sub frmFormInventory_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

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
            Call generalmodule.CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub leactype_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leactype.Validating

        ' Only the empty mode skips this; in R mode the blank check is skipped but the series is
        ' still set.
        If mcUact = "" Then
            Exit Sub
        End If
        If mcUact = "I" Or mcUact = "U" Then
            If sender.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Account Type  can not be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                sender.Focus()
                Exit Sub
            End If
        End If
        Dim typeEA As Object
        typeEA = Me.leactype.EditValue
        If typeEA = 1 Then
            ctxtinvinwseries.Text = "CS"
        ElseIf typeEA = 2 Then
            ctxtinvinwseries.Text = "C"
        ElseIf typeEA = 4 Then
            ctxtinvinwseries.Text = "N"
        Else
            ctxtinvinwseries.Text = "SS"
        End If

    End Sub

    ''' <summary>
    ''' Checks the end form number against the start number and builds one grid row per form in the
    ''' range.
    ''' </summary>
    Private Sub ntxtinvinwformto_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtinvinwformto.Validating
        If mcUact = "" Then
            Exit Sub
        End If
        Try

        If Not sender.text.trim = "" Then
            Dim lcStart As Integer = 0
            Dim lcTo As Integer = 0
            Dim lcChar As String = ""
            Dim lcchar1 As String = ""

            ' Only the digits are kept for arithmetic; if the start field has no digits, the empty
            ' string cannot become an Integer and the catch reports the error.
            lcStart = System.Text.RegularExpressions.Regex.Replace(ntxtinvinwformfrom.Text, "[^\d]", "")
            lcTo = System.Text.RegularExpressions.Regex.Replace(sender.Text, "[^\d]", "")

            ' Letters (all characters except digits, spaces, CR and LF) must match in both fields;
            ' under Option Compare Text "ab" matches "AB".
            lcchar1 = System.Text.RegularExpressions.Regex.Replace(ntxtinvinwformfrom.Text, "[0-9 \r\n]", "")
            lcChar = System.Text.RegularExpressions.Regex.Replace(sender.Text, "[0-9 \r\n]", "")
            If Not lcchar1 = lcChar Then
                XtraMessageBox.Show("Charcter Mismatch found", "ZENSATRO - " & Me.Text)
                ntxtinvinwformto.Text = ""
                Me.ntxtinvinwformto.Focus()
                Exit Sub
            End If
            If Val(lcTo) < Val(lcStart) Then
                XtraMessageBox.Show("Form End Number can not be smaller than Form Start Number", "ZENSATRO - " & Me.Text)
                ntxtinvinwformto.Text = ""
                Me.ntxtinvinwformto.Focus()
                Exit Sub
            End If

            ' A difference of 10000 or more is rejected, so 1 to 10000 passes and yields
            ' 10000 forms.
            If Val(lcTo) - Val(lcStart) >= 10000 Then
                XtraMessageBox.Show("Maximum 10000 forms allowed in One Entry", "ZENSATRO - " & Me.Text)
                ntxtinvinwformto.Text = ""
                Me.ntxtinvinwformto.Focus()
                Exit Sub
            End If

            ' Inclusive count, for example "AB0098" to "AB0102" gives 102 - 98 + 1 = 5.
            ntxtinvinwtotalforms.Text = lcTo - lcStart + 1

            ntxtinvinwtotalforms.Enabled = False
            grvwinventory.OptionsBehavior.Editable = True
            grconinventory.DataSource = Nothing

            Call Setemptygrid()

            Dim Lcfromno As Integer = lcStart
            ' Every number is zero-padded to the digit width of the start field and gets the
            ' letters in front, so "AB0098" to "AB0102" gives AB0098, AB0099, AB0100, AB0101,
            ' AB0102.
            For lcJ As Integer = 0 To ntxtinvinwtotalforms.Text - 1
                Dim leng1 As Integer = Len(System.Text.RegularExpressions.Regex.Replace(ntxtinvinwformfrom.Text, "[^\d]", ""))
                Dim leng As Integer = Len(Lcfromno.ToString.Trim)
                Dim Lenmain As Integer = leng1 - leng
                Dim lcString As String = ""
                ' A number longer than the width is not cut, so from "98" the rows read 98, 99,
                ' 100.
                If Lenmain > 0 Then
                    For lcZ As Integer = 0 To Lenmain - 1
                        lcString = lcString + "0"
                    Next
                Else
                    lcString = lcString
                End If
                If Not lcString = "" Then
                    lcString = lcString & Lcfromno
                Else
                    lcString = Lcfromno
                End If
                ' Letters are always put in front of the digits, wherever they stood in the typed
                ' value.
                If Not lcChar = "" Then
                    lcString = lcChar + lcString
                End If

                Dim loView5 As DevExpress.XtraGrid.Views.Grid.GridView = grvwinventory
                loView5.AddNewRow()
                loView5.SetRowCellValue(lcJ, "DEL", 0)
                loView5.SetRowCellValue(lcJ, "SRNO", lcJ + 1)
                loView5.SetRowCellValue(lcJ, "FORMNO", lcString)
                loView5.SetRowCellValue(lcJ, "DINWARDDATE", ddpinvinward.Text)
                loView5.SetRowCellValue(lcJ, "CCLIENTCODE", " ")
                ' New rows are UNUSED with a blank branch code, which is what
                ' grvwinventory_ShowingEditor needs before it lets DEL be ticked.
                loView5.SetRowCellValue(lcJ, "CSTATUS", "UNUSED")
                loView5.SetRowCellValue(lcJ, "CREMARKS", " ")

                loView5 = Nothing
                Lcfromno = Lcfromno + 1

            Next lcJ
        End If
        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the form rows of one batch into the grid and the header fields, then computes the
    ''' from, to and total values.
    ''' </summary>
    Private Sub DisplayInventoryRecord(ByVal lcserial As String)

        Dim lcQuery As String = ""
        Dim lcMessage As String = ""
        Try
            Call moLdcommFunc.LD_ClearControls(Me)
            Dim loDatatable As DataTable
            lcQuery = ""
            lcQuery += "Select 0 as ""DEL"", CFORMNUMBER AS FORMNO, DENTRYDATE AS ""DINWARDDATE"", "
            lcQuery += "CBRANCHCODE AS ""CBRANCHCODE"",CFORMSTATUS AS ""CSTATUS"", DFORMUSEDON AS ""DFORMUSEDON"",CREMARKS,  "
            lcQuery += "NSERIALNO, CFORMSERIES , naccounttype "
            ' Val turns the serial into a number before it goes into the SQL, so "" becomes 0,
            ' which matches no batch and falls through to Setemptygrid.
            lcQuery = lcQuery & "from tblinventory where nserialno=" & Val(lcserial)

            loDatatable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcMessage)
            If Not loDatatable Is Nothing Then
                If loDatatable.Rows.Count > 0 Then
                    ntxtinvinwardno.Text = lcserial
                    grconinventory.DataSource = Nothing
                    grconinventory.DataSource = loDatatable.DefaultView
                    ntxtinvinwardno.Text = lcserial
                    ctxtinvinwdoctype.Text = "BLANK APPLICATION FORMS"

                    ctxtinvinwseries.Text = loDatatable.Rows(0).Item("CFORMSERIES").ToString.Trim

                    ' Date, series and account type are taken from the first row; every row of a
                    ' batch is expected to share them.
                    ddpinvinward.Text = loDatatable.Rows(0).Item("DINWARDDATE")
                    leactype.EditValue = loDatatable.Rows(0).Item("Naccounttype")
                Else
                    Call Setemptygrid()
                End If
            Else
                Call Setemptygrid()
            End If
            loDatatable = Nothing

            lcQuery = ""
            ' MIN and MAX compare form numbers as text, which follows numeric order only when they
            ' share one width, as the padding in ntxtinvinwformto_Validating ensures.
            lcQuery += "SELECT MIN(CFORMNUMBER) AS FORMNOFROM, MAX(CFORMNUMBER) AS FORMNOTO "
            lcQuery = lcQuery & "FROM TBLINVENTORY WHERE NSERIALNO=" & Val(lcserial)
            loDatatable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcMessage)
            If Not loDatatable Is Nothing Then
                If loDatatable.Rows.Count > 0 Then
                    ntxtinvinwformfrom.Text = loDatatable.Rows(0).Item("FORMNOFROM").ToString
                    ntxtinvinwformto.Text = loDatatable.Rows(0).Item("FORMNOTO").ToString
                    If ntxtinvinwformfrom.Text.Trim <> "" And ntxtinvinwformto.Text.Trim <> "" Then
                        ntxtinvinwtotalforms.Text = Val(Regex.Replace(ntxtinvinwformto.Text, "[^\d]", "")) - Val(Regex.Replace(ntxtinvinwformfrom.Text, "[^\d]", "")) + 1
                    End If

                End If
            End If
            loDatatable = Nothing

            ' A displayed batch is read-only until Add or Edit makes the grid editable.
            grvwinventory.OptionsBehavior.Editable = False

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid to one blank row from Oracle's single-row dual table, with the same column
    ''' names as the batch query, so the columns stay in place with no batch.
    ''' </summary>
    Private Sub Setemptygrid()
        Dim lcQuery As String = ""
        Dim lcMessage As String = ""
        Dim loDatatable As DataTable
        lcQuery = ""
        lcQuery += "Select 0 as ""DEL"", '' AS FORMNO, '' AS ""DINWARDDATE"", "
        lcQuery += " ' ' AS ""CBRANCHCODE"",' ' AS ""CSTATUS"",'' AS ""DFORMUSEDON"",' ' as CREMARKS from dual "


        loDatatable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcMessage)
        grconinventory.DataSource = loDatatable.DefaultView
        loDatatable = Nothing
    End Sub

    ''' <summary>
    ''' Lets DEL be ticked only on a form with no branch code and status UNUSED; for any other form
    ''' the flag is forced back to 0 and the editor is cancelled.
    ''' </summary>
    Private Sub grvwinventory_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grvwinventory.ShowingEditor

        If mcUact = "" Then
            Exit Sub
        End If
        ' The DEL value is compared as text against 1 and 0; any other value leaves the editor
        ' alone.
        If grvwinventory.FocusedColumn.FieldName = "DEL" Then
            If grvwinventory.GetRowCellValue(grvwinventory.FocusedRowHandle, "DEL").ToString = 1 Or grvwinventory.GetRowCellValue(grvwinventory.FocusedRowHandle, "DEL").ToString = 0 Then
                If grvwinventory.GetRowCellValue(grvwinventory.FocusedRowHandle, "CBRANCHCODE").ToString.Trim = "" And grvwinventory.GetRowCellValue(grvwinventory.FocusedRowHandle, "CSTATUS").ToString.Trim = "UNUSED" Then
                    GridColumn5.OptionsColumn.AllowEdit = True

                    Exit Sub
                Else
                    grvwinventory.SetRowCellValue(grvwinventory.FocusedRowHandle, "DEL", 0)
                    GridColumn5.OptionsColumn.AllowEdit = False
                    e.Cancel = True

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' In insert mode, rejects a start form number that tblinventory already holds and names the
    ''' batch that has it; only the start number is checked.
    ''' </summary>
    Private Sub ntxtinvinwformfrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtinvinwformfrom.Validating
        If mcUact = "" Then
            Exit Sub
        End If
        Try
            If mcUact = "I" Then
                Dim lcStr As String = ""
                Dim lcMsg As String = ""
                If Not sender.text.trim = "" Then
                    ' Single quotes are doubled so that the typed text stays one SQL string
                    ' literal.
                    lcStr = lcStr & "Select NSERIALNO, CFORMNUMBER from tblinventory where CFORMNUMBER= '" & Replace(sender.text, "'", "''") & "' "
                    Dim ltb As DataTable = ModDataCall.LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcMsg)
                    If Not ltb Is Nothing Then
                        If ltb.Rows.Count > 0 Then
                            XtraMessageBox.Show("Form code already entered in inwards no. " & ltb.Rows(0).Item("NSERIALNO").ToString, "ZENSATRO - " & Me.Text)
                            sender.text = ""
                            sender.focus()
                            Exit Sub

                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the batch for a navigator button when mcUact is empty: First goes to 0, Last to the
    ''' last row, and Next and Prev to one step from the current position.
    ''' </summary>
    Private Sub DnFillDisplayInventory_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplayinventory.ButtonClick
        Try
            If Not mcUact = "" Then
                Exit Sub
            End If
            Dim lnCidx As Integer = 0
            lnCidx = DNFillDisplayinventory.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lnCidx = 0
                Case "Last"
                    lnCidx = moInventorytable.Rows.Count - 1
                Case "Next"
                    lnCidx = lnCidx + 1
                Case "Prev"
                    lnCidx = lnCidx - 1
            End Select
            ' Positions outside the table, such as Prev from 0, are ignored.
            If lnCidx >= 0 And lnCidx <= moInventorytable.Rows.Count - 1 Then
                Call DisplayInventoryRecord(moInventorytable.Rows.Item(lnCidx).Item(0).ToString)
            End If

        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub DNFillDisplayinventory_ButtonClick1(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplayinventory.ButtonClick
        Try
            Dim lnCidx As Integer = 0
            lnCidx = DNFillDisplayinventory.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lnCidx = 0
                Case "Last"
                    lnCidx = moInventorytable.Rows.Count - 1
                Case "Next"
                    lnCidx = lnCidx + 1
                Case "Prev"
                    lnCidx = lnCidx - 1
            End Select
            If lnCidx >= 0 And lnCidx <= moInventorytable.Rows.Count - 1 Then
                Call DisplayInventoryRecord(moInventorytable.Rows(lnCidx).Item(0).ToString)
            End If
        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' F1 on a header field opens a topic, chosen by the control's name, in the .chm help file in
    ''' the startup folder.
    ''' </summary>
    Private Sub ctxtinvinwdoctype_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ddpinvinward.KeyDown, ctxtinvinwdoctype.KeyDown, _
    leactype.KeyDown, ntxtinvinwardno.KeyDown, ntxtinvinwformfrom.KeyDown, _
    ntxtinvinwformto.KeyDown, ntxtinvinwtotalforms.KeyDown, _
    ctxtinvinwseries.KeyDown
        Try
            If e.KeyCode = Windows.Forms.Keys.F1 Then
                Dim nameforhelp As Object
                nameforhelp = sender.name
                If nameforhelp = "ntxtinvinwardno" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1358")

                ElseIf nameforhelp = "ddpinvinward" Then

                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1359")

                ElseIf nameforhelp = "leactype" Then

                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1360")

                ElseIf nameforhelp = "ctxtinvinwdoctype" Then

                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1361")

                ElseIf nameforhelp = "ntxtinvinwformfrom" Then

                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1362")

                ElseIf nameforhelp = "ntxtinvinwformto" Then

                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1363")

                ElseIf nameforhelp = "ntxtinvinwtotalforms" Then

                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1364")

                ElseIf nameforhelp = "ctxtinvinwseries" Then

                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1365")

                End If
            End If
        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub
End Class
