' Edits team leader master records for one or more firms. FillDNFillDisplay loads the list of
' leaders into the navigator. DisplayRecord runs the display query, filtered by the chosen
' leader's code, and fills the fields and the firm grid. Grid clicks, find and browse all turn the
' user's choice into a "gteamleader='…'" filter plus a firm number and pass them to FindIndex.
' Save and delete both go through SaveData, which sends name?value pairs to one stored procedure.
' When APPFCL is "Y", queries are decrypted, extended and re-encrypted around a "|" separator, and
' moLocationTrio must exist before any city, state or country field is touched.
Option Compare Text

Imports TORVEDOR
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports CCMDPBase

Public Class frmLdTeamleader
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

#Region "Class Level Variable"
    ''' <summary>
    ''' Query builder for this screen; its second argument picks the query: 1 for find, 2 for
    ''' display and 3 for the navigator list.
    ''' </summary>
    Dim moclsfunc As New clsLdmasterdetails()
    ''' <summary>
    ''' Stays Nothing until InitializeScreen builds it, yet DisplayRecord, SaveData and
    ''' InitiateMinMaxLengthCity all dereference it.
    ''' </summary>
    Dim moLocationTrio As LocationTrio = Nothing

#End Region

#Region "DisplayRecord"

    ''' <summary>
    ''' Display the record the record from the table based on current index passed into the table
    ''' </summary>
    ''' <remarks></remarks>
    Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        ' Lnstr indexes moDataTable; with no rows the method returns before anything is cleared,
        ' so the screen keeps what it showed.
        If moDataTable.Rows.Count = 0 Then Exit Sub
        Dim lcquery As String
        Dim OutDT As DataTable
        lcquery = GetDisplayQuery()
        If APPFCL = "Y" Then
            Dim cTagValEng As String
            Dim aTagValDec() As String
            cTagValEng = lcquery
            If (aTagValDec Is Nothing) Then
                ' The decrypted text is split on "|", and only the piece before the first "|" is
                ' kept, so the filter below is appended to plain SQL.
                aTagValDec = Split(CommonCryptoEngine.DecryptSql(cTagValEng, "<SQL_DECRYPT_KEY>"), "|", , vbTextCompare)
            End If 'Now you can use aTagValDec(0) and aTagValDec(1)
            lcquery = aTagValDec(0)
        End If
        If moDataTable.Rows.Count > 0 Then
            ' Requires the display query to end inside a WHERE clause with a trailing space.
            ' Single quotes are doubled, so a code O'Neil is sent as 'O''Neil'. Sorting by Gfirmno
            ' makes row 0 the lowest firm number.
            lcquery &= "AND gteamleader ='" & moDataTable.Rows(Lnstr).Item("gteamleader").ToString().Replace("'", "''") & "' ORDER BY Gfirmno "
        End If
        'Encrypt the conditions in select queries
        If APPFCL = "Y" Then
            ' Four random bytes make one UInt32 for the value appended after "|", the same layout
            ' the decrypt step splits on.
            Dim lbRandom(3) As Byte
            Using loRng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                loRng.GetBytes(lbRandom)
            End Using
            ' Shifting right by 8 keeps the top 24 bits, and dividing by 16777216 (2^24) gives a
            ' fraction in [0, 1); for example, 0x80000000 >> 8 = 8388608, and 8388608 / 16777216 =
            ' 0.5.
            RNDQRY = CStr(CSng(BitConverter.ToUInt32(lbRandom, 0) >> 8) / 16777216.0F)
            lcquery = lcquery + "|" + RNDQRY
            ' Logs the full query text at Debug level before encryption and again after.
            Logger.WriteLog(LogCategory.Debug, "Query : " & lcquery)
            lcquery = CommonCryptoEngine.EncryptSql(lcquery, "<SQL_ENCRYPT_KEY>")
            Logger.WriteLog(LogCategory.Debug, "Encrypted Query : " & lcquery)
        End If
        OutDT = GetDataTable(lcquery, APPFCL)
        ' An empty result leaves every control as it was, with no clearing or navigation.
        If OutDT.Rows.Count = 0 Then
        Else
            Try
                ' Controls and the firm check list are cleared first, so fields that are null in
                ' the new row don't keep the old record's values.
                mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
                ClearCheckedListBox(chkCboEditFirmNo)

                Dim lnRow As Integer = 0
                ' When a firm is named, the first row with that Gfirmno is shown; with rows for
                ' firms 01, 02 and 03 and pFirmNo "02", lnRow becomes 1. With no match, lnRow
                ' stays 0.
                If Not pFirmNo Is Nothing Then 'Means mnuDisplayModified_Click call this function in this case find the index of passed variable
                    Dim lnListMatchingFirmNo As List(Of Object)
                    lnListMatchingFirmNo = (From DataRow In OutDT.Rows Where DataRow.Item("Gfirmno") = pFirmNo Select DataRow).ToList()
                    If lnListMatchingFirmNo.Count > 0 Then lnRow = OutDT.Rows.IndexOf(lnListMatchingFirmNo(0))
                End If
                ctxtTeamLeaderCode.Text = CheckDBNull(Of String)(OutDT.Rows(lnRow).Item("gteamleader"))
                CtxtTeamLeaderName.Text = CheckDBNull(Of String)(OutDT.Rows(lnRow).Item("teamname"))
                ctxtAdd1.Text = CheckDBNull(Of String)(OutDT.Rows(lnRow).Item("radd1"))
                ctxtAdd2.Text = CheckDBNull(Of String)(OutDT.Rows(lnRow).Item("radd2"))
                ctxtAdd3.Text = CheckDBNull(Of String)(OutDT.Rows(lnRow).Item("radd3"))
                moLocationTrio.TxtEditCity.Text = CheckDBNull(Of String)(OutDT.Rows(lnRow).Item("City"))
                ntxtPinCode.Text = CheckDBNull(Of Integer)(OutDT.Rows(lnRow).Item("pin"))
                moLocationTrio.TxtEditState.Text = CheckDBNull(Of String)(OutDT.Rows(lnRow).Item("State"))
                moLocationTrio.TxtEditCountry.Text = CheckDBNull(Of String)(OutDT.Rows(lnRow).Item("Country"))
                ' Only the firm of the chosen row is passed on, trimmed of padding.
                FillAndSetFirmDetails(OutDT.Rows(lnRow).Item("Gfirmno").ToString.Trim)

                ' SetSelect gets the whole result set, meaning every firm row for this leader, not
                ' just lnRow.
                SetSelect(OutDT, grVwFirmDetails)

                ' The firm grid row is focused only when a caller named a firm; the all-data grid
                ' below is focused on the leader code in either case.
                If pFirmNo IsNot Nothing Then
                    FocusProperRow(pFirmNo, grVwFirmDetails)
                End If
                FocusProperRow_GrvAlldata("gteamleader", ctxtTeamLeaderCode.Text, pFirmNo, Nothing, Nothing)

                ' Keeps the navigator's position in step with the row index just shown.
                mnuBarAutomate.DNFillDisplay.Position = Lnstr
            Catch ex As Exception
                ' Errors are reported through HandleException and not rethrown, so callers
                ' continue as if the display finished.
                HandleException(ex, Me)
            Finally
                ' Runs on both success and error, so the result table never outlives this call.
                OutDT.Dispose()
                OutDT = Nothing
            End Try
        End If
    End Sub
