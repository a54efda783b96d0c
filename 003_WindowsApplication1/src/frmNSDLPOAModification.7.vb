' Shows one client's POA rows and NSDL contact fields, and saves changes to them. Toolbar clicks
' raise private events handled in this class. Load, Find, Browse and F10 each choose a client
' code, then call showClientDetails, ShowNSDLDetails and ShowNSDLGridDetails in that order,
' because each later call reads mnCommonClientnumber as set by the call before it. Edit sets
' mCucat to "U" and unlocks the grid. Save writes the grid rows to a comma-separated file, passes
' it to Ftptransfer, then sends the file name and contact fields to a stored procedure. Option
' Compare Text makes every string comparison here ignore case, including the Select Case on
' repository names.
Option Compare Text
Imports System.Text
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports System.IO
Imports CCMService.Common
Public Class frmNSDLPOAModification
    ''' <summary>
    ''' Mode flag: "U" after Edit or after answering No to the save prompt, "R" after Cancel, and
    ''' unset until Edit is first chosen. While unset it compares equal to "" in Visual Basic, so
    ''' the grid focus handlers do nothing.
    ''' </summary>
    Dim mCucat As String
    ''' <summary>
    ''' Set by ValidateEntry when a POA ID is found; the focus handler reads it straight after a
    ''' True result to fill the row's name cell.
    ''' </summary>
    Dim mcNSDLPOAName As String
    ''' <summary>
    ''' Check-box editor for the hidden DEL column. frm1_Load makes it store 1 when checked and 0
    ''' when unchecked, the values the save loop turns into "Y" and "N".
    ''' </summary>
    Dim repochkld As Object = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim mnNewCommonClientnumber As String
    Public loUsrNSDLDetails As UsrNSDLDetails
    ''' <summary>
    ''' Filled at load with every account-type-5 client code; only its first row is used, to pick
    ''' the client shown at start.
    ''' </summary>
    Dim moDataTable As New DataTable
    Dim mcUact As String
    ''' <summary>
    ''' POA type letter that filters the POA ID list. ShowNSDLDetails sets it from the stored type,
    ''' and SetRepoGridLookupEdit overwrites it from the focused row, so a value can carry over from
    ''' one client or row to the next.
    ''' </summary>
    Dim lcnsdlpoatype As String
    Dim lcnsdlpoaname As String
    Dim movalidate As clsValidate
    Dim moLDToolBar As New LDToolBar
    Private repoDateEdit As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    ''' <summary>
    ''' Holder choices for grid column 0, rebuilt by SetRepoGridLookupEdit from which holder names
    ''' are filled in.
    ''' </summary>
    Private repolensdlholder As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private repolensdladddel As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    ''' <summary>
    ''' POA ID lookup for grid column 3, bound to tblnsdlpoa rows of the current POA type.
    ''' </summary>
    Private repolensdlpoaid As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private repolensdlpoaname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private repolensdlpoatype As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim IsExiting As Boolean
    Dim mbFormClose As Boolean
    ''' <summary>
    ''' DP id of the loaded client, set by ShowNSDLDetails and sent as icdpid on save.
    ''' </summary>
    Private lnDPID As String
    ''' <summary>
    ''' Code of the client on screen. refreshForm and Save reload from it, so showClientDetails or
    ''' Find must have set it first.
    ''' </summary>
    Private mcclientcode As String
    Private moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Raised only by brMainMenu_ItemClick, one per toolbar item, and handled by the matching
    ''' handlers in this class.
    ''' </summary>
    Private Event frmEdit()
    Private Event frmSave()
    Private Event frmBrowse()
    Private Event frmExit()
    Private Event frmFind()


#Region "  Private Sub frm1_frmBrowse() Handles Me.frmBrowse"
    ''' <summary>
    ''' Lists account-type-5 clients that have NSDL detail rows in the browse dialog. An empty
    ''' return string means nothing was picked, and the method returns with the form unchanged.
    ''' </summary>
    Private Sub frm1_frmBrowse() Handles Me.frmBrowse
        Dim FrmBrws As New FrmCommonBrowse
        Dim lcSQL As String = ""
        Dim lcerrstr As String = ""
        Dim ldt As DataTable
        Try
            lcSQL = ""
            lcSQL = lcSQL & " select distinct tblclmast.cclientcode as ""Client code"",TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER as ""Common Client No."",tblclmast.cclientname as ""Client Name"", "
            lcSQL = lcSQL & " tblldcldetails.cowncode as ""LD code"",tblaccounttype.caccountdesc as ""Account type"","
            lcSQL = lcSQL & " tblldcldetails.cterminalid as ""Terminal Code"","
            lcSQL = lcSQL & " TBLCLMAST.NCOMMONCLIENTNUMBER AS ""ZENSATRO No."""
            lcSQL = lcSQL & " from tblaccounttype, tblclmast,tblldcldetails,TBLNSDLCLDETAILS"
            lcSQL = lcSQL & " where tblclmast.naccounttype = tblaccounttype.naccounttype"
            lcSQL = lcSQL & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber"
            lcSQL = lcSQL & " and tblclmast.ncommonclientnumber= TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER"
            lcSQL = lcSQL & " and TBLCLMAST.NACCOUNTTYPE = 5  Order by TBLCLMAST.CClientcode "

            ldt = ModDataCall.LD_DataTable(lcSQL, gcUserId, gcUserPass, gcDataString(0), lcerrstr)
            With FrmBrws
                .pcBrowFormCap = "Browse : NSDL POA Modification"
                .Height = 348
                .pcBrowQuery = lcSQL
                .pcBrowseInputString = "cclientcode"
                .ShowDialog(Me)
                If .pcBrowRetString = "" Then Exit Sub
            End With
            ' The picked client code loads the header first, because that call sets
            ' mnCommonClientnumber, which the two NSDL loads below read.
            showClientDetails(FrmBrws.pcBrowRetString)
            ShowNSDLDetails(mnCommonClientnumber.ToString)
            ShowNSDLGridDetails(mnCommonClientnumber)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "  Private Sub refreshForm()"
    ''' <summary>
    ''' Returns the form to a read-only view of the current client. Controls are cleared and locked,
    ''' every toolbar button but Save is enabled, and the three loads run again from mcclientcode
    ''' and mnCommonClientnumber, discarding unsaved grid edits.
    ''' </summary>
    Private Sub refreshForm()
        Dim obutton As Object
        Try
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each obutton In brMainMenu.Items
                If obutton.name = "Save" Then
                    obutton.enabled = False
                Else
                    obutton.enabled = True
                End If
            Next
            btnTransmittoDP.Enabled = True
            chkAllowEdit.Enabled = True
            ' Setting Checked raises CheckStateChanged only when the state changes; the handler
            ' then locks the contact fields.
            chkAllowEdit.Checked = True
            showClientDetails(mcclientcode)
            ShowNSDLDetails(mnCommonClientnumber)
            ShowNSDLGridDetails(mnCommonClientnumber)
            Exit Sub
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "  Private Sub brMainMenu_ItemClick()"
    ''' <summary>
    ''' Dispatches a toolbar click by item name. Under Option Compare Text the names match
    ''' regardless of case, and an item with any other name does nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
