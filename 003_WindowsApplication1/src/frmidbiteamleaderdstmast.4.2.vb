' Drives a data-entry form for team leader DST master records. The refresh, cancel and save paths
' share one reset pattern: clear the controls, lock editing, enable every toolbar item except
' Save, rebuild the navigator list held in moDataTable, and show a record by its key. Saving
' checks the fields, packs them into a parameter list for ZENSATRO.SP_IDBITEAMLEADERDSTMAST and
' reads a leading "99" in the reply as success. Find and the navigator buttons both end in
' DisplayRecords with a code. The mode flag mCucat and the IsExiting flag control whether the
' Leave validators on the code and name fields do anything. Option Compare Text makes the string
' comparisons in this file case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data
Imports System.Data.Common
Imports DevExpress.XtraEditors
Partial Public Class frmidbiteamleaderdstmast
    Inherits XtraForm

    ''' <summary>
    ''' Runs when the form raises frmExit. On Yes it re-enables a fixed set of frmMenu items and
    ''' closes the form. On No the form stays open and the menu is left unchanged.
    ''' </summary>
    Private Sub frmidbiteamleaderdstmast_frmExit() Handles Me.frmExit
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, _
        MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Set before Close so the Leave handlers below return at once. Otherwise they could
            ' show a message and pull focus back to a field while the form is closing.
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuNorbenoTeamleaderdst.Enabled = True
            End With
            Me.Close()
        End If
    End Sub

    '*** function :frmidbiteamleaderdstmast_frmRefresh 
    '*** Purpose : clear the form and display the first record
    Private Sub frmidbiteamleaderdstmast_frmRefresh() Handles Me.frmRefresh
        ' Comparing the dialog result with Yes inline turns the answer into a plain flag; any
        ' other answer leaves the form untouched.
        Dim bMsgResponse As Boolean
        bMsgResponse = XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, _
         MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes

        If bMsgResponse = True Then
            ' Mode "R" is neither "I" nor "U", so after a refresh both Leave validators skip their
            ' checks.
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' Toolbar items are handled late-bound as Object. Matching on the item name leaves
            ' Save as the only disabled button.
            For Each oToolBarItem As Object In brMainMenu.Items
                If oToolBarItem.name = "Save" Then
                    oToolBarItem.enabled = False
                Else
                    oToolBarItem.enabled = True
                End If
            Next

            Call FillDNFillDisplay()
            ' Column 0 of the first row is the record key passed to DisplayRecords. With no rows
            ' nothing is displayed and the navigator's Enabled state is not changed here.
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                Call DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If

        End If
    End Sub
    '*** function :frmidbiteamleaderdstmast_frmSave 
    '*** Purpose : save record
    Private Sub frmidbiteamleaderdstmast_frmSave() Handles Me.frmSave
        Dim bResult As String
        Dim MsgResponse As String

        ' The DialogResult is stored as text and then compared numerically with vbYes, vbNo and
        ' vbCancel, which share the DialogResult codes 6, 7 and 2.
        MsgResponse = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)

        If MsgResponse = vbYes Then

            ' The checks run in a fixed order: code junk, name starting with a digit, name junk,
            ' email, then PAN. The first failure shows a message, focuses that field and leaves
            ' without calling the procedure.
            If  generalmodule.Code_NoJunk(Me.ctxtTeamleaderagentcode.Text) = True Then
                XtraMessageBox.Show("Master Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtTeamleaderagentcode.Focus()
                Exit Sub
            End If

            ' A blank string equals Nothing in this comparison, so an empty name skips the digit
            ' test. This keeps Substring(0, 1) from running on an empty string; a name such as
            ' "7Star" is rejected.
            If Me.ctxtTeamleaderagentname.Text.Trim <> Nothing Then
                If IsNumeric(Me.ctxtTeamleaderagentname.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ctxtTeamleaderagentname.Focus()
                    Exit Sub
                End If
            End If

           If  generalmodule.Code_NoJunk(Me.ctxtTeamleaderagentname.Text) = True Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtTeamleaderagentname.Focus()
                Exit Sub
            End If

            ' And evaluates both sides, so LD_EmailCheck also runs for a blank field. Only a
            ' non-blank address that fails the check stops the save. The PAN test below follows
            ' the same pattern.
            If Me.ctxtEmailID.Text.Trim <> "" And moLdcommFunc.LD_EmailCheck(Me.ctxtEmailID.Text, False) = False Then
                XtraMessageBox.Show("Enter Correct Email-Id", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Me.ctxtEmailID.Focus()
                Exit Sub
            End If

            '' Condition for checking PAN 
           
            If Me.ctxtPanNumber.Text.Trim <> "" And LDcommonFunctions.LD_PANCheck(Me.ctxtPanNumber.Text) = False Then     ' Check PAN No.
                XtraMessageBox.Show("Enter Correct PAN Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Me.ctxtPanNumber.Focus()
                Exit Sub
            End If

            Dim alParaval As New ArrayList

            With alParaval
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icteamleaderagentcode¥I¥C¥" & Me.ctxtTeamleaderagentcode.Text.Trim)
                .Add("icteamleaderagentname¥I¥C¥" & Me.ctxtTeamleaderagentname.Text.Trim)
                .Add("icbranchcode¥I¥C¥" & Me.leBranchCode.Text.Trim)
                .Add("icregioncode¥I¥C¥" & Me.leRegionCode.Text.Trim)
                .Add("icaddress1¥I¥C¥" & Me.ctxtAddress1.Text.Trim)
                .Add("icaddress2¥I¥C¥" & Me.ctxtAddress2.Text.Trim)
                .Add("icaddress3¥I¥C¥" & Me.ctxtAddress3.Text.Trim)
                .Add("iccity¥I¥C¥" & Me.leCityMast.Text.Trim)
                .Add("icstate¥I¥C¥" & Me.leStateMast.Text.Trim)
                .Add("icpin¥I¥C¥" & Me.ctxtPinCode.Text.Trim)
                .Add("iccountry¥I¥C¥" & Me.ctxtCountry.Text.Trim)
                .Add("icphonenumber¥I¥C¥" & Me.ctxtPhonenumber.Text.Trim)
                .Add("icfaxnumber¥I¥C¥" & Me.ctxtFaxnumber.Text.Trim)
                .Add("icmobilenumber¥I¥C¥" & Me.ctxtMobileNumber.Text.Trim)
                .Add("icsendsms¥I¥C¥" & IIf(chkSendSMS.Checked = True, "Y", "N"))
                .Add("icemailaddress¥I¥C¥" & Me.ctxtEmailID.Text.Trim)
                .Add("iccontactperson¥I¥C¥" & Me.ctxtContactPerson.Text.Trim)
                .Add("iccitycode¥I¥C¥" & Me.leCityCode.Text.Trim)
                .Add("icagentcatg¥I¥C¥" & Me.leAgentCode.Text.Trim)
                .Add("icpan¥I¥C¥" & Me.ctxtPanNumber.Text.Trim)
                .Add("icbankname¥I¥C¥" & Me.ctxtBankName.Text.Trim)
                .Add("icbankbranchname¥I¥C¥" & Me.ctxtBranchName.Text.Trim)
                .Add("icbankaccountno¥I¥C¥" & Me.ctxtAccountNumber.Text.Trim)
                .Add("icbankmicrcode¥I¥C¥" & Me.ctxtMICRCode.Text.Trim)
                .Add("icemployee¥I¥C¥" & IIf(chkEmployee.Checked = True, "Y", "N"))

            End With

            ' The reply is read as text. Substring(0, 2) below needs at least two characters in
            ' it.
            bResult = LD_ExecProcedure("ZENSATRO.SP_IDBITEAMLEADERDSTMAST", alParaval, gcUserId, gcUserPass, gcDataString(0), 1)

            Dim arrTemp() As String = Split(bResult, "~")
            ' A reply starting with "99" counts as success, and everything after those two
            ' characters is shown. For example, "99Record Saved" displays "Record Saved". On
            ' failure, the part before the first "~" is shown without its first two characters.
            If bResult.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(arrTemp(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                XtraMessageBox.Show(bResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ' After a successful save the navigator list is rebuilt and the saved code is
                ' shown again. Save is then disabled and the controls are locked.
                Call FillDNFillDisplay()
                DisplayRecords(ctxtTeamleaderagentcode.Text)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)
                DNFillDisplay.Enabled = True
            End If

        ElseIf MsgResponse = vbNo Then
            ' Answering No keeps the user editing. The code field is editable only in mode "I", so
            ' an existing record's key cannot be changed during an update.
            moLdcommFunc.LD_EnableChange(Me, True)
            Me.ctxtTeamleaderagentcode.Enabled = IIf(mCucat = "I", True, False)
        ElseIf MsgResponse = vbCancel Then
            ' Cancel sets mode "X", which also disables the Leave validators. It then repeats the
            ' refresh reset without asking, and enables the navigator even when there are no rows.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each oToolBarItem As Object In brMainMenu.Items
                If oToolBarItem.name = "Save" Then
                    oToolBarItem.enabled = False
                Else
                    oToolBarItem.enabled = True
                End If
            Next
            Call FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                Call DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub

    '*** function :frmidbiteamleaderdstmast_frmFind 
    '*** Purpose : search record
    Private Sub frmidbiteamleaderdstmast_frmFind() Handles Me.frmFind

        ' Opens the shared search dialog over code and name, sorted by code. SearchFiledsList
        ' pairs a caption with a column using §, and separates the pairs with ¥.
        Dim aRetutnString() As String
        Dim frmSearch As New frmCommonSearch           ' call common search form
        With frmSearch
            .pcSearchFormCap = "Find : NORBENO TeamLeader DST Master Details "
            Dim lcSearchSql As String
            lcSearchSql = ""
            lcSearchSql = lcSearchSql & " Select tblIdbiteamleaderdst.cTeamleaderdstcode as cTeamleaderdstcode, " & _
                                    "tblIdbiteamleaderdst.cTeamleaderdstname as cTeamleaderdstname "

            lcSearchSql = lcSearchSql & " from tblIdbiteamleaderdst tblIdbiteamleaderdst "

            pHelpon = ""
            .pcColWidth = "100,200,300"
            .Height = 348
            .SearchSQL = lcSearchSql
            .OrderBy = "Order by tblIdbiteamleaderdst.cTeamleaderdstcode"
            .SearchFiledsList = "Code§tblIdbiteamleaderdst.cTeamleaderdstcode¥Team Leader DST Name§tblIdbiteamleaderdst.cTeamleaderdstname "

            .ShowDialog(Me)
            ' The dialog's return string is split on ¥, and its first element is used as the code
            ' to display.
            aRetutnString = Split(.pcSearchRetString, "¥")

            Call DisplayRecords(aRetutnString(0))
            ' The navigator position is taken from the dialog so that later First/Next/Prev steps
            ' start at the record just shown. The dialog is disposed only after its values have
            ' been read.
            DNFillDisplay.Position = .pnNetPosition
            .Dispose()

        End With
    End Sub

    '*** function :DNFillDisplay_ButtonClick  
    '*** Purpose : fill& call search record
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        ' Works out a target row index from the navigator's current Position: First gives 0, Last
        ' gives count-1, Next adds 1, Prev subtracts 1, and any other button keeps the position.
        ' The record is shown by the key in column 0. Any exception goes to CatchOperations.
        Try
            Dim Position As Integer
            Position = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    Position = 0
                Case "Last"
                    Position = moDataTable.Rows.Count - 1
                Case "Next"
                    Position = Position + 1
                Case "Prev"
                    Position = Position - 1
            End Select
            ' The bounds check stops the lookup from running off the table. For example, at
            ' Position 4 with 5 rows, Next gives 5 and is ignored. On an empty table, Last gives
            ' -1 and is skipped.
            If Position >= 0 And Position <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows(Position).Item(0).ToString)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the name only in insert ("I") or update ("U") mode. Each failure shows a message and
    ''' sends focus back to the name field.
    ''' </summary>
    Private Sub ctxtTeamleaderagentname_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtTeamleaderagentname.Leave
        If IsExiting Then Return
        If mCucat = "I" Or mCucat = "U" Then
            ' Blank is tested first, so the Substring call in the next branch always has a
            ' character to read.
            If Me.ctxtTeamleaderagentname.Text.Trim = "" Then
                XtraMessageBox.Show("Master Name Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtTeamleaderagentname.Focus()
                Exit Sub
            ElseIf IsNumeric(Me.ctxtTeamleaderagentname.Text.Trim.Substring(0, 1)) Then
                XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtTeamleaderagentname.Focus()
                Exit Sub
            ElseIf generalmodule.Code_NoJunk(Me.ctxtTeamleaderagentname.Text) = True Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtTeamleaderagentname.Focus()
                Exit Sub
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' One F1 handler serves every field listed in Handles. The sender's name is read late-bound
    ''' and mapped to a topic ID in ZENSATRO.chm in the application's startup folder. Keys other
    ''' than F1 do nothing, and exceptions go to CatchOperations.
    ''' </summary>
    Private Sub ctxtTeamleaderagentcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leRegionCode.KeyDown, ctxtPanNumber.KeyDown, leBranchCode.KeyDown, leCityCode.KeyDown, ctxtTeamleaderagentcode.KeyDown, ctxtPinCode.KeyDown, ctxtCountry.KeyDown, ctxtAddress3.KeyDown, ctxtAddress2.KeyDown, ctxtAddress1.KeyDown, chkEmployee.KeyDown, ctxtMICRCode.KeyDown, ctxtBranchName.KeyDown, ctxtAccountNumber.KeyDown, ctxtBankName.KeyDown, chkSendSMS.KeyDown, ctxtEmailID.KeyDown, ctxtMobileNumber.KeyDown, ctxtContactPerson.KeyDown, ctxtFaxnumber.KeyDown, ctxtPhonenumber.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Dim lcSender As Object
                lcSender = sender.name
                If lcSender = "ctxtTeamleaderagentcode" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2466")
                ElseIf lcSender = "leRegionCode" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2467")
                ElseIf lcSender = "leCityCode" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2468")
                ElseIf lcSender = "leBranchCode" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2469")
                ElseIf lcSender = "leAgentCode" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2470")
                ElseIf lcSender = "ctxtPANNumber" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2471")
                ElseIf lcSender = "ctxtAddress1" Or lcSender = "ctxtAddress2" Or lcSender = "ctxtAddress3" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2472")
                ElseIf lcSender = "leCityCode" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2473")
                ElseIf lcSender = "ctxtPinCode" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2474")
                ElseIf lcSender = "leStateMast" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2475")
                ElseIf lcSender = "ctxtCountry" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2476")
                ElseIf lcSender = "ctxtPhonenumber" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2477")
                ElseIf lcSender = "ctxtFaxnumber" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2478")
                ElseIf lcSender = "ctxtMobileNumber" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2479")
                ElseIf lcSender = "chkSendSMS" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2480")
                ElseIf lcSender = "ctxtEmailID" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2481")
                ElseIf lcSender = "ctxtContactPerson" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2482")
                ElseIf lcSender = "ctxtBankName" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2483")
                ElseIf lcSender = "ctxtAccountNumber" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2484")
                ElseIf lcSender = "ctxtBranchName" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2485")
                ElseIf lcSender = "ctxtMICRCode" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2486")
                ElseIf lcSender = "chkEmployee" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2487")
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the code only in insert mode ("I"), in this order: blank, junk characters, then
    ''' already used. On each failure focus returns to the code field. For a duplicate code, the
    ''' message comes from TeamLeaderAgentDSTCodeExist.
    ''' </summary>
    Private Sub ctxtTeamleaderagentcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtTeamleaderagentcode.Leave
        If IsExiting Then Return
        If mCucat = "I" Then
            If Me.ctxtTeamleaderagentcode.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Master Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtTeamleaderagentcode.Focus()
                Exit Sub
            ElseIf generalmodule.Code_NoJunk(Me.ctxtTeamleaderagentcode.Text) = True Then
                XtraMessageBox.Show("Master Code Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtTeamleaderagentcode.Focus()
                Exit Sub
            ElseIf TeamLeaderAgentDSTCodeExist(Me.ctxtTeamleaderagentcode.Text) = False Then
                Me.ctxtTeamleaderagentcode.Focus()
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub

    '*** Function : TeamLeaderAgentDSTCodeExist
    '*** Purpose : Check Old Master Code
    Function TeamLeaderAgentDSTCodeExist(ByVal cTeamLeaderDSTCode As String) As Boolean

        Dim lcErrMsg As String
        Dim lcQuery As Object
        lcErrMsg = ""

        lcQuery = ""
        lcQuery = lcQuery & " Select tblidbiteamleaderdst.cTeamleaderdstcode as cTeamleaderdstcode from tblidbiteamleaderdst tblidbiteamleaderdst "
        ' Both sides are trimmed, so " T01" in the table matches an input of "T01". Single quotes
        ' are doubled so they stay inside the SQL literal; for example, AB'1 is sent as 'AB''1'.
        lcQuery = lcQuery & " Where Trim(tblidbiteamleaderdst.cTeamleaderdstcode) = '" & cTeamLeaderDSTCode.Trim.Replace("'", "''") & "' "

        Dim DsTemp As DataTable
        DsTemp = LD_DataTable(CStr(lcQuery), gcUserId, gcUserPass, gcDataString(0), lcErrMsg)

        ' Any returned row means the code is already in use, whatever the number of matches.
        If DsTemp.Rows.Count > 0 Then
            XtraMessageBox.Show("TeamLeader DST Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.ctxtTeamleaderagentcode.Focus()
            Return False
        Else
            Return True
        End If

    End Function
End Class