#End Region

#Region "Load Event"
    ''' <summary>
    ''' InitializeComponent must run before InitializeScreen, which reads designer-created controls
    ''' and layout items.
    ''' </summary>
    Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeScreen()
    End Sub

    ''' <summary>
    ''' Load all the required information needed
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeScreen()

        Me.mnuBarAutomate.mnuParentFrm = frmMenu.mnuldteamleader
        ' Built before InitiateMinMaxLengthCity and before any display or save, all of which reach
        ' the city, state and country editors through it.
        moLocationTrio = New LocationTrio(LayCtrlSubGroup, layitemCity, layitemState, layitemCountry, CCMDPBase.Depository.LD, Nothing)

        InitiateMinMaxLengthCity()
        SetHelpAndToolTipsForControls()

        ' The validator is created here because the key-press handlers call it; FillDNFillDisplay
        ' comes last, once controls and settings are ready.
        Me.moCcmValidation = New clsValidate
        FillDNFillDisplay()
    End Sub
#End Region

#Region "Private Functions"

#Region "Set Tags,tooltips"

    ''' <summary>
    ''' This function will set all the tags,tooltips  and all.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetHelpAndToolTipsForControls()
        AssignTags()
        SetTooltipsToLocationControls()
        LayCtrlSubGroup.StyleController = StyleController
        FormatGrid(grVwFirmDetails)
        Dim DummyCheck As DevExpress.XtraEditors.CheckedComboBoxEdit = Nothing
        ' FillFirmDetails is called with a Nothing checked-combo variable and a Nothing second
        ' argument.
        FillFirmDetails(DummyCheck, Nothing)

        'Developer tooltip description
        TooTipperdeveloper(Of LDTeamleaderMaster)(Me)
    End Sub