#End Region

#Region "  Private Sub frmNSDLPOAModification_frmEdit() Handles Me.frmEdit"
    ''' <summary>
    ''' Enters edit mode. It sets mCucat to "U", so the grid focus handler starts validating. It
    ''' unlocks the form, then locks the identity fields again and makes the grid editable.
    ''' </summary>
    Private Sub frmNSDLPOAModification_frmEdit() Handles Me.frmEdit
        Dim obutton As Object
        With Me
            Try
                mCucat = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                For Each obutton In brMainMenu.Items
                    ' With Refresh and Exit off, edit mode ends through Save: Yes or Cancel
                    ' re-enables every button but Save.
                    If obutton.name = "Refresh" Or obutton.name = "Exit" Then obutton.enabled = False
                Next
                Me.chkAllowEdit.Checked = True
                Me.chkAllowEdit.Enabled = True
                ' These fields come from the client master, and none of them is among the values
                ' Save sends, so they stay locked while editing.
                ctxtClientCode.Enabled = False
                ctxtClientName.Enabled = False
                ctxtLDcode.Enabled = False
                ctxtBOID.Enabled = False
                ctxtDPID.Enabled = False
                ctxtSecondHolderName.Enabled = False
                ctxtThirdHolderName.Enabled = False
                ' This repeats chkAllowEdit_CheckStateChanged, because assigning True to a box
                ' that is already checked raises no event.
                If chkAllowEdit.Checked = True Then
                    ctxtNSDLEmail.Enabled = False
                    ctxtNSDLMobile.Enabled = False
                    chknsdlemailfamflag.Enabled = False
                    chkNSDLMobFamFlag.Enabled = False
                    chkNSDLSMSFlag.Enabled = False
                Else
                    ctxtNSDLEmail.Enabled = True
                    ctxtNSDLMobile.Enabled = True
                    chknsdlemailfamflag.Enabled = True
                    chkNSDLMobFamFlag.Enabled = True
                    chkNSDLSMSFlag.Enabled = True
                End If
                btnTransmittoDP.Enabled = False
                ' With sorting, filtering and grouping off, row handles stay 0 to RowCount-1 in
                ' bound order, and Save and the duplicate check walk the rows that way.
                With grvwnsdlpoadet
                    .OptionsBehavior.Editable = True
                    .OptionsCustomization.AllowSort = False
                    .OptionsCustomization.AllowFilter = False
                    .OptionsCustomization.AllowGroup = False
                End With
            Catch ex As Exception
                CatchOperations(ex, Me)
            End Try
        End With
    End Sub
#End Region

