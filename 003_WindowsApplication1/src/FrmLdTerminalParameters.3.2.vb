' Maintains terminal parameter records for a terminal code, exchange and one or more firms.
' Toolbar clicks are turned into form events, and the save event checks the required fields before
' handing off to GetProcedure. Load builds the toolbar, fills the exchange, navigator and grid
' data, and shows the first record. Navigator buttons, grid focus and firm-grid focus each feed
' DisplayRecords, while Validating handlers check entries against the database. The handlers share
' moDtDataNavigator, moAllFirm and mcuact, and Option Compare Text makes every string comparison
' here ignore case.
Option Compare Text

Imports WindowsApplication1.clsValidate
Imports System.Data.OleDb
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.ComponentModel

Partial Public Class FrmLdTerminalParameters
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Asks for confirmation first; a No answer leaves the form untouched. The six required fields
    ''' are then checked in order, and the first blank one gets a tooltip and ends the save, so only
    ''' one problem is reported per attempt.
    ''' </summary>
    Private Sub FrmLdTerminalParameters_frmSave() Handles Me.frmSave
        Try
            If XtraMessageBox.Show("Do You want to Save this Record", "Save", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                If LeExchange.Text = "" Then
                    moccmToolTip.ShowToolTip(LeExchange, "Exchange cannot be left Blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If

                If cTxtTerminalNo.Text = "" Then
                    moccmToolTip.ShowToolTip(cTxtTerminalNo, "Terminal Code cannot be left blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If

                If cTxtIncludeExcludeCode.Text = "" Then
                    moccmToolTip.ShowToolTip(cTxtIncludeExcludeCode, "Include/Exclude cannot be left Blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If


                If cTxtJobbingClient.Text = "" Then
                    moccmToolTip.ShowToolTip(cTxtJobbingClient, "Terminal Details not Provided", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If


                If cTxtDeliveryCode.Text = "" Then
                    moccmToolTip.ShowToolTip(cTxtDeliveryCode, "Terminal Details not Provided", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If

                If LeProductCategory.Text = "" Then
                    moccmToolTip.ShowToolTip(LeProductCategory, "Product Description cannot be left blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If

                ' The wait form is still showing when GetProcedure is entered; this handler never
                ' turns it off.
                WaitForm.Instance("Saving...", Me) = True
                GetProcedure()
            End If
        Catch Ex As Exception
            ' Errors from the dialog, the checks or the save itself all end up in CatchOperations.
            CatchOperations(Ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reaches the form even when a child control has focus, because Load sets KeyPreview;
    ''' answering No leaves the current entries in place.
    ''' </summary>
    Private Sub FrmLdTerminalParameters_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If XtraMessageBox.Show("Do You want to Refresh .", "Refresh", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                getRefresh()

            End If
        End If
    End Sub

    Private Sub FrmLdTerminalParameters_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.KeyPreview = True
            Me.Left = 0
            Me.Top = 0
            ' Each entry joins a caption, where & marks the access key, to a number after $;
            ' LD_ToolBar receives the list exactly as built.
            Dim ArrButtonName As New ArrayList
            ArrButtonName.Add("&Add$0")
            ArrButtonName.Add("&Edit$1")
            ArrButtonName.Add("&Delete$2")
            ArrButtonName.Add("&Save$3")
            ArrButtonName.Add("Ex&cel$4")
            ArrButtonName.Add("&Find$5")
            ArrButtonName.Add("&Browse$6")
            ArrButtonName.Add("E&xit$7")
            moldToolBar.LD_ToolBar(Me, LDBarManager, Bar1, ArrButtonName)
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            ' The navigator table must be filled before the row count check below reads it, and
            ' the grid before DisplayRecords has anything to match.
            GetExchange()
            GetDataNavigator()
            GetGridDetails()
            ' Rows(0) needs the navigator table to hold at least one row, so the first record is
            ' shown only when one exists.
            If moDtDataNavigator.Rows.Count > 0 Then
                DisplayRecords(moDtDataNavigator.Rows(0)("firmnumber"), moDtDataNavigator.Rows(0)("termin"))
            End If
            moldCommonFunction.LD_EnableChange(Me, False)

            GrConFirmNumber.Focus()
            ' Position 0 matches the first navigator record shown above.
            GetFirmNumberGrid(0)
            ' The Select and Firm columns start locked; GrVwFirmNumber_LostFocus unlocks Select
            ' again when no firm is ticked.
            GrVwFirmNumber.Columns("Select").OptionsColumn.AllowEdit = False
            GrVwFirmNumber.Columns("Firm").OptionsColumn.AllowEdit = False

            ' Clears the Loading wait form once setup has finished.
            WaitForm.Instance("Loading...", Nothing) = False
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    Private Sub LeProductCategory_GotFocus(sender As Object, e As EventArgs) Handles LeProductCategory.GotFocus
        ' The category list is reloaded each time the lookup gets focus rather than once at load.
        GetProductCategory()
    End Sub

    ''' <summary>
    ''' Item names are matched to form events; because of Option Compare Text, "save" and "Save"
    ''' both match, and a name outside the eight listed does nothing.
    ''' </summary>
    Private Sub LDBarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The target row comes from the navigator's current position: First gives 0, Next adds 1, Prev
    ''' subtracts 1, Last gives the last index, and any other button keeps the position. Example: at
    ''' position 2 of 3 rows, Next gives 3, which fails the range test so the display stays, yet
    ''' GetFirmNumberGrid is still called with 3.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            Dim lnPosition As Integer
            lnPosition = dnFillDisplay.Position
            If e.Button.ButtonType = NavigatorButtonType.First Then
                lnPosition = 0
            ElseIf e.Button.ButtonType = NavigatorButtonType.Next Then
                lnPosition = lnPosition + 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.Prev Then
                lnPosition = lnPosition - 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.Last Then
                lnPosition = moDtDataNavigator.Rows.Count - 1
            End If
            If lnPosition >= 0 And lnPosition < moDtDataNavigator.Rows.Count Then
                DisplayRecords(moDtDataNavigator.Rows(lnPosition)("firmnumber"), moDtDataNavigator.Rows(lnPosition)("termin"))
            End If
            GetFirmNumberGrid(lnPosition)

        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' RowIndex is a String holding the handle, so the comparison with 0 below converts it back to
    ''' a number.
    ''' </summary>
    Private Sub grVwTerminalParam_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grVwTerminalParam.FocusedRowChanged
        Try
            Dim RowIndex As String
            ' The handle is the focused grid row, and it is negative when no data row has focus.
            RowIndex = grVwTerminalParam.FocusedRowHandle


            If RowIndex >= 0 Then
                DisplayRecords(grVwTerminalParam.GetRowCellValue(RowIndex, "Firm Number"), grVwTerminalParam.GetRowCellValue(RowIndex, "Terminal Code"))
            End If

        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' A blank terminal keeps focus in the box. Otherwise the ticked firms are collected into a
    ''' quoted list, and the database is asked whether this terminal already exists on the chosen
    ''' exchange for any of those firms.
    ''' </summary>
    Private Sub cTxtTerminalNo_Validating(sender As Object, e As CancelEventArgs) Handles cTxtTerminalNo.Validating
        Try
            If cTxtTerminalNo.Text = "" Then
                moccmToolTip.ShowToolTip(cTxtTerminalNo, "Terminal cannot be left Blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
                Exit Sub
            End If

            Dim FirmNo As String = ""
            For i = 0 To GrVwFirmNumber.RowCount - 1
                ' A Select value of 1 marks a ticked firm.
                If GrVwFirmNumber.GetRowCellValue(i, "Select") = 1 Then
                    ' The grid row is turned into its moAllFirm row, so sorting or filtering the
                    ' grid still picks the ticked firm.
                    FirmNo += Replace(moAllFirm.Rows(GrVwFirmNumber.GetDataSourceRowIndex(i)).Item("FirmNumber").ToString, "'", "''") & ","
                End If
            Next
            ' Example: ticked firms A and B give "A,B," which trims to "A,B" and becomes "A','B";
            ' the query wraps it as ('A','B').
            FirmNo = FirmNo.TrimEnd(CChar(",")).Replace(",", "','")

            Dim lcQuery As String = ""
            Dim lcReturn As String = ""
            Dim moDt As New DataTable

            ' Single quotes in the firm numbers, the exchange and the terminal are doubled, so a
            ' value cannot close the SQL literal early.
            lcQuery = "select distinct termin.termin from termin where termin.firmnumber in ('" & FirmNo & "') and termin.exchange='" & Replace(CStr(LeExchange.EditValue), "'", "''") & "' and termin.termin='" & Replace(cTxtTerminalNo.Text, "'", "''") & "' "
            moDt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcReturn)

            ' A Nothing result gets no message; only a table that has rows reports the duplicate.
            If Not (moDt Is Nothing) Then
                If moDt.Rows.Count > 0 Then
                    moccmToolTip.ShowToolTip(cTxtTerminalNo, "Terminal Code already exsit", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    ' Only a new record is held in the box; in Modify the terminal's own row is found.
                    If mcuact = "I" Then e.Cancel = True
                    cTxtTerminalNo.Focus()
                    Exit Sub
                End If
            End If
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The product client box and the jobbing client box are kept apart. Filling this box disables
    ''' the jobbing client box and enables both character spinners. Clearing it reverses that and
    ''' empties the shown client name.
    ''' </summary>
    Private Sub cTxtProClient_Validating(sender As Object, e As CancelEventArgs) Handles cTxtBlankCode.Validating
        Try
            ' Validating event for Product Client
            ' Description : Disabling  Jobbing Client

            If cTxtBlankCode.Text = "" Then
                cTxtProClientName.Text = ""
                cTxtJobbingClient.Enabled = True ' #5928

                '' #5949
                SPLeftChar.Enabled = False
                SpRightChar.Enabled = False
                '' #End 5949


            Else
                '''''' Begining of #5928 ''''''' 

                cTxtJobbingClient.Enabled = False

                '''''' End of #5928 ''''''' 

                ' #5949
                SPLeftChar.Enabled = True
                SpRightChar.Enabled = True
                ' #End 5949


                Dim moDt As New System.Data.DataTable
                Dim lcReturn As String = ""
                Dim lcQry As String = ""

                lcQry = " select ldfibs.oowncode from Ldfibs@cmldlink where ldfibs.oowncode = '" & Replace(Me.cTxtBlankCode.Text, "'", "''") & "' "

                ' The code is reported missing only when LD_DataTable returns Nothing; what it
                ' returns when no row matches is decided inside LD_DataTable.
                moDt = LD_DataTable(lcQry, gcUserId, gcUserPass, gcDataString(0), lcReturn)

                If moDt Is Nothing Then
                    moccmToolTip.ShowToolTip(cTxtBlankCode, "Client Code Does not Exist.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                    cTxtBlankCode.Focus()
                End If
            End If

        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the product client check: filling the jobbing client disables the product client
    ''' box, clearing it re-enables that box, and a filled code is looked up the same way.
    ''' </summary>
    Private Sub cTxtJobbingClient_Validating(sender As Object, e As CancelEventArgs) Handles cTxtJobbingClient.Validating
        Try

            ' Validating event for Jobbing Client
            ' Description : Disabling Product Client


            '####################### Begining of #5928   #######################

            If cTxtJobbingClient.Text = "" Then
                cTxtJobbingClientName.Text = ""
                cTxtBlankCode.Enabled = True
            Else
                cTxtBlankCode.Enabled = False


                '' End of #5928

                Dim moDt As New System.Data.DataTable
                Dim lcReturn As String = ""
                Dim lcQry As String = ""

                lcQry = " select ldfibs.oowncode from Ldfibs@cmldlink where ldfibs.oowncode = '" & Replace(Me.cTxtJobbingClient.Text, "'", "''") & "' "


                moDt = LD_DataTable(lcQry, gcUserId, gcUserPass, gcDataString(0), lcReturn)
                If moDt Is Nothing Then
                    moccmToolTip.ShowToolTip(cTxtJobbingClient, "Client Code Does not Exist.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                    cTxtJobbingClient.Focus()
                End If
            End If

        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The delivery code and the character appearance choice are usable only while a delete
    ''' character is entered.
    ''' </summary>
    Private Sub cTxtCharacter_Validating(sender As Object, e As CancelEventArgs) Handles cTxtdelCharInCode.Validating
        Try
            ' Validating event for Character
            ' Description : #5878  Enable/Disable  Character appearance & Delivery Code
            ''''''''''''' Beginning of #5878 '''''''''''''

            If cTxtdelCharInCode.Text = "" Then                                 ' If the value is blank
                CmbcharAppearanceIncode.Enabled = False                         ' Disable character appearance in code
                cTxtDeliveryCode.Enabled = False                                ' Disable delivery code
            Else
                CmbcharAppearanceIncode.Enabled = True                          ' Enable character appearance in code
                cTxtDeliveryCode.Enabled = True                                 ' Enable delivery code

            End If

            '''''''''''' End of #5878 '''''''''''''

        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Each key is passed to CustomValidationRule with the control's Properties.Tag as the rule. A
    ''' rejected key is replaced by Chr(0) so it is not inserted. sender is an Object, so Properties
    ''' is resolved at run time.
    ''' </summary>
    Private Sub cTxtTerminalNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtTerminalNo.KeyPress
        Try
            Dim isValid As Boolean
            Dim valRule As New CustomValidationRule
            isValid = valRule.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
            If Not isValid Then
                e.KeyChar = Chr(0)
            End If
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same key filter as the terminal box, driven by this control's own tag.
    ''' </summary>
    Private Sub cTxtIncludeExcludeCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtIncludeExcludeCode.KeyPress
        Try
            Dim isValid As Boolean
            Dim valRule As New CustomValidationRule
            isValid = valRule.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
            If Not isValid Then
                e.KeyChar = Chr(0)
            End If
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same key filter, using the right spinner's tag.
    ''' </summary>
    Private Sub SpRightChar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SpRightChar.KeyPress
        Try
            Dim isValid As Boolean
            Dim valRule As New CustomValidationRule
            isValid = valRule.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
            If Not isValid Then
                e.KeyChar = Chr(0)
            End If
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same key filter, using the left spinner's tag.
    ''' </summary>
    Private Sub SPLeftChar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SPLeftChar.KeyPress
        Try
            Dim isValid As Boolean
            Dim valRule As New CustomValidationRule
            isValid = valRule.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
            If Not isValid Then
                e.KeyChar = Chr(0)

            End If
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    Private Sub cTxtJobbingClient_KeyDown(sender As Object, e As KeyEventArgs) Handles cTxtJobbingClient.KeyDown
        ' F2 passes this control's name to GetClientCode; the delivery and product client boxes do
        ' the same.
        If e.KeyCode = Keys.F2 Then
            GetClientCode(sender.name)
        End If
    End Sub

    Private Sub cTxtDeliveryCode_KeyDown(sender As Object, e As KeyEventArgs) Handles cTxtDeliveryCode.KeyDown
        If e.KeyCode = Keys.F2 Then
            GetClientCode(sender.name)
        End If
    End Sub

    Private Sub cTxtBlankCode_KeyDown(sender As Object, e As KeyEventArgs) Handles cTxtBlankCode.KeyDown
        If e.KeyCode = Keys.F2 Then
            GetClientCode(sender.name)
        End If
    End Sub

    ''' <summary>
    ''' A blank delivery code is allowed and only clears the shown name; a filled one must be found
    ''' in the client lookup or focus stays here.
    ''' </summary>
    Private Sub cTxtDeliveryCode_Validating(sender As Object, e As CancelEventArgs) Handles cTxtDeliveryCode.Validating
        Try
            If cTxtDeliveryCode.Text = "" Then

                cTxtDeliveryClientName.Text = ""
            Else
                Dim moDt As New System.Data.DataTable
                Dim lcReturn As String = ""
                Dim lcQry As String = ""

                lcQry = " select ldfibs.oowncode from Ldfibs@cmldlink where ldfibs.oowncode = '" & Replace(Me.cTxtDeliveryCode.Text, "'", "''") & "' "


                moDt = LD_DataTable(lcQry, gcUserId, gcUserPass, gcDataString(0), lcReturn)
                If moDt Is Nothing Then
                    moccmToolTip.ShowToolTip(cTxtDeliveryCode, "Client Code Does not Exist.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                    cTxtDeliveryCode.Focus()
                    Exit Sub
                End If
            End If
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Cancelling keeps focus on the exchange until a value is chosen.
    ''' </summary>
    Private Sub LeExchange_Validating(sender As Object, e As CancelEventArgs) Handles LeExchange.Validating
        If LeExchange.Text = "" Then
            moccmToolTip.ShowToolTip(LeExchange, "Exchage cannot be left blank.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub GrVwFirmNumber_LostFocus(sender As Object, e As EventArgs) Handles GrVwFirmNumber.LostFocus
        ' Ticks are counted in moAllFirm, the grid's data source, not in the grid view itself.
        Dim moEnum = From x In moAllFirm
                     Where x.Item("Select") = 1
                     Select x
        ' With no ticked firm, focus is sent back to the grid and the Select column is unlocked so
        ' a firm can be ticked.
        If GrVwFirmNumber.RowCount > 0 Then
            If moEnum.Count = 0 Then
                moccmToolTip.ShowToolTip("Select Firm From Firm Grid", GrVwFirmNumber, GrVwFirmNumber.FocusedRowHandle, GrVwFirmNumber.Columns("Select"), SystemIcons.Exclamation.ToBitmap)
                GrVwFirmNumber.Focus()
                GrVwFirmNumber.Columns("Select").OptionsColumn.AllowEdit = True
                Exit Sub
            End If
        End If
        ' Firm names are compared, not row handles. Example: with three firms, leaving the grid
        ' while on the third moves focus to the exchange.
        If GrVwFirmNumber.GetRowCellValue(GrVwFirmNumber.FocusedRowHandle, "Firm") = GrVwFirmNumber.GetRowCellValue(GrVwFirmNumber.RowCount - 1, "Firm") Then
            LeExchange.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Each focus change shows the record for the focused firm and the terminal currently typed.
    ''' For a ticked row, the firm name is taken from moAllFirm at the focused handle.
    ''' </summary>
    Private Sub GrVwFirmNumber_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles GrVwFirmNumber.FocusedRowChanged
        Try
            If GrVwFirmNumber.RowCount > 0 Then
                DisplayRecords(GrVwFirmNumber.GetFocusedRowCellValue("FirmNumber"), cTxtTerminalNo.Text)
                If GrVwFirmNumber.GetRowCellValue(GrVwFirmNumber.FocusedRowHandle, "Select") = 1 Then
                    cTxtFirmNumber.Text = moAllFirm.Rows(GrVwFirmNumber.FocusedRowHandle).Item("Firm").ToString
                End If
            End If
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the table every firm-grid handler reads: one row per firm with Select starting at 0.
    ''' The quoted aliases keep the exact column names Select, FirmNumber and Firm that the grid
    ''' code looks up.
    ''' </summary>
    Private Sub GetAllFirmNumber()

        Dim lcQuery As String = ""
        Dim lcReturn As String = ""

        lcQuery = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
        moAllFirm = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcReturn)
        GrConFirmNumber.DataSource = moAllFirm
    End Sub

End Class
