' Lets an operator approve or reject pending groups, users or profiles, chosen by gcverifyoption,
' and passes the decisions to a stored procedure. Load builds the toolbar and sets up the tick-box
' editor. For groups and users it checks the role, then raises frmRefresh, which lists rows still
' flagged capproved='N' with both ticks at 0. Toolbar clicks become private events whose handlers
' refresh, save, export or exit. Save writes the ticks to a pipe-separated file, transfers it and,
' once confirmed, runs the procedure, reloading the grid on success. Option Compare Text makes
' every string "=" here case-insensitive, so "group" takes the same branch as "GROUP".
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Runtime.InteropServices
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports System.IO
Imports System.Xml.XPath
Imports System.Text
Imports System.DBNull
Imports System.Math
Imports DevExpress.XtraBars

Imports DevExpress.XtraGrid.Views.Grid.ViewInfo


Public Class frmutiusergroupverify
    Implements IMenuDetails
    Dim moLDToolBar As New LDToolBar
    Dim moLdconn As New LDconnection
    Dim moGridSet As New DataTable
    Dim mcUact As String
    Dim mcfordate As Boolean
    Dim moLdcommFunc As New LDcommonFunctions
    Dim mbFormClose As Boolean
    Dim mCucat As String
    ' Set when Load's role check fails; Refresh then loads nothing, whichever way it is raised.
    Dim mlNoRole As Boolean
    ''' <summary>
    ''' Set by the caller before the form loads. "GROUP", "USER" and "PROFILE" choose the title,
    ''' role check, query, captions and double-click target, and the first character is the option
    ''' sent to the procedure. Any other value matches none of these branches.
    ''' </summary>
    Public gcverifyoption As String = ""
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmExitEventHandler()
    ''' <summary>
    ''' Raised by brMainMenu_ItemClick (frmRefresh also by Load) and handled by this form's own
    ''' Handles methods, so the toolbar and the code share one handler per action.
    ''' </summary>
    Private Event frmSave As frmSaveEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private Event frmExit As frmExitEventHandler

    Private Sub frmutiusergroupverify_frmExcel() Handles Me.frmExcel
        Try

            ' Exports the grid view as it currently stands, including any ticks the operator has
            ' set.
            FrmSpreadSheet.ShowDocument(grvwClient, Me, True, Nothing, Nothing, False, False, False)

        Catch ex As Exception

            CommonExceptionHandler(ex)

        Finally

        End Try

    End Sub
    Private Sub frmutiusergroupverify_frmExit() Handles Me.frmExit

        ' On No the form stays open and nothing is changed.
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mbFormClose = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuutiGroupVerify.Enabled = True
                .mnuutiUserlevelVerify.Enabled = True
                .mnuutiProfileVerify.Enabled = True
            End With

            moLdconn = Nothing
            moLdcommFunc = Nothing
            moLDToolBar = Nothing

            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' After a failed role check: Refresh is disabled and loads nothing, whichever way it is raised.
    ''' </summary>
    Private Sub RefuseRefresh()
        mlNoRole = True
        ' Only the Refresh item is touched, so Save and the other items keep the state Load gave
        ' them.
        For Each loitem In brMainMenu.Items
            If loitem.name = "Refresh" Then
                loitem.enabled = False
            End If
        Next
    End Sub
    Private Sub frmutiusergroupverify_frmRefresh() Handles Me.frmRefresh
        Dim lcSqlstring As String
        Dim lcSqlstring1 As String

        Try
            ' Guards every route in: the toolbar, Clearform re-enabling the button, and Save's
            ' direct call after an update.
            If mlNoRole Then Exit Sub

            ' Every item except Refresh is enabled, which is what turns Save on; Refresh comes
            ' back only through Clearform.
            For Each loitem In brMainMenu.Items

                If loitem.name = "Refresh" Then
                    loitem.enabled = False

                Else

                    loitem.enabled = True

                End If

            Next

            'Checks Group approval for any new or modified records
            lcSqlstring = ""
            lcSqlstring1 = ""

            ' Each query aliases its id to CUSERGROUPID and adds constant NSELECTED and NREJECT
            ' columns at 0, so every pending row starts with both ticks clear and the grid code
            ' below serves all three options. Only the group query uses DISTINCT.
            If gcverifyoption = "GROUP" Then
                lcSqlstring = ""
                lcSqlstring += " Select distinct tblutigroup.cgroupid as CUSERGROUPID,0 as NSELECTED,0 as NREJECT "
                lcSqlstring += " from tblutigroup  "
                lcSqlstring += " where tblutigroup.capproved='N' "

            ElseIf gcverifyoption = "USER" Then

                lcSqlstring = ""
                lcSqlstring += " Select tblutiuser.cuserid as CUSERGROUPID,0 as NSELECTED,0 as NREJECT  "
                lcSqlstring += " from tblutiuser  "
                lcSqlstring += " where tblutiuser.capproved='N' "
            ElseIf gcverifyoption = "PROFILE" Then
                lcSqlstring = ""
                lcSqlstring += " Select tblutioraprofile.cprofileid as CUSERGROUPID,0 as NSELECTED,0 as NREJECT  "
                lcSqlstring += " from tblutioraprofile  "
                lcSqlstring += " where tblutioraprofile.capproved='N' "

            End If

            moGridSet = GetDataTable((lcSqlstring))

            'Grid populating
            grConClient.DataSource = Nothing

            If Not (moGridSet Is Nothing) Then
                ' Columns are set up only when rows came back; with none the grid stays unbound
                ' and Save answers "No Details Found".
                If moGridSet.Rows.Count > 0 Then
                    grConClient.DataSource = moGridSet
                    ' Both tick columns share Repchkedit, whose checked value is 1 (set in Load),
                    ' the value Save tests for.
                    grvwClient.Columns("NSELECTED").ColumnEdit = Repchkedit
                    grvwClient.Columns("NREJECT").ColumnEdit = Repchkedit
                    If gcverifyoption = "GROUP" Then
                        grvwClient.Columns("CUSERGROUPID").Caption = "Group id"
                    ElseIf gcverifyoption = "USER" Then
                        grvwClient.Columns("CUSERGROUPID").Caption = "User id"

                    ElseIf gcverifyoption = "PROFILE" Then
                        grvwClient.Columns("CUSERGROUPID").Caption = "Profile id"

                    End If
                    grvwClient.Columns("NSELECTED").Caption = "Approve"
                    grvwClient.Columns("NREJECT").Caption = "Reject"
                    ' The id cannot be edited; only the two ticks change.
                    grvwClient.Columns("CUSERGROUPID").OptionsColumn.AllowEdit = False
                End If
            End If

        Catch ex As Exception

            CommonExceptionHandler(ex)

        Finally

        End Try

    End Sub

    Private Sub frmutiusergroupverify_frmSave() Handles Me.frmSave


        Dim lcUpstring As String, lcChoice As String
        Dim lcStart As Integer = 0
        Dim lcOpfile As String
        Dim llchklstbool As Boolean = False
        Dim pccmsg As String
        Dim iStart As Integer = 0
        ' Posts any open cell edit so that the last tick clicked is in the row data before the
        ' rows are read.
        grvwClient.CloseEditor()
        If grvwClient.RowCount = 0 Then
            XtraMessageBox.Show("No Details Found", "ZENSATRO - " + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
            Exit Sub
        End If

        ' Stops at the first row with either tick set. Save goes on only if at least one row
        ' carries a decision.
        For lcStart = 0 To grvwClient.RowCount - 1

            If grvwClient.GetRowCellValue(lcStart, "NSELECTED") = 1 Or grvwClient.GetRowCellValue(lcStart, "NREJECT") = 1 Then
                llchklstbool = True
                Exit For
            End If

        Next
        If llchklstbool = False Then
            XtraMessageBox.Show("No Records found to save", "ZENSATRO- " + Me.Text)
            Exit Sub
        End If

        ' The 12-digit stamp is day, month, year, hour, minute and second of the save.
        lcOpfile = "utiusergrpverify" & Now.ToString("ddMMyyHHmmss") & ".csv"
        ' Pass the file path and the file name to the StreamWriter constructor.
        Dim sw As New StreamWriter(gcLocalOutPutFolder + "\" & lcOpfile, False, System.Text.Encoding.Default)
        lcUpstring = ""
        ' Every grid row is written, ticked or not. For example, id " G01 " approved gives
        ' "G01|Y|N|", and a row with no tick gives "G01|N|N|".
        For lcStart = 0 To grvwClient.RowCount - 1

            lcUpstring = ""
            lcUpstring += grvwClient.GetRowCellValue(lcStart, "CUSERGROUPID").ToString.Trim & "|"
            lcUpstring += IIf(grvwClient.GetRowCellValue(lcStart, "NSELECTED") = 1, "Y", "N") & "|"
            lcUpstring += IIf(grvwClient.GetRowCellValue(lcStart, "NREJECT") = 1, "Y", "N") & "|"
            sw.WriteLine(lcUpstring)

        Next
        ' Fixed end marker written after the last row.
        sw.WriteLine("|||||")

        ' Close the file
        sw.Close()

        ' If the transfer reports failure the save stops here, before the update prompt, and the
        ' local file stays written.
        If Not Ftptransfer(gcLocalOutPutFolder, "\" & lcOpfile) Then
            Exit Sub
        End If

        ' Only Yes goes on; No and Cancel both leave without calling the procedure.
        lcChoice = XtraMessageBox.Show("Do You Want To Update", "ZENSATRO - " + Me.Text, System.Windows.Forms.MessageBoxButtons.YesNoCancel)


        If lcChoice = vbYes Then
            mCucat = "U"
            Try
                Dim loDataColl As New ArrayList
                With loDataColl
                    .Add("oresult¥O¥C¥")
                    ' Only the option's first letter is sent: "GROUP" gives "G", "USER" gives "U"
                    ' and "PROFILE" gives "P".
                    .Add("icoption¥I¥C¥" & gcverifyoption.Substring(0, 1))
                    .Add("icfilename¥I¥C¥" & lcOpfile)
                    ' The procedure is given gcOutputfolder as the file's directory. The file
                    ' itself was written under gcLocalOutPutFolder and then passed to Ftptransfer.
                    .Add("icfiledir¥I¥C¥" & gcOutputfolder)
                End With


                pccmsg = CStr(LD_ExecProcedure("ZENSATRO.SP_UTIUSERGRPVERIFY", loDataColl, gcUserId, gcUserPass, gcDataString(0), 1))

                ' The reply starts with a two-character code followed by the message, and "99"
                ' counts as success. The text after the code is shown either way, but only success
                ' reloads the grid. A reply shorter than two characters throws and is handled by
                ' the Catch.
                If pccmsg.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(pccmsg.Substring(2), "ZENSATRO - " + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(pccmsg.Substring(2), "ZENSATRO - " + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                frmutiusergroupverify_frmRefresh()
            Catch ex As Exception
                If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                    If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                        iStart = CInt(Val(ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index + 6)))
                    End If
                End If
                Errormanager.DisplayError(iStart, ex.Message, Me.Name, System.Reflection.MethodBase.GetCurrentMethod.Name, gcUserId, Nothing)
            Finally

            End Try
        ElseIf lcChoice = vbCancel Then

        End If


    End Sub

    Private Sub frmutiusergroupverify_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Try
            ' Escape reaches the form even while a grid cell has focus, because Load sets
            ' KeyPreview.
            If e.KeyCode = Keys.Escape Then
                Clearform()
            End If

        Catch ex As Exception

            CommonExceptionHandler(ex)

        Finally

        End Try

    End Sub

    Private Sub CommonExceptionHandler(ByVal ex As Exception)

        Dim lcStrace As StackTrace
        Dim lcMethodName As String
        Dim lcframecount As Integer
        Dim lcLineNumber As Integer
        ' Get Stacktrace for the class name and method name
        lcStrace = New StackTrace(ex, True)
        lcframecount = lcStrace.FrameCount - 1
        ' Uses the last frame of the exception's trace, the outermost method in the chain, for the
        ' method name and line number. GetFileLineNumber gives 0 when no symbol information is
        ' available.
        lcMethodName = lcStrace.GetFrame(lcStrace.FrameCount - 1).GetMethod.Name
        lcLineNumber = lcStrace.GetFrame(lcStrace.FrameCount - 1).GetFileLineNumber
        ' Error logger function will throw error UI and
        'log the error into textfile as well as databse
        Errormanager.DisplayError(lcLineNumber, ex.Message, Me.Name, lcMethodName, gcUserId, Nothing)

    End Sub

    Private Sub frmutiusergroupverify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim ToolbarCol As New ArrayList
        Dim Menucoll As New ArrayList

        Me.Top = 0
        Me.Left = 0

        Me.KeyPreview = True
        Try

            moLDToolBar = New LDToolBar

            With ToolbarCol
                .Add("&Refresh$0")
                .Add("&Save$1")
                .Add("Ex&cel$2")
                .Add("E&xit$3")

            End With

            moLDToolBar = New LDToolBar
            moLDToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, ToolbarCol)

            ' Save starts disabled and is enabled only once frmRefresh runs; each item's hint is
            ' its name.
            For Each loitem In brMainMenu.Items
                If loitem.name = "Save" Then
                    loitem.enabled = False

                Else
                    loitem.enabled = True
                End If

                loitem.hint = loitem.name

            Next

            Dim lcRepositoryItemCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit = Repchkedit
            ' Checked and unchecked are stored as Decimal 1 and 0, matching the 0 columns from the
            ' queries and the "= 1" tests in Save. Null cells show as unchecked.
            lcRepositoryItemCheckEdit.ValueChecked = 1D
            lcRepositoryItemCheckEdit.ValueUnchecked = 0D
            lcRepositoryItemCheckEdit.ValueGrayed = 0D
            lcRepositoryItemCheckEdit.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
            lcRepositoryItemCheckEdit.NullText = 0D
            lcRepositoryItemCheckEdit.ValueGrayed = 0D

            ' Only groups and users are role-checked. PROFILE goes straight to the refresh, and an
            ' unknown option keeps the form's existing title.
            If gcverifyoption = "GROUP" Then
                Me.Text = "User Group Approval"
                Dim lcReturnCaluse As String = "USERGRPVERIFY"
                Dim lcmessage As String = ""
                ' On failure, RefuseRefresh disables Refresh and blocks all later refreshes. Load
                ' then ends before any data is loaded, so the grid stays empty and Save stays
                ' disabled.
                If Not Checkrole(lcReturnCaluse, lcmessage) Then
                    RefuseRefresh()
                    Exit Sub
                End If


            ElseIf gcverifyoption = "USER" Then
                Me.Text = "User Level Approval"
                Dim lcReturnCaluse As String = "USERLEVELVERIFY"
                Dim lcmessage As String = ""
                If Not Checkrole(lcReturnCaluse, lcmessage) Then
                    RefuseRefresh()
                    Exit Sub
                End If

            ElseIf gcverifyoption = "PROFILE" Then
                Me.Text = "Oracle Profile Approval"
            End If

            ' Raised rather than called, so it runs through the same handler as the toolbar
            ' button.
            RaiseEvent frmRefresh()


        Catch ex As Exception
            CommonExceptionHandler(ex)
        Finally


        End Try
    End Sub

    Private Sub Clearform()

        Try


            ' A Yes restores the toolbar to its Load state (Save off, the rest on) and unbinds the
            ' grid. moGridSet itself is not cleared.
            If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " + Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                For Each loitem In brMainMenu.Items
                    If loitem.name = "Save" Then
                        loitem.enabled = False

                    Else
                        loitem.enabled = True
                    End If
                Next
                mcUact = ""

                grConClient.DataSource = Nothing

            End If
        Catch ex As Exception

            CommonExceptionHandler(ex)

        Finally

        End Try

    End Sub

    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick

        Try

            ' Dispatches on the item name, compared without regard to case.
            If e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If


        Catch ex As Exception
            CommonExceptionHandler(ex)
        Finally

        End Try
    End Sub

    Private Sub grvwClient_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwClient.DoubleClick

        Dim lcgroupid As String

        Try
            ' A negative handle means no data row is focused.
            If grvwClient.FocusedRowHandle < 0 Then
                Exit Sub
            End If

            lcgroupid = grvwClient.GetRowCellValue(grvwClient.FocusedRowHandle, "CUSERGROUPID").ToString.Trim

            ' Opens the matching detail form, marked as called from verification, with the focused
            ' id. PROFILE has no detail form, so a double-click does nothing for it.
            If gcverifyoption = "GROUP" Then
                frmutigroupmaster.pccalledbyverify = True
                frmutigroupmaster.pcgroupid = lcgroupid
                frmutigroupmaster.Show()

            ElseIf gcverifyoption = "USER" Then
                frmUtiUserMenuRole.pccalledbyverify = True
                frmUtiUserMenuRole.pcuserid = lcgroupid
                frmUtiUserMenuRole.Show()

            End If
        Catch ex As Exception
            CommonExceptionHandler(ex)
        Finally

        End Try

    End Sub
    Private Sub Repchkedit_CheckedChanged(sender As Object, e As EventArgs) Handles Repchkedit.CheckedChanged

        If grvwClient.FocusedRowHandle < 0 Then
            Exit Sub

        End If

        ' Reads the stored cell value of the focused tick column, not the editor's state. When
        ' that value reads 0 (a DBNull gives "" and Val gives 0), the same row's other tick is set
        ' to 0, pairing one tick with clearing the other.
        If grvwClient.FocusedColumn.FieldName = "NREJECT" Then
            If Val(grvwClient.GetRowCellValue(grvwClient.FocusedRowHandle, "NREJECT").ToString.Trim) = 0 Then
                grvwClient.SetRowCellValue(grvwClient.FocusedRowHandle, "NSELECTED", 0)
            End If
        ElseIf grvwClient.FocusedColumn.FieldName = "NSELECTED" Then
            If Val(grvwClient.GetRowCellValue(grvwClient.FocusedRowHandle, "NSELECTED").ToString.Trim) = 0 Then
                grvwClient.SetRowCellValue(grvwClient.FocusedRowHandle, "NREJECT", 0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Always the group-verify menu entry, whatever gcverifyoption holds.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu

        Get
            Return frmMenu.mnuutiGroupVerify
        End Get
    End Property

End Class
