' Loads one user account into the form's editors and routes toolbar and navigator clicks to
' record-navigation events. On load the form builds its toolbar, fills dtUserMenuRole through
' getdata, binds either pcuserid or the first row's key, and then leaves the editors read-only.
' databind reads the account through several getutiUserMenuRole selectors (7, 12, 13) against
' Variables.mastercon. Option Compare Text makes every string = and <> here case-insensitive, so
' item names, "A" and "True" match whatever their case.
Option Compare Text

Imports TORVEDOR.LD.COMMON

Partial Public Class frmUtiUserMenuRole
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Form Load"
    Private Sub frmUtiUserMenuRole_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' The wait dialog is disposed once binding finishes, or in the Catch if loading fails.
        Dim pbuSplash As DevExpress.Utils.WaitDialogForm = New DevExpress.Utils.WaitDialogForm("Loading process...", "Form Load")

        LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Me.KeyPreview = True

        Try

            Dim adButtons As ArrayList

            adButtons = New ArrayList
            ' These constants are the buttons handed to LD_ToolBar for this form.
            adButtons.Add(ConstFirst)
            adButtons.Add(constNext)
            adButtons.Add(ConstPrevious)
            adButtons.Add(constLast)
            adButtons.Add(ConstAdd)
            adButtons.Add(constEdit)
            adButtons.Add(ConstDelete)
            adButtons.Add(constSearch)
            LD_ToolBar(Me, brMainMenu, BarMainMenu, adButtons)

            ' Clearing dtStatus keeps ctxtUserID_Validating inactive while browsing, because it
            ' only checks when dtStatus equals Const_enterEditMode.
            dtStatus = ""
            getdata()
            ' When opened by verify, the given pcuserid is shown. Otherwise the key in column 0 of
            ' the first row is shown, and an empty table leaves the editors blank.
            If pccalledbyverify = True Then
                databind(pcuserid)
            Else
                If dtUserMenuRole.Rows.Count > 0 Then
                    databind(dtUserMenuRole.Rows(0)(0).ToString)
                End If
            End If

            pbuSplash.Dispose()

            ' After the editors are locked, every toolbar item is shown except the edit button.
            LD_EnableChange(Me, False)
            For Each itm In brMainMenu.Items
                If itm.Name = constEdit Then
                    itm.Visible = False
                Else
                    itm.Visible = True
                End If
            Next
            ' Disabling the close button is repeated after the toolbar items are changed.
            LD_DisableCloseButton(Me.Handle)

            ' The check editor stores decimal 1 and 0, and grayed or null values count as 0.
            With RepositoryItemCheckEdit1
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = Nothing
                .NullText = 0D
                .ValueGrayed = 0D
            End With

            ' Disposing the button at load removes it, so cmdCreateGroup_Click is not reached
            ' through it from this form.
            cmdCreateGroup.Dispose()

        Catch ex As Exception
            pbuSplash.Dispose()
            Msg(ex, Me)
        End Try
    End Sub
#End Region

