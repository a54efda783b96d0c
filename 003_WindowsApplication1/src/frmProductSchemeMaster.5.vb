' Handles the toolbar, record navigation and keyboard input of the product scheme master form.
' Toolbar clicks are mapped by item name to the form's own events, and handlers declared with
' Handles Me.… answer the exit, cancel-edit and verify requests. Verification packs the on-screen
' values into key=value strings, posts them through WcfAuth.GetWebData and, on an OK reply,
' reloads the display and locks the controls. MsEditKey carries the edit mode between
' CancelChanges, VerifyProductScheme and the Escape-key handler, and DtExists supplies the rows
' that the navigator and the reload steps show. Option Compare Text makes every string comparison
' and Select Case here case-insensitive.
Option Compare Text

Imports FenneRenCommonDll
Imports System.ServiceModel
Imports Renci.SshNet
Imports CCMService.Common

Partial Public Class frmProductSchemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Data_Buffer, LoGinDate, GmLoginID, strfromTran and Col1 are sent unchanged in the
    ''' VerifyProductScheme payload, carrying whatever value they hold at that moment.
    ''' </summary>
    Private Data_Buffer As String
    Private LoGinDate As String
    Private GmLoginID As String
    Private strfromTran As String
    Private Col1 As String
    ''' <summary>
    ''' CancelChanges uses this to save the navigator position and restore it after fillDisplay.
    ''' </summary>
    Private MiCurrPosition As Integer
    ''' <summary>
    ''' Edit mode. VerifyProductScheme and CancelChanges set it, and the KeyDown handler reads it to
    ''' decide whether Escape cancels.
    ''' </summary>
    Private MsEditKey As String
    Private LDToolBar As LDToolBar
    ''' <summary>
    ''' The first column of each row is the key passed to fillDisplayOnGrid and
    ''' FillDisplayNarration. Navigator positions are indexes into these rows.
    ''' </summary>
    Private DtExists As DataTable
    Private gcFunctions As LDcommonFunctions

    ''' <summary>
    ''' brMainMenu_ItemClick raises these events. Handlers in this form subscribe with Handles
    ''' Me.&lt;event&gt;, so raising an event runs its handler synchronously before the click
    ''' handler returns.
    ''' </summary>
    Public Event FillGrid As FillGridEventHandler
    Public Event RefreshRecords As RefreshRecordsEventHandler
    Public Event FileRecord As FileRecordEventHandler
    Public Event AddRecord As AddRecordEventHandler
    Public Event ExitScreen As ExitScreenEventHandler
    Public Event DeleteRecord As DeleteRecordEventHandler
    Public Event ByPassEdit As ByPassEditEventHandler


    Private Sub VerifyProductScheme() Handles Me.VerifyRecord
        Dim strModuleName As String = Chr(112) & Chr(109) & Chr(115) & Chr(115) & Chr(113) & Chr(110) & Chr(106)
        Dim strFormName As String = Chr(80) & Chr(114) & Chr(111) & Chr(100) & Chr(117) & Chr(99) & Chr(116) & Chr(83) & Chr(99) & Chr(104) & Chr(101) & Chr(109) & Chr(101) & Chr(77) & Chr(97) & Chr(115) & Chr(116) & Chr(101) & Chr(114)
        ' The permission check runs before the Try. If CheckForm returns False, the method exits
        ' without any message, and an exception thrown by CheckForm is not caught by this method's
        ' Catch.
        If Not Login.CheckForm(strModuleName, strFormName) Then
            Exit Sub
        End If
        Try
            ' An empty product code skips the service call and shows the message box in the Else
            ' branch instead.
            If ctxtProductCode.Text <> "" Then

                ' This runs before the Yes/No prompt, so the detail grid is refreshed even when
                ' the user answers No.
                fillgrvwdetails()
                If (DevExpress.XtraEditors.XtraMessageBox.Show("Subsequently, you can edit details in the List of Schemes window in the Application"">Resources"">Clients"">Product Scheme"">Add. You can add, edit scheme details there. Do you want to view the screen? " & Chr(13) & " Clicking 'Yes' will navigate you to that screen. ", "Resource changes.", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                    MsEditKey = "Verify"

                    ' The first element is a tag. Every other element is a "key=value" string,
                    ' added in a fixed order.
                    Dim ValueList As New ArrayList

                    With ValueList
                        .Add("ProductScheme")
                        .Add("MsEditKey=" & MsEditKey)
                        ' Val reads the first four characters of the preferred financial year and
                        ' returns 0 if they do not start with digits. Substring throws if the
                        ' string is shorter than four characters.
                        .Add("ctxtProductCode=" & Val(Login.GsPreferredFinancialYear.Substring(0, 4)))
                        .Add("ctxtProductCode=" & ctxtProductCode.Text.ToString.Trim())
                        .Add("ctxtProductName=" & ctxtProductName.Text.ToString.Trim())
                        .Add("ctxtValidityPeriod=" & ctxtValidityPeriod.Text.ToString.Trim())
                        ' In a .NET custom format, "/" is replaced by the current culture's date
                        ' separator, so the sent text depends on the machine's culture.
                        .Add("ddpFromdate=" & ddpFromdate.DateTime.ToString("yyyy/MM/dd"))
                        .Add("ddpTodate=" & ddpTodate.DateTime.ToString("yyyy/MM/dd"))
                        ' Unchecked, the subscription is sent as 0. When checked, the trimmed text
                        ' is sent, e.g. "250" gives "ntxtSubscription=250".
                        .Add("ntxtSubscription=" & If(chkSubscription.Checked, ntxtSubscription.Text.Trim(), 0))
                        .Add("leAccountType=" & leAccountType.Text.ToString.Trim())
                        .Add("lefirmType=" & lefirmType.Text.ToString.Trim())
                        .Add("chkReversal=" & If(chkReversal.Checked, 1, 0) & "")
                        .Add("chkSendToMargin=" & If(chkSendToMargin.Checked, 1, 0) & "")
                        .Add("chkSubscription=" & Data_Buffer & "")
                        .Add("cmbproductscheme=" & LoGinDate & "")
                        .Add("cmbproducts=" & GmLoginID & "")
                        .Add("cmbexchanges=" & strfromTran & "")
                        .Add("cmbsegment=" & Col1 & "")

                    End With

                    ' The operation name is built from Chr codes. The session id, service address
                    ' and first cell of the user details are sent along with the value list.
                    Dim resp As String = WcfAuth.GetWebData(Chr(83) & Chr(101) & _
        Chr(116) & Chr(84) & Chr(114) & Chr(97) & Chr(100) & _
        Chr(101) & Chr(66) & Chr(121) & Chr(80) & Chr(97) & _
        Chr(115) & Chr(115), ValueList,
                Login.GsSessionId, Login.ServiceAddress, CStr(Login.GaUserDetails(0)(0)), 1L)

                    ' The reply begins with a two-character status, and Substring(2) is the
                    ' message text. A reply shorter than two characters makes Substring throw, and
                    ' the Catch below reports it.
                    If (resp.Substring(0, 2) <> "OK") Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(Trim(resp.Substring(2)), Chr(80) & Chr(114) & Chr(111) & Chr(100) & Chr(117) & Chr(99) & Chr(116) & Chr(83) & Chr(99) & Chr(104) & Chr(101) & Chr(109) & Chr(101) & Chr(77) & Chr(97) & Chr(115) & Chr(116) & Chr(101) & Chr(114), MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show(Trim(resp.Substring(2)), Chr(80) & Chr(114) & Chr(111) & Chr(100) & Chr(117) & Chr(99) & Chr(116) & Chr(83) & Chr(99) & Chr(104) & Chr(101) & Chr(109) & Chr(101) & Chr(77) & Chr(97) & Chr(115) & Chr(116) & Chr(101) & Chr(114), MessageBoxButtons.OK)
                        fillDisplay()
                        ' This uses the same item name that brMainMenu_ItemClick dispatches to
                        ' RaiseEvent FillGrid.
                        LDToolBar.LD_EnableDisableToolBar(brMainMenu, Chr(70) & Chr(105) & Chr(108) & Chr(71) & Chr(114) & Chr(105) & Chr(100))
                        gcFunctions.LD_ClearControls(Me)
                        gcFunctions.LD_EnableChange(Me, False)
                        ' This guards the Rows(0) access, which would throw on an empty table.
                        If DtExists.Rows.Count <> 0 Then
                            fillDisplayOnGrid(DtExists.Rows(0)(0))
                            FillDisplayNarration(DtExists.Rows(0)(0))
                        End If
                        dnFillDisplay.Enabled = True
                    End If
                End If
            Else
                Dim ErrorMessage As Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Chr(87) & Chr(105) & Chr(116) & Chr(104) & Chr(32) & Chr(78) & Chr(111) & Chr(32) & Chr(68) & Chr(97) & Chr(116) & Chr(97) & Chr(32) & Chr(116) & Chr(111) & Chr(32) & Chr(83) & Chr(104) & Chr(111) & Chr(119), Chr(77) & Chr(101) & Chr(115) & Chr(115) & Chr(97) & Chr(103) & Chr(101) & Chr(32) & Chr(66) & Chr(111) & Chr(120), MessageBoxButtons.OK)
            End If
        Catch oException As Exception
            Login.ShowError(oException, Me)
        End Try
    End Sub


    Private Sub CloseScreen() Handles Me.ExitScreen
        Try

            ' Nothing is released unless the user answers Yes.
            If (DevExpress.XtraEditors.XtraMessageBox.Show(" Do want to close the Screen ", Chr(87) & Chr(97) & Chr(114) & Chr(110) & Chr(105) & Chr(110) & Chr(103) & Chr(32) & Chr(45) & Chr(45) & Chr(32) & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then

                ''''''''''''''''''''Clearing all references
                gcFunctions = Nothing
                LDToolBar = Nothing
                DtExists = Nothing
                'enabling buttons
                My.Forms.frmMain.mnuProductschememaster.Enabled = True
                GC.Collect()
                GC.SuppressFinalize(Me)
                Me.Dispose(True)
                ' The connection disposed here is the one reached through Login.gcDatabase, not a
                ' field of this form.
                Login.gcDatabase.gcConn.Dispose()
                Me.Close()
            End If
        Catch oException As Exception
            Login.ShowError(oException, Me)

        End Try
    End Sub


    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Items are matched by Name, which is case-insensitive under Option Compare Text. An
            ' unmatched name does nothing.
            Select Case e.Item.Name
                Case Chr(70) & Chr(114) & Chr(101) & Chr(115) & Chr(104)
                    RaiseEvent RefreshRecords()

                Case Chr(70) & Chr(105) & Chr(108) & Chr(101)
                    RaiseEvent FileRecord()

                Case Chr(65) & Chr(100) & Chr(100)
                    RaiseEvent AddRecord()

                Case Chr(70) & Chr(105) & Chr(108) & Chr(71) & Chr(114) & Chr(105) & Chr(100)
                    RaiseEvent FillGrid()

                Case Chr(66) & Chr(121) & Chr(80) & Chr(97) & Chr(115) & Chr(115)
                    RaiseEvent ByPassEdit()

                Case Chr(68) & Chr(101) & Chr(108) & Chr(101) & Chr(116) & Chr(101)
                    RaiseEvent DeleteRecord()

                Case Chr(69) & Chr(120) & Chr(105) & Chr(116)
                    RaiseEvent ExitScreen()

            End Select
        Catch oException As Exception
            Login.ShowError(oException, Me)
        End Try
    End Sub


    Private Sub leAccountType_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leAccountType.EditValueChanged
        ' The trimmed lookup text is copied into column index 1 of every current row in three
        ' grids. Grids with no rows skip their loops, and rows added later are not updated by this
        ' handler.
        For Rowindex As Integer = 0 To (grvwTradePlatform.RowCount - 1)
            grvwTradePlatform.SetRowCellValue(Rowindex, grvwTradePlatform.Columns(1), leAccountType.Text.ToString.Trim())
        Next
        For Rowindex As Integer = 0 To (grvwDpscheme.RowCount - 1)
            grvwDpscheme.SetRowCellValue(Rowindex, grvwDpscheme.Columns(1), leAccountType.Text.ToString.Trim())
        Next
        For Rowindex As Integer = 0 To (grvwCharge.RowCount - 1)
            grvwCharge.SetRowCellValue(Rowindex, grvwCharge.Columns(1), leAccountType.Text.ToString.Trim())
        Next
    End Sub


    Private Sub dnFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            ' This local shadows the form-level MiCurrPosition, so navigation leaves the field
            ' unchanged.
            Dim MiCurrPosition As Integer = dnFillDisplay.Position
            ' The button type's enum name picks the move: one type resets to 0, two step by one,
            ' and one jumps to the last row. Any other type keeps the current position.
            Select Case e.Button.ButtonType.ToString()
                Case Chr(70) & Chr(105) & Chr(114) & Chr(115) & Chr(116)
                    MiCurrPosition = 0
                Case Chr(78) & Chr(101) & Chr(120) & Chr(116)
                    MiCurrPosition += 1
                Case Chr(80) & Chr(114) & Chr(101) & Chr(118)
                    MiCurrPosition -= 1
                Case Chr(76) & Chr(97) & Chr(115) & Chr(116)
                    MiCurrPosition = DtExists.Rows.Count - 1
            End Select

            ' This keeps the index inside DtExists. For example, with 3 rows at position 2,
            ' stepping forward gives 3, which fails the check, so nothing is redrawn. With 0 rows,
            ' the last-row jump gives -1, which is also skipped.
            If MiCurrPosition >= 0 And MiCurrPosition <= DtExists.Rows.Count - 1 Then
                fillDisplayOnGrid(DtExists.Rows(MiCurrPosition)(0).ToString())
                FillDisplayNarration(DtExists.Rows(MiCurrPosition)(0).ToString())

            End If

        Catch oException As Exception
            Login.ShowError(oException, Me)
        End Try
    End Sub


    Private Sub CancelChanges() Handles Me.ByPassEdit
        Try
            Dim ebIn_Edit As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Chr(67) & Chr(108) & Chr(111) & Chr(115) & Chr(105) & Chr(110) & Chr(103) & Chr(32) & Chr(87) & Chr(105) & Chr(116) & Chr(104) & Chr(111) & Chr(117) & Chr(116) & Chr(32) & Chr(83) & Chr(97) & Chr(118) & Chr(105) & Chr(110) & Chr(103) & Chr(63), Chr(87) & Chr(97) & Chr(114) & Chr(110) & Chr(105) & Chr(110) & Chr(103) & Chr(32) & Chr(45) & Chr(45) & Chr(32) & Me.Text, MessageBoxButtons.YesNo)
            If ebIn_Edit = Windows.Forms.DialogResult.Yes Then
                ' A one-character key cannot equal either multi-character key tested in KeyDown,
                ' so Escape stops cancelling until MsEditKey is set to one of those keys again.
                MsEditKey = Chr(67)
                gcFunctions.LD_ClearControls(Me)
                gcFunctions.LD_EnableChange(Me, False)
                For Each item As Object In brMainMenu.Items
                    If item.Tag = Chr(70) & Chr(105) & Chr(108) & Chr(71) & Chr(114) & Chr(105) & Chr(100) Then
                        item.Enabled = False
                    Else
                        item.Enabled = True
                    End If
                Next
                ' The navigator position is saved around fillDisplay and written back afterwards.
                MiCurrPosition = dnFillDisplay.Position
                fillDisplay()

                dnFillDisplay.Position = MiCurrPosition
                If DtExists.Rows.Count > 0 Then dnFillDisplay.Enabled = True : fillDisplayOnGrid(DtExists.Rows(0)(0).ToString()) : FillDisplayNarration(DtExists.Rows(0)(0).ToString())
                ' All five grids are made read-only again after the cancel.
                grvwTradePlatform.OptionsBehavior.Editable = False
                grvwDpscheme.OptionsBehavior.Editable = False
                grvwCharge.OptionsBehavior.Editable = False
                grvwEmail.OptionsBehavior.Editable = False
                grvwSms.OptionsBehavior.Editable = False

            End If
        Catch oException As Exception
            Login.ShowError(oException, Me)
        End Try
    End Sub


    Private Sub frmProductSchemeMaster_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = System.Windows.Forms.Keys.Escape Then

                ' Escape raises ByPassEdit, which is handled by CancelChanges, only while
                ' MsEditKey holds one of the two listed keys. In any other mode the key is
                ' ignored.
                Select Case MsEditKey
                    Case Chr(65) & Chr(100) & Chr(100), Chr(69) & Chr(100) & Chr(105) & Chr(116)
                        RaiseEvent ByPassEdit()

                End Select
            End If
        Catch oException As Exception
            Login.ShowError(oException, Me)
        End Try
    End Sub

End Class
