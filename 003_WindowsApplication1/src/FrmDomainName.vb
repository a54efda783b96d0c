' A window for keeping a list of domain names, with one name shown at a time in ctxtDomainname.
' Clicks on the brMainMenu toolbar raise private events, and each event has its own handler for
' add, search, save, delete, list or close. Each handler asks obj.getDomainName for query text,
' passing a number: 1 for reads and the duplicate check, 2 for the save write, and 3 for the
' delete. It then runs that text through LD_SelectWithParamExt or LD_ExecuteQuery. The handlers
' share L_rst_perd and L_dt_perf, and they switch the toolbar between an editing state (only Save
' on) and a browsing state (Save off).
Option Compare Text

Imports CCMService.Common.Security
Imports CCMService.Entity
Imports CCMService.Enums

Imports DevExpress.Utils
Imports System.Data.OleDb

Public Class FrmDomainName
    Dim L_comFun As New LDcommonFunctions()
    Dim L_toolbar As New LDToolBar
    Dim L_Addnew As Boolean = False
    Dim L_modify As Boolean = False
    ''' <summary>
    ''' These events are raised only from brMainMenu_ItemClick, so each toolbar button reaches
    ''' exactly one handler below.
    ''' </summary>
    Private Event BeforeAddClick()
    Private Event BeforeDeleteClick()
    Private Event OnBeforeFind()
    Private Event BeforeSaveClick()
    Private Event BeforeCancelClick()
    Private Event BeforeExitClick()

    ''' <summary>
    ''' This holds the query text last built by getDomainName. Delete, cancel, save and the
    ''' parameterless RetrieveData all overwrite it, so its value means something only right after
    ''' it is assigned.
    ''' </summary>
    Dim L_rst_perd As String = ""
    ''' <summary>
    ''' This is passed as the fifth argument of LD_SelectWithParamExt in every call except
    ''' RetrieveData(String), which uses its own local variable instead.
    ''' </summary>
    Dim L_vaPercode As String = ""
    Dim L_dt_perf As DataTable

    Dim obj As New TORVEDOR.clsMasterother

    ''' <summary>
    ''' This handler enters editing: fields are unlocked, the box is cleared, and Save becomes the
    ''' only one of these five buttons enabled. Cancel is not in the list, so its state is left as
    ''' it was.
    ''' </summary>
    Private Sub FrmDomainName_BeforeAddClick() Handles Me.BeforeAddClick
        L_comFun.LD_EnableChange(Me, True)
        ctxtDomainname.Focus()
        ctxtDomainname.Text = ""
        For Each item1 In brMainMenu.Items
            ' Option Compare Text makes these name tests ignore case, so "btnadd" would match as
            ' well.
            If item1.Name = "BtnAdd" _
                Or item1.Name = "BtnDelete" _
                Or item1.Name = "BtnSearch" _
                Or item1.Name = "BtnExit" Then
                item1.Enabled = False
            End If
            If item1.Name = "BtnSave" Then
                item1.Enabled = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' The browse dialog gets the unfiltered list query, built the same way as in RetrieveData().
    ''' If the user closes it without a choice, nothing changes. Finally disposes the dialog on
    ''' every path, including the early Exit Sub.
    ''' </summary>
    Private Sub FrmDomainName_OnBeforeFind() Handles Me.OnBeforeFind
        Dim L_dt_perc As String = ""
        Dim result As String = ""
        Dim frmBrowse As New FrmCommonBrowse
        Try
            L_dt_perc = obj.getDomainName(UserInfo.UserName, 1, "", UserInfo.ConstrInf)
            With frmBrowse
                .pcColWidth = 620
                .pcBrowFormCap = "Search " & Me.Text
                .Height = 348
                .pcBrowQuery = L_dt_perc
                .pcBrowseInputString = "Domain Name"
                .ShowDialog(Me)
                If frmBrowse.pcBrowRetString = "" Then
                    Exit Sub
                End If
            End With
            ' The chosen value is looked up again, and the first match is written into the box.
            Call RetrieveData(frmBrowse.pcBrowRetString)
        Catch ex As Exception
            Call LD_ExceptionToFile(ex, Me)
        Finally
            frmBrowse.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The delete runs only after a Yes answer and when the box is not empty. The value from
    ''' LD_ExecuteQuery is treated as a row count. For example, if the box holds "corp" and no such
    ''' row exists, 0 comes back, the "does not exist" message shows, and the box keeps "corp".
    ''' </summary>
    Private Sub FrmDomainName_BeforeDeleteClick() Handles Me.BeforeDeleteClick
        Dim L_count As Integer
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to delete the domain name?", "Confirmation - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                If ctxtDomainname.Text <> "" Then
                    L_rst_perd = obj.getDomainName(UserInfo.UserName, 3, ctxtDomainname.Text.ToString().Trim, UserInfo.ConstrInf)
                    Try
                        L_count = LD_ExecuteQuery(L_rst_perd, UserInfo.ConstrInf)
                    Catch ex As Exception
                        ' A failed delete is logged without the form, and the handler returns
                        ' before any message or reload.
                        Call LD_ExceptionToFile(ex, Nothing)
                        Exit Sub
                    End Try
                    If L_count = 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("The domain name does not exist.", "Information - " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    DevExpress.XtraEditors.XtraMessageBox.Show("Domain name deleted successfully.", "Information - " & Me.Text, MessageBoxButtons.OK)
                    ' The reload writes to the box only when a row comes back. The box is cleared
                    ' first, so if nothing is left it stays empty.
                    ctxtDomainname.Text = ""
                    Call RetrieveData()
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("Please enter the domain name.", "Information - " & Me.Text, MessageBoxButtons.OK)
                    ctxtDomainname.Focus()
                    ' When the box is empty, the handler restores the browsing toolbar (Save off,
                    ' the rest on). It does not call LD_EnableChange, so fields unlocked by Add
                    ' stay editable.
                    For Each item1 In brMainMenu.Items
                        If item1.Name = "BtnAdd" _
                            Or item1.Name = "BtnDelete" _
                            Or item1.Name = "BtnSearch" _
                            Or item1.Name = "BtnExit" Then
                            item1.Enabled = True
                        End If
                        If item1.Name = "BtnSave" Then
                            item1.Enabled = False
                        End If
                    Next
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Call LD_ExceptionToFile(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Yes loads the full, unfiltered list into L_dt_perf and hands it to LD_ShowDataTable. The
    ''' toolbar and the edit state are not touched here.
    ''' </summary>
    Private Sub FrmDomainName_BeforeCancelClick() Handles Me.BeforeCancelClick
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to view the list of domain names?", "Confirmation - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            L_rst_perd = obj.getDomainName(UserInfo.UserName, 1, "", UserInfo.ConstrInf)
            L_dt_perf = LD_SelectWithParamExt(L_rst_perd, ConnectionString, PGrpName, PRowsShow(0), L_vaPercode, UserInfo.ConstrInf)
            Call LD_ShowDataTable(L_dt_perf, Me, True, Nothing, Nothing, False, True, False)
        End If
    End Sub

    Private Sub FrmDomainName_BeforeExitClick() Handles Me.BeforeExitClick
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to close this window?", "Confirmation - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Both flags are set only here in the shown code.
                L_Addnew = True
                L_modify = True
                ' The menu entry for this window is enabled again, so it can be opened once more
                ' after this instance closes.
                With My.Forms.frmMenu
                    .mnuDomainname.Enabled = True
                End With
                GC.Collect()
                GC.SuppressFinalize(Me)
                Dispose(True)
                Me.Close()
            End If
        Catch ex As Exception
            Call LD_ExceptionToFile(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Save checks for a duplicate first, using mode 1 with the trimmed text, and inserts with mode
    ''' 2 only when that lookup returns zero rows. For example, " corp " is trimmed to "corp"; if
    ''' "corp" already exists, the "already exists" message shows and the insert is skipped.
    ''' </summary>
    Private Sub FrmDomainName_BeforeSaveClick() Handles Me.BeforeSaveClick
        Dim L_count As Integer
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to save the domain name?", "Confirmation - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                If ctxtDomainname.Text <> "" Then
                    L_rst_perd = obj.getDomainName(UserInfo.UserName, 1, ctxtDomainname.Text.ToString().Trim, UserInfo.ConstrInf)
                    L_dt_perf = LD_SelectWithParamExt(L_rst_perd, ConnectionString, PGrpName, PRowsShow(0), L_vaPercode, UserInfo.ConstrInf)
                    If L_dt_perf.Rows.Count = 0 Then
                        L_rst_perd = obj.getDomainName(UserInfo.UserName, 2, ctxtDomainname.Text.ToString().Trim, UserInfo.ConstrInf)
                        Try
                            ' L_count is not checked, so the success message follows any call that
                            ' does not throw.
                            L_count = LD_ExecuteQuery(L_rst_perd, UserInfo.ConstrInf)
                        Catch ex As Exception
                            Call LD_ExceptionToFile(ex, Nothing)
                            ' Returning here skips the toolbar reset below, so Save stays enabled
                            ' and the user can try again.
                            Exit Sub
                        End Try
                        DevExpress.XtraEditors.XtraMessageBox.Show("Domain name saved successfully.", "Information - " & Me.Text, MessageBoxButtons.OK)
                        L_comFun.LD_EnableChange(Me, False)
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("The domain name already exists.", "Information - " & Me.Text, MessageBoxButtons.OK)
                    End If
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("Please enter the domain name.", "Information - " & Me.Text, MessageBoxButtons.OK)
                    ' With an empty box the editing toolbar is kept, so the user can type a name
                    ' and press Save again.
                    For Each item1 In brMainMenu.Items
                        If item1.Name = "BtnAdd" _
                            Or item1.Name = "BtnDelete" _
                            Or item1.Name = "BtnSearch" _
                            Or item1.Name = "BtnExit" Then
                            item1.Enabled = False
                        End If
                        If item1.Name = "BtnSave" Then
                            item1.Enabled = True
                        End If
                    Next
                    Exit Sub
                End If
                ' This is reached after both a successful save and a duplicate message. Only the
                ' success path also locks the fields, so after a duplicate they stay editable
                ' while the browsing toolbar returns.
                For Each item1 In brMainMenu.Items
                    If item1.Name = "BtnAdd" _
                        Or item1.Name = "BtnDelete" _
                        Or item1.Name = "BtnSearch" _
                        Or item1.Name = "BtnExit" Then
                        item1.Enabled = True
                    End If
                    If item1.Name = "BtnSave" Then
                        item1.Enabled = False
                    End If
                Next
            End If
        Catch ex As Exception
            Call LD_ExceptionToFile(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Escape asks for confirmation and then throws away any edit: the browsing toolbar comes back,
    ''' the fields are locked, and the first stored name is reloaded.
    ''' </summary>
    Private Sub FrmDomainName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim result As String
        Try
            If e.KeyCode = Keys.Escape Then
                result = CInt(DevExpress.XtraEditors.XtraMessageBox.Show(lmsg_Cancel, gco_LDMaster, MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                ' The dialog result is cast to Integer, kept as a String, and then converted to
                ' Double. The value 6 is the numeric value of DialogResult.Yes.
                If CDbl(result) = 6 Then
                    For Each item1 In brMainMenu.Items
                        If item1.Name = "BtnAdd" _
                            Or item1.Name = "BtnDelete" _
                            Or item1.Name = "BtnSearch" _
                            Or item1.Name = "BtnExit" Then
                            item1.Enabled = True
                        End If
                        If item1.Name = "BtnSave" Then
                            item1.Enabled = False
                        End If
                    Next
                    ctxtDomainname.Text = ""
                    L_comFun.LD_EnableChange(Me, False)
                    Call RetrieveData()
                End If
            End If
        Catch ex As Exception
            Call LD_ExceptionToFile(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The order matters here: fields are locked, LD_ToolBar builds the buttons from itemList, the
    ''' first stored name is loaded, and only then are the toolbar items enabled, because the
    ''' enabling loop needs the items that LD_ToolBar built.
    ''' </summary>
    Private Sub FrmDomainName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim itemList As New ArrayList
        Dim result As String = ""
        Me.Left = 0
        Me.Top = 0
        ' The window handle is passed to LD_DisableCloseButton before anything else is set up.
        L_comFun.LD_DisableCloseButton(Me.Handle)
        With itemList
            .Add(gco_BtnAdd)
            .Add(gco_BtnDelete)
            .Add(gco_BtnSearch)
            .Add(gco_BtnSave)
            .Add(gco_BtnCancel)
            .Add(gco_BtnExit)
        End With
        L_comFun.LD_EnableChange(Me, False)
        L_toolbar.LD_ToolBar(Me, brMainMenu, Bar2, itemList)
        Call RetrieveData()
        ' This sets the starting browsing state: every item is enabled except Save.
        For Each item1 In brMainMenu.Items
            If item1.Name = "BtnSave" Then
                item1.Enabled = False
            Else
                item1.Enabled = True
            End If
        Next

    End Sub

    ''' <summary>
    ''' The handler dispatches on the clicked item's name, and names not listed here are ignored.
    ''' Exceptions that escape a handler are logged here, with this form passed along.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "BtnAdd" Then
                RaiseEvent BeforeAddClick()
            ElseIf e.Item.Name = "BtnSave" Then
                RaiseEvent BeforeSaveClick()
            ElseIf e.Item.Name = "BtnSearch" Then
                RaiseEvent OnBeforeFind()
            ElseIf e.Item.Name = "BtnDelete" Then
                RaiseEvent BeforeDeleteClick()
            ElseIf e.Item.Name = "BtnCancel" Then
                RaiseEvent BeforeCancelClick()
            ElseIf e.Item.Name = "BtnExit" Then
                RaiseEvent BeforeExitClick()
            End If

        Catch ex As Exception
            Call LD_ExceptionToFile(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' This looks up the given text with mode 1 and copies the first row's gco_Text column into the
    ''' box. It uses local variables only, so the shared query and table fields are left alone. If
    ''' no rows come back, the box keeps its current text.
    ''' </summary>
    Private Sub RetrieveData(ByVal LocalDtSet As String)
        Dim L_dt_perc As String = ""
        Dim result As String = ""
        Dim L_dt_perd As New DataTable
        Try
            L_dt_perc = obj.getDomainName(UserInfo.UserName, 1, LocalDtSet.ToString().Trim, UserInfo.ConstrInf)
            L_dt_perd = LD_SelectWithParamExt(L_dt_perc, ConnectionString, PGrpName, PRowsShow(0), result, UserInfo.ConstrInf)
            If L_dt_perd.Rows.Count > 0 Then
                ctxtDomainname.Text = L_dt_perd.Rows(0).Item(gco_Text).ToString().Trim
            End If
        Catch ex As Exception
            Call LD_ExceptionToFile(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' This loads the unfiltered list and shows its first name, overwriting L_rst_perd and
    ''' L_dt_perf. It has no Try block, so a failure goes to the caller; Load has no handler of its
    ''' own around this call.
    ''' </summary>
    Private Sub RetrieveData()
        L_rst_perd = obj.getDomainName(UserInfo.UserName, 1, "", UserInfo.ConstrInf)
        L_dt_perf = LD_SelectWithParamExt(L_rst_perd, ConnectionString, PGrpName, PRowsShow(0), L_vaPercode, UserInfo.ConstrInf)
        If L_dt_perf.Rows.Count > 0 Then
            ctxtDomainname.Text = L_dt_perf.Rows(0).Item(gco_Text).ToString().Trim
        End If
    End Sub
End Class
