' Runs the toolbar actions of a DevExpress form that keeps Poaslip book details: add, search,
' edit, account-info edit, print, browse and exit. Add and both edit paths first call
' mload_Only_Allow_EFIN_ClientCode and stop when it returns False. They then set mblnnewmode to a
' mode value, unlock controls and switch the toolbar, while search loads a chosen record through
' mShowDetail. The form cannot be closed directly: FormClosing cancels every close until luExit
' sets lblnFromClosing after the user confirms. Option Compare Text makes string comparisons such
' as the menu-item name checks case-insensitive.
Option Compare Text
Imports TORVEDOR
Imports CCMService
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.Office.Import.Xls
Imports DevExpress.CodeParser
Partial Public Class frmldNbfcPoaslipbook
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private lcToolBar As LDToolBar
    Private lconnection As LDconnection
    Private rsFillDisplay As DataTable
    Private lccommonFunc As LDcommonFunctions
    ''' <summary>
    ''' Stays False until luExit confirms, so FormClosing rejects every other close request,
    ''' including the window's close box.
    ''' </summary>
    Private lblnFromClosing As Boolean

    Private Event EditRequested As EditRequestHandler
    Private Event ExitRequested As ExitRequestHandler
    Private Event SearchRequested As SearchRequestHandler
    Private Event PrintRequested As PrintRequestHandler
    Private Event DeleteRequested As DeleteRequestHandler
    Private Event BrowseRequested As BrowseRequestHandler

    ''' <summary>
    ''' Holds a mode value from LDFunction: one value in add, one in edit before ShowGrid, and one
    ''' in account-info edit.
    ''' </summary>
    Private mblnnewmode As String


    Private lcmasterDtl As clsLdmasterdetails
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuldNbfcPoaslipmast
        End Get
    End Property
    Private Sub frmldNbfcPoaslipbook_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only luExit sets the flag before calling Close, so every other route to closing is
        ' cancelled here.
        If lblnFromClosing = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub luAdd() Handles Me.ToolbarNewClicked
        Dim lscommiaseperated As String
        Dim lsheadeName As String
        Try
            lscommiaseperated = LDFunction(5409225)
            lsheadeName = ""

            ' A False result stops the add before any control is cleared, so the form keeps its
            ' current state.
            If mload_Only_Allow_EFIN_ClientCode(lscommiaseperated, lsheadeName) = False Then
                Exit Sub
            End If
            lccommonFunc.LD_ClearControls(Me)
            lccommonFunc.LD_EnableChange(Me, True)
            mblnnewmode = LDFunction(135876)
            lcToolBar.LD_EnableDisableToolBar(brMainMenu, LDFunction(1884))
            ' With Option Compare Text, an item named "MNUPROCESS" also matches, so its
            ' NotDisplayInEdit is set False as well.
            For Each ltems In brMainMenu.Items
                If ltems.Name = "mnuProcess" Or ltems.Name = "mnuVerify" Then
                    ltems.NotDisplayInEdit = False
                End If
            Next
            ' Unbinding the grid clears rows left over from the last shown record before a new
            ' entry is keyed.
            grConFirmDetail.DataSource = Nothing
            ' The navigator is disabled while adding, so the user cannot move to another record in
            ' the middle of an entry.
            dnFillDisplay.Enabled = False
            ccboFirmnumber.Visible = True
            ctxtClientName.Enabled = False
            ccboFirmnumber.Focus()
        Catch ex As Exception
            LD_MsgBox(ex, Me)
        End Try
    End Sub
    Private Sub lueFillSearch_AcceptEntry() Handles Me.SearchRequested
        Dim lsCallBrowse As String
        Dim lcCallBrowse As New FrmCommonBrowse
        Try
            ' Gets the browse query for the current clearing corporation and financial date; the
            ' browse form runs it.
            lsCallBrowse = lcmasterDtl.getldNbfcPoaslipbook(pclearingcorporation, 1, "", "", "", mfinancialdate)
            lcCallBrowse.pcBrowseInputString = LDFunction(5409266)
            With lcCallBrowse
                .pcBrowFormCap = Me.Text.Trim()
                .Width = 400
                .grvwBrowse.OptionsView.ColumnAutoWidth = False
                .pcBrowseoption = LDFunction(1139456)
                .pcBrowQuery = lsCallBrowse
                .grvwBrowse.OptionsView.ShowAutoFilterRow = True
                .StartPosition = FormStartPosition.Manual
                .Location = New Point(200, 200)
                .mbmultivalue = True
                .ShowDialog(Me)
                ' An empty return string means nothing was picked, and Exit Sub still runs the
                ' Finally block that disposes the browse form.
                If .pcBrowRetString = String.Empty Then Exit Sub
                Dim laryretstring() As String
                laryretstring = Split(lcCallBrowse.pcBrowRetString, LDFunction(4386))
                If laryretstring.Count > 0 Then
                    ' The first three fields of the split return string are passed to mShowDetail
                    ' in that order.
                    mShowDetail(laryretstring(0), laryretstring(1), laryretstring(2))
                End If


                ' Moves the navigator to the position the browse form reports, so it points at the
                ' selected record.
                dnFillDisplay.Position = .pnNetPosition
            End With
        Catch ex As Exception
            LD_MsgBox(ex, Me)
        Finally
            lcCallBrowse.Dispose()
        End Try
    End Sub

    Private Sub luEdit() Handles Me.EditRequested
        Dim lscommiaseperated As String
        Dim lsheadeName As String
        Try
            lscommiaseperated = LDFunction(5409337)
            lsheadeName = ""

            If mload_Only_Allow_EFIN_ClientCode(lscommiaseperated, lsheadeName) = False Then
                Exit Sub
            End If

            ' Edit needs a loaded record, shown by a non-blank client code; otherwise only a
            ' message is shown.
            If ctxtClientCode.Text.Trim <> "" Then
                If XtraMessageBox.Show(LDFunction(1895483), LDFunction(1127371) + Me.Text(), MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    mblnnewmode = LDFunction(68899)
                    ' ShowGrid runs only after the user answers Yes, with mblnnewmode already set
                    ' to the edit value.
                    ShowGrid()
                End If
            Else
                Dim lnres As System.Windows.Forms.DialogResult
                lnres = XtraMessageBox.Show(LDFunction(2744241), LDFunction(1127371) + Me.Text(), MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            LD_MsgBox(ex, Me)
        End Try
    End Sub
    Private Sub luEditAccountInfo() Handles Me.cd4517a72573d2860fcd0b1fa92f1d3de
        Dim lscommiaseperated As String
        Dim lsheadeName As String

        Try
            lscommiaseperated = LDFunction(5409378)
            lsheadeName = ""

            If mload_Only_Allow_EFIN_ClientCode(lscommiaseperated, lsheadeName) = False Then
                Exit Sub
            End If
            ' Account-info editing needs at least one loaded row in rsFillDisplay.
            If rsFillDisplay.Rows.Count > 0 Then
                mblnnewmode = LDFunction(149407)

                lccommonFunc.LD_EnableChange(Me, True)
                lcToolBar.LD_EnableDisableToolBar(brMainMenu, LDFunction(71262))
                For Each ltems In brMainMenu.Items
                    If ltems.Name = "mnuProcess" Or ltems.Name = "mnuVerify" Then
                        ltems.NotDisplayInEdit = False
                    End If
                Next
                dnFillDisplay.Enabled = False
                ' Book number, client code and client name stay locked, so only the other fields
                ' can change.
                ctxtBookNo.Enabled = False
                ctxtClientCode.Enabled = False
                ctxtClientName.Enabled = False
            Else
                XtraMessageBox.Show(LDFunction(5409421), LDFunction(1391350) + Me.Text(), MessageBoxButtons.OK)
                Exit Sub
            End If
        Catch ex As Exception
            LD_MsgBox(ex, Me)
        End Try
    End Sub
    Private Sub lfMenuEnd() Handles Me.PrintRequested
        Dim lsTitlePrg As String
        lsTitlePrg = LDFunction(5409472) + Now.ToString(LDFunction(1233793)) + LDFunction(1233901)
        Try
            ' Prints the book-details grid with the form caption as its title.
            Call LD_PrintGrid(grvwBookDetails, Me, True, Nothing, Me.Text, False, False, False)
        Catch ex As Exception
            LD_MsgBox(ex, Me)
            Exit Sub
        End Try
    End Sub

    Private Sub luExit() Handles Me.ExitRequested
        Try
            If XtraMessageBox.Show(LDFunction(1800114), LDFunction(1127371) + Me.Text(), MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' The flag must be set before Me.Close, or FormClosing would cancel the close.
                lblnFromClosing = True
                lccommonFunc = Nothing
                lconnection = Nothing
                lcToolBar = Nothing
                rsFillDisplay = Nothing
                With frmMenu

                    ' Turns the main-menu items back on, including this form's own menu entry, so
                    ' they can be used again after the form closes.
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuldNbfcPoaslipmast.Enabled = True

                End With
                Me.Close()
            End If
        Catch ex As Exception
            LD_MsgBox(ex, Me)
        End Try
    End Sub

    Private Sub luBrowseMaintain() Handles Me.BrowseRequested
        Try
            ' Browsing is handled by FrmBrowseldNbfcPoaslipbook. The Catch below reports any
            ' exception it raises.
            FrmBrowseldNbfcPoaslipbook()


        Catch ex As Exception
            LD_MsgBox(ex, Me)
        End Try
    End Sub


End Class