#Region "  Private Sub frmNSDLPOAModification_frmExit() handles me.frmExit"
    ''' <summary>
    ''' On Yes, marks the form as closing, re-enables the menu item that opens this form, releases
    ''' the helper objects and closes the form. On No, nothing changes.
    ''' </summary>
    Private Sub frmNSDLPOAModification_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" + Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                IsExiting = True
                mbFormClose = True
                frmMenu.mnuNSDLPOAmod.Enabled = True
                moLdcommFunc = Nothing : moLDToolBar = Nothing : moDataTable = Nothing
                Me.Close()
            Else
                Exit Sub
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "  Private Sub frmNSDLPOAModification_frmFind() Handles Me.frmFind"
    ''' <summary>
    ''' Finds a client through the search dialog over the same client set as Browse. When a row is
    ''' returned, the form is cleared and the three loads run for that client, with the contact
    ''' fields locked.
    ''' </summary>
    Private Sub frmNSDLPOAModification_frmFind() Handles Me.frmFind
        Dim lcSQL As String
        Dim frmobj_cmn_srch As frmCommonSearch
        Dim larrMarketseg() As String
        Try
            frmobj_cmn_srch = New frmCommonSearch
            lcSQL = ""
            lcSQL = lcSQL & " select distinct tblclmast.cclientcode as ""Client code"",TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER as ""Common Client No."",tblclmast.cclientname as ""Client Name"", "
            lcSQL = lcSQL & " tblldcldetails.cowncode as ""LD code"",tblaccounttype.caccountdesc as ""Account type"","
            lcSQL = lcSQL & " tblldcldetails.cterminalid as ""Terminal Code"","
            lcSQL = lcSQL & " TBLCLMAST.NCOMMONCLIENTNUMBER AS ""ZENSATRO No."""
            lcSQL = lcSQL & " from tblaccounttype, tblclmast,tblldcldetails,TBLNSDLCLDETAILS"
            lcSQL = lcSQL & " where tblclmast.naccounttype = tblaccounttype.naccounttype"
            lcSQL = lcSQL & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber"
            lcSQL = lcSQL & " and tblclmast.ncommonclientnumber= TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER"
            lcSQL = lcSQL & " and TBLCLMAST.NACCOUNTTYPE =5 "
            pHelpon = ""

            With frmobj_cmn_srch
                ' Comma-separated column widths handed to the search dialog.
                .pcColWidth = "100,200,100,100,200,200,100,100,300"
                .pcSearchFormCap = "Find : Client Details "
                .Height = 348
                .SearchSQL = lcSQL
                .OrderBy = " Order by TBLCLMAST.CClientcode"
                ' Caption and column-expression pairs the user can search on, joined with the
                ' separators the search dialog takes.
                .SearchFiledsList = "Common Client Number§TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER§Client Code§TBLCLMAST.CClientcode¥Client Name§tblclmast.cclientname¥LD code§tblldcldetails.cowncode"
                .ShowDialog(Me)
            End With
            If Not frmobj_cmn_srch.pcSearchRetString = "" Then
                ' The returned row is split on "¥" and its first part is the client code. For
                ' example, a return of "C001¥…" sets mcclientcode to "C001".
                larrMarketseg = Split(frmobj_cmn_srch.pcSearchRetString, "¥")
                mcclientcode = larrMarketseg(0).ToString
                ' ShowNSDLDetails writes the contact fields only when it finds a row. Clearing
                ' first keeps a client without NSDL details from showing the previous client's
                ' mobile and email.
                moLdcommFunc.LD_ClearControls(Me)
                showClientDetails(mcclientcode.ToString)
                ShowNSDLDetails(mnCommonClientnumber.ToString)
                ShowNSDLGridDetails(mnCommonClientnumber)
                chkAllowEdit.Enabled = True
                chkAllowEdit.Checked = True
                If chkAllowEdit.Checked = True Then
                    ctxtNSDLEmail.Enabled = False
                    ctxtNSDLMobile.Enabled = False
                    chknsdlemailfamflag.Enabled = False
                    chkNSDLMobFamFlag.Enabled = False
                    chkNSDLSMSFlag.Enabled = False
                Else
                    ctxtNSDLEmail.Enabled = True
                    ctxtNSDLMobile.Enabled = True
                    chknsdlemailfamflag.Enabled = True
                    chkNSDLMobFamFlag.Enabled = True
                    chkNSDLSMSFlag.Enabled = True
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region " private sub frmNSDLPOAModification_frmSave() handles me.frmSave"
    ''' <summary>
    ''' Saves the grid as a file, transfers it, then calls sp_NSDLPoadetails with the file name,
    ''' mode and contact values. Yes saves and resets to read-only. No keeps edit mode. Cancel skips
    ''' saving and reloads the client, discarding edits.
    ''' </summary>
    Private Sub frmNSDLPOAModification_frmSave() Handles Me.frmSave
        Dim str As String = ""
        Dim lcappendext As String = ""
        Dim lcfilename As String = ""
        Dim lcSql As String
        Dim lcerrstr As String
        Dim sw As StreamWriter
        Try
            str = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNoCancel)
            If str = vbYes Then
                ' ddMMyyyyHHmmss is day, month, four-digit year, 24-hour hour, minute and second.
                ' Day 07, month 03, hour 15, minute 20, second 45 gives "NSDLMod0703<yyyy>152045".
                ' lcappendext is empty, so there is no extension. Append is False, so an existing
                ' file with that name is replaced.
                lcfilename = "\" + "NSDLMod" + Now.ToString("ddMMyyyyHHmmss") + lcappendext
                sw = New StreamWriter(gcLocalOutPutFolder + lcfilename, False, Encoding.Default)
                ' Commits the value still being typed in the active cell, so the loop below reads
                ' it and not the old value.
                grvwnsdlpoadet.CloseEditor()
                grvwnsdlpoadet.ValidateEditor()
                With grvwnsdlpoadet
                    ' Writes one comma-separated line per grid row, in row-handle order.
                    For rcount As Integer = 0 To .RowCount - 1
                        ' The loop stops at the first row with a blank holder or add/delete flag,
                        ' and rows after it are not written. The blank placeholder row from
                        ' ShowNSDLGridDetails trims to "", so an untouched empty grid writes no
                        ' data lines.
                        If (.GetRowCellValue(rcount, "CHOLDERFLAG").ToString.Trim = "") Then Exit For
                        If (.GetRowCellValue(rcount, "CADDDELFLAG").ToString.Trim = "") Then Exit For
                        lcSql = ""
                        ' Field order: holder, add/delete, POA type, POA ID, POA name, activation
                        ' date, deactivation date, add/delete again, POA type again, then the
                        ' delete flag.
                        lcSql = lcSql & .GetRowCellValue(rcount, "CHOLDERFLAG") + ","
                        lcSql = lcSql & .GetRowCellValue(rcount, "CADDDELFLAG") + ","
                        lcSql = lcSql & .GetRowCellValue(rcount, "CPOATYPE") + ","
                        lcSql = lcSql & .GetRowCellValue(rcount, "CPOAID") + ","
                        lcSql = lcSql & .GetRowCellValue(rcount, "CPOANAME") + ","
                        ' A Date cell is written in its default text form for the current culture.
                        ' A date set by the focus handler is already text in dd/MM/yyyy.
                        lcSql = lcSql & .GetRowCellValue(rcount, "DCREATIONDATE") + ","
                        lcSql = lcSql & .GetRowCellValue(rcount, "DDEACTIVATIONDATE") + ","
                        lcSql = lcSql & .GetRowCellValue(rcount, "CADDDELFLAG") + ","
                        lcSql = lcSql & .GetRowCellValue(rcount, "CPOATYPE") + ","
                        Dim lcDelFlag As String = ""
                        ' DEL maps to "Y" or "N": DBNull or 0 gives "N", and any other value, such
                        ' as the 1 stored by repochkld when checked, gives "Y".
                        If IsDBNull(.GetRowCellValue(rcount, "DEL")) Then
                            lcDelFlag = "N"
                        ElseIf .GetRowCellValue(rcount, "DEL") = 0 Then
                            lcDelFlag = "N"
                        Else
                            lcDelFlag = "Y"
                        End If
                        lcSql = lcSql & lcDelFlag
                        sw.WriteLine(lcSql)
                    Next
                End With
                ' Trailer line, written even when no data line was written.
                sw.WriteLine(",,,,")
                sw.Close()
                ' If the transfer reports failure, the method returns before the procedure call
                ' and before the reset. The form stays in edit mode, and the local file remains
                ' written.
                If Not Ftptransfer(gcLocalOutPutFolder, lcfilename) Then
                    Exit Sub
                End If

                ' Each entry joins a parameter name, an i/o marker, a type letter and a value with
                ' gccomma; oresult carries no value.
                Dim larrinputarray As New ArrayList
                With larrinputarray
                    .Add("oresult" + gccomma + "o" + gccomma + "c" + gccomma)
                    .Add("icUact" + gccomma + "I" + gccomma + "C" + gccomma + mCucat)
                    .Add("icfilename" + gccomma + "i" + gccomma + "c" + gccomma + lcfilename)
                    .Add("icfiledir" + gccomma + "i" + gccomma + "c" + gccomma + gcOutputfolder)
                    ' Sends "Y" while the contact fields are locked by chkAllowEdit and "N" once
                    ' the user has unchecked it to edit them.
                    .Add("icallowedit" + gccomma + "i" + gccomma + "c" + gccomma & IIf(chkAllowEdit.Checked = True, "Y", "N"))
                    .Add("incommonclientnumber" + gccomma + "i" + gccomma + "n" + gccomma & mnCommonClientnumber)
                    .Add("icdpid" + gccomma + "i" + gccomma + "c" + gccomma + lnDPID)
                    .Add("icMobile" + gccomma + "i" + gccomma + "n" + gccomma + ctxtNSDLMobile.Text)
                    .Add("icEmailID" + gccomma + "i" + gccomma + "c" + gccomma + ctxtNSDLEmail.Text)
                    .Add("icsmsflag" + gccomma + "i" + gccomma + "c" + gccomma & IIf(chkNSDLSMSFlag.Checked = True, "Y", "N"))
                    .Add("icshemailidfamilyflag" + gccomma + "i" + gccomma + "c" + gccomma & IIf(chknsdlemailfamflag.Checked = True, "Y", "N"))
                    .Add("icshmobilenumberfamilyflag" + gccomma + "i" + gccomma + "c" + gccomma & IIf(chkNSDLMobFamFlag.Checked = True, "Y", "N"))
                End With
                lcerrstr = ModDataCall.LD_ExecProcedure("ZENSATRO.PK_MODIFICATIONMASTER.sp_NSDLPoadetails", larrinputarray, gcUserId, gcUserPass, gcDataString(0), 1)
                WaitForm.Instance("Loading...", Nothing) = False
                ' A result beginning with "99" counts as success, and the text after the first two
                ' characters is shown either way: "99Done" shows "Done". On any other prefix the
                ' method returns and edit mode stays on. A result shorter than two characters
                ' throws and goes to the Catch.
                If lcerrstr.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcerrstr.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    XtraMessageBox.Show(lcerrstr.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                End If
            ElseIf str = vbNo Then
                mCucat = "U"
                Exit Sub
            ElseIf str = vbCancel Then
                mCucat = "R"
            End If
            ' Reached after a successful save or after Cancel: the form is locked, every toolbar
            ' button but Save is enabled, and the client is reloaded from the database.
            moLdcommFunc.LD_EnableChange(Me, False)
            Dim obutton As Object
            For Each obutton In brMainMenu.Items
                If obutton.name = "Save" Then
                    obutton.enabled = False
                Else
                    obutton.enabled = True
                End If
            Next
            showClientDetails(mcclientcode)
            ShowNSDLDetails(mnCommonClientnumber)
            chkAllowEdit.Enabled = False
            ShowNSDLGridDetails(mnCommonClientnumber)
        Catch ex As Exception
            ' Closes the file if an error happened after it was opened; sw is still Nothing when
            ' the error came earlier.
            If sw IsNot Nothing Then sw.Close()
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "  Private Sub frmNSDLPOAModification_KeyDown handles me.keydown"
    ''' <summary>
    ''' Escape asks whether to clear, then runs refreshForm. F10 opens the quick-search dialog
    ''' centred on this form and loads the client it returns.
    ''' </summary>
    Private Sub frmNSDLPOAModification_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KEY_SHIFT As Object = System.Windows.Forms.Keys.ControlKey
        Dim lcmsg As String
        Dim lnwidth, lnheight As Integer
        If e.KeyCode = Keys.Escape Then
            lcmsg = XtraMessageBox.Show("Clear Form Details", "ZENSATRO - NSDL POA Modification", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If (lcmsg = vbYes) Then
                refreshForm()
            ElseIf (lcmsg = vbNo) Then
                Exit Sub
            End If
        End If
        If e.KeyCode = Keys.F10 Then
            frmQuickSearch.SendToBack()
            ' Passes the option string the quick-search dialog reads when it opens.
            frmQuickSearch.mcloption = "BANKMASTER"
            frmQuickSearch.MdiParent = Nothing
            frmQuickSearch.StartPosition = FormStartPosition.Manual
            ' Manual placement of a form without a parent uses screen coordinates, so the
            ' position is taken from this form's screen position to centre the dialog on it.
            lnwidth = Me.PointToScreen(Point.Empty).X + (Me.ClientSize.Width - frmQuickSearch.Width) \ 2
            lnheight = Me.PointToScreen(Point.Empty).Y + (Me.ClientSize.Height - frmQuickSearch.Height) \ 2
            frmQuickSearch.Location = New Point(lnwidth, lnheight)
            frmQuickSearch.ShowDialog(Me)
            ' An empty code means the dialog closed without a choice, so the current client stays
            ' on screen.
            If frmQuickSearch.mcclientcode = "" Then Exit Sub
            showClientDetails(frmQuickSearch.mcclientcode)
            ShowNSDLDetails(mnCommonClientnumber)
            ShowNSDLGridDetails(mnCommonClientnumber)
        End If
    End Sub
#End Region

#Region "  Private Sub frm1_Load() Handles MyBase.Load"
    Private Sub frm1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The close button is disabled so that closing goes through the Exit handler, the only
        ' place here that re-enables frmMenu.mnuNSDLPOAmod.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle())
        Dim lcSQL As String
        Dim lcerrstr As String
        Dim i As Integer = 0
        Left = 0
        Top = 0
        lcSQL = ""
        lcerrstr = ""
        Dim larrList As New ArrayList

        With larrList
            ' Toolbar entries. The click and enable logic below looks for items named Edit, Save,
            ' Find, Browse and Exit.
            .Add("&Edit$0")
            .Add("&Save$1")
            .Add("&Find$2")
            .Add("&Browse$3")
            .Add("E&xit$4")
        End With
        moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, larrList)
        ' An empty NullText shows blank cells, not placeholder text, in these editors.
        repolensdladddel.NullText = "" : repolensdlholder.NullText = "" : repolensdlpoaid.NullText = "" : repolensdlpoatype.NullText = ""
        ' Runs before any client is shown, so the holder names are still empty here and the holder
        ' list gets only "01". showClientDetails rebuilds that list once a client is loaded.
        SetRepoGridLookupEdit("repolensdladddel")
        SetRepoGridLookupEdit("repolensdlholder")
        SetRepoGridLookupEdit("repolensdlpoatype")
        SetRepoGridLookupEdit("repolensdlpoaid")
        lcSQL = " "
        lcSQL = lcSQL & " SELECT TBLCLMAST.CClientcode from tblclmast where TBLCLMAST.NACCOUNTTYPE = 5  Order by TBLCLMAST.CClientcode"
        moDataTable = ModDataCall.LD_DataTable(lcSQL, gcUserId, gcUserPass, gcDataString(0), lcerrstr)
        ' Shows the first account-type-5 client by code. With none, the form stays empty and
        ' read-only.
        If moDataTable.Rows.Count > 0 Then
            mcclientcode = moDataTable.Rows(0)("CClientcode").ToString.Trim
            showClientDetails(mcclientcode)
            ShowNSDLDetails(mnCommonClientnumber)
            ShowNSDLGridDetails(mnCommonClientnumber)
        End If
        ' The form opens read-only; Edit is needed before any grid or field change.
        moLdcommFunc.LD_EnableChange(Me, False)
        grvwnsdlpoadet.OptionsBehavior.Editable = False
        Dim obutton As Object
        For Each obutton In brMainMenu.Items
            If obutton.name = "Save" Then
                obutton.enabled = False
            Else
                obutton.enabled = True
            End If
            ' Each toolbar button's tooltip is its item name.
            obutton.hint = obutton.name
        Next
        chkAllowEdit.Checked = True
        GroupControl1.Enabled = True
        ' DEL values are decimals, 1 checked and 0 unchecked or grayed, matching the 0 test in the
        ' save loop and the 0 the grid query supplies.
        With repochkld
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
            .NullText = 0D
            .CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Fills one repository editor, chosen by name, and attaches it to a grid column by index. The
    ''' indices assume the grid query's column order: 0 holder, 1 add/delete, 2 POA type, 3 POA ID.
    ''' An unknown name does nothing, and the name match ignores case under Option Compare Text.
    ''' </summary>
    Private Sub SetRepoGridLookupEdit(ByRef Repositoryname As String)
        Dim lcSQL, lcerrstr As String
        lcSQL = ""
        lcerrstr = ""
        Dim i As Integer = 0
        Dim ldt As DataTable = Nothing
        Try
            Select Case Repositoryname
                Case "repolensdlholder"
                    With repolensdlholder
                        .Items.Clear()
                        ' "01" is always offered. A second holder name adds "02", and a third
                        ' holder name gives "01", "02" and "03" even when the second name is
                        ' blank.
                        .Items.AddRange(New DevExpress.XtraEditors.Controls.ComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("01", "01", 0)})
                        If ctxtSecondHolderName.Text <> "" Then
                            .Items.Clear()
                            .Items.AddRange(New DevExpress.XtraEditors.Controls.ComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("01", "01", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("02", "02", 1)})
                        End If
                        If ctxtThirdHolderName.Text <> "" Then
                            .Items.Clear()
                            .Items.AddRange(New DevExpress.XtraEditors.Controls.ComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("01", "01", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("02", "02", 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("03", "03", 3)})
                        End If
                        ' Space closes the dropdown, and typing is disabled, so only listed values
                        ' can enter the cell.
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor : .NullText = ""
                    End With
                    grvwnsdlpoadet.Columns(0).ColumnEdit = repolensdlholder
                Case "repolensdladddel"
                    With repolensdladddel
                        .Items.Clear()
                        .Items.AddRange(New DevExpress.XtraEditors.Controls.ComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("ADD", "ADD", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("DELETE", "DELETE", 1)})
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                    End With
                    grvwnsdlpoadet.Columns(1).ColumnEdit = repolensdladddel
                Case "repolensdlpoaid"
                    ' The type letter is the first character of the focused row's type:
                    ' "CORPORATE" gives "C" and "INDIVIDUAL" gives "I". With no focused row or a
                    ' blank type, the letter left from the previous call is kept.
                    Dim rcount As Integer = grvwnsdlpoadet.FocusedRowHandle
                    If rcount >= 0 Then
                        If grvwnsdlpoadet.GetRowCellValue(rcount, "CPOATYPE").ToString <> "" Then
                            lcnsdlpoatype = grvwnsdlpoadet.GetRowCellValue(rcount, "CPOATYPE").ToString.Substring(0, 1)
                        End If
                    End If
                    ' Falls back to "C" when no type letter has been set yet.
                    If lcnsdlpoatype = "" Then lcnsdlpoatype = "C"
                    lcSQL = ""
                    lcSQL = lcSQL & "SELECT DISTINCT trim(tblnsdlpoa.CPOAID) as ""CPOAID"",trim(tblnsdlpoa.CPOANAME) as ""CPOANAME"" "
                    lcSQL = lcSQL & "FROM tblnsdlpoa "
                    ' Single quotes in the type are doubled before going into the SQL literal.
                    lcSQL = lcSQL & "WHERE tblnsdlpoa.CPOAIDTYPE ='" & Replace(lcnsdlpoatype, "'", "''") & "' "
                    ldt = ModDataCall.LD_DataTable(lcSQL, gcUserId, gcUserPass, gcDataString(0), lcerrstr)
                    If Not ldt Is Nothing Then
                        ' When no POA matches the type, the editor keeps its previous list and
                        ' column binding.
                        If ldt.Rows.Count > 0 Then
                            With repolensdlpoaid
                                .ValueMember = "CPOAID" : .DisplayMember = "CPOAID"
                                .DataSource = ldt.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                            End With
                            grvwnsdlpoadet.Columns(3).ColumnEdit = repolensdlpoaid
                        End If
                    End If
                    ldt = Nothing
                Case "repolensdlpoatype"
                    With repolensdlpoatype
                        .Items.Clear()
                        .Items.AddRange(New DevExpress.XtraEditors.Controls.ComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("INDIVIDUAL", "INDIVIDUAL", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("CORPORATE", "CORPORATE", 1)})
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                    End With
                    grvwnsdlpoadet.Columns(2).ColumnEdit = repolensdlpoatype
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#Region "  Private Sub showClientDetails(ByVal lcClientcode As String)"
    ''' <summary>
    ''' Loads the client header by code. It outer-joins the LD, holder and NSDL detail tables, so a
    ''' client missing any of them still loads, and the missing values show as empty text.
    ''' </summary>
    Private Sub showClientDetails(ByVal lcClientcode As String)
        Dim lcSQL As String
        Dim lcerrstr As String
        Dim ldt As New DataTable
        lcSQL = ""
        lcerrstr = ""
        Try
            lcSQL = ""
            lcSQL = lcSQL & " select tblclmast.cclientcode,"
            lcSQL = lcSQL & " tblclmast.cclientname, TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER,"
            lcSQL = lcSQL & " TBLNSDLCLDETAILS.CDPID,TBLNSDLCLDETAILS.CCLIENTBOID,TBLCDSLCLSTHOLDER.CSHFIRSTNAME, "
            lcSQL = lcSQL & " tblldcldetails.cowncode,TBLCDSLCLSTHOLDER.CTHFIRSTNAME"
            lcSQL = lcSQL & " from TBLNSDLCLDETAILS,tblclmast, tblldcldetails,TBLCDSLCLSTHOLDER"
            lcSQL = lcSQL & " where tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber (+) "
            lcSQL = lcSQL & " and tblclmast.ncommonclientnumber = TBLCDSLCLSTHOLDER.ncommonclientnumber (+) "
            lcSQL = lcSQL & " and tblclmast.ncommonclientnumber=TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER(+)"
            lcSQL = lcSQL & " and tblclmast.cclientcode =  '" & Replace(lcClientcode, "'", "''") & "' "

            ldt = ModDataCall.LD_DataTable(lcSQL, gcUserId, gcUserPass, gcDataString(0), lcerrstr)

            ' Only the first row is used. When no row matches, nothing changes, including
            ' mcclientcode and mnCommonClientnumber, so the loads that follow reuse the previous
            ' client.
            If ldt.Rows.Count > 0 Then
                mcclientcode = lcClientcode
                mnCommonClientnumber = ldt.Rows(0)("NCOMMONCLIENTNUMBER")
                ctxtClientCode.Text = ldt.Rows(0)("CClientcode").ToString
                ctxtClientName.Text = ldt.Rows(0)("cclientname").ToString
                ctxtLDcode.Text = ldt.Rows(0)("cowncode").ToString
                ctxtDPID.Text = ldt.Rows(0)("CDPID").ToString
                ctxtBOID.Text = ldt.Rows(0)("CCLIENTBOID").ToString
                ctxtSecondHolderName.Text = ldt.Rows(0)("CSHFIRSTNAME").ToString
                ctxtThirdHolderName.Text = ldt.Rows(0)("CTHFIRSTNAME").ToString
                ' Holder names are known now, so the holder choices are rebuilt to match them.
                SetRepoGridLookupEdit("repolensdlholder")
                ctxtClientCode.Enabled = False
                ctxtClientCode.Enabled = False
                ctxtLDcode.Enabled = False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "  Private Sub ShowNSDLDetails(ByVal mnNewCommonClientnumber As String)"
    ''' <summary>
    ''' Fills the contact fields, DP id and stored POA type from the client's NSDL detail row. No
    ''' error handling is done here, so a query error reaches the caller's handler.
    ''' </summary>
    Private Sub ShowNSDLDetails(ByVal mnNewCommonClientnumber As String)
        Dim lcSQL As String
        Dim lcerrstr As String
        Dim ldt As DataTable
        lcSQL = ""
        lcerrstr = ""
        lcSQL = lcSQL & " select distinct TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER,"
        lcSQL = lcSQL & " TBLNSDLCLDETAILS.CMOBILENUMBER AS NSDL1MOBILENUMBER,TBLNSDLCLDETAILS.CEMAILADDRESS AS NSDL1EMAILADDRESS,"
        lcSQL = lcSQL & " TBLNSDLCLDETAILS.CDPID,TBLNSDLCLDETAILS.CSMSFLAG,tblNsdlclpoa.CPOATYPE,"
        lcSQL = lcSQL & " TBLNSDLCLDETAILS.CEMAILIDFAMILYFLAG,"
        lcSQL = lcSQL & " TBLNSDLCLDETAILS.CMOBILENUMBERFAMILYFLAG"
        lcSQL = lcSQL & " from  TBLNSDLCLPOA,TBLNSDLCLDETAILS,tblclmast"
        ' The client number is compared as a quoted literal, with any single quotes doubled.
        lcSQL = lcSQL & " where TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER =  '" & Replace(mnNewCommonClientnumber, "'", "''") & "' "
        ' Outer join: a client with no POA rows still returns its details, and CPOATYPE is then
        ' empty.
        lcSQL = lcSQL & " and TBLNSDLCLPOA.NCOMMONCLIENTNUMBER(+)=TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER"
        lcSQL = lcSQL & " and tblclmast.ncommonclientnumber=TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER"
        ldt = ModDataCall.LD_DataTable(lcSQL, gcUserId, gcUserPass, gcDataString(0), lcerrstr)
        ' Fields change only when a row is found; only the first row is read.
        If ldt IsNot Nothing AndAlso ldt.Rows.Count > 0 Then
            mnCommonClientnumber = ldt.Rows(0)("NCOMMONCLIENTNUMBER").ToString
            lnDPID = ldt.Rows(0)("CDPID").ToString
            lcnsdlpoatype = ldt.Rows(0)("CPOATYPE").ToString
            Me.ctxtNSDLMobile.Text = ldt.Rows(0)("NSDL1MOBILENUMBER").ToString
            Me.ctxtNSDLEmail.Text = ldt.Rows(0)("NSDL1EMAILADDRESS").ToString
            ' A flag of "Y" checks its box; any other value, including empty, unchecks it.
            Me.chkNSDLSMSFlag.CheckState = IIf(ldt.Rows(0)("CSMSFLAG").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
            Me.chknsdlemailfamflag.CheckState = IIf(ldt.Rows(0)("CEMAILIDFAMILYFLAG").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
            Me.chkNSDLMobFamFlag.CheckState = IIf(ldt.Rows(0)("CMOBILENUMBERFAMILYFLAG").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
        End If
        ldt = Nothing
    End Sub
#End Region

#Region "  Private Sub ShowNSDLGridDetails(ByVal mnCommonClientnumber As String)"
    ''' <summary>
    ''' Loads the client's POA rows into the grid, sets up the columns, and adds one blank row when
    ''' there are none. The parameter shadows the shared mnCommonClientnumber inside this method.
    ''' </summary>
    Private Sub ShowNSDLGridDetails(ByVal mnCommonClientnumber As String)
        Dim lcSQL As String, rowcount As Integer = 0
        Dim lcerrstr As String
        lcerrstr = ""
        Dim ldt As DataTable
        Dim FrmBrws As New FrmCommonBrowse
        lcSQL = ""
        ' DECODE turns stored codes into display values, for example F to 01, A to ADD and C to
        ' CORPORATE. A code outside a list comes back NULL.
        lcSQL = "SELECT DECODE(TBLNSDLCLPOA.CHOLDERFLAG, 'F', '01', 'S', '02','T','03')  as ""CHOLDERFLAG"", "
        lcSQL = lcSQL & "DECODE(TBLNSDLCLPOA.CADDDELFLAG,'A','ADD','D','DELETE') as ""CADDDELFLAG"" , "
        lcSQL = lcSQL & "DECODE(TBLNSDLCLPOA.CPOATYPE,'I','INDIVIDUAL','C','CORPORATE') as ""CPOATYPE"", "
        lcSQL = lcSQL & "TRIM(TBLNSDLCLPOA.CPOAID) AS ""CPOAID"",TBLNSDLPOA.CPOANAME,TO_DATE(TBLNSDLCLPOA.DCREATIONDATE,'DD/MM/YYYY') as ""DCREATIONDATE"","
        ' The raw add/delete flag and POA type follow the decoded ones, and DEL starts at 0 for
        ' every row.
        lcSQL = lcSQL & "TO_DATE(TBLNSDLCLPOA.DDEACTIVATIONDATE,'DD/MM/YYYY') as ""DDEACTIVATIONDATE"",TBLNSDLCLPOA.CADDDELFLAG,TBLNSDLCLPOA.CPOATYPE,0 as ""DEL"" "
        lcSQL = lcSQL & "FROM TBLNSDLCLPOA,TBLNSDLPOA  "
        ' The number is placed in the SQL unquoted, so it must be numeric text.
        lcSQL = lcSQL & "where TBLNSDLCLPOA.NCOMMONCLIENTNUMBER= " & mnCommonClientnumber & " "
        ' Outer joins to the POA master by type and ID, limited to one fixed signatory id. A
        ' client POA without a master match keeps its row with a blank name.
        lcSQL = lcSQL & "and tblNsdlclpoa.cPoatype = tblNsdlpoa.cPoaidtype(+)"
        lcSQL = lcSQL & "and tblNsdlclpoa.cPoaid = tblNsdlpoa.cPoaid(+)"
        lcSQL = lcSQL & "and tblNsdlpoa.cSignatoryid(+) = '00000000'"
        ' F, S and T sort alphabetically in the same order as 01, 02 and 03, so rows appear first,
        ' second, then third holder.
        lcSQL = lcSQL & "ORDER BY TBLNSDLCLPOA.CHOLDERFLAG "
        ldt = ModDataCall.LD_DataTable(lcSQL, gcUserId, gcUserPass, gcDataString(0), lcerrstr)
        If Not ldt Is Nothing Then
            If ldt.Rows.Count > 0 Then
                grConnsdlpoadet.DataSource = ldt.DefaultView
            End If
        End If
        ' "Repolensdlpoaid" matches the "repolensdlpoaid" case only because Option Compare Text
        ' makes Select Case ignore case.
        SetRepoGridLookupEdit("Repolensdlpoaid")
        ' The query runs again and the grid is bound straight to the new table, replacing the
        ' binding above. The RowCount check further down sees this result.
        ldt = ModDataCall.LD_DataTable(lcSQL, gcUserId, gcUserPass, gcDataString(0), lcerrstr)
        grConnsdlpoadet.DataSource = ldt
        grvwnsdlpoadet.OptionsBehavior.Editable = False
        Call SetGridFeatures(grvwnsdlpoadet)
        ' Columns are set by position, so the order depends on the SELECT list above.
        With grvwnsdlpoadet
            .Columns.Item(0).Caption = "Holder"
            .Columns.Item(0).Width = 15
            .Columns.Item(0).FieldName = "CHOLDERFLAG"
            .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            .Columns.Item(0).ColumnEdit = repolensdlholder

            .Columns.Item(1).Caption = "ADD/Delete"
            .Columns.Item(1).Width = 10
            .Columns.Item(1).FieldName = "CADDDELFLAG"
            .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            .Columns.Item(1).ColumnEdit = repolensdladddel


            .Columns.Item(2).Caption = "POA Type"
            .Columns.Item(2).Width = 50
            .Columns.Item(2).FieldName = "CPOATYPE"
            .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            .Columns.Item(2).ColumnEdit = repolensdlpoatype

            .Columns.Item(3).Caption = "POA ID"
            .Columns.Item(3).Width = 50
            .Columns.Item(3).FieldName = "CPOAID"
            .Columns.Item(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            .Columns.Item(3).ColumnEdit = repolensdlpoaid

            .Columns.Item(4).Caption = "POA Name"
            .Columns.Item(4).Width = 50
            .Columns.Item(4).FieldName = "CPOANAME"
            .Columns.Item(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

            .Columns.Item(5).Caption = "Activation"
            .Columns.Item(5).Width = 35
            .Columns.Item(5).FieldName = "DCREATIONDATE"
            .Columns.Item(5).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            .Columns.Item(5).OptionsColumn.AllowEdit = True

            .Columns.Item(6).Caption = "Deactivation"
            .Columns.Item(6).Width = 35
            .Columns.Item(6).FieldName = "DDEACTIVATIONDATE"
            .Columns.Item(6).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            .Columns.Item(6).OptionsColumn.AllowEdit = True

            ' Hidden columns 7 and 8 are rebound to ADDEL and POATYPE, which the focus handler
            ' fills with single letters.
            .Columns.Item(7).Caption = "ADDEL"
            .Columns.Item(7).Visible = False
            .Columns.Item(7).FieldName = "ADDEL"

            .Columns.Item(8).Caption = "POATYPE"
            .Columns.Item(8).Visible = False
            .Columns.Item(8).FieldName = "POATYPE"

            ' Delete marker column, edited with repochkld and read by the save loop as DEL.
            .Columns.Item(9).Caption = "DEL"
            .Columns.Item(9).FieldName = "DEL"
            .Columns.Item(9).Visible = False
            .Columns.Item(9).ColumnEdit = repochkld
            .Columns.Item(9).VisibleIndex = 0
            .Columns.Item(9).Width = 45

            .BestFitColumns()
            ' Lets the user add rows beyond those loaded.
            .OptionsBehavior.AllowAddRows = True
            ' With no stored rows, one row of blank text and DEL 0 is bound, so the grid has a row
            ' to edit.
            If .RowCount = 0 Then
                lcSQL = ""
                lcSQL = lcSQL & "SELECT ' ' AS CHOLDERFLAG ,' ' AS CADDDELFLAG,' ' AS CPOATYPE,' ' AS CPOAID, "
                lcSQL = lcSQL & "' ' AS CPOANAME,' ' AS DCREATIONDATE,' ' AS DDEACTIVATIONDATE,' ' AS ADDEL, ' ' AS POATYPE, 0 as ""DEL"" "
                lcSQL = lcSQL & "FROM DUAL "
                ldt = ModDataCall.LD_DataTable(lcSQL, gcUserId, gcUserPass, gcDataString(0), lcerrstr)
                grConnsdlpoadet.DataSource = ldt.DefaultView
                ldt = Nothing
            End If
        End With
    End Sub
#End Region

    ''' <summary>
    ''' While checked, mobile, email and the three flag boxes are locked; unchecking unlocks them.
    ''' Save sends the state as icallowedit.
    ''' </summary>
    Private Sub chkAllowEdit_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllowEdit.CheckStateChanged
        If chkAllowEdit.Checked = True Then
            ctxtNSDLEmail.Enabled = False
            ctxtNSDLMobile.Enabled = False
            chknsdlemailfamflag.Enabled = False
            chkNSDLMobFamFlag.Enabled = False
            chkNSDLSMSFlag.Enabled = False
        Else
            ctxtNSDLEmail.Enabled = True
            ctxtNSDLMobile.Enabled = True
            chknsdlemailfamflag.Enabled = True
            chkNSDLMobFamFlag.Enabled = True
            chkNSDLSMSFlag.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' For "NSDLPOA", looks up the POA name for the focused row's CPOAID. When found, stores it in
    ''' mcNSDLPOAName and returns True. When not found, shows a message and returns False, leaving
    ''' mcNSDLPOAName unchanged.
    ''' </summary>
    Private Function ValidateEntry(ByVal mcCheckValue As String, Optional ByVal mcText As String = "", Optional ByRef mcTooltip As String = "") As Boolean

        Dim lcSql, lcerrstr As String
        lcSql = ""
        lcerrstr = ""
        Dim lcRecord As String
        Dim l_objValidate As New clsValidate
        Try
            Select Case mcCheckValue
                Case "NSDLPOA"
                    lcSql = ""
                    lcSql = lcSql & "SELECT tblnsdlpoa.CPOANAME as ""CPOANAME"" "
                    lcSql = lcSql & "FROM tblnsdlpoa "
                    lcSql = lcSql & "WHERE tblnsdlpoa.CPOAID ='" & grvwnsdlpoadet.GetFocusedRowCellValue("CPOAID").ToString.Replace("'", "''") & "' "
                    lcRecord = l_objValidate.GetRecord(lcSql)
                    ' GetRecord returning an empty string is taken as an unknown POA ID.
                    If lcRecord = "" Then
                        XtraMessageBox.Show("Enter Correct POA ID", "ZENSATRO - " + Me.Text)
                        Return False
                    Else
                        mcNSDLPOAName = lcRecord.ToString
                        Return True
                    End If
            End Select

        Catch ex As Exception
            ' Any other check value, or an exception, reaches the end with no Return, and the
            ' function yields False.
            CatchOperations(ex, Me)
        End Try
    End Function


    ''' <summary>
    ''' Runs the same checks as grvwnsdlpoadet_FocusedColumnChanged, with three differences. After a
    ''' POA ID check it always overwrites the activation date. It sets ADDEL or POATYPE but never
    ''' both. It never appends a new row.
    ''' </summary>
    Private Sub grvwnsdlpoadet_FocusedColumnChanged1(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
        Dim lcHoldertype As String
        Dim lcpoatype As String
        Dim lcpaocode As String
        Try
            If mCucat = "" Then Exit Sub
            If grvwnsdlpoadet.FocusedRowHandle < 0 Then Exit Sub
            If e.PrevFocusedColumn Is Nothing OrElse e.PrevFocusedColumn.FieldName = "CHOLDERFLAG" Then Exit Sub
            If grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CHOLDERFLAG").ToString.Trim = "" Then Exit Sub
            If e.PrevFocusedColumn.FieldName = "CPOATYPE" Then
                SetRepoGridLookupEdit("repolensdlpoaid")
            ElseIf e.PrevFocusedColumn.FieldName = "CPOAID" Then
                lcHoldertype = grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CHOLDERFLAG").ToString.Trim
                lcpoatype = grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CPOATYPE").ToString.Trim
                lcpaocode = grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CPOAID").ToString.Trim
                For i As Integer = 0 To grvwnsdlpoadet.RowCount - 1
                    If Not (i = grvwnsdlpoadet.FocusedRowHandle) Then
                        If grvwnsdlpoadet.GetRowCellValue(i, "CPOAID").ToString = lcpaocode And grvwnsdlpoadet.GetRowCellValue(i, "CHOLDERFLAG").ToString = lcHoldertype And grvwnsdlpoadet.GetRowCellValue(i, "CPOATYPE").ToString = lcpoatype Then
                            XtraMessageBox.Show("Selected POA ID is already assigned to same holder", "ZENSATRO - " + Me.Text)
                            grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CPOAID", "")
                            Exit Sub
                        End If
                    End If
                Next
                If ValidateEntry("NSDLPOA", grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CPOAID").ToString) Then
                    grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CPOANAME", mcNSDLPOAName)
                End If
                ' Overwrites any existing activation date with today, as dd/MM/yyyy text.
                grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "DCREATIONDATE", Format(Now, "dd/MM/yyyy"))
            Else
                If Convert.ToString(grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CADDDELFLAG")) <> "" Then
                    grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "ADDEL", grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CADDDELFLAG").ToString.Substring(0, 1))
                ElseIf Convert.ToString(grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CPOATYPE")) <> "" Then
                    grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "POATYPE", grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CPOATYPE").ToString.Substring(0, 1))
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' After a Yes, calls sp_nsdlmodification for the current client with the two fixed flags and
    ''' shows the result text. "99" marks success, as in Save. No or Cancel does nothing.
    ''' </summary>
    Private Sub btnTransmittoDP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransmittoDP.Click
        Dim lcmsg As String = XtraMessageBox.Show("Do You Want To Transmit in DP", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNoCancel)
        If lcmsg = vbYes Then
            Dim larrinputarray As New ArrayList
            With larrinputarray
                .Add("oresult" + gccomma + "O" + gccomma + "C" + gccomma)
                .Add("incommonclientnumber" + gccomma + "I" + gccomma + "N" + gccomma & mnCommonClientnumber)
                .Add("icnsdlgstdetailflag" + gccomma + "I" + gccomma + "C" + gccomma + "N")
                .Add("icpoamodify" + gccomma + "I" + gccomma + "C" + gccomma + "Y")
            End With
            Dim lcerrstr As String = ModDataCall.LD_ExecProcedure("ZENSATRO.PK_NSDLMODIFYTRANSMIT.sp_nsdlmodification", larrinputarray, gcUserId, gcUserPass, gcDataString(0), 1)
            If lcerrstr.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcerrstr.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                XtraMessageBox.Show(lcerrstr.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            End If
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves a grid cell, and acts on the column just left. Leaving POA type
    ''' reloads the POA ID list for that type. Leaving POA ID checks for duplicates and fills the
    ''' name and date. Leaving any other column except the holder column copies the flag letters.
    ''' </summary>
    Private Sub grvwnsdlpoadet_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwnsdlpoadet.FocusedColumnChanged
        Dim lcHoldertype As String
        Dim lcpoatype As String
        Dim lcpaocode As String
        Try
            ' Does nothing before Edit has set mCucat, or when the focus is not on a data row.
            If mCucat = "" Then Exit Sub
            If grvwnsdlpoadet.FocusedRowHandle < 0 Then Exit Sub
            ' Leaving the holder column, or a row with no holder yet, triggers nothing, including
            ' the new-row step at the end.
            If e.PrevFocusedColumn Is Nothing OrElse e.PrevFocusedColumn.FieldName = "CHOLDERFLAG" Then Exit Sub
            If grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CHOLDERFLAG").ToString.Trim = "" Then Exit Sub
            ' The type just chosen filters the POA ID list that SetRepoGridLookupEdit builds from
            ' the focused row.
            If e.PrevFocusedColumn.FieldName = "CPOATYPE" Then
                SetRepoGridLookupEdit("repolensdlpoaid")
            ElseIf e.PrevFocusedColumn.FieldName = "CPOAID" Then
                lcHoldertype = grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CHOLDERFLAG").ToString.Trim
                lcpoatype = grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CPOATYPE").ToString.Trim
                lcpaocode = grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CPOAID").ToString.Trim
                For i As Integer = 0 To grvwnsdlpoadet.RowCount - 1
                    If Not (i = grvwnsdlpoadet.FocusedRowHandle) Then
                        If grvwnsdlpoadet.GetRowCellValue(i, "CPOAID").ToString = lcpaocode And grvwnsdlpoadet.GetRowCellValue(i, "CHOLDERFLAG").ToString = lcHoldertype And grvwnsdlpoadet.GetRowCellValue(i, "CPOATYPE").ToString = lcpoatype Then
                            XtraMessageBox.Show("Selected POA ID is already assigned to same holder", "ZENSATRO - " + Me.Text)
                            grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CPOAID", "")
                            Exit Sub
                        End If
                    End If
                Next
                ' The name is filled only when the ID exists in tblnsdlpoa; otherwise the user
                ' sees a message and the name stays as it was.
                If ValidateEntry("NSDLPOA", grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CPOAID").ToString) Then
                    grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CPOANAME", mcNSDLPOAName)
                End If
                ' Convert.ToString turns DBNull into "", so a new row gets today's date as
                ' dd/MM/yyyy, and an existing date is kept.
                If Convert.ToString(grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "DCREATIONDATE")).Trim = "" Then
                    grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "DCREATIONDATE", Format(Now, "dd/MM/yyyy"))
                End If
            Else
                ' Hidden columns receive the first letter of each value: "DELETE" gives "D" in
                ' ADDEL and "INDIVIDUAL" gives "I" in POATYPE.
                If Convert.ToString(grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CADDDELFLAG")) <> "" Then
                    grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "ADDEL", grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CADDDELFLAG").ToString.Substring(0, 1))
                End If
                If Convert.ToString(grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CPOATYPE")) <> "" Then
                    grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "POATYPE", grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "CPOATYPE").ToString.Substring(0, 1))
                End If
            End If
            ' Focus arriving on the deactivation date of the last row appends a new row and moves
            ' to it, so data entry can continue without using the new-item row.
            If grvwnsdlpoadet.FocusedColumn.FieldName = "DDEACTIVATIONDATE" Then
                If grvwnsdlpoadet.FocusedRowHandle = grvwnsdlpoadet.RowCount - 1 Then
                    grvwnsdlpoadet.AddNewRow()
                    grvwnsdlpoadet.RefreshData()
                    grvwnsdlpoadet.MoveLast()
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