#Region "Databind"
    Private Sub databind(ByVal userid As String)
        Try
            ' Resetting the checkbox first stops a user with no row from showing the previous
            ' user's password-expire state.
            chkPswdExpire.Checked = False
            Dim dt As DataTable
            Dim query As String = ""
            ' For a String, comparing with Nothing is also true for "", so an empty id exits here
            ' as well.
            If userid = Nothing Then

                Exit Sub

            End If
            Dim type_desc As String = ""
            ' Selector 7 returns the user's row. If nothing comes back, the editors keep their
            ' previous values, apart from chkPswdExpire.
            query = getutiUserMenuRole(Variables.DatabaseType, 7, userid.Trim, Variables.mastercon)
            dt = getdt(query, Variables.mastercon)
            If dt Is Nothing Then

            Else
                If dt.Rows.Count > 0 Then
                    ctxtUserID.Text = Trim(dt.Rows(0)("userid").ToString())
                    ctxtUserName.Text = Trim(dt.Rows(0)("userName").ToString())

                    Dim enablequey As String = ""
                    enablequey = getutiUserMenuRole(Variables.DatabaseType, 11, ctxtUserID.Text, Variables.mastercon)
                    Dim dtenableddis As DataTable = getdt(enablequey, Variables.mastercon)
                    ' The lock combo may be overwritten to "Locked" further down by the selector
                    ' 13 check.
                    ccboUserLock.EditValue = Trim(dt.Rows(0)("enable_disable").ToString())
                    ccboUserLock.Text = Trim(dt.Rows(0)("enable_disable").ToString())
                    ctxtDepartment.Text = Trim(dt.Rows(0)("department").ToString())
                    leGroup.EditValue = Trim(dt.Rows(0)("GroupKey").ToString())
                    leGroup.Text = Trim(dt.Rows(0)("GroupKey").ToString())
                    ctxtBranch.Text = Trim(dt.Rows(0)("branch").ToString())
                    ctxtBankID.Text = Trim(dt.Rows(0)("bank_id").ToString())

                    ctxtEmailID.Text = Trim(dt.Rows(0)("email").ToString())
                    ccboLoginStatus.Text = Trim(dt.Rows(0)("disablelogin").ToString())

                    ccbouseridstatus.Text = Trim(dt.Rows(0)("status").ToString())
                    ddpinactivefrom.Text = Trim(dt.Rows(0)("inactive_from").ToString())
                    ddpinactiveto.Text = Trim(dt.Rows(0)("inactive_to").ToString())
                    ' Only the text "1" checks the box. For example, "0" or an empty value leaves
                    ' it unchecked.
                    chkPswdExpire.CheckState = IIf(Trim(dt.Rows(0)("pswd_expire").ToString()) = "1", CheckState.Checked, CheckState.Unchecked)
                End If
            End If


            Dim valobj As clsValidate = New clsValidate()

            Dim pwd As String = ""


            ' Selector 12 is queried with the upper-cased id. The result fills both password
            ' fields so that they match, and an empty result clears both.
            query = getutiUserMenuRole(Variables.DatabaseType, 12, userid.ToUpper().Trim, Variables.mastercon)
            pwd = valobj.GetRecord(query, Variables.mastercon)
            If (pwd <> "") Then
                ctxtPassword.Text = IIf(pwd = "", "", pwd)
                ctxtReEnterPassword.Text = IIf(pwd = "", "", pwd)
            Else
                ctxtPassword.Text = ""
                ctxtReEnterPassword.Text = ""
            End If


            Dim valobjuser As clsValidate = New clsValidate()
            Dim disabledlogin As String


            ' This uses the id already placed in ctxtUserID from the selector 7 row, upper-cased.
            ' A result of "True" (in any case) or "1" forces the lock combo to show "Locked".
            query = getutiUserMenuRole(Variables.DatabaseType, 13, UCase(ctxtUserID.Text.Trim), Variables.mastercon)
            disabledlogin = valobjuser.GetRecord(query, Variables.mastercon)
            If disabledlogin = "True" Or disabledlogin = "1" Then
                ccboUserLock.EditValue = "Locked"
                ccboUserLock.Text = "Locked"
            End If
        Catch ex As Exception
            Msg(ex, Me)
        End Try
    End Sub
#End Region

#Region "lines node visiblity"
    ''' <summary>
    ''' Walks all descendants depth-first. It checks each node whose charmastergroup is "A" (or "a")
    ''' and unchecks every other node, and it changes no expand state.
    ''' </summary>
    Private Sub expandSingleNode(ByVal selectedNode As DevExpress.XtraTreeList.Nodes.TreeListNode)


        For e = 0 To selectedNode.Nodes.Count - 1
            If (selectedNode.Nodes.Item(e).GetValue("charmastergroup")) = "A" Then
                selectedNode.Nodes.Item(e).CheckState = CheckState.Checked
            Else
                selectedNode.Nodes.Item(e).CheckState = CheckState.Unchecked
            End If
            expandSingleNode(selectedNode.Nodes.Item(e))
        Next
    End Sub
#End Region

