' Maintains the rows of NORBENO_MAST_STATE_MASTER, where the state code is the key used in every
' lookup. Reads go straight to the table. Inserts, updates and deletes go to a stored package as a
' four-item parameter list, and the form reloads the whole list afterwards. messageTransaction
' must run before rowTransaction and fillGrid, because both of them read lcDt1. When
' gStrEncryptFlag is "C", each query gets a random suffix, is logged and is then encrypted. Option
' Compare Text makes every = test on toolbar item names and mode strings case-insensitive.
Option Compare Text

Imports System.Reflection
Imports System.Data
Imports System.Text
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors
Imports CCMService.Common

''' <summary>
''' Maintains the NORBENO state master. The whole list is kept in lcDt1 and shown in the grid, the
''' current record sits in the two text boxes, and the toolbar switches between browse, add and edit
''' modes.
''' </summary>
Public Class frmNORBENOStateMast

    ''' <summary>
    ''' Builds the toolbar items from the permission list in Load and switches groups of them on and
    ''' off when the mode changes.
    ''' </summary>
    Private cLDtoolBar As New LDToolBar
    Private cLDConnection As New LDconnection
    ''' <summary>
    ''' Replaced in full by each messageTransaction call. Positions taken from the navigator and the
    ''' grid are used directly as indexes into its Rows.
    ''' </summary>
    Dim lcDt1 As New DataTable
    Private cLDCommonfunction As New LDcommonFunctions
    ''' <summary>
    ''' Current mode: ADD, EDIT, DELETE, BROWSE or PROCEED. It is sent to the package as the
    ''' CONST_LEVEL_ALL parameter and checked by the Leave validators. Load and StateCodeExist
    ''' declare their own local with this name, so they never change this field.
    ''' </summary>
    Dim lcInputString As String
    ''' <summary>
    ''' Stays False until the user confirms Close. While it is False, FormClosing cancels every
    ''' close, and the two Leave validators keep running.
    ''' </summary>
    Private cCallFlag As Boolean

    Public Sub New()
        ' The wait form is shown before the controls are built and is closed at the end of Load's
        ' Try block or in its Catch.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Blocks every close that does not come through EVE_Close_Handler, which sets cCallFlag first.
    ''' </summary>
    Private Sub frmSubProduct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
      Handles MyBase.FormClosing
        If Not cCallFlag Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Escape goes to the same undo confirmation as the UNDO toolbar item.
    ''' </summary>
    Private Sub frmSubProduct_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            RaiseEvent EVE_Undo()
        End If
    End Sub
    ''' <summary>
    ''' Builds the toolbar from the user's role rows, loads the list, shows the first record, and
    ''' leaves the form in read-only browse mode.
    ''' </summary>
    Private Sub frmSubProduct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lcResults As ArrayList

        ' With the window's close button disabled, the CLOSE toolbar item is the only way out, and
        ' it sets cCallFlag.
        cLDCommonfunction.LD_DisableCloseButton(Me.Handle)

        Me.Top = 0
        Me.Left = 0

        Try
            lcResults = New ArrayList
            Dim lcQuery As String = ""
            lcQuery += "select LEVEL_ALL_ROLE from NORBENO_MAIN_ROLE_MASTER where  LEVEL_ALL_ROLE='NORBENO_MAIN_ROLE_MASTER' "

            ' Appends a random number after "~" so the query text is different on every call. The
            ' number is also stored in the shared gStrRandomValue. Both the plain and the
            ' encrypted text are logged.
            If gStrEncryptFlag = "C" Then
                gStrRandomValue = CStr(Rnd())
                lcQuery = lcQuery & "~" & gStrRandomValue
                CCMService.Common.Logger.WriteLog(LogCategory.Core, "Query: " & lcQuery)
                lcQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPTION_KEY>")
                CCMService.Common.Logger.WriteLog(LogCategory.Core, "Encrypted query: " & lcQuery)
            End If

            Dim lcBoolResult As Boolean = False
            Dim lcDR As Oracle.ManagedDataAccess.Client.OracleDataReader

            Dim lcInputString As String

            ' The reader must be closed after the loop, which happens right after it ends.
            lcDR = cLDConnection.LD_DataReader(lcQuery, ld_gStrIpAddress, gStrDBNAME, ld_glMasterPort(0), lcInputString, Nothing, gStrEncryptFlag)
            Do While lcDR.Read()
                ' A NORBENO_MAST_STATE_MASTER row grants all four actions, including SAVE, and
                ' stops the loop. Each of the add, edit and delete rows grants one action and
                ' records that SAVE must be added later.
                If lcDR.Item(0).ToString.Trim = "NORBENO_MAST_STATE_MASTER" Then
                    lcResults.Add("ADD")
                    lcResults.Add("EDIT")
                    lcResults.Add("DELETE")
                    lcResults.Add("SAVE")
                    Exit Do
                ElseIf lcDR.Item(0).ToString.Trim = "NORBENO_ADD_MASTER" Then
                    lcResults.Add("ADD")
                    lcBoolResult = True
                ElseIf lcDR.Item(0).ToString.Trim = "NORBENO_EDIT_MASTER" Then
                    lcResults.Add("EDIT")
                    lcBoolResult = True
                ElseIf lcDR.Item(0).ToString.Trim = "NORBENO_DELETE_MASTER" Then
                    lcResults.Add("DELETE")
                    lcBoolResult = True
                End If
            Loop
            lcDR.Close()
            ' SAVE is added once for any mix of single grants. For example, rows granting ADD and
            ' DELETE give ADD, DELETE, SAVE, UNDO, REFRESH, CLOSE. A user with no grants still
            ' gets UNDO, REFRESH and CLOSE.
            If lcBoolResult Then
                lcResults.Add("SAVE")
            End If
            lcResults.Add("UNDO")
            lcResults.Add("REFRESH")
            lcResults.Add("CLOSE")
            ' The item names in lcResults are the names that brMainMenu_ItemClick matches on.
            cLDtoolBar.LD_ToolBar(Me, brMainMenu, Bar1, lcResults)

            ' The list has to be loaded before the first row can be shown. When the table is
            ' empty, the text boxes and the grid are left unfilled.
            Call messageTransaction()
            If lcDt1.Rows.Count > 0 Then
                Call rowTransaction(lcDt1.Rows(0)(0).ToString)
                Call fillGrid()

            End If

            ' Makes the input controls read-only for browse mode.
            cLDCommonfunction.LD_EnableChange(Me, False)

            Dim myitm As Object

            ' SAVE starts disabled and is meant for use only after ADD or EDIT. Every other item
            ' is enabled.
            For Each myitm In Me.brMainMenu.Items

                If myitm.Name = "SAVE" Then

                    myitm.Enabled = False

                Else

                    myitm.Enabled = True

                End If

            Next

            ' Closes the wait form the constructor opened. The Catch closes it on the error path.
            WaitForm.Instance("Loading...", Nothing) = False
        Catch lcExcep As Exception
            WaitForm.Instance("Loading...", Nothing) = False
            Dim pnErrorLineNo As Integer
            ' If the ERR_Line pattern is found past the start of the stack trace, the line number
            ' is read from six characters after the match. Val reads only the leading digits
            ' there. Without a match the number shown stays 0.
            If System.Text.RegularExpressions.Regex.IsMatch((lcExcep.StackTrace), (ERR_Line)) Then
                If Val(System.Text.RegularExpressions.Regex.Match(lcExcep.StackTrace, ERR_Line).Index) > 0 Then
                    pnErrorLineNo = CInt(Val(lcExcep.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(lcExcep.StackTrace, ERR_Line).Index + 6)))
                End If
            End If

            XtraMessageBox.Show(Me, ERR_MESSAGE_INFO & lcExcep.Message & ERR_METHOD_NAME & System.Reflection.MethodBase.GetCurrentMethod.Name & ERR_LINE_NO & pnErrorLineNo, ERR_VALIDATION)
        End Try


    End Sub

    ''' <summary>
    ''' Reloads every row into lcDt1 using the CONST_BODY column list and binds the navigator to it.
    ''' Delete, Undo, Save and Cancel all call this to refresh the list.
    ''' </summary>
    Private Sub messageTransaction()

        Dim lcMsgQuery As String = ""
        Dim lcMsgInputString As String = ""
        Try
            lcMsgQuery = ""
            lcMsgQuery += CONST_BODY
            lcMsgQuery += " from NORBENO_MAST_STATE_MASTER"

            If gStrEncryptFlag = "C" Then
                gStrRandomValue = CStr(Rnd())
                lcMsgQuery = lcMsgQuery & "~" & gStrRandomValue
                CCMService.Common.Logger.WriteLog(LogCategory.Core, "Query: " & lcMsgQuery)
                lcMsgQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcMsgQuery, "<SQL_ENCRYPTION_KEY>")
                CCMService.Common.Logger.WriteLog(LogCategory.Core, "Encrypted query: " & lcMsgQuery)
            End If

            ' The status text comes back in lcMsgInputString. Its first two characters are a
            ' status code, and any code other than COMMIT_STATUS is reported with the code
            ' removed.
            lcDt1 = FillQueryvalues(lcMsgQuery, ld_gStrIpAddress, gStrDBNAME, ld_glMasterPort(0), lcMsgInputString, gStrEncryptFlag)

            If lcMsgInputString.Trim.Substring(0, 2) <> COMMIT_STATUS Then
                XtraMessageBox.Show(lcMsgInputString.Substring(2).Trim, CCMWarning & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If



            ' The navigator is bound only when rows exist. An empty result leaves its earlier
            ' binding in place.
            If lcDt1.Rows.Count > 0 Then
                DNFillDisplay.DataSource = lcDt1.DefaultView


            End If

        Catch lcExcep As Exception
            Dim pnErrorLineNo As Integer
            If System.Text.RegularExpressions.Regex.IsMatch((lcExcep.StackTrace), (ERR_Line)) Then
                If Val(System.Text.RegularExpressions.Regex.Match(lcExcep.StackTrace, ERR_Line).Index) > 0 Then
                    pnErrorLineNo = CInt(lcExcep.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(lcExcep.StackTrace, ERR_Line).Index + 6))
                End If
            End If

            XtraMessageBox.Show(Me, ERR_MESSAGE_INFO & lcExcep.Message & ERR_METHOD_NAME & System.Reflection.MethodBase.GetCurrentMethod.Name & ERR_LINE_NO & pnErrorLineNo, ERR_VALIDATION)
        End Try

    End Sub

    ''' <summary>
    ''' Looks up one row by state code and copies its code and name into the two text boxes. In VB,
    ''' comparing a string with Nothing treats Nothing as "", so both Nothing and an empty code exit
    ''' without touching the boxes.
    ''' </summary>
    Private Sub rowTransaction(ByVal cStateCode As String)
        Dim lcRowQuery As String
        Dim lcRowInputString As String
        Try

            lcRowQuery = ""
            lcRowInputString = ""
            If cStateCode = Nothing Then
                Exit Sub
            End If
            lcRowQuery = CONST_SELECT

            lcRowQuery += " * from NORBENO_MAST_STATE_MASTER"
            ' Doubles single quotes so the code stays inside the SQL literal. For example, AB'C
            ' becomes 'AB''C'.
            lcRowQuery = lcRowQuery & " WHERE cStateCode ='" & cStateCode.Trim.Replace("'", "''") & "'"

            If gStrEncryptFlag = "C" Then
                gStrRandomValue = CStr(Rnd())
                lcRowQuery = lcRowQuery & "~" & gStrRandomValue
                CCMService.Common.Logger.WriteLog(LogCategory.Core, "Query: " & lcRowQuery)
                lcRowQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcRowQuery, "<SQL_ENCRYPTION_KEY>")
                CCMService.Common.Logger.WriteLog(LogCategory.Core, "Encrypted query: " & lcRowQuery)
            End If

            Dim lcDataRowTable As DataTable
            lcDataRowTable = FillQueryvalues(lcRowQuery, ld_gStrIpAddress, gStrDBNAME, ld_glMasterPort(0), lcRowInputString, gStrEncryptFlag)

            ' A status other than commit only shows a warning. Any rows that came back are still
            ' shown.
            If lcRowInputString.Trim.Substring(0, 2) <> COMMIT_STATUS Then
                Dim pnRes As DialogResult = XtraMessageBox.Show(lcRowInputString.Substring(2).Trim, CCMWarning & Me.Text, MessageBoxButtons.OK)
            End If
            ' When no row matches, the text boxes keep whatever they held before.
            If lcDataRowTable.Rows.Count > 0 Then

                ctxtStateCode.Text = Trim(lcDataRowTable.Rows(0).Item("cStateCode").ToString())
                ctxtStateName.Text = Trim(lcDataRowTable.Rows(0).Item("cStateName").ToString())

            End If

        Catch lcExcep As Exception
            Dim pnErrorLineNo As Integer
            If System.Text.RegularExpressions.Regex.IsMatch((lcExcep.StackTrace), (ERR_Line)) Then
                If Val(System.Text.RegularExpressions.Regex.Match(lcExcep.StackTrace, ERR_Line).Index) > 0 Then
                    pnErrorLineNo = CInt(lcExcep.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(lcExcep.StackTrace, ERR_Line).Index + 6))
                End If
            End If

            Dim pnRes As DialogResult = XtraMessageBox.Show(Me, ERR_MESSAGE_INFO & lcExcep.Message & ERR_METHOD_NAME & System.Reflection.MethodBase.GetCurrentMethod.Name & ERR_LINE_NO & pnErrorLineNo, ERR_VALIDATION)
        End Try
    End Sub

    ''' <summary>
    ''' Sends each toolbar click, by item name, to the matching private event, so a keyboard path
    ''' such as Escape can raise the same handler.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "ADD" Then
                RaiseEvent EVE_Add()
            ElseIf e.Item.Name = "EDIT" Then
                RaiseEvent EVE_Edit()
            ElseIf e.Item.Name = "SAVE" Then
                RaiseEvent EVE_Save()
            ElseIf e.Item.Name = "UNDO" Then
                RaiseEvent EVE_Undo()
            ElseIf e.Item.Name = "CLOSE" Then
                RaiseEvent EVE_Close()
            ElseIf e.Item.Name = "DELETE" Then
                RaiseEvent EVE_Delete()
            ElseIf e.Item.Name = "BROWSE" Then
                RaiseEvent EVE_Browse()
            ElseIf e.Item.Name = "SEARCH" Then
                RaiseEvent EVE_Search()
            End If
        Catch lcExcep As Exception
            Dim pnErrorLineNo As Integer
            If System.Text.RegularExpressions.Regex.IsMatch((lcExcep.StackTrace), (ERR_Line)) Then
                If Val(System.Text.RegularExpressions.Regex.Match(lcExcep.StackTrace, ERR_Line).Index) > 0 Then
                    pnErrorLineNo = CInt(lcExcep.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(lcExcep.StackTrace, ERR_Line).Index + 6))
                End If
            End If

            Dim pnRes As DialogResult = XtraMessageBox.Show(Me, ERR_MESSAGE_INFO & lcExcep.Message & ERR_METHOD_NAME & System.Reflection.MethodBase.GetCurrentMethod.Name & ERR_LINE_NO & pnErrorLineNo, ERR_VALIDATION)
        End Try
    End Sub

    Private Event EVE_Add()
    ''' <summary>
    ''' Clears the inputs and opens them for a new record. UNDO and CLOSE are disabled as well, so
    ''' the record has to be resolved through SAVE. The navigator is disabled so that
    ''' FocusedRowChanged, which checks DNFillDisplay.Enabled, cannot overwrite what the user types.
    ''' </summary>
    Private Sub EVE_Add_Handler() Handles Me.EVE_Add
        cLDCommonfunction.LD_ClearControls(Me)
        lcInputString = "ADD"
        cLDCommonfunction.LD_EnableChange(Me, True)
        cLDtoolBar.LD_EnableDisableToolBar(brMainMenu, False)

        Dim myitm As Object
        For Each myitm In Me.brMainMenu.Items



            If myitm.Name = "UNDO" Or myitm.Name = "CLOSE" Then
                myitm.Enabled = False
            End If
        Next
        DNFillDisplay.Enabled = False

        ctxtStateName.Text = ""
        ctxtStateCode.Focus()
    End Sub


    Private Event EVE_Browse()
    ''' <summary>
    ''' Opens the shared browse dialog on the whole table ordered by code. An empty return string
    ''' means nothing was picked. Otherwise the picked row is loaded, and the navigator and grid
    ''' move to the position the dialog reports.
    ''' </summary>
    Private Sub EVE_Browse_Handler() Handles Me.EVE_Browse
        Dim lcFormObject As New FrmCommonBrowse
        Dim lcBrowQuery As String
        lcBrowQuery = ""
        lcBrowQuery += CONST_BROWSE

        lcBrowQuery += " from NORBENO_MAST_STATE_MASTER ORDER BY CSTATECODE"

        If gStrEncryptFlag = "C" Then
            gStrRandomValue = CStr(Rnd())
            lcBrowQuery = lcBrowQuery & "~" & gStrRandomValue
            CCMService.Common.Logger.WriteLog(LogCategory.Core, "Query: " & lcBrowQuery)
            lcBrowQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcBrowQuery, "<SQL_ENCRYPTION_KEY>")
            CCMService.Common.Logger.WriteLog(LogCategory.Core, "Encrypted query: " & lcBrowQuery)
        End If

        lcFormObject.pcBrowFormCap = "NORBENO State Master"
        ' Column widths are given as name:width pairs separated by commas.
        lcFormObject.pcColWidth = "cStateCode:120,cStateName:200"
        lcFormObject.pcBrowQuery = lcBrowQuery
        lcFormObject.pcBrowseInputString = "cStateCode"

        Dim pnRes As DialogResult

        pnRes = lcFormObject.ShowDialog(Me)

        If lcFormObject.pcBrowRetString = String.Empty Then

            Exit Sub
        Else

            Call rowTransaction(lcFormObject.pcBrowRetString)
            DNFillDisplay.Position = CInt(lcFormObject.pnNetPosition)
            grVwNORBENOStateMaster.FocusedRowHandle = CInt(lcFormObject.pnNetPosition)
            Exit Sub

        End If

    End Sub

    Private Event EVE_Delete()
    ''' <summary>
    ''' Deletes the record shown in the text boxes through the package, then reloads the list and
    ''' returns to browse mode. An empty list is refused before the confirmation is shown.
    ''' </summary>
    Private Sub EVE_Delete_Handler() Handles Me.EVE_Delete

        If lcDt1.Rows.Count = 0 Then
            Dim msgres As DialogResult = XtraMessageBox.Show(RECORD_NO_DELETE, CCMWarning & Me.Text, MessageBoxButtons.OK)
            Exit Sub

        End If

        Dim pnRes As DialogResult = XtraMessageBox.Show(CONFM_DELETE, CCMWarning & Me.Text, MessageBoxButtons.YesNo)
        If pnRes = Windows.Forms.DialogResult.Yes Then
            lcInputString = "DELETE"
            WaitForm.Instance("Processing...", Me) = True
            Dim lcInputs As ArrayList
            lcInputs = New ArrayList
            ' Parameter order is validation flag, mode, state code, state name. Save uses the same
            ' order.
            lcInputs.Add(CONST_VALIDATION_SAVE)
            lcInputs.Add(CONST_LEVEL_ALL & lcInputString)
            lcInputs.Add(CONST_cSTATECODE & ctxtStateCode.Text.Trim)
            lcInputs.Add(CONST_cSTATENAME & ctxtStateName.Text.Trim)
            WaitForm.Instance("Loading...", Nothing) = False
            Dim lcResult As String
            lcResult = FillQueryvalues(CONST_IDBITRANSSTATEMASTERPKG, lcInputs, ld_gStrIpAddress, gStrDBNAME, ld_glMasterPort(0), 1)
            ' The reply is split on CONST_COMMA. On failure, the first part, without its
            ' two-character status code, is the message shown.
            Dim lcresults() As String = Split(lcResult, CONST_COMMA, , CompareMethod.Text)
            If lcResult.Substring(0, 2) <> COMMIT_STATUS Then
                Dim pnRes1 As DialogResult = XtraMessageBox.Show(lcresults(0).Substring(2), CCMWarning & Me.Text, MessageBoxButtons.OK)
                Exit Sub

            End If
            'added on 11th apr for getting all data
            Call messageTransaction()

            If lcInputString = "DELETE" Then
                Dim lcres As DialogResult = XtraMessageBox.Show(RECORD_DELETED, CCMWarning & Me.Text, MessageBoxButtons.OK)
            End If

            cLDtoolBar.LD_EnableDisableToolBar(brMainMenu, "SAVE")
            cLDCommonfunction.LD_ClearControls(Me)
            cLDCommonfunction.LD_EnableChange(Me, False)

            ' After the reload, the first remaining row is shown. When the table is now empty, the
            ' grid is unbound so it no longer shows the deleted row.
            If lcDt1.Rows.Count <> 0 Then
                Call rowTransaction(lcDt1.Rows(0).Item(0).ToString)
                Call fillGrid()
                DNFillDisplay.Enabled = True
            Else
                grConNORBENOStateMaster.DataSource = Nothing

            End If

        End If

    End Sub

    Private Event EVE_Edit()
    ''' <summary>
    ''' Opens the current record for editing. The code box stays disabled because the code
    ''' identifies the row. The navigator is disabled, as in Add, so grid focus changes cannot
    ''' replace the edited text. An empty list gets the same message Delete uses.
    ''' </summary>
    Private Sub EVE_Edit_Handler() Handles Me.EVE_Edit
        If lcDt1.Rows.Count > 0 Then
            lcInputString = "EDIT"
            cLDCommonfunction.LD_EnableChange(Me, True)
            cLDtoolBar.LD_EnableDisableToolBar(brMainMenu, "EDIT")

            Dim myitm As Object
            For Each myitm In Me.brMainMenu.Items

                If myitm.Name = "UNDO" Or myitm.Name = "CLOSE" Then
                    myitm.Enabled = False
                End If
            Next
            ctxtStateCode.Enabled = False
            DNFillDisplay.Enabled = False


            ctxtStateName.Focus()

        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(RECORD_NO_DELETE, CCMWarning & Me.Text, MessageBoxButtons.OK)

        End If


    End Sub

    Private Event EVE_Close()
    ''' <summary>
    ''' Sets cCallFlag before Close so that FormClosing lets the close through and the Leave
    ''' validators stay quiet while the controls lose focus.
    ''' </summary>
    Private Sub EVE_Close_Handler() Handles Me.EVE_Close
        Dim playchoice As DialogResult = XtraMessageBox.Show(CLOSE_MSG, CCMWarning & Me.Text, MessageBoxButtons.YesNo)
        If playchoice = Windows.Forms.DialogResult.Yes Then
            cCallFlag = True
            Me.Close()
        End If
    End Sub


    Private Event EVE_Undo()
    ''' <summary>
    ''' After confirmation, drops any pending add or edit, returns to browse mode with only SAVE
    ''' disabled, reloads the list, and shows its first row if there is one.
    ''' </summary>
    Private Sub EVE_Undo_Handler() Handles Me.EVE_Undo
        Dim playchoice As DialogResult = XtraMessageBox.Show(UNDO_MSG, CCMWarning & Me.Text, MessageBoxButtons.YesNo)

        If playchoice = Windows.Forms.DialogResult.Yes Then
            lcInputString = "BROWSE"
            cLDCommonfunction.LD_ClearControls(Me)
            cLDCommonfunction.LD_EnableChange(Me, False)
            Dim myitm As Object
            For Each myitm In Me.brMainMenu.Items



                If myitm.Name = "SAVE" Then
                    myitm.Enabled = False
                Else
                    myitm.Enabled = True
                End If
            Next

            Call messageTransaction()


            If lcDt1.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                Call rowTransaction(lcDt1.Rows(0).Item(0).ToString)

            End If

        End If

    End Sub


    Private Event EVE_Save()
    ''' <summary>
    ''' Yes validates the input and sends it to the package. No returns to editing. Cancel discards
    ''' the input and returns to browse mode on the grid's focused row.
    ''' </summary>
    Private Sub EVE_Save_Handler() Handles Me.EVE_Save
        Dim playchoice As String

        ' The DialogResult is stored as its number in a String and compared with MsgBoxResult
        ' values. Both enums use 6 for Yes, 7 for No and 2 for Cancel, so the tests match the
        ' button that was clicked.
        playchoice = CInt(XtraMessageBox.Show(SAVE_MSG, CCMWarning & Me.Text, MessageBoxButtons.YesNoCancel))
        Dim lcInputArray As ArrayList
        Dim lcInputString1 As String
        Dim lcInputArray1() As String

        If playchoice = MsgBoxResult.Yes Then
            If CheckNullValue(ctxtStateCode.Text) Then

                Dim msg As DialogResult
                msg = XtraMessageBox.Show(ENTER_STATE_CODE, CCMWarning & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtStateCode.Focus()

            Else
                ' The trim test guards Substring(0, 1) against an empty name. A name whose first
                ' character is a digit, such as 1Kerala, is rejected before the CheckNullValue
                ' test.
                If Me.ctxtStateName.Text.Trim <> Nothing Then
                    If IsNumeric(ctxtStateName.Text.Trim().Substring(0, 1)) = True Then
                        XtraMessageBox.Show(STR_CITY_NAME, CCMWarning & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtStateName.Focus()
                        Exit Sub
                    End If
                End If
                If CheckNullValue(ctxtStateName.Text) Then
                    Dim msg As DialogResult = XtraMessageBox.Show(STR_ENTER_STATE_NAME, CCMWarning & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtStateName.Focus()

                Else
                    WaitForm.Instance("Processing...", Me) = True

                    lcInputArray = New ArrayList
                    ' The mode sent is taken from lcInputString, which is ADD or EDIT at this
                    ' point.
                    lcInputArray.Add(CONST_VALIDATION_SAVE)
                    lcInputArray.Add(CONST_LEVEL_ALL & lcInputString)
                    lcInputArray.Add(CONST_cSTATECODE & ctxtStateCode.Text.Trim)
                    lcInputArray.Add(CONST_cSTATENAME & ctxtStateName.Text.Trim)
                    WaitForm.Instance("Loading...", Nothing) = False
                    lcInputString1 = FillQueryvalues(CONST_IDBITRANSSTATEMASTERPKG, lcInputArray, ld_gStrIpAddress, gStrDBNAME, ld_glMasterPort(0), 1)

                    lcInputArray1 = Split(lcInputString1, CONST_COMMA, , CompareMethod.Text)

                    ' On success, the status text without its code is shown. The list is then
                    ' reloaded, the saved record is shown again by its code, the grid is rebound,
                    ' and the form returns to browse mode.
                    If lcInputString1.Substring(0, 2) <> COMMIT_STATUS Then
                        XtraMessageBox.Show(lcInputArray1(0).Substring(2), CCMWarning & Me.Text, MessageBoxButtons.OK)
                    Else
                        XtraMessageBox.Show(lcInputString1.Substring(2), CCMWarning & Me.Text, MessageBoxButtons.OK)
                        lcInputArray.Clear()

                        Call messageTransaction()
                        Call rowTransaction(ctxtStateCode.Text)
                        Call fillGrid()
                        cLDtoolBar.LD_EnableDisableToolBar(brMainMenu, "SAVE")
                        cLDCommonfunction.LD_EnableChange(Me, False)
                        DNFillDisplay.Enabled = True
                    End If

                End If

            End If


        ElseIf playchoice = MsgBoxResult.No Then

            ' Keeps the form in edit mode. The code box is editable again only when the record is
            ' new.
            cLDCommonfunction.LD_EnableChange(Me, True)
            ctxtStateCode.Enabled = IIf(lcInputString = "ADD", True, False)

        ElseIf playchoice = MsgBoxResult.Cancel Then
            ' PROCEED marks the form as browsing again, so the Leave validators, which check only
            ' for ADD or EDIT, stop firing.
            lcInputString = "PROCEED"
            cLDCommonfunction.LD_ClearControls(Me)
            cLDCommonfunction.LD_EnableChange(Me, False)

            Dim myitm As Object
            For Each myitm In Me.brMainMenu.Items



                If myitm.Name = "SAVE" Then
                    myitm.Enabled = False
                Else
                    myitm.Enabled = True
                End If
            Next

            Call messageTransaction()

            If lcDt1.Rows.Count > 0 Then
                Dim lcCurLocaterX As Integer = 0
                ' GetFocusedDataSourceRowIndex is negative when no data row is focused. In that
                ' case the code falls back to row 0. Otherwise, for example, a focused index of 2
                ' reloads the third row of lcDt1.
                lcCurLocaterX = grVwNORBENOStateMaster.GetFocusedDataSourceRowIndex()

                If lcCurLocaterX >= 0 Then
                    DNFillDisplay.Position = grVwNORBENOStateMaster.GetFocusedDataSourceRowIndex()
                    Call rowTransaction(lcDt1.Rows(lcCurLocaterX).Item(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    Call rowTransaction(lcDt1.Rows(0).Item(0).ToString)
                End If

                Call fillGrid()

            End If
            DNFillDisplay.Enabled = True


        End If

    End Sub

    Private Event EVE_Search()
    ''' <summary>
    ''' Opens the shared search dialog on the table ordered by name. The first "|"-separated part of
    ''' the result is the state code, and that record is shown.
    ''' </summary>
    Private Sub EVE_Search_Handler() Handles Me.EVE_Search
        Dim lcSearchObject As New frmCommonSearch
        lcSearchObject.pcSearchFormCap = "NORBENO State Master Search"
        Dim lcSearchQuery As String = ""
        lcSearchQuery += CONST_BROWSE
        lcSearchQuery += " from NORBENO_MAST_STATE_MASTER ORDER BY CSTATENAME"

        If gStrEncryptFlag = "C" Then
            gStrRandomValue = CStr(Rnd())
            lcSearchQuery = lcSearchQuery & "~" & gStrRandomValue
            CCMService.Common.Logger.WriteLog(LogCategory.Core, "Query: " & lcSearchQuery)
            lcSearchQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSearchQuery, "<SQL_ENCRYPTION_KEY>")
            CCMService.Common.Logger.WriteLog(LogCategory.Core, "Encrypted query: " & lcSearchQuery)
        End If

        lcSearchObject.pcColWidth = "cStateCode:120,cStateName:200"
        lcSearchObject.Height = 348
        lcSearchObject.SearchSQL = lcSearchQuery
        lcSearchObject.SearchFiledsList = "cStateCode,cStateName"
        lcSearchObject.ShowDialog(Me)

        ' An empty result splits into one empty element, which rowTransaction ignores.
        Dim lcSearchResult() As String = Split(lcSearchObject.pcSearchRetString, "|", , CompareMethod.Text)
        Call rowTransaction(lcSearchResult(0))

        ' A reported position of 0 is resolved by finding the row whose CSTATECODE matches.
        ' Integer.MinValue from GetGridRowHandle means no such row, so focus stays where it was.
        If lcSearchObject.pnNetPosition = 0 Then
            Dim lnRowHandle As Integer = GetGridRowHandle(grVwNORBENOStateMaster, "CSTATECODE", lcSearchResult(0))
            If lnRowHandle <> Integer.MinValue Then
                grVwNORBENOStateMaster.FocusedRowHandle = lnRowHandle
            End If
        Else
            DNFillDisplay.Position = lcSearchObject.pnNetPosition
            grVwNORBENOStateMaster.FocusedRowHandle = lcSearchObject.pnNetPosition
        End If
    End Sub

    ''' <summary>
    ''' Works out the target row from the navigator button and shows it. First gives 0 and Last
    ''' gives Count - 1. Next and Prev step by one from the current position, so Next at position 3
    ''' loads lcDt1.Rows(4). Any other button keeps the current position.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        Try
            Dim lnPosition As Integer = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lnPosition = 0
                Case "Last"
                    lnPosition = lcDt1.Rows.Count - 1
                Case "Next"
                    lnPosition = lnPosition + 1
                Case "Prev"
                    lnPosition = lnPosition - 1
            End Select

            Call rowTransaction(lcDt1.Rows(lnPosition).Item(0).ToString)
            ' Moves the grid's focus to the same index so the grid and the navigator show the same
            ' row.
            grVwNORBENOStateMaster.FocusedRowHandle = lnPosition
        Catch lcExcep As Exception
            Dim pnErrorLineNo As Integer
            If System.Text.RegularExpressions.Regex.IsMatch((lcExcep.StackTrace), (ERR_Line)) Then
                If Val(System.Text.RegularExpressions.Regex.Match(lcExcep.StackTrace, ERR_Line).Index) > 0 Then
                    pnErrorLineNo = CInt(lcExcep.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(lcExcep.StackTrace, ERR_Line).Index + 6))
                End If
            End If

            Dim pnRes As DialogResult = XtraMessageBox.Show(Me, ERR_MESSAGE_INFO & lcExcep.Message & ERR_METHOD_NAME & System.Reflection.MethodBase.GetCurrentMethod.Name & ERR_LINE_NO & pnErrorLineNo, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Runs only while adding or editing and before Close is confirmed. It checks, in order, for an
    ''' empty name, a leading digit, and then CheckNullValue. Each failure returns focus to the name
    ''' box.
    ''' </summary>
    Private Sub ctxtStateName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtStateName.Leave
        If Not cCallFlag Then
            If lcInputString = "ADD" Or lcInputString = "EDIT" Then
                If ctxtStateName.Text.Trim() = "" Then
                    XtraMessageBox.Show("Please enter the State Name", CCMWarning & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtStateName.Focus()
                ElseIf IsNumeric(ctxtStateName.Text.Trim().Substring(0, 1)) Then
                    Dim msg As DialogResult = XtraMessageBox.Show(STR_CITY_NAME, CCMWarning & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtStateName.Focus()
                ElseIf CheckNullValue(ctxtStateName.Text) Then
                    Dim msg As DialogResult = XtraMessageBox.Show("Special characters are not allowed in the State Name", CCMWarning & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtStateName.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only while adding. A code that passes the empty and CheckNullValue tests is then
    ''' checked for duplicates through StateCodeExist, which shows its own message.
    ''' </summary>
    Private Sub ctxtStateCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtStateCode.Leave
        If Not cCallFlag Then
            If lcInputString = "ADD" Then
                If ctxtStateCode.Text.Trim() = "" Then
                    Dim msg As DialogResult = XtraMessageBox.Show(STR_ENTER_STATE_CODE, CCMWarning & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtStateCode.Focus()
                ElseIf CheckNullValue(ctxtStateCode.Text) Then
                    Dim msg As DialogResult = XtraMessageBox.Show(STR_SPCL_CHAR_ERROR, CCMWarning & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtStateCode.Focus()
                Else
                    If StateCodeExist(ctxtStateCode.Text) = 0 Then
                        ctxtStateCode.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when the code already exists in the table, after warning the user and refocusing
    ''' the code box. Returns -1 when it does not exist. The reader is closed in both branches.
    ''' </summary>
    Public Function StateCodeExist(ByVal cStateCode As String) As Integer
        Dim lcQuery1 As String
        lcQuery1 = ""
        Dim lcDR As Oracle.ManagedDataAccess.Client.OracleDataReader
        Dim lcInputString As String
        lcInputString = ""

        lcQuery1 = ""

        lcQuery1 += "select CSTATECODE"

        lcQuery1 = lcQuery1 & " from NORBENO_MAST_STATE_MASTER where CSTATECODE = '" & cStateCode.Trim.Replace("'", "''") & "'"

        If gStrEncryptFlag = "C" Then
            gStrRandomValue = CStr(Rnd())
            lcQuery1 = lcQuery1 & "~" & gStrRandomValue
            CCMService.Common.Logger.WriteLog(LogCategory.Core, "Query: " & lcQuery1)
            lcQuery1 = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQuery1, "<SQL_ENCRYPTION_KEY>")
            CCMService.Common.Logger.WriteLog(LogCategory.Core, "Encrypted query: " & lcQuery1)
        End If

        lcDR = cLDConnection.LD_DataReader(lcQuery1, ld_gStrIpAddress, gStrDBNAME, ld_glMasterPort(0), lcInputString, Nothing, gStrEncryptFlag)

        If lcDR.HasRows = True Then

            Dim msgg As DialogResult = XtraMessageBox.Show(STR_STATE_CODE, CCMWarning & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            lcDR.Close()
            ctxtStateCode.Focus()
            Return 0
        Else
            lcDR.Close()
            Return -1
        End If

    End Function

    ''' <summary>
    ''' Binds the grid to lcDt1's default view and makes it read-only, so every change has to go
    ''' through the text boxes and the package.
    ''' </summary>
    Private Sub fillGrid()
        grConNORBENOStateMaster.DataSource = lcDt1.DefaultView
        grVwNORBENOStateMaster.OptionsBehavior.Editable = False
    End Sub


    ''' <summary>
    ''' Syncs the navigator and text boxes with the clicked row only for indexes above 0, and only
    ''' while the navigator is enabled, which means browse mode.
    ''' </summary>
    Private Sub grConSerMatMapp_Click(sender As Object, e As System.EventArgs) Handles grConNORBENOStateMaster.Click

        Dim lccurlocater As Integer = 0
        lccurlocater = grVwNORBENOStateMaster.GetFocusedDataSourceRowIndex()

        If lccurlocater > 0 AndAlso DNFillDisplay.Enabled Then
            DNFillDisplay.Position = grVwNORBENOStateMaster.GetFocusedDataSourceRowIndex()
            rowTransaction(lcDt1.Rows(lccurlocater).Item(0).ToString)

        End If

    End Sub
    ''' <summary>
    ''' Keeps the navigator position and the text boxes in step with the grid's focused row. A
    ''' disabled navigator during add or edit stops this from replacing what the user typed.
    ''' </summary>
    Private Sub grVwNORBENOStateMaster_FocusedRowChanged(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwNORBENOStateMaster.FocusedRowChanged

        Dim lccurlocater As Integer = 0
        lccurlocater = grVwNORBENOStateMaster.GetFocusedDataSourceRowIndex()

        If lccurlocater >= 0 AndAlso DNFillDisplay.Enabled Then
            DNFillDisplay.Position = lccurlocater
            rowTransaction(lcDt1.Rows(lccurlocater).Item(0).ToString)
        End If


    End Sub
End Class
