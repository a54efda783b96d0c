' Maintains the family master records on a DevExpress form: it browses records, filters
' keystrokes, opens help topics and passes toolbar commands out as form events. Load builds the
' toolbar, fills the record list and the DP ID list, and shows the first record. Clearform later
' restores the same browse state. mcUact is the shared mode flag: "I" or "U" while a record is
' being added or edited, and empty while browsing. Navigation, grid clicks and the segment "mark
' all" prompt all check it. Option Compare Text makes every string comparison here ignore case,
' including tool names, control names and the mode flag.
Option Compare Text

Imports DevExpress.XtraEditors.DXErrorProvider
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraGrid.Views.Base
Imports DS = LdSchil.LDCCRM.LDApplication.Services
Imports System.ServiceModel
Imports System.Security.Cryptography

Imports System.DirectoryServices

Imports System.Web



Partial Public Class frmLDfamilymaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns the form to browse mode. It clears and locks the controls, turns off Save, reloads
    ''' the record list and shows its first row.
    ''' </summary>
    Private Sub Clearform()
        Try
            ' An empty mode flag reopens P/N navigation and grid clicks, and stops the segment
            ' grid's "mark all" prompt.
            mcUact = ""
            Call moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' Save stays disabled while browsing, because there is no pending change. Every other
            ' toolbar item is re-enabled.
            For Each tool In brMainMenu.Items
                If tool.name = "Save" Then
                    tool.enabled = False
                Else
                    tool.enabled = True
                End If
            Next

            ' The list is refilled before moDataTable is read, so the row count and the first key
            ' reflect current data.
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                ' Column 0 is used as the record key here, in navigation and in grid clicks. Load
                ' uses "OOWNCODE" by name, so the two agree only while that is column 0.
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString, Nothing)
            End If
            grVwfamily.OptionsBehavior.Editable = False
            grVwldsegmentinformation.OptionsBehavior.Editable = False
        Catch ex As Exception
            Dim ex1 = ex
            CatchOperations(ex1, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the DP ID combo from a query over a linked database, in ascending DP ID order. The
    ''' Items list is cleared so that only the bound DataSource supplies entries.
    ''' </summary>
    Sub FillDPID()
        Try
            ccboDPID.Properties.Items.Clear()
            Dim lcSql As String
            lcSql = " select  tblcompanymaster.NDPID as NDPID from dpcdsl.tblcompanymaster@cmcdsllink order by ndpid  "
            ccboDPID.Properties.DataSource = GetDataTable(lcSql)

        Catch ex As Exception
            Dim ex1 = ex
            CatchOperations(ex1, Me)
        End Try
    End Sub
    Private Sub leldfirmname_KeyDown(sender As Object, e As KeyEventArgs) Handles leldfirmname.KeyDown, ctxtfamilyname.KeyDown, ctxtfamilycode.KeyDown, lebranchcode.KeyDown, chkinstitution.KeyDown, ctxtfamilyomgeoacronym.KeyDown, ctxtfamilyinterestac.KeyDown, ctxtfamilycountry.KeyDown, ctxtfamilystate.KeyDown, ntxtfamilypin.KeyDown, ctxtfamilycity.KeyDown, ctxtfamilyadd3.KeyDown, ctxtfamilyadd2.KeyDown, ctxtfamilyadd1.KeyDown, chkSaveToNSDL.KeyDown, ccboDPID.KeyDown, chkSaveToCDSL.KeyDown, ctxtEmailID.KeyDown, ctxtfamilymobile.KeyDown, chkapplychanges.KeyDown
        ' Only F1 is acted on; any other key passes through untouched.
        If (e.KeyCode = Keys.F1) Then
            ' Each field opens its own topic in ZENSATRO.chm, which must sit beside the executable.
            ' Cases must match the control names, because the Handles list and this Select are
            ' kept separately.
            Select Case sender.name
                ' Because of Option Compare Text, these name matches ignore case. A control named
                ' in the Handles list without a matching Case gets no help.
                Case "leldfirmname"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2839")
                Case "ctxtfamilycode"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2840")
                Case "lebranchcode"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2841")
                Case "ctxtfamilyname"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2842")
                Case "chkapplychanges"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2843")
                Case "ctxtfamilyadd1"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2844")
                Case "ctxtfamilyadd2"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2845")
                Case "ctxtfamilyadd3"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2846")
                Case "ctxtfamilycity"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2847")
                Case "ntxtfamilypin"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2848")
                Case "ctxtfamilystate"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2849")
                Case "ctxtfamilycountry"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2850")
                Case "ctxtfamilymobile"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2851")
                Case "chkinstitution"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2852")
                Case "ctxtfamilyomgeoacronym"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2853")
                Case "ctxtfamilyinterestac"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2854")
                Case "chkSaveToCDSL"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2855")
                Case "chkSaveToNSDL"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2856")
                Case "ccboDPID"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2857")
                Case "ctxtEmailID"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2858")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Closing is always cancelled unless IsExiting is already set. The window's close button
    ''' therefore leaves the form open, and only code that sets IsExiting first can close it.
    ''' </summary>
    Private Sub frmLDfamilymaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Not IsExiting Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Character filter for the free-text fields. The rule applied comes from each editor's
    ''' Properties.Tag, read late-bound from sender, so every control listed must be an editor that
    ''' exposes Properties.
    ''' </summary>
    Private Sub ctxtfamilycode_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtfamilyname.KeyPress, ctxtfamilycode.KeyPress, ctxtfamilyadd1.KeyPress, ctxtfamilyadd2.KeyPress, ctxtfamilyadd3.KeyPress, ctxtfamilycity.KeyPress, ctxtfamilystate.KeyPress, ctxtfamilycountry.KeyPress, ctxtfamilyomgeoacronym.KeyPress, ctxtfamilyinterestac.KeyPress, ctxtEmailID.KeyPress
        Try
            Dim lcRtn As Boolean
            Dim vldRule As New clsValidate.CustomValidationRule
            lcRtn = vldRule.Validate(sender, e.KeyChar, sender.Properties.Tag, " Validation", False)
            If lcRtn = False Then
                ' Replacing the character with ChrW(0) drops the keystroke, so nothing reaches the
                ' field.
                e.KeyChar = ChrW(0)
                Exit Sub
            End If
        Catch ex As Exception
            Dim ex1 = ex
            CatchOperations(ex1, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Digits-only filter for the mobile and PIN fields. A rejected key is discarded through
    ''' e.Handled, and a tooltip explains why, to the left of the field.
    ''' </summary>
    Private Sub ntxtfamilypin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtfamilymobile.KeyPress, ntxtfamilypin.KeyPress
        Try
            Dim moValidate As New clsValidate
            If Not moValidate.ValidateNumber(e, False, True) Then
                e.Handled = True
                moccmToolTip.ShowToolTip(sender, "Only numbers allowed.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            End If
            moValidate = Nothing
        Catch ex As Exception
            Dim ex1 = ex
            CatchOperations(ex1, Me)
        End Try
    End Sub

    Private Sub frmLDfamilymaster_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Escape asks for confirmation before clearing, because clearing discards whatever
                ' is on screen, including an unsaved add or edit.
                If DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Clearform()
                End If
            End If

            ' P and N step to the previous or next record only when the form is neither adding nor
            ' editing, so a half-entered record is not replaced.
            If Not mcUact = "I" And Not mcUact = "U" Then
                If e.KeyCode = Keys.P Then
                    Me.DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    Me.DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
                End If
            End If

            ' The form-level F1 opens one general topic. Per-field topics come from the controls'
            ' own KeyDown handler.
            If e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "3047")
            End If
        Catch ex As Exception
            Dim ex1 = ex
            CatchOperations(ex1, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the form once. The order matters: build the toolbar, load the record list and DP
    ''' IDs, show the first record, then lock the grids and set the tool states.
    ''' </summary>
    Private Sub frmLDfamilymaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Try
            Dim lcToolList As New ArrayList
            With lcToolList
                ' Each entry is a caption, with & marking the access key, followed by "$" and a
                ' number, in the form LD_ToolBar takes.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Exce&l$7")
                .Add("&Find$4")
                .Add("&Browse$5")
                .Add("E&xit$6")
            End With
            Call moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar2, lcToolList)


            FillDNFillDisplay()
            FillDPID()

            If moDataTable.Rows.Count > 0 Then
                ' Shows the first record only when the list has rows. An empty table leaves the
                ' controls blank.
                DisplayRecords(moDataTable.Rows(0)("OOWNCODE").ToString, Nothing)
            End If

            grVwfamily.ColumnPanelRowHeight = 30
            grVwfamily.OptionsBehavior.Editable = False
            grVwldsegmentinformation.OptionsBehavior.Editable = False

            ' Save starts disabled; Add or Edit must enable it. Each tool's hint is set to its
            ' name, which gives it a tooltip.
            For Each tool In brMainMenu.Items
                If tool.name = "Save" Then
                    tool.enabled = False
                Else
                    tool.enabled = True
                End If

                tool.hint = tool.name
            Next

        Catch ex As Exception
            Dim ex1 = ex
            CatchOperations(ex1, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Works out the target index from the navigator's current position and the button pressed.
    ''' Other button types keep the current index, so that record is simply shown again.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim i As Integer
        Try
            grVwfamily.OptionsSelection.MultiSelect = False
            i = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    i = 0
                Case "Last"
                    i = moDataTable.Rows.Count - 1
                Case "Next"
                    i = i + 1
                Case "Prev"
                    i = i - 1
            End Select
            ' Out-of-range targets are ignored. With 5 rows at position 4, Next gives 5, which
            ' fails 5 <= 4, so nothing changes. On an empty table, Last gives -1 and is skipped
            ' the same way.
            If i >= 0 And i <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows(i).Item(0).ToString, Nothing)
            End If
        Catch ex As Exception
            Dim ex1 = ex
            CatchOperations(ex1, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Maps toolbar item names to form events; the event handlers do the actual work. A name that
    ''' matches none of these does nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick

        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If

        Catch ex As Exception
            Dim ex1 = ex
            CatchOperations(ex1, Me)
        End Try
    End Sub


    ''' <summary>
    ''' During an add or edit, a change to a row's CFLAG cell can be copied down the segment grid.
    ''' It applies only once a firm is chosen and only to rows with an exchange set.
    ''' </summary>
    Private Sub grVwldsegmentinformation_CellValueChanging(sender As Object, e As CellValueChangedEventArgs) Handles grVwldsegmentinformation.CellValueChanging
        If mcUact = "" Then Exit Sub
        Dim lnI As Integer = 0, lndiv As Integer = 0

        Dim lcVal = ""

        Try
            If mcUact = "" Then
                Exit Sub
            End If

            If e.Column.FieldName <> "CFLAG" Then
                Exit Sub
            End If

            If leldfirmname.EditValue.ToString().Trim <> "" Then
                lnI = e.RowHandle
                ' A negative handle, as a new-item row has, is treated as row 0.
                If lnI < 0 Then lnI = 0

                If grVwldsegmentinformation.GetRowCellValue(lnI, "CEXCHANGE").ToString.Trim <> "" Then
                    lcVal = CType(e.Value, String)
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Mark this to all?", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        ' Only rows below the edited one change. For example, editing row 2 of 6
                        ' updates rows 3 to 5 and leaves rows 0 and 1 as they were.
                        For lndiv = lnI + 1 To grVwldsegmentinformation.RowCount - 1
                            If grVwldsegmentinformation.GetRowCellValue(lndiv, "CEXCHANGE").ToString.Trim <> "" Then
                                ' Only the first character of the new value is written, and rows
                                ' with a blank CEXCHANGE are skipped.
                                grVwldsegmentinformation.SetRowCellValue(lndiv, "CFLAG", lcVal.ToString.Substring(0, 1))
                            End If
                        Next
                    End If
                End If

            End If
        Catch ex As Exception
            Dim ex1 = ex
            CatchOperations(ex1, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a family row while browsing moves the navigator there and shows that record. Clicks
    ''' are ignored during an add or edit.
    ''' </summary>
    Private Sub grVwfamily_Click(sender As Object, e As EventArgs) Handles grVwfamily.Click
        Dim indx As Integer
        Try
            If mcUact = "I" Or mcUact = "U" Then Exit Sub
            indx = grVwfamily.GetFocusedDataSourceRowIndex
            ' GetFocusedDataSourceRowIndex gives a negative value when no data row is focused, and
            ' the check skips that case. The index is used directly on moDataTable, so the grid's
            ' rows must line up with that table.
            If indx >= 0 Then
                DNFillDisplay.Position = grVwfamily.GetFocusedDataSourceRowIndex
                DisplayRecords(moDataTable.Rows(indx).Item(0).ToString, Nothing)
            End If
        Catch ex As Exception
            Dim ex1 = ex
            CatchOperations(ex1, Me)
        End Try
    End Sub

    Private Sub leldfirmname_HandleCreated(sender As Object, e As EventArgs) Handles leldfirmname.HandleCreated
        Dim lcSQL As String = "", lcRep As String = ""
        Try
            ' The firm lookup is filled only on the first handle creation. If the handle is
            ' recreated, the DataSource check prevents a second query and duplicate lookup
            ' columns.
            If leldfirmname.Properties.DataSource Is Nothing Then
                lcSQL &= "Select  ldbo.tblfirmcreation.CFIRMNAME as ""CFIRMNAME"" ,ldbo.tblfirmcreation.CUSERFIRMCODE as ""CFIRMNUMBER"" from ldbo.tblfirmcreation@cmldlink "
                lcSQL &= "order by ldbo.tblfirmcreation.CFIRMNAME "

                With leldfirmname.Properties
                    ' The firm list comes from a linked database and is ordered by firm name.
                    .DataSource = LD_DataTable(lcSQL, gcUserId, gcUserPass, gcDataString(0), lcRep).DefaultView
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' Firms are picked by typing with autocomplete, without a dropdown. The hidden
                    ' firm-code column is the stored value, while the name is what the user sees.
                    .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .ShowPopupShadow = False
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNAME", 20, "Firm Name"))
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNUMBER", 10, "Firm Code"))
                    .DisplayMember = "CFIRMNAME"
                    .ValueMember = "CFIRMNUMBER"
                    .Columns("CFIRMNUMBER").Visible = False
                End With
            End If

            Exit Sub
        Catch ex As Exception
            Dim ex1 = ex
            CatchOperations(ex1, Me)
        End Try
    End Sub
End Class