#Region "Toolbar Events"
    ''' <summary>
    ''' Each item name raises its matching LD_ event, and names that match no constant are ignored.
    ''' </summary>
    Private Sub brMain_MenuButtonItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try

            If e.Item.Name = constNext Then
                RaiseEvent LD_NextRecord()

            ElseIf e.Item.Name = ConstAdd Then
                RaiseEvent LD_AddNew()

            ElseIf e.Item.Name = constEdit Then
                RaiseEvent LD_EditRecords()

            ElseIf e.Item.Name = ConstDelete Then
                RaiseEvent LD_DeleteRecord()
            ElseIf e.Item.Name = ConstFirst Then
                RaiseEvent LD_FirstRecord()
            ElseIf e.Item.Name = ConstPrevious Then
                RaiseEvent LD_PreviousRecord()
            ElseIf e.Item.Name = constLast Then
                RaiseEvent LD_LastRecord()

            ElseIf e.Item.Name = constSearch Then
                RaiseEvent LD_SearchRecord0()

            ElseIf e.Item.Name = constSave Then
                RaiseEvent LD_SaveRecord()

            End If

        Catch ex As Exception
            Msg(ex, Me)
        End Try
    End Sub
#End Region

#Region " Datanavigator "
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try

            ' The target row starts from the navigator's Position. For example, Position 3 with
            ' Next gives 4, which is bound only if 4 < Rows.Count. Previous at 0 gives -1, which
            ' is skipped by the range check.
            Dim pslNumberRow As Integer = DNFillDisplay.Position

            Select Case e.Button.ButtonType.ToString
                Case DNFillDisplay_ButtonType_First
                    pslNumberRow = 0
                Case DNFillDisplay_ButtonType_Last
                    pslNumberRow = dtUserMenuRole.Rows.Count - 1
                Case DNFillDisplay_ButtonType_Next
                    pslNumberRow = pslNumberRow + 1
                Case DNFillDisplay_ButtonType_Preview
                    pslNumberRow = pslNumberRow - 1
            End Select

            If pslNumberRow >= 0 And pslNumberRow < dtUserMenuRole.Rows.Count Then
                databind(dtUserMenuRole.Rows(pslNumberRow)(0).ToString)
            End If

        Catch ex As Exception
            Msg(ex, Me)
        End Try
    End Sub
#End Region

#Region "populate members, profiles, group"


    ''' <summary>
    ''' The lookup is filled whenever its handle is created. The column is added only once, while
    ''' the data source is re-queried each time from selector 8.
    ''' </summary>
    Private Sub leGroup_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leGroup.HandleCreated
        Dim query As String = ""
        Dim queryUser As String = ""
        Try
            With leGroup
                ' Populate the group
                query = getutiUserMenuRole(Variables.DatabaseType, 8, "", Variables.mastercon)
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GroupKey", 40, "GroupKey"))
                End If
                .Properties.DataSource = getdt(query, Variables.mastercon).DefaultView
                ' Display and value both use GroupKey, so the GroupKey text set in databind
                ' selects the matching entry.
                .Properties.DisplayMember = "GroupKey"
                .Properties.ValueMember = "GroupKey"
                .Properties.ShowPopupShadow = False
                .Properties.BestFit()
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End With
        Catch ex As Exception
            Msg(ex, Me)
        End Try
    End Sub

#End Region

#Region "UserId Validating"
    Private Sub ctxtUserID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtUserID.Validating
        Try
            ' The duplicate check runs only while entering a new record.
            If dtStatus <> Const_enterEditMode Then
                Exit Sub
            End If
            Dim query As String = getutiUserMenuRole(Variables.DatabaseType, 5, ctxtUserID.Text.Trim, Variables.mastercon)
            Dim valobj As clsValidate = New clsValidate()
            ' A non-empty result from selector 5 means the id already exists. In that case
            ' validation is cancelled and focus stays on the id box.
            Dim userid As String = valobj.GetRecord(query, Variables.mastercon)
            If userid <> "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(msgUserIDExists, Me.Text)
                e.Cancel = True
                ctxtUserID.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            Msg(ex, Me)
        End Try
    End Sub
#End Region

#Region "Catch"
    'HANDLE CHILD NODES
    Private Sub childcheckNode(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.CheckNodeEventArgs)
        ' Restoring the previous state undoes the click, so a node's check state cannot be changed
        ' by the user.
        e.State = e.PrevState
    End Sub
#End Region

    Private Sub cmdCreateGroup_Click(sender As Object, e As EventArgs) Handles cmdCreateGroup.Click
        ' Opens the role form as an MDI child of globalfrmMain through its default instance.
        frmUtiCreateLoginRole.MdiParent = globalfrmMain
        frmUtiCreateLoginRole.Show()
    End Sub
End Class
