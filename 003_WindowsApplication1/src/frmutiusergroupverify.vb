' Shows groups, users or levels, as chosen by gcverifyoption ("Grp", "Usr" or "Lvl"), in a grid
' with two linked checkbox columns. It then writes every row's ticked state to a tab-separated
' text file under pcreportpath and can pass that file to a server process. Toolbar clicks raise
' private events that this form handles itself. Load builds the toolbar, runs the security check,
' sets pbproceed and raises Resettodefault to fill the grid, and save or reload does nothing while
' pbproceed is False. Option Compare Text makes the option string comparisons case-insensitive, so
' "grp" matches "Grp".
Option Compare Text

Imports System.Text.RegularExpressions
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.XtraBars.Helpers
Public Class frmutiusergroupverify
    Implements IMenuDetails
    Dim ldtoolbar As New LDToolBar
#Region "VARIABLE DECLARATION"
    Dim ldbconect As New LDconnection
#End Region

    Dim dtb As New DataTable
    Dim pcgroupid As String
    ''' <summary>
    ''' Becomes True only at the end of a Load that passed its security check, and gates cf_save and
    ''' cf_todefaults.
    ''' </summary>
    Dim pbproceed As Boolean
    Dim ldcommon As New LDcommonFunctions
    ''' <summary>
    ''' Must be set by the caller before the form loads, because Load uses it for the title and
    ''' security check and the grid query uses it.
    ''' </summary>
    Public gcverifyoption As String = ""
    Dim pbexitmessage As Boolean
    Dim pcininativealert As String
    ''' <summary>
    ''' Supplies the serialized grid rows that cf_todefaults turns into a DataTable.
    ''' </summary>
    Dim objgroup As New TORVEDOR.clsCompanySpecificMaster

    ''' <summary>
    ''' Runs on the mnuLoad toolbar item and only reapplies the grid layout to grvwClient; it does
    ''' not requery data.
    ''' </summary>
    Private Sub cf_aftersuccessfulllogin() Handles Me.BindLoad

        Try
            Call cfi_grid_loadlayout(Me.grvwClient, Me, True, Nothing, Nothing, False, False, False)

        Catch ex As Exception
            Call cf_exceptionhandler(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Runs on mnuClose and acts only if the user answers Yes. It then re-enables the frmMenu
    ''' items, including the one returned by Menu, before releasing the helper objects and closing
    ''' the form.
    ''' </summary>
    Private Sub cf_ver() Handles Me.ReturnBinding


        If MessageBox.Show(CCMMessageTitleInfo, "Info " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            pbexitmessage = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuutiGroupVerify.Enabled = True
                .mnuutiUserlevelVerify.Enabled = True
            End With
            ldbconect = Nothing
            ldcommon = Nothing
            ldtoolbar = Nothing
            System.GC.Collect()
            System.GC.SuppressFinalize(Me)
            Me.Dispose(True)
            Me.Close()
        End If

    End Sub


    Private Sub cf_todefaults() Handles Me.Resettodefault

        Try
            ' Exits if Load never finished its security check.
            If pbproceed = False Then Exit Sub

            Dim cmd As Object
            ' Enables every toolbar item except mnuDefault, which also re-enables mnuOff (save)
            ' after Load or cf_clear disabled it.
            For Each cmd In brMainMenu.Items

                If cmd.Name = "mnuDefault" Then
                    cmd.Enabled = False
                Else
                    cmd.Enabled = True
                End If
            Next
            Dim xva, XVI As String

            xva = ""
            XVI = ""
            xva = objgroup.getutiusrgroupverify(clikey, 1, gcverifyoption, nextd)
            dtb = CcmfCommon.cfi_title_stringxmldt(xva, nextd)
            ' Unbinds first, so an empty or Nothing result leaves the grid blank rather than
            ' showing the previous list.
            grConClient.DataSource = Nothing
            If dtb Is Nothing = False Then
                If dtb.Rows.Count > 0 Then

                    grConClient.DataSource = dtb
                    ' Both flag columns use the 1/0 checkbox editor configured in Load; the key
                    ' column gets a caption to match the option and is read-only so codes cannot
                    ' be edited.
                    Me.grvwClient.Columns.Item("tvals00").ColumnEdit = Me.Repchkedit
                    Me.grvwClient.Columns.Item("isactive").ColumnEdit = Me.Repchkedit
                    If gcverifyoption = "Grp" Then
                        Me.grvwClient.Columns.Item("tvalu00").Caption = "Group Code"
                    ElseIf gcverifyoption = "Usr" Then
                        Me.grvwClient.Columns.Item("tvalu00").Caption = "User Id"
                    ElseIf gcverifyoption = "Lvl" Then
                        Me.grvwClient.Columns.Item("tvalu00").Caption = "Level Code"
                    End If
                    Me.grvwClient.Columns.Item("tvals00").Caption = "Called by"
                    Me.grvwClient.Columns.Item("isactive").Caption = "Active"
                    Me.grvwClient.Columns.Item("tvalu00").OptionsColumn.AllowEdit = False
                End If
            End If
        Catch ex As Exception
            Call cf_exceptionhandler(ex)
        End Try
    End Sub
    Private Sub cf_save() Handles Me.Save
        Dim j As Integer = 0
        Dim ins As Boolean = False
        Dim ln As Integer = 0

        ' Commits any cell still being edited, so a tick made just before saving is counted.
        Me.grvwClient.CloseEditor()
        If pbproceed = False Then Exit Sub
        If Me.grvwClient.RowCount = 0 Then
            XtraMessageBox.Show(CCMMessageNoRecord, CCMTitleMessage & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Stops at the first row where either box is 1; a list with nothing ticked is rejected
        ' before any file is created.
        For j = 0 To Me.grvwClient.RowCount - 1

            If Val(Convert.ToString(Me.grvwClient.GetRowCellValue(j, "tvals00"))) = 1 Or Val(Convert.ToString(Me.grvwClient.GetRowCellValue(j, "isactive"))) = 1 Then
                ins = True
                Exit For
            End If

        Next
        If ins = False Then
            XtraMessageBox.Show(CCMErrorAtLeastSelectOne, ccmErrorTitle & Me.Text)
            Exit Sub
        End If
        Dim dt As DateTime = Now
        Dim filename As String
        ' Name is "aduser" plus the ddMMM_yyyy_HHmmss timestamp plus ".txt". Saves within the same
        ' second produce the same name, and append=False then overwrites the earlier file.
        filename = "aduser"
        filename = filename & dt.ToString("ddMMM_yyyy_HHmmss")
        filename = filename & ".txt"

        Dim w As New StreamWriter(pcreportpath & "\" & filename, False, System.Text.Encoding.Default) 'creates file
        Dim exitstring As String
        exitstring = ""
        Dim xstr As String
        Try
            ' Writes every row, ticked or not, as code, tab, tvals00 flag, tab, isactive flag,
            ' tab. So a code G1 with only Active ticked becomes "G1", tab, "0", tab, "1", tab.
            For j = 0 To Me.grvwClient.RowCount - 1
                exitstring = ""
                exitstring = exitstring & Convert.ToString(Me.grvwClient.GetRowCellValue(j, "tvalu00")).Trim & Chr(9)
                exitstring = exitstring & IIf(Val(Convert.ToString(Me.grvwClient.GetRowCellValue(j, "tvals00"))) = 1, "1", "0") & Chr(9)
                exitstring = exitstring & IIf(Val(Convert.ToString(Me.grvwClient.GetRowCellValue(j, "isactive"))) = 1, "1", "0") & Chr(9)
                w.WriteLine(exitstring)
            Next
            ' A trailing blank line ends the file; Finally closes the writer even if a row read
            ' throws.
            w.WriteLine("")
        Finally
            w.Close()
        End Try
        ' If cfi_adjustfiles reports failure, the save stops here with no further message from
        ' this method.
        If cfi_adjustfiles(pcreportpath, "\" & filename) = False Then
            Exit Sub
        Else
            ' Only Yes goes on to submit the file; No and Cancel leave the written file in place.
            xstr = XtraMessageBox.Show(CCMMessageFileSaved, CCMTitleMessage & Me.Text, MessageBoxButtons.YesNoCancel)
            If xstr = DialogResult.Yes Then
                pcininativealert = "Y"
                Dim bmbstring As String
                Try
                    Dim arraylist As New ArrayList
                    With arraylist

                        .Add("nextdate")
                        ' Passes the first letter of the option, e.g. "G" for "Grp", then the file
                        ' name after "@fixvals1", then gcprocesstype.
                        .Add("ccmvercat1" & gcverifyoption.Substring(0, 1))
                        .Add("@fixvals1" & filename)
                        .Add("ccmvercat1" & gcprocesstype)
                    End With

                    bmbstring = sdk_callPrs("ccmvercat", arraylist, gccompanycode, gcusername, gcconnectparams(0), 1)
                    ' The reply's first two characters are a status code and the rest is the
                    ' message shown; only an OK status reloads the grid through cf_todefaults.
                    If bmbstring.Substring(0, 2) <> CCMPAHPS_MSG_OK Then
                        XtraMessageBox.Show(bmbstring.Substring(2), CCMTitleMessage & Me.Text, MessageBoxButtons.OK)
                    Else
                        XtraMessageBox.Show(bmbstring.Substring(2), CCMTitleMessage & Me.Text, MessageBoxButtons.OK)
                        cf_todefaults()
                        arraylist.Clear()
                    End If

                Catch ex As Exception
                    ' Pulls a line number out of the stack trace. Val reads the digits starting
                    ' six characters after the regex match and stops at the first non-digit, and
                    ' ln stays 0 when there is no match past position 0.
                    If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ccmSTACKREGEX, RegexOptions.None, TimeSpan.FromSeconds(1)) = True Then
                        If Val(Regex.Match(ex.StackTrace, ccmSTACKREGEX, RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                            ln = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ccmSTACKREGEX, RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
                        End If
                    End If
                    Call cf_errorhandler(ln, ex.Message, MyBase.Name, System.Reflection.MethodBase.GetCurrentMethod().Name, gccompanycode)
                    Exit Sub
                End Try
            End If

        End If

    End Sub
#Region "Button Activation and Deactivation"

    ''' <summary>
    ''' Works because Load sets KeyPreview, so Escape reaches the form even while a grid cell has
    ''' focus.
    ''' </summary>
    Private Sub frmutiusergroupverify_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                cf_clear()
            End If
        Catch ex As Exception
            Call cf_exceptionhandler(ex)
        End Try

    End Sub

    ''' <summary>
    ''' After a Yes, disables mnuOff so an empty list cannot be saved, enables the other items and
    ''' unbinds the grid; mnuDefault reloads it.
    ''' </summary>
    Private Sub cf_clear()
        Try
            If XtraMessageBox.Show("Do you want to clear the list?", CCMTitleMessage & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                For Each cmd As Object In brMainMenu.Items
                    If cmd.Name = "mnuOff" Then
                        cmd.Enabled = False
                    Else
                        cmd.Enabled = True
                    End If
                Next
                pcgroupid = ""
                grConClient.DataSource = Nothing
            End If
        Catch ex As Exception
            Call cf_exceptionhandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Maps toolbar item names to the form's private events; clicks on any other item name do
    ''' nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "mnuOff" Then
                RaiseEvent Save()
            ElseIf e.Item.Name = "mnuDefault" Then
                RaiseEvent Resettodefault()
            ElseIf e.Item.Name = "mnuClose" Then
                RaiseEvent ReturnBinding()
            ElseIf e.Item.Name = "mnuLoad" Then
                RaiseEvent BindLoad()
            End If
        Catch ex As Exception
            Call cf_exceptionhandler(ex)
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Reports the last frame of the exception's trace, which is the method that caught it. The
    ''' line number is 0 when no debug symbols are available.
    ''' </summary>
    Private Sub cf_exceptionhandler(ByVal obej As Exception)
        Dim st As StackTrace = New StackTrace(obej, True)
        Dim frame As Integer = st.FrameCount - 1

        Dim pcmethodname As String = st.GetFrame(st.FrameCount - 1).GetMethod.Name
        Dim pcline As Integer = st.GetFrame(st.FrameCount - 1).GetFileLineNumber
        Call cf_errorhandler(pcline, obej.Message, MyBase.Name, pcmethodname, gccompanycode)
    End Sub

    Private Sub frmutiusergroupverify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim al As New ArrayList
        Dim pal As New ArrayList
        Me.Top = 0
        Me.Left = 0
        Me.KeyPreview = True
        Try
            ' al names the items handed to LD_ToolBar, which fills brMainMenu for this form.
            ldtoolbar = New LDToolBar
            With al
                .Add("mnuView")
                .Add("mnuExit") : .Add("mnuSeperator_verify") : .Add("mnuReset")
            End With
            ldtoolbar = New LDToolBar
            Call ldtoolbar.LD_ToolBar(Me, brMainMenu, BarMainMenu, al)
            ' mnuOff starts disabled and is enabled later by the Resettodefault raised at the end
            ' of Load. Each item's Tag is set to its name.
            For Each mnu As Object In brMainMenu.Items
                If mnu.Name = "mnuOff" Then
                    mnu.Enabled = False
                Else
                    mnu.Enabled = True
                End If
                mnu.Tag = mnu.Name
            Next
            ' Ticked and unticked map to decimal 1 and 0, which cf_save and the CheckedChanged
            ' handler test with Val. Null cells show as unticked.
            With Me.Repchkedit
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = StyleIndeterminate.Unchecked
                .NullText = 0D
                .ValueGrayed = 0D
            End With
            ' Only "Grp" and "Usr" run a security check, and a failed check exits before pbproceed
            ' is set, leaving the grid empty and save inert. "Lvl" and any other value go straight
            ' on.
            If gcverifyoption = "Grp" Then
                Me.Text = "Group Code Verify"
                If cfi_securityverify("GroupCodeVerify", "") = False Then
                    Exit Sub
                End If
            ElseIf gcverifyoption = "Usr" Then
                Me.Text = "User Verify"
                If cfi_securityverify("UserVerify", "") = False Then
                    Exit Sub

                End If
            ElseIf gcverifyoption = "Lvl" Then
                Me.Text = "Level Verify"

            End If
            pbproceed = True
            RaiseEvent Resettodefault()

        Catch ex As Exception
            cf_exceptionhandler(ex)

        End Try

    End Sub
    ''' <summary>
    ''' Opens the matching attach form for the focused row's code; in "Lvl" mode a double-click does
    ''' nothing. The target form's fields are set before Show so they are in place when it loads.
    ''' </summary>
    Private Sub cfi_grid_dblclick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grvwClient.DoubleClick

        Try
            If grvwClient.FocusedRowHandle < 0 Then Exit Sub
            Dim tvalu00 As String = grvwClient.GetRowCellValue(grvwClient.FocusedRowHandle, "tvalu00").ToString.Trim

            If gcverifyoption = "Grp" Then

                frmUserAttachGroupCode.pccalledbyverify = True
                frmUserAttachGroupCode.pcgroupid = tvalu00
                frmUserAttachGroupCode.Show()
            ElseIf gcverifyoption = "Usr" Then
                frmGroupAttachUser.pccalledbyverify = True
                frmGroupAttachUser.pcuserid = tvalu00
                frmGroupAttachUser.Show()
            End If
        Catch ex As Exception
            cf_exceptionhandler(ex)


        End Try


    End Sub

    Private Sub Repchkedit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Repchkedit.CheckedChanged
        If grvwClient.FocusedRowHandle < 0 Then Exit Sub
        ' Pushes the toggled value into the row first; otherwise the read below would see the
        ' value from before the click.
        grvwClient.PostEditor()
        ' Keeps the flags linked one way: clearing Active also clears Called by, and clearing
        ' Called by also clears Active. Ticking either box leaves the other as it is.
        If grvwClient.FocusedColumn.FieldName = "isactive" Then
            If Val(grvwClient.GetRowCellValue(grvwClient.FocusedRowHandle, "isactive").ToString.Trim) = 0 Then
                grvwClient.SetRowCellValue(grvwClient.FocusedRowHandle, "tvals00", 0)
            End If
            Exit Sub
        End If
        If grvwClient.FocusedColumn.FieldName = "tvals00" Then
            If Val(grvwClient.GetRowCellValue(grvwClient.FocusedRowHandle, "tvals00").ToString.Trim) = 0 Then
                grvwClient.SetRowCellValue(grvwClient.FocusedRowHandle, "isactive", 0)
            End If
        End If

    End Sub
#Region "Menu"

    ''' <summary>
    ''' Lets the menu framework find the frmMenu item this form belongs to, the same item cf_ver
    ''' re-enables on close.
    ''' </summary>
    Public ReadOnly Property Menu As BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuutiGroupVerify
        End Get
    End Property


    ''' <summary>
    ''' Private, so only this form raises them, through brMainMenu_ItemClick and Load.
    ''' </summary>
    Private Event BindLoad()
    Private Event ReturnBinding()
    Private Event Resettodefault()
    Private Event Save()

#End Region

End Class