#End Region

#Region "AssignTags"

    ''' <summary>
    ''' Assign Tags for the contorl defined on the screen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AssignTags()
        ' Points the base form's shared code, name and check-edit references at this screen's
        ' controls.
        TxtCode = ctxtTeamLeaderCode
        TxtName = CtxtTeamLeaderName
        RepChkEdit = RepChkSelect
    End Sub


#End Region

#Region "Set Tooltips to Control"

    ''' <summary>
    ''' Set the code-exist check details for the screen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTooltipsToLocationControls()
        ' Column, table and display name used by the code-exist lookup that CheckForValue runs
        ' through CheckCodeExist.
        moCodeExistStruct.CodeColumnName = "gteamleader"
        moCodeExistStruct.TableName = "LDTeamleadermaster"
        moCodeExistStruct.NameShown = "Take Leader"
    End Sub
#End Region

#Region "Disable Grid Focus"

    ''' <summary>
    ''' Disable the Grid View control by making it not editable
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DisableGrVwFocus()
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub
#End Region

#Region "Min Max Length Location Control"

    ''' <summary>
    '''Set the Minimum and maximum length for the location control
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitiateMinMaxLengthCity()
        ' Caps the location editors at 15, 20 and 15 characters for city, state and country.
        moLocationTrio.TxtEditCity.Properties.MaxLength = 15
        moLocationTrio.TxtEditState.Properties.MaxLength = 20
        moLocationTrio.TxtEditCountry.Properties.MaxLength = 15

    End Sub

#End Region

