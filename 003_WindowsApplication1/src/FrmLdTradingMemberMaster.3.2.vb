' Runs the trading member master screen. It loads firms, exchange codes and member records into
' DevExpress grids, lookups and a navigator, and sends each toolbar click to the matching add,
' edit, delete, save, browse, find, Excel or exit routine. The mode flag mcuact is the shared
' state. "I" and "U" turn on the blank-field checks and the replacement-code lookups; any other
' value lets grid and navigator moves reload the shown record through DisplayRecord and
' GetFirmNumberGrid. Picking firms moves focus to the exchange lookup, and that lookup reloads its
' codes for those firms when it gains focus. Option Compare Text makes every string test in the
' file case-insensitive, so a mode of "i" also counts as insert.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars

Partial Public Class FrmLdTradingMemberMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' This applies only in add or edit mode, where a blank replacement code blocks leaving
    ''' the field. cTxtReplaceClientCode_Validating below also handles the same
    ''' event.
    ''' </summary>
    Private Sub cTxtReplaceClientCode_Properties_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtReplaceClientCode.Validating
        Try
            If (mcuact = "I" Or mcuact = "U") AndAlso cTxtReplaceClientCode.Text = "" Then
                moccmTooltip.ShowToolTip(cTxtReplaceClientCode, "Replacement Code cannot be left Blank ", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Checks each typed character against the rule held in the editor's Tag. A rejected key is
    ''' replaced with the null character, so it never reaches the text.
    ''' </summary>
    Private Sub cTxtTMClientCode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtTMClientCode.KeyPress
        Try
            Dim mbvalidated As Boolean
            Dim Validator = New clsValidate.CustomValidationRule
            ' sender is late-bound here, so the Properties.Tag lookup is resolved at run time
            ' against the DevExpress editor.
            mbvalidated = Validator.Validate(Me, e.KeyChar, sender.properties.tag, "Validating", False)
            If mbvalidated = False Then e.KeyChar = Chr(0)
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FrmLdTradingMemberMaster_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Cancels every close request while mbclose is False, so the window can only be
            ' dismissed by code that sets mbclose first.
            If mbclose = False Then e.Cancel = True
        Catch ex As Exception
            Call CatchOperations(ex, Nothing)
        End Try
    End Sub
    Private Sub FrmLdTradingMemberMaster_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape asks for confirmation before OnRefresh; answering No leaves the form
            ' unchanged.
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Do You want to refresh ", "ZENSATRO -Trading Member Master", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    OnRefresh()
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Order matters here. The toolbar and disabled editors are set up first, then the navigator
    ''' table is filled. That table must hold rows before its first row can be displayed and that
    ''' member's firms ticked in the firm grid.
    ''' </summary>
    Private Sub FrmTradingMemberMaster_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Left = 0
            Me.Top = 0
            ' Each toolbar entry is a caption and a number joined by "$", with "&" marking the
            ' access key; the list goes to LD_ToolBar to build the bar.
            Dim lstarray As System.Collections.ArrayList = New System.Collections.ArrayList
            With lstarray
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            WaitForm.Instance("Loading...", Nothing) = False
            Call moCommonFunction.LD_EnableChange(Me, False)
            Call moldToolBar.LD_ToolBar(Me, LDBarManager, MainBar, lstarray)
            Call moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            ' No firm is chosen yet when this runs, so the exchange lookup is filled without a
            ' firm filter.
            Call GetExchangeCode()
            Call GetDNFillDisplay()
            ' Both row-count guards skip loading a record on an empty table, leaving the editors
            ' blank.
            If moDtDataNavigtor.Rows.Count > 0 Then
                Call Me.DisplayRecord(moDtDataNavigtor.Rows(0)("CTMCLICODE").ToString())
            End If
            Call GetAllFirmNumber()
            If moDtDataNavigtor.Rows.Count > 0 Then
                Call GetFirmNumberGrid(moDtDataNavigtor.Rows(0)("CTMCLICODE").ToString())
            End If
            Call GetGridDetail()
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Selects and focuses the first member row as soon as the grid control loads.
    ''' </summary>
    Private Sub grConTradingMember_Load(sender As Object, e As System.EventArgs) Handles grConTradingMember.Load
        grVwTradingMember.SelectRow(0)
        grConTradingMember.Focus()
    End Sub
    ''' <summary>
    ''' Works out the target row from the navigator's current Position and the button pressed. With
    ''' Position 3 and four rows, Next gives 4, which fails the range test, so nothing is reloaded.
    ''' Prev at Position 0 gives -1 and is ignored the same way.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            Dim lniCounter As Integer = dnFillDisplay.Position
            If e.Button.ButtonType = NavigatorButtonType.Next Then
                lniCounter = lniCounter + 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.Prev Then
                lniCounter = lniCounter - 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.First Then
                lniCounter = 0
            ElseIf e.Button.ButtonType = NavigatorButtonType.Last Then
                lniCounter = moDtDataNavigtor.Rows.Count - 1
            End If
            ' Other button types leave the counter at the current position, so those clicks
            ' redisplay the current row.
            If lniCounter >= 0 And lniCounter < moDtDataNavigtor.Rows.Count Then
                Call Me.DisplayRecord(moDtDataNavigtor.Rows(lniCounter)("CTMCLICODE").ToString())
                Call GetFirmNumberGrid(moDtDataNavigtor.Rows(lniCounter)("CTMCLICODE").ToString())
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub grVwTradingMember_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwTradingMember.FocusedRowChanged
        Try
            ' Row changes are ignored while adding or editing, so moving in the grid cannot
            ' overwrite fields being entered.
            If mcuact <> "I" And mcuact <> "U" Then
                If grVwTradingMember.RowCount > 0 Then
                    ' A blank client code in the focused row skips the reload. This grid reads
                    ' column CTMClientCode, while the navigator table uses CTMCLICODE.
                    If grVwTradingMember.GetFocusedRowCellValue("CTMClientCode") <> Nothing Then
                        Call Me.DisplayRecord(grVwTradingMember.GetFocusedRowCellValue("CTMClientCode").ToString)
                        Call GetFirmNumberGrid(grVwTradingMember.GetFocusedRowCellValue("CTMClientCode").ToString)
                    End If
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub LDBarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            ' Dispatches on the bar item's Name. Option Compare Text makes the match
            ' case-insensitive, and names not listed here do nothing.
            If e.Item.Name = "Add" Then
                Call OnAdd()
            ElseIf e.Item.Name = "Edit" Then
                Call OnEdit()
            ElseIf e.Item.Name = "Delete" Then
                Call OnDelete()
            ElseIf e.Item.Name = "Save" Then
                Call OnSave("Saving...")
            ElseIf e.Item.Name = "Browse" Then
                Call OnBrowse()
            ElseIf e.Item.Name = "Find" Then
                Call OnFind()
            ElseIf e.Item.Name = "Excel" Then
                Call OnExcel()
            ElseIf e.Item.Name = "Exit" Then
                Call OnClose()
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ChkCmbFirm_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles ChkCmbFirm.KeyDown
        ' Space opens the firm check list so it can be used from the keyboard.
        If e.KeyCode = Keys.Space Then
            ChkCmbFirm.ShowPopup()
        End If
    End Sub
    ''' <summary>
    ''' Reloads the exchange codes each time the lookup gains focus, so they follow the firms chosen
    ''' just before.
    ''' </summary>
    Private Sub leexchange_GotFocus(sender As System.Object, e As System.EventArgs) Handles leexchange.GotFocus
        Call GetExchangeCode()
    End Sub
    Private Sub ChkCmbFirm_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles ChkCmbFirm.EditValueChanged
        ' Moving focus here fires leexchange_GotFocus, which refilters the exchange codes for the
        ' new firm choice.
        leexchange.Focus()
    End Sub
    ''' <summary>
    ''' In add or edit mode, an empty firm choice cancels validation and shows a tooltip, which
    ''' keeps focus on the control until a firm is picked.
    ''' </summary>
    Private Sub ChkCmbFirm_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ChkCmbFirm.Validating
        Try
            If mcuact = "I" Or mcuact = "U" Then
                If ChkCmbFirm.EditValue = "" Then
                    moccmTooltip.ShowToolTip(ChkCmbFirm, "Firm cannot be left Blank ", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Nothing)
        End Try
    End Sub
    Private Sub leexchange_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leexchange.Validating
        Try
            If mcuact = "I" Or mcuact = "U" Then
                If leexchange.EditValue = "" Then
                    moccmTooltip.ShowToolTip(leexchange, "Exchange cannot be left Blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Nothing)
        End Try
    End Sub
    Private Sub cTxtTradingMember_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtTradingMember.Validating
        Try
            If mcuact = "I" Or mcuact = "U" Then
                If cTxtTradingMember.Text = "" Then
                    moccmTooltip.ShowToolTip(cTxtTradingMember, "Trading Member cannot be left Blank.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Nothing)
        End Try
    End Sub
    Private Sub cTxtTMClientCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtTMClientCode.Validating
        Try
            If mcuact = "I" Or mcuact = "U" Then
                If cTxtTMClientCode.Text = "" Then
                    moccmTooltip.ShowToolTip(cTxtTMClientCode, "TM Client Code cannot be left Blank.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Runs alongside the blank check for the same control. It only acts on non-empty text and
    ''' warns when no client with this code exists for the relevant firms. It never cancels, so
    ''' focus can still leave after the message.
    ''' </summary>
    Private Sub cTxtReplaceClientCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtReplaceClientCode.Validating
        Try
            If mcuact = "I" Or mcuact = "U" Then
                If cTxtReplaceClientCode.Text <> "" Then
                    Dim lcquery As String = ""
                    Dim lcerrmsg As String = ""
                    Dim lodt As New DataTable
                    Dim lobjSearch As New frmCommonSearch
                    grVwFirm.FocusedRowHandle = grVwFirm.RowCount
                    Dim lcFirmNumber As String = ""
                    ' Builds a comma-separated list of firm numbers whose Select cell is 1, such
                    ' as "10,20,", for use in edit mode.
                    For liCnt As Integer = 0 To grVwFirm.RowCount - 1
                        If grVwFirm.GetRowCellValue(liCnt, "Select") = 1 Then
                            lcFirmNumber += grVwFirm.GetRowCellValue(liCnt, "FirmNumber").ToString() & ","
                        End If
                    Next
                    ' Single quotes in the typed code are doubled so the value stays inside its
                    ' SQL string literal.
                    lcquery += " select ldfibs.oowncode as ""ClientCode"",ldfibs.fibsacct as ""ClientName"" from ldfibs@cmldlink where ldfibs.oowncode = '" + cTxtReplaceClientCode.Text.Replace("'", "''") + "'"
                    If mcuact = "I" Then
                        ' In insert mode the firms come from mcFirm. A value "10, 20" becomes
                        ' ('10','20') because each ", " separator is turned into "','".
                        lcquery += " and ldfibs.firmnumber in  " & String.Format("('{0}')", mcFirm.ToString().Replace("'", "''").Replace(", ", "','"))
                    ElseIf mcuact = "U" Then
                        ' In edit mode the ticked grid firms are used instead, with the trailing
                        ' comma removed first.
                        lcquery += " and ldfibs.firmnumber in  " & String.Format("('{0}')", lcFirmNumber.Substring(0, lcFirmNumber.Length - 1).Replace("'", "''"))
                    End If
                    lodt = ModDataCall.LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcerrmsg)
                    If lodt.Rows.Count = 0 Then
                        XtraMessageBox.Show("Replace Client Code Does not exist", "ZENSATRO - Trading Member Master")
                    End If
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' F2 opens a search over client codes and names restricted to the same firms as the validation
    ''' query; outside add or edit mode no firm filter is added.
    ''' </summary>
    Private Sub cTxtReplaceClientCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cTxtReplaceClientCode.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                Dim lcquery As String = ""
                Dim lcerrmsg As String = ""
                Dim lodt As New DataTable
                Dim lobjSearch As New frmCommonSearch
                Dim lcFirmNumber As String = ""
                For liCnt As Integer = 0 To grVwFirm.RowCount - 1
                    If grVwFirm.GetRowCellValue(liCnt, "Select") = 1 Then
                        lcFirmNumber += grVwFirm.GetRowCellValue(liCnt, "FirmNumber").ToString() & ","
                    End If
                Next
                lcquery += " select ldfibs.oowncode as ""ClientCode"",ldfibs.fibsacct as ""ClientName"" from ldfibs@cmldlink"
                If mcuact = "I" Then
                    lcquery += " where ldfibs.firmnumber in  " & String.Format("('{0}')", mcFirm.ToString().Replace("'", "''").Replace(", ", "','"))
                ElseIf mcuact = "U" Then
                    lcquery += " where ldfibs.firmnumber in  " & String.Format("('{0}')", lcFirmNumber.Substring(0, lcFirmNumber.Length - 1).Replace("'", "''"))
                End If
                lodt = ModDataCall.LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcerrmsg)
                With lobjSearch
                    .pcSearchFormCap = " Search : Trading Member Master "
                    ' Search fields are pairs separated by ¥, and each pair gives a display
                    ' caption and its source column separated by §.
                    .SearchFiledsList = "ClientCode§ldfibs.oowncode¥ClientName§ldfibs.fibsacct"
                    .SearchSQL = lcquery
                    .ShowDialog()
                End With
                Dim lcDRFIBS() As String
                ' The picked result comes back as code and name separated by ¥. An empty return
                ' means the search was closed without a choice, and the fields are left as they
                ' were.
                lcDRFIBS = Split(lobjSearch.pcSearchRetString, "¥")
                If lobjSearch.pcSearchRetString <> "" Then
                    cTxtReplaceClientCode.Text = lcDRFIBS(0)
                    cTxtReplaceClientName.Text = lcDRFIBS(1)
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub leexchange_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles leexchange.KeyDown
        If e.KeyCode = Keys.Space Then
            leexchange.ShowPopup()
        End If
    End Sub
    ''' <summary>
    ''' In view mode only, focusing a ticked firm row redisplays the current member and shows that
    ''' firm's name in the firm box.
    ''' </summary>
    Private Sub grVwFirm_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwFirm.FocusedRowChanged
        Try
            If mcuact <> "I" And mcuact <> "U" Then
                If grVwFirm.RowCount > 0 Then
                    If grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, "Select") = "1" Then
                        Call Me.DisplayRecord(cTxtTMClientCode.Text)
                        ChkCmbFirm.Text = grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, "Firm")
                    End If
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub GetExchangeCode()
        Try
            Dim lcQuery As String = ""
            lcQuery += " select allexch.code as ""ExCode"" from ldbo.allexch@cmldlink  "
            ' Without a firm choice all exchange codes are listed; group by removes duplicates
            ' across firms.
            If ChkCmbFirm.EditValue <> "" Then
                ' Turns the check list value into an IN list. "10, 20" becomes "10,20", is wrapped
                ' as ('10,20'), and each comma then becomes "','", giving ('10','20').
                lcQuery += " where allexch.firmnumber in " & String.Format("('{0}')", CStr(ChkCmbFirm.EditValue).Replace("'", "''").Replace(", ", ",")).Replace(",", "','")
            End If
            lcQuery += " group by allexch.code "
            With leexchange
                .Properties.DataSource = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), 1)
                .Properties.DisplayMember = "ExCode"
                .Properties.ValueMember = "ExCode"
            End With
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the firm table twice into separate DataTables. The grid's table carries the Select
    ''' ticks, and the check combo gets its own copy, so ticking grid rows does not touch the
    ''' combo's source.
    ''' </summary>
    Private Sub GetAllFirmNumber()
        Dim lcquery As String
        Dim lcerrmsg As String
        Try
            lcquery = ""
            lcerrmsg = ""
            lcquery = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            moAllFirm = ModDataCall.LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcerrmsg)
            grConFirm.DataSource = moAllFirm
            With ChkCmbFirm
                .Properties.DataSource = ModDataCall.LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcerrmsg)
                .Properties.DisplayMember = "Firm"
                .Properties.ValueMember = "FirmNumber"
            End With
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the firm grid from the full list with every Select set to 0, which clears the
    ''' previous member's ticks. It then ticks the firms linked to TMCode, optionally narrowed to
    ''' one Firm. With firms 10, 20 and 30 and a member linked only to 20, just row 20 ends up
    ''' ticked.
    ''' </summary>
    Private Sub GetFirmNumberGrid(ByVal TMCode As String, Optional ByVal Firm As String = Nothing)
        Try
            Dim lcquery, lcFilter, lcerrmsg As String
            lcquery = ""
            lcerrmsg = ""
            lcquery = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            moAllFirm = ModDataCall.LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcerrmsg)
            grConFirm.DataSource = moAllFirm
            ' An empty TMCode leaves every firm unticked and the firm box unchanged.
            If TMCode <> "" Then
                lcFilter = "" : lcerrmsg = ""
                lcFilter = " select distinct 0  as ""Select"", tbltradingmembermaster.cfirmnumber  as ""FirmNumber"", tblfirmcreation.cfirmname as ""Firm""  from ldbo.tbltradingmembermaster@cmldlink, ldbo.tblfirmcreation@cmldlink where tbltradingmembermaster.cfirmnumber = tblfirmcreation.cuserfirmcode and tbltradingmembermaster.ctmclicode= '" & TMCode.Replace("'", "''") & "' "
                If Firm <> "" Then
                    lcFilter += " and tbltradingmembermaster.cfirmnumber = '" & Firm.Replace("'", "''") & "'"
                End If
                moDTFirmNumber = ModDataCall.LD_DataTable(lcFilter, gcUserId, gcUserPass, gcDataString(0), lcerrmsg)
                If moDTFirmNumber IsNot Nothing Then
                    If moDTFirmNumber.Rows.Count > 0 Then
                        For liCount = 0 To moDTFirmNumber.Rows.Count
                            ' Maps the decimal 1 and 0 stored in Select to checked and unchecked,
                            ' and shows null or grayed values as unchecked.
                            With RepositoryItemCheckEdit1
                                .ValueChecked = 1D
                                .ValueUnchecked = 0D
                                .ValueGrayed = 0D
                                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                                .NullText = 0D
                            End With
                            ' Joins all firms to the member's firms on FirmNumber and keeps the
                            ' rows from the full list, so the ticks land in the table bound to the
                            ' grid.
                            Dim result = From p As DataRow In moAllFirm.Rows Join q In moDTFirmNumber.AsEnumerable() On p("FirmNumber") Equals q("FirmNumber") Select p
                            For Each row As DataRow In result.ToList
                                row("Select") = 1
                            Next
                            grConFirm.DataSource = moAllFirm
                            grVwFirm.Columns("Select").ColumnEdit = RepositoryItemCheckEdit1
                        Next
                        ' The firm box shows the name of the first linked firm returned by the
                        ' query.
                        ChkCmbFirm.Text = moDTFirmNumber.Rows(0)("Firm").ToString.Trim
                    End If
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
End Class
