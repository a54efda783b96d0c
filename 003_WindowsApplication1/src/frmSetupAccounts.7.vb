' Holds a form for browsing account setup records one at a time, through a navigator bound to a
' DataTable, and for switching between viewing and New/Edit modes. Load builds the toolbar, fills
' the table through Fillgrid, configures the grid repository editors and shows the record at the
' navigator position. Toolbar clicks are re-raised as form events, and ClickSearch is handled here
' by SearchRecord. The key field holds the current mode and decides whether Escape offers to
' discard changes and whether P/N move the navigator. Option Compare Text makes string tests such
' as key = "New" and Tag = "SaveMenu" case-insensitive.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors
Imports Renci.SshNet
Imports DevExpress.Xpo.DB.Helpers
Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim LD_Toolbar As LDToolBar
    Dim dts_ld As DataTable
    Dim LD_Schil As LDcommonFunctions
    ''' <summary>
    ''' Mode string: "New" or "Edit" while a record is being changed, set back to "" by
    ''' cancelrecord; KeyDown reads it to gate Escape and P/N.
    ''' </summary>
    Dim key As String

    Dim RepoItemLkpfirmcode As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit

    Dim myRepositorygrlkpbank As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit

    Dim RepositoryBool As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox

    Dim RepositoyrCurrency As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Public Event ClickSave As ClickSaveEventHandler
    Public Event ClickNew As ClickNewEventHandler
    Public Event ClickAddnewMenu As ClickAddnewMenuEventHandler
    Public Event ClickEdit As ClickEditEventHandler
    Public Event ClickSearch As ClickSearchEventHandler
    Public Event ClickCancel As ClickCancelEventHandler
    Public Event ClickDelete As ClickDeleteEventHandler

    ''' <summary>
    ''' When empty, cancelrecord reloads the record at the navigator position; otherwise it reloads
    ''' the record with this code.
    ''' </summary>
    Dim Companycode As String

    ''' <summary>
    ''' Holds the navigator position across Fillgrid, which rebinds the navigator's data source.
    ''' </summary>
    Dim lno As Integer

    Dim ld_masterdetailclass As TORVEDOR.clsLdmasterdetails

    ''' <summary>
    ''' ld_SearchSql is set before the dialog opens. The dialog returns a "|"-separated string whose
    ''' second part is the record key, so "X|A01" loads "A01". A string with no "|" throws on
    ''' strParts(1), which the Catch logs. Finally disposes the dialog even on failure.
    ''' </summary>
    Private Sub SearchRecord() Handles Me.ClickSearch
        Dim frmSearch As New frmCommonSearch
        Try
            ld_SearchSql = "SetupAccounts"
            frmSearch.grvwSearch.OptionsView.ShowAutoFilterRow = True
            Dim dlgResult As DialogResult = frmSearch.ShowDialog(Me)
            If frmSearch.pcSearchRetString <> "" Then
                Dim strParts() As String = Split(frmSearch.pcSearchRetString, "|", -1, CompareMethod.Text)
                LdDatarowvalue(strParts(1).Trim())
                DnFillDisplay.Position = frmSearch.pnNetPosition
            End If
        Catch ex As Exception
            LDErrorLogwrite(ex, Me)
        Finally
            frmSearch.Dispose()
        End Try
    End Sub

    Private Sub frmSetupAccounts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape only offers to discard while in New or Edit mode, and only cancels after the
            ' user answers Yes.
            If e.KeyCode = Keys.Escape Then
                If key = "New" Or key = "Edit" Then
                    If XtraMessageBox.Show("Discard changes ?", "Close " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        Call cancelrecord()
                    End If
                End If
            End If
            ' P and N step the navigator only outside edit mode, so those letters can be typed
            ' into fields while editing.
            If key <> "New" And key <> "Edit" Then
                If e.KeyCode = Keys.P Then
                    DnFillDisplay.Buttons.DoClick(DnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    DnFillDisplay.Buttons.DoClick(DnFillDisplay.Buttons.Next)
                End If
            End If
            ' The F1 help topic follows the selected tab page name. Any page not matched opens the
            ' general topic.
            If e.KeyCode = Keys.F1 Then
                Select Case TabMain.SelectedTabPage.Name
                    Case "tbshDetails"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help\CCMHelp.chm", HelpNavigator.TopicId, "110")
                    Case "tbshLedgerBank"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help\CCMHelp.chm", HelpNavigator.TopicId, "111")
                    Case Else
                        Help.ShowHelp(Me, Application.StartupPath & "\Help\CCMHelp.chm", HelpNavigator.TopicId, "112")
                End Select
            End If


        Catch ex As Exception
            LDErrorLogwrite(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Returns the form to view mode: clears and locks the controls, enables every toolbar item
    ''' except Save, reloads the data and redisplays a record.
    ''' </summary>
    Private Sub cancelrecord()
        Try

            key = ""
            LD_Schil.LD_ClearControls(Me)
            LD_Schil.LD_EnableChange(Me, False)

            For Each myvar As Object In BrMainMenu.Items
                If myvar.Tag = "SaveMenu" Then
                    myvar.Enabled = False

                Else

                    myvar.Enabled = True

                End If
            Next myvar

            ' Fillgrid replaces the navigator's data source, so the position is saved here and
            ' restored afterwards.
            lno = DnFillDisplay.Position


            Fillgrid()

            DnFillDisplay.Position = lno

            DnFillDisplay.Enabled = True

            ' The Rows.Count guard keeps an empty or failed reload from indexing a missing row.
            If Companycode = "" Then
                If dts_ld IsNot Nothing AndAlso dts_ld.Rows.Count > 0 Then
                    LdDatarowvalue(dts_ld.Rows(DnFillDisplay.Position)(0).ToString())
                End If
            Else
                LdDatarowvalue(Companycode)
            End If

            ' Swaps the editable check combo back for the read-only text box that shows the firm
            ' numbers.
            ccboFirmnumber.Visible = False
            ctxtFirmnumber.Visible = True
            grVwldbankdetails.OptionsBehavior.Editable = False

            grvwFirmDetail.OptionsBehavior.Editable = False


        Catch ex As Exception
            LDErrorLogwrite(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' KeyPreview lets KeyDown see keys before the focused control. The toolbar is built from the
    ''' tag list below before any data is loaded.
    ''' </summary>
    Private Sub frmSetupAccounts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LD_Schil.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            Me.KeyPreview = True
            Dim MyKeybinArraylist As New ArrayList()

            With MyKeybinArraylist
                .Add("NewMenu")
                .Add("AddnewMenu")
                .Add("SaveMenu")
                .Add("EditMenu")
                .Add("DeleteMenu")
                .Add("CancelMenu")
                .Add("SearchMenu")
            End With

            LD_Toolbar.LD_ToolBar(Me, BrMainMenu, brToolBar, MyKeybinArraylist)

            Fillgrid()

            LD_FillCheckComboBox(ccboFirmnumber)

            LD_Schil.LD_EnableChange(Me, False)
            ' Copying Tag into Name lets BrMainMenu_ItemClick dispatch on Name. Only Save starts
            ' disabled, because nothing is being edited yet.
            For Each item As Object In BrMainMenu.Items

                If item.Tag = "SaveMenu" Then

                    item.Enabled = False

                Else

                    item.Enabled = True


                End If
                item.Name = item.Tag

            Next

            ' Maps the stored string values "0" and "1" to the Inactive and active labels.
            RepositoryBool.Items.AddRange(New Object() {
                                                New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Inactive", "0", 0),
                                                New DevExpress.XtraEditors.Controls.ImageComboBoxItem("active", "1", 1)
                                                    })
            RepoItemLkpfirmcode.NullText = " "

            myRepositorygrlkpbank.NullText = " "

            RepositoryBool.NullText = " "

            ' The check editor stores decimal 1 or 0. A null or grayed value displays and stores
            ' as unchecked 0.
            With RepositoyrCurrency
                .ValueChecked = CDec(1)
                .ValueUnchecked = CDec(0)
                .ValueGrayed = CDec(0)
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                .NullText = CDec(0)

                .CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Default

            End With
            ' Tab index 1 is selected while loading, then set back to 0 at the end, so the form
            ' opens on the first tab.
            TabMain.SelectedTabPageIndex = 1
            grVwldbankdetails.OptionsMenu.EnableColumnMenu = False


            ' Shows the record at the navigator's current position, but only when Fillgrid
            ' returned rows.
            If dts_ld IsNot Nothing AndAlso dts_ld.Rows.Count > 0 Then
                LdDatarowvalue(dts_ld.Rows(DnFillDisplay.Position)(0).ToString())
            End If

            Me.leAccountType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            LD_LoadLayout()
            TabMain.SelectedTabPageIndex = 0

            WaitForm.Instance.Visible = False
        Catch ex As Exception
            LDErrorLogwrite(ex, Me)
        End Try


    End Sub

    ''' <summary>
    ''' Dispatches on the Name copied from Tag in Load. An item whose name matches none of the seven
    ''' is ignored.
    ''' </summary>
    Private Sub BrMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BrMainMenu.ItemClick
        Try

            If e.Item.Name = "NewMenu" Then

                RaiseEvent ClickNew()

            ElseIf e.Item.Name = "AddnewMenu" Then

                RaiseEvent ClickAddnewMenu()

            ElseIf e.Item.Name = "EditMenu" Then

                RaiseEvent ClickEdit()

            ElseIf e.Item.Name = "SaveMenu" Then

                RaiseEvent ClickSave()

            ElseIf e.Item.Name = "CancelMenu" Then

                RaiseEvent ClickCancel()

            ElseIf e.Item.Name = "DeleteMenu" Then

                RaiseEvent ClickDelete()

            ElseIf e.Item.Name = "SearchMenu" Then

                RaiseEvent ClickSearch()

            End If
        Catch ex As Exception
            LDErrorLogwrite(ex, Me)
        End Try

    End Sub


    Private Sub Fillgrid()
        Try
            ' Clearing the table first means a failed query leaves dts_ld as Nothing, which the
            ' callers' IsNot Nothing checks then skip.
            dts_ld = Nothing

            Dim getsetAccount As String = ld_masterdetailclass.getLdsetupAccount(ld_Programcode, 2, False, "", "", Conn)
            dts_ld = ld_DataTable(getsetAccount, Conn)

            DnFillDisplay.DataSource = dts_ld

        Catch ex As Exception
            LDErrorLogwrite(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' The tooltip is refreshed from the current text on every hover, so it always matches what the
    ''' box holds.
    ''' </summary>
    Private Sub FirmnumberSelectedvalue(ByVal sender As Object, ByVal e As EventArgs) Handles ctxtFirmnumber.MouseHover

        Try
            ctxtFirmnumber.ShowToolTips = True
            ctxtFirmnumber.ToolTip = ctxtFirmnumber.Text
        Catch ex As Exception
            LDErrorLogwrite(ex, Me)
        End Try

    End Sub

End Class