#Region "Save Data"
    ''' <summary>
    ''' Each parameter is one "name?value" string, and "cnt?" has an empty value. frmDelete calls
    ''' this same method unchanged, so the mode in vcucat (mCucat) is the only value here that marks
    ''' a delete apart from a save.
    ''' </summary>
    Private Function SaveData(ByRef lcErrString As String) As Boolean
        Dim lnParameterList As New ArrayList()
        Dim SQA As String()
        Dim lnTemp As Object
        lnParameterList.Add("cnt?")
        lnParameterList.Add("gfirmno?" & Firms)
        ' Sends only the first four characters of GnFromYear.
        lnParameterList.Add("gyear?" & GnFromYear.Substring(0, 4))

        lnParameterList.Add("TeamLeaderCode?" & ctxtTeamLeaderCode.Text)
        lnParameterList.Add("teamname?" & CtxtTeamLeaderName.Text)
        lnParameterList.Add("radd1?" & ctxtAdd1.Text)
        lnParameterList.Add("radd2?" & ctxtAdd2.Text)
        lnParameterList.Add("radd3?" & ctxtAdd3.Text)

        lnParameterList.Add("city?" & moLocationTrio.TxtEditCity.Text.Trim)
        lnParameterList.Add("pin?" & ntxtPinCode.Text)
        lnParameterList.Add("state?" & moLocationTrio.TxtEditState.Text.Trim)
        lnParameterList.Add("country?" & moLocationTrio.TxtEditCountry.Text.Trim)
        lnParameterList.Add("vcucat?" & mCucat)

        ' Parameter types, directions and sizes come from the base form; the procedure's reply
        ' text comes back as lnTemp.
        lnTemp = LdCommFunc._CallSaveEntity("SaveLDTeamleaderMaster", lnParameterList, ParameterType, ParameterDirection, ParameterSize(0), 1L)
        ' A successful reply must contain "~" for SQA(1) to exist, and any reply needs at least
        ' two characters for the check below.
        SQA = Split(lnTemp, "~", , vbTextCompare)

        ' The procedure's reply starts with "99" when it is done (the call commits only then), its message after "~".
        If lnTemp.Substring(0, 2) <> "99" Then
            ' On failure the whole raw reply is shown and lcErrString is left as the caller passed
            ' it.
            Dim msgyes As DialogResult = ShowMessage(lnTemp, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        Else
            lcErrString = SQA(1).Trim
            Return True
        End If

    End Function
#End Region

#Region "Check for Values"

    ''' <summary>
    ''' The Check for values functions checks if the values are equal to empty string
    ''' </summary>
    ''' <remarks></remarks>
    Private Function CheckForValue() As Boolean

        ' Checks stop at the first failure, showing a tooltip on that control, so the user sees
        ' one problem at a time in this order: firms, code, code lookup, name, address, pin.
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Please Check firms to apply", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        'Teamleader Code
        If ctxtTeamLeaderCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtTeamLeaderCode, "Teamleader Code should not be blank", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If CheckCodeExist(Nothing) = False Then
            Return False
        End If
        'Code must not start with 'N'
        If ctxtTeamLeaderCode.Text.StartsWith("N") Then
            moCcmTooltip.ShowToolTip(ctxtTeamLeaderCode, "You can use N for New Record Only", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        'Teamleader Name
        If CtxtTeamLeaderName.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(CtxtTeamLeaderName, "Teamleader Name should not be blank", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        ' Uses the same case-sensitive test on the name, so "Nathan" is rejected and "nathan" is
        ' accepted.
        If CtxtTeamLeaderName.Text.StartsWith("N") Then
            moCcmTooltip.ShowToolTip(CtxtTeamLeaderName, "Starting Word can't be 'N'", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        'Address on the basis of Index
        If CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) = False Then
            Return False
        End If
        If PinCodeValidation(ntxtPinCode) = False Then
            Return False
        End If
        Return True
    End Function

#End Region

#End Region

#Region "OverRiden Functions"

#Region "Focus Row Changed for Grid View"
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim datarow As DataRow
        datarow = grVWAllData.GetFocusedDataRow()
        ' Rebuilds the leader filter from the focused all-data row and passes that row's firm
        ' number; the two True flags differ from the row-click (False, True) and find/browse
        ' (True, False) calls.
        Dim MatchTeamLeaderCode As String = datarow("gteamleader").ToString
        Dim gFirmNo As String = datarow("Gfirmno").ToString


        FindIndex(String.Format("gteamleader='{0}'", MatchTeamLeaderCode), gFirmNo, True, True)
    End Sub

#End Region

#Region "Fill DNFill Display"
    Public Overrides Sub FillDNFillDisplay()

        Dim LdDataQuery As String

        ' Sequence 3 gives the navigator-list query; "gteamleader" is the key column, and the firm
        ' check list is passed along.
        LdDataQuery = moclsfunc.getLDTeamleadermaster(gConn, 3, "", "", APPFCL)
        FillDNFillDisplay(LdDataQuery, New String() {"gteamleader"}, chkCboEditFirmNo, APPFCL)
    End Sub
#End Region

#Region "Get Display Query"

    ''' <summary>
    ''' The Get display query function is used when in Browse mode the display record query 
    ''' is executed and displayed on the screen
    ''' </summary>
    ''' <returns>string lccompleteQuery</returns>
    ''' <remarks></remarks>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim LCCompleteQuery As String = String.Empty
        ' GetDisplayQuery(3) maps to builder query 1, the find query; any other value, including
        ' the default 2, maps to query 2.
        If lnQuerySeq.Equals(3) Then
            LCCompleteQuery = moclsfunc.getLDTeamleadermaster(gConn, 1, "", "", APPFCL)
        Else
            LCCompleteQuery = moclsfunc.getLDTeamleadermaster(gConn, 2, "", "", APPFCL)
        End If
        Return LCCompleteQuery
    End Function
#End Region

#Region "Get Order by"

    ''' <summary>
    ''' The Get order by function returns the order in which the find query should be ordered
    ''' during find/search screen
    ''' </summary>
    ''' <returns>'ORDER BY gteamleader '</returns>
    ''' <remarks></remarks>
    Public Overrides Function GetOrderBy() As String
        ' The trailing space lets further text follow the clause directly.
        Return "ORDER BY gteamleader "
    End Function

#End Region

#End Region

#Region "Control Events"


#Region "Form Closed"
    Private Sub frmLdTeamleader_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Finalize()
        System.GC.Collect()
        System.GC.SuppressFinalize(Me)
        Dispose(True)

        Me.Close()

        ' The last step closes the connection held in gConn.gcConn, the same object every query
        ' builder call in this form receives.
        gConn.gcConn.Close()

    End Sub
#End Region

#Region "Key Down/Press Events"

    Private Sub frmLdTeamleader_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then Help.ShowHelp(Me, Application.StartupPath & gcsHelpPath, HelpNavigator.TopicId, "")
    End Sub

    Private Sub CtxtTeamLeaderName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CtxtTeamLeaderName.KeyDown, ctxtTeamLeaderCode.KeyDown, ctxtCountry.KeyDown, ctxtAdd2.KeyDown, ctxtState.KeyDown, ntxtPinCode.KeyDown, ctxtCity.KeyDown, ctxtAdd1.KeyDown, ctxtAdd3.KeyDown, chkCboEditFirmNo.KeyDown

        If e.KeyCode = Keys.F1 Then
            ' Option Compare Text makes this Select Case match control names without regard to
            ' case; each of the ten controls in the Handles list has its own help topic constant.
            Select Case sender.Name
                Case "chkCboEditFirmNo"
                    Help.ShowHelp(Me, Application.StartupPath & gcsHelpPath, HelpNavigator.TopicId, CvChkCboEditFirmNo)
                Case "ctxtTeamLeaderCode"
                    Help.ShowHelp(Me, Application.StartupPath & gcsHelpPath, HelpNavigator.TopicId, CvCtxtTeamLeaderCode)
                Case "CtxtTeamLeaderName"
                    Help.ShowHelp(Me, Application.StartupPath & gcsHelpPath, HelpNavigator.TopicId, CVCtxtTeamLeaderName)
                Case "ctxtAdd1"
                    Help.ShowHelp(Me, Application.StartupPath & gcsHelpPath, HelpNavigator.TopicId, CvCtxtAdd1)
                Case "ctxtAdd2"
                    Help.ShowHelp(Me, Application.StartupPath & gcsHelpPath, HelpNavigator.TopicId, CvCtxtAdd2)
                Case "ctxtAdd3"
                    Help.ShowHelp(Me, Application.StartupPath & gcsHelpPath, HelpNavigator.TopicId, CvCtxtAdd3)
                Case "ctxtCity"
                    Help.ShowHelp(Me, Application.StartupPath & gcsHelpPath, HelpNavigator.TopicId, CvCtxtCity)
                Case "ntxtPinCode"
                    Help.ShowHelp(Me, Application.StartupPath & gcsHelpPath, HelpNavigator.TopicId, CvntxtPinCode)
                Case "ctxtCountry"
                    Help.ShowHelp(Me, Application.StartupPath & gcsHelpPath, HelpNavigator.TopicId, CvCtxtCountry)
                Case "ctxtState"
                    Help.ShowHelp(Me, Application.StartupPath & gcsHelpPath, HelpNavigator.TopicId, CvCtxtState)
            End Select
        End If
    End Sub
#End Region

#Region "Load Event"
    Private Sub frmLdTeamleader_Load_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The firm grid starts read-only; frmEdit is the only method here that makes it editable.
        DisableGrVwFocus()
    End Sub
#End Region

#Region "Key Press"
    Private Sub ctxtTeamLeaderCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtTeamLeaderCode.KeyPress
        Dim lcSpecial As Object
        ' Depends on moCcmValidation, created in InitializeScreen, so no key press may arrive
        ' before the constructor finishes.
        lcSpecial = moCcmValidation.ValidateSpecialChars(e, "", True, False)
    End Sub

    Private Sub ntxtPinCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ntxtPinCode.KeyPress
        Dim lcCash As Boolean
        lcCash = moCcmValidation.ValidateNumber(e, True, True)
    End Sub

#End Region

#Region "Row Click of Grid View"
    Private Sub grVwFirmDetails_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative handles belong to non-data rows and are ignored, as are rows whose lnSelect is
        ' "N" and clicks made in edit-browse or delete-browse mode.
        If e.RowHandle >= 0 Then
            If grVwFirmDetails.GetRowCellValue(e.RowHandle, "lnSelect").Equals("N") Then
                Return
            End If
            If mCucat = gcsEditbrowse Or mCucat = gcsDeletebrowse Then
                Return
            End If
            Dim TireFirmNo As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "Gfirmno")
            Dim gteamleader As String = Me.ctxtTeamLeaderCode.Text
            ' Keeps the current leader code and switches to the clicked firm; clicking firm 02
            ' while leader T1 is shown looks up gteamleader='T1' for firm 02.
            FindIndex(String.Format("gteamleader='{0}'", gteamleader), TireFirmNo, False, True)
        End If
    End Sub
#End Region

#End Region

#Region "ILDCCMOperation"

#Region "Frm Save"
    Private Sub frmSave() Implements IZensatroOperation.frmSave
        ' Yes validates, saves and then shows the procedure's message; No skips saving and runs
        ' only the after-operation step; Cancel does nothing and leaves the form in its current
        ' mode.
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If CheckForValue() = True Then
                Dim LcErrstring As String = String.Empty
                If SaveData(LcErrstring) = True Then
                    ShowMessage(LcErrstring, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                    CommonAfterOperation(grVwFirmDetails)
                End If

            End If
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
        End If
    End Sub
#End Region

#Region "Frm Add"
    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtTeamLeaderCode.Enabled = True
        ' Detaches the firm grid's data and clears the firm check list, so a new record starts
        ' with no firm selected; focus goes to the firm list, the first field CheckForValue tests.
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)

        chkCboEditFirmNo.Focus()
    End Sub

#End Region

#Region "Frm Delete"
    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        Dim lcErrstring As String = String.Empty
        ' Delete skips CheckForValue. lcErrstring is filled only when the procedure succeeds,
        ' because on failure SaveData has already shown the reply, so this second message appears
        ' only after a successful delete.
        If SaveData(lcErrstring) = True Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not lcErrstring.Equals(String.Empty) Then
            ShowMessage(lcErrstring, Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
        End If
    End Sub
#End Region

#Region "Frm Edit"
    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        ' The leader code and the firm list are locked during edit, so the key the record was
        ' loaded under stays unchanged.
        ctxtTeamLeaderCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        CtxtTeamLeaderName.Focus()
    End Sub
#End Region

#Region "Frm Browse"
    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        Dim lcQuery As String = GetDisplayQuery()
        Dim obrowse As New FrmCommonBrowse

        With obrowse
            .pcBrowFormCap = "Browse " & Me.Text
            .pcColWidth = "^350|^950"
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = "Firm no|Firm name"
            .mbmultivalue = True
        End With
        Dim msgRslt As DialogResult = obrowse.ShowDialog(Me)
        If obrowse.pcBrowRetString Is Nothing Then Exit Sub
        Dim lcFirmno() As String, SearchString As String
        ' The browse result is "first?second": piece 0 is taken as the firm number and piece 1 as
        ' the leader code for the filter.
        lcFirmno = Split(obrowse.pcBrowRetString, "?", , vbTextCompare)
        If lcFirmno.Count > 0 Then
            SearchString = "gteamleader='" + lcFirmno(1) + "'"
            FindIndex(SearchString, lcFirmno(0), True, False)
        End If

    End Sub
#End Region

#Region "Frm Find"
    Private Sub frmFind() Implements IZensatroOperation.frmFind
        Dim lcQuery As String = GetDisplayQuery(3)
        Dim SQA As String()
        ' Decrypts and trims the find query the same way DisplayRecord does, keeping only the text
        ' before "|".
        If APPFCL = "Y" Then
            Dim cTagValEng As String
            Dim aTagValDec() As String
            cTagValEng = lcQuery
            If (aTagValDec Is Nothing) Then
                aTagValDec = Split(CommonCryptoEngine.DecryptSql(cTagValEng, "<SQL_DECRYPT_KEY>"), "|", , vbTextCompare)
            End If 'Now you can use aTagValDec(0) and aTagValDec(1)
            lcQuery = aTagValDec(0)
        End If
        Dim moFrmCommonSearch As New frmCommonSearch

        moFrmCommonSearch.pcSearchFormCap = "Find " & Me.Text
        With moFrmCommonSearch
            .pcColWidth = "^350|^950"
            .Height = 348
            .SearchSQL = lcQuery
            .OrderBy = GetOrderBy()
            .SearchFiledsList = "Firm no|Firm name"
        End With
        Dim msgRslt As DialogResult = moFrmCommonSearch.ShowDialog(Me)
        SQA = Split(moFrmCommonSearch.pcSearchRetString, "?", , vbTextCompare)
        ' A return with no "?" splits into a single piece and is ignored, so an empty or cancelled
        ' search changes nothing.
        If SQA.Count > 1 Then
            Dim SearchString As String = "gteamleader='" + SQA(1) + "'"
            FindIndex(SearchString, SQA(0), True, False)
        End If
    End Sub
#End Region

#Region "Frm Excel"
    ''' <summary>
    ''' Interface member with no action on this form.
    ''' </summary>
    Private Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub
#End Region

#Region " frmRefresh"

    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

#End Region

#Region "frmExit"

    Private Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub

#End Region

#End Region

#Region "IOperationRole"

#Region "Get Operation Role"

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' The role uses the same name for its first two values, with a caption, and passes this
        ' form as the owner.
        Return New CCMRole("LDTeamleaderMaster", "LDTeamleaderMaster", "TEAMLEADER MASTER DETAIL SCREEN", Me)
    End Function

#End Region

#End Region

End Class
