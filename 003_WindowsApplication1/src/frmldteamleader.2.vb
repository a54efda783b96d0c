' Maintains team leader master rows in a table reached over a database link, one row per team
' leader and firm number. The constructor wires up location editors, the firm grid, the
' code-exists check and a navigator list holding one entry per team leader code, and DisplayRecord
' fills the fields from that list position. Toolbar operations arrive through the
' IZensatroOperation methods and go to OnAdd, OnEdit, OnSave, OnDelete, OnBrowse or OnFind. Save
' and delete both send every field and the mCucat action flag to one stored procedure through
' CallProcedure. Browse, find and grid clicks pass a code filter and a firm number to FindIndex.
' Option Compare Text makes each = string comparison here case-insensitive, including control
' names, mCucat and the firm number match.
Option Compare Text
Imports DevExpress.XtraLayout.Utils
Public Class frmLdTeamleader
    Implements IZensatroOperation, IOperationRole

#Region "Variable"
    ''' <summary>
    ''' Built in OnInitialise and Nothing until then; DisplayRecord, SetLocationLength and
    ''' CallProcedure read its city, state and country editors, so none of them may run before the
    ''' constructor finishes.
    ''' </summary>
    Dim moLocCombo As LocationTrio = Nothing
#End Region

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because it uses designer controls such as LayCtrlSubGroup
        ' and the firm grid.
        OnInitialise()
    End Sub

#Region "Display Function"

    ''' <summary>
    ''' Lnstr picks the team leader code from moDataTable, and pFirmNo picks which of that code's
    ''' firm rows is shown. For example, if code TL1 has rows for firms F01 and F02, pFirmNo "F02"
    ''' shows the second row, while Nothing or an unmatched firm shows the first.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        ' With an empty navigator list nothing is loaded and the controls keep what they show.
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim lcQuery As String = GetDisplayQuery(2)
        If moDataTable.Rows.Count > 0 Then
            ' Doubles single quotes so a code such as O'K becomes O''K and still forms a valid SQL
            ' literal.
            lcQuery = lcQuery & "  where  CTEAMLEADERCODE = '" & moDataTable.Rows(Lnstr)("Code").ToString().Replace("'", "''") & "'"

        End If
        Dim dtTable As DataTable = GetDataTable(lcQuery)
        If dtTable.Rows.Count = 0 Then
            ' Returns before the Try when the code no longer has rows, so the form is not cleared.
            Return

        End If
        Try
            ' Clears everything first so that values from the previously shown record are not left
            ' behind.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me) 'Clear All Controls
            ClearCheckedListBox(chkCboEditFirmNo)
            Dim lnIntVal As Integer = 0
            ' Scans the rows for the requested firm; lnIntVal stays 0 when there is no match, so
            ' the first row is used.
            If pFirmNo IsNot Nothing Then
                ' Code to find the index
                Dim Li = (From dtrow In dtTable.Rows
                          Where dtrow.item("FirmNumber") = pFirmNo).
                          Select(Function(dtrow) dtrow).ToList
                If Li.Count > 0 Then
                    lnIntVal = dtTable.Rows.IndexOf(Li(0))
                End If
            End If
            ctxtTeamLeaderCode.Text = CheckForNull(Of String)(dtTable.Rows(lnIntVal)("Code"))
            CtxtTeamLeaderName.Text = CheckForNull(Of String)(dtTable.Rows(lnIntVal)("Name"))
            ctxtAdd1.Text = CheckForNull(Of String)(dtTable.Rows(lnIntVal)("Address1"))
            ctxtAdd2.Text = CheckForNull(Of String)(dtTable.Rows(lnIntVal)("Address2"))
            ctxtAdd3.Text = CheckForNull(Of String)(dtTable.Rows(lnIntVal)("Address3"))
            moLocCombo.TxtEditCity.Text = CheckForNull(Of String)(dtTable.Rows(lnIntVal)("City"))
            ntxtPinCode.Text = CheckForNull(Of Integer)(dtTable.Rows(lnIntVal)("Pincode"))
            moLocCombo.TxtEditState.Text = CheckForNull(Of String)(dtTable.Rows(lnIntVal)("State"))
            moLocCombo.TxtEditCountry.Text = CheckForNull(Of String)(dtTable.Rows(lnIntVal)("Country"))
            ' Passes the chosen row's firm number, trimmed, to FillAndSetFirmDetails.
            FillAndSetFirmDetails(dtTable.Rows(lnIntVal)("FirmNumber").ToString().Trim())
            SetSelect(dtTable, grVwFirmDetails)
            If pFirmNo IsNot Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            FocusProperRow_GrvAlldata("Code", ctxtTeamLeaderCode.Text, pFirmNo, Nothing, Nothing)
            ' Keeps the navigator position in step with the record just displayed.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            ' Errors in filling the controls go to CatchOperations; the Finally block still
            ' disposes the table.
            Dim lExceptionObject = ex
            CatchOperations(lExceptionObject, Me)

        Finally
            'Release every object.
            dtTable.Dispose()
            dtTable = Nothing
        End Try
    End Sub

#End Region

#Region "Private Function"

    ''' <summary>
    ''' Order matters: moLocCombo must exist before SetLocationLength sets its lengths, and
    ''' moCcmValidation must exist before the key press handlers use it.
    ''' </summary>
    Private Sub OnInitialise()
        mnuBarAutomate.mnuParentFrm = frmMenu.mnuldteamleader
        moLocCombo = New LocationTrio(LayCtrlSubGroup, layitemCity, layitemState, layitemCountry, CCMDPBase.Depository.LD)
        SetLocationLength()

        OnInitialiseChild()

        moCcmValidation = New clsValidate
        FillDNFillDisplay()
    End Sub

    Private Sub OnInitialiseChild()
        'EventHandler
        AssignForEventHandler()
        'Codeexists
        AssignForCodeExists()
        ' Gives the location sub-group the form's style controller so its editors look like the
        ' rest of the form.
        LayCtrlSubGroup.StyleController = Me.StyleController 'Set Stylecontroller

        'To Set The Display Features on Grid(Grid Alias, Grid caption)
        SetGridFeatures(grVwFirmDetails)

        FillFirmDetails(Nothing, Nothing)

        'To Assign The ControlInfo Sctructure With Controls which are suitable for Add Edit and Delete
        ControlInfo.AssignControlInfo(Of LDTeamleaderMaster)(Me)
    End Sub

    ''' <summary>
    ''' Hands the code, name and select check-edit controls to the form's generic TxtCode, TxtName
    ''' and RepChkEdit members.
    ''' </summary>
    Private Sub AssignForEventHandler()
        TxtCode = ctxtTeamLeaderCode
        TxtName = CtxtTeamLeaderName
        RepChkEdit = RepChkSelect
    End Sub

    Private Sub AssignForCodeExists()
        ' Sets the column, linked table and display name used by CheckCodeExist, which
        ' ValidateOnSave calls.
        moCodeExistStruct.CodeColumnName = "CTEAMLEADERCODE"
        moCodeExistStruct.TableName = "TBLTEAMLEADER@CMLDLINK"
        moCodeExistStruct.NameShown = "Teamleader"
    End Sub

    Private Sub OnLoad_TeamLeader()
        ' The firm grid starts read-only; OnEdit makes it editable.
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' Caps city and country at 15 characters and state at 20.
    ''' </summary>
    Private Sub SetLocationLength()
        moLocCombo.TxtEditCity.Properties.MaxLength = 15
        moLocCombo.TxtEditState.Properties.MaxLength = 20
        moLocCombo.TxtEditCountry.Properties.MaxLength = 15
    End Sub

    ''' <summary>
    ''' Sends each parameter as a string of name, direction, type and value joined by ¥. Only
    ''' oresult is marked O; the rest are I, and only the pin code is typed N. The result is split
    ''' on ~. Success requires the first two characters to be 99: "99~Saved" returns True and sets
    ''' lcReturnMsg to "Saved". Any other result is shown in full and False is returned with
    ''' lcReturnMsg unchanged.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        Dim lcOStr As Object
        Dim lcRetMsg() As String
        'Write The Code for Stored Procedure
        'ProcedureName,Parameter like

        Dim prmArray As New System.Collections.ArrayList
        With prmArray
            .Add("oresult¥O¥C¥")
            .Add("icFirmnumber¥I¥C¥" & Firms)
            ' Only the first four characters of gcFinancialyear are sent.
            .Add("icFinancialyear¥I¥C¥" & gcFinancialyear.Substring(0, 4))
            .Add("icteamleadercode¥I¥C¥" & ctxtTeamLeaderCode.Text)
            .Add("icteamleadername¥I¥C¥" & CtxtTeamLeaderName.Text)
            .Add("icteamleaderaddress1¥I¥C¥" & ctxtAdd1.Text)
            .Add("icteamleaderaddress2¥I¥C¥" & ctxtAdd2.Text)
            .Add("icteamleaderaddress3¥I¥C¥" & ctxtAdd3.Text)
            .Add("icteamleadercity¥I¥C¥" & moLocCombo.TxtEditCity.Text.Trim)
            .Add("inteamleaderpincode¥I¥N¥" & ntxtPinCode.Text)
            .Add("icSubfamilystate¥I¥C¥" & moLocCombo.TxtEditState.Text.Trim)
            .Add("icteamleadercountry¥I¥C¥" & moLocCombo.TxtEditCountry.Text.Trim)
            ' mCucat is the action flag, so this one procedure covers insert, update and delete.
            .Add("iuact¥I¥C¥" & mCucat)
        End With

        ' Runs under the logged-in user's credentials, using the first entry of gcDataString.
        lcOStr = LD_ExecProcedure("ZENSATRO.sp_ldteamleader", prmArray, gcUserId, gcUserPass, gcDataString(0), 1L)
        lcRetMsg = Split(lcOStr, "~")

        'lcRetMsg(0) will be "99 or 03 or 2 "
        'lcRetMsg(1) will be Errormsg Or "" 


        If lcOStr.Substring(0, 2) <> "99" Then
            ' The whole raw result, including its leading code, is shown to the user.
            ZensatroShowMessage(CStr(lcOStr), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If

        lcReturnMsg = lcRetMsg(1).Trim
        Return True
    End Function

    ''' <summary>
    ''' Stops at the first failing check and shows a tooltip on its control. The checks run in this
    ''' order: firm, code, code existence, name, address and pin code. Because CheckCodeExist comes
    ''' before the leading-space test, a code such as " A1" is checked for existence before it is
    ''' rejected.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean

        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then ' Chked For Firm 
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select Firm To Save. ", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.TopLeft, True)
            Return False
        End If
        If ctxtTeamLeaderCode.Text.Trim.Equals(String.Empty) Then ' Checked For Grpcode
            moCcmTooltip.ShowToolTip(ctxtTeamLeaderCode, "TeamLeader Code cannot be blank. ", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.TopLeft, True)
            Return False
        ElseIf Not CheckCodeExist(Nothing) Then
            Return False
        ElseIf ctxtTeamLeaderCode.Text.StartsWith(" ") Then
            moCcmTooltip.ShowToolTip(ctxtTeamLeaderCode, "TeamLeader code can't start with space.", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.TopLeft, True)

            Return False
        End If
        If CtxtTeamLeaderName.Text.Trim.Equals(String.Empty) Then ' Checked For TeamLead name
            moCcmTooltip.ShowToolTip(CtxtTeamLeaderName, "TeamLeader Name cannot be blank. ", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.TopLeft, True)

            Return False
        ElseIf CtxtTeamLeaderName.Text.StartsWith(" ") Then
            moCcmTooltip.ShowToolTip(CtxtTeamLeaderName, "TeamLeader Name can't start with space.", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.TopLeft, True)

            Return False
        End If
        If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then
            Return False
        End If
        If Not PinCodeValidation(ntxtPinCode) Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Reads Code and FirmNumber from the row focused in the all-data grid and passes them to
    ''' FindIndex, so the fields follow the grid.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim gvRowView As DataRow = grVWAllData.GetFocusedDataRow()
        Dim lcCode As String = gvRowView("Code").ToString()
        Dim lcFirmNumber As String = gvRowView("FirmNumber").ToString()

        FindIndex(String.Format("Code ='{0}'", lcCode), lcFirmNumber, True, True)
    End Sub
    Public Overrides Sub FillDNFillDisplay()
        ' GROUP BY gives one row per team leader code, however many firms share it.
        Dim lcQuery As String = " SELECT CTEAMLEADERCODE as ""Code""  FROM LDBO.TBLTEAMLEADER@CMLDLINK " & _
                                "  group by  CTEAMLEADERCODE " & _
                                GetOrderBy()
        Dim lcArray() As String = {"Code"}
        FillDNFillDisplay(lcQuery, lcArray, chkCboEditFirmNo)
    End Sub
    ''' <summary>
    ''' Sequence 3 returns the shorter column set, without addresses, used by OnFind. Any other
    ''' value returns the full set used by DisplayRecord and OnBrowse. Neither query has a WHERE
    ''' clause; callers add their own.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        If lnQuerySeq.Equals(3) Then
            Return " SELECT CFIRMNUMBER as ""FirmNumber"" , " & _
                   " CTEAMLEADERCODE as ""Code"" , " & _
                   "trim(CTEAMLEADERNAME) as ""Name"", " & _
                   " CTEAMLEADERCITY as ""City"",  " & _
                   "NTEAMLEADERPINCODE as ""Pincode"" , " & _
                   "CTEAMLEADERCOUNTRY as ""Country"", " & _
                   " CTEAMLEADERSTATE  as ""State"" " & _
                   "FROM LDBO.TBLTEAMLEADER@CMLDLINK "
        Else
            Return " SELECT CFIRMNUMBER as ""FirmNumber"" , " & _
                        " CTEAMLEADERCODE as ""Code"" , " & _
                        "trim(CTEAMLEADERNAME) as ""Name"", " & _
                        " trim(CTEAMLEADERADDRESS1)  as ""Address1"", " & _
                        " trim(CTEAMLEADERADDRESS2) as ""Address2"" , " & _
                        " trim(CTEAMLEADERADDRESS3) as ""Address3"", " & _
                        " CTEAMLEADERCITY as ""City"", " & _
                        " CTEAMLEADERSTATE  as ""State"",  " & _
                        "NTEAMLEADERPINCODE as ""Pincode"" , " & _
                        "CTEAMLEADERCOUNTRY as ""Country"" " & _
                        " FROM LDBO.TBLTEAMLEADER@CMLDLINK "
        End If
    End Function
    Public Overrides Function GetOrderBy() As String
        ' Shared by FillDNFillDisplay and OnFind so both list codes in the same order.
        Return " order by CTEAMLEADERCODE "
    End Function
#End Region

#Region "EventHandler"

    Private Sub txteditSubGrpCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtTeamLeaderCode.KeyPress
        ' Rejects the listed special characters, among them the quote, as they are typed into the
        ' code.
        moCcmValidation.ValidateSpecialChars(e, "!@#$%^*+~`<>?':;{}[],.""", True, False)
    End Sub
    Private Sub frmLdTeamleader_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub
    Private Sub frmLdTeamleader_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F1 on the form as a whole opens its help topic in the help file beside the executable.
        If (e.KeyCode = Keys.F1) Then
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "3045")
        End If
    End Sub

    Private Sub frmLdTeamleader_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        OnLoad_TeamLeader()
    End Sub

    Private Sub ntxteditPinCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ntxtPinCode.KeyPress
        ' Limits the pin code to numeric key presses.
        moCcmValidation.ValidateNumber(e, True, True)
    End Sub
    Private Sub grVwFirmDetailss_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative handles are not data rows, so clicks on them are ignored.
        If e.RowHandle < 0 Then
            Exit Sub
        End If

        ' Unselected firm rows, and the insert and update modes, are ignored so a click cannot
        ' replace the record being entered.
        If (grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select")).Equals("0") Then
            Exit Sub
        End If
        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        End If
        Dim lcFirmNumber As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
        Dim lcCode As String = ctxtTeamLeaderCode.Text

        ' Redisplays the current code for the firm on the clicked row.
        FindIndex(String.Format("Code ='{0}'", lcCode), lcFirmNumber, False, True)
    End Sub

    ''' <summary>
    ''' One F1 handler serves every input field and picks the help topic by the sender's name; keys
    ''' other than F1, and unlisted names, do nothing.
    ''' </summary>
    Private Sub chkCboEditFirmNo_KeyDown(sender As Object, e As KeyEventArgs) Handles chkCboEditFirmNo.KeyDown, ctxtCity.KeyDown, ctxtAdd1.KeyDown, ctxtAdd2.KeyDown, ctxtAdd3.KeyDown, ctxtState.KeyDown, ntxtPinCode.KeyDown, ctxtCountry.KeyDown, CtxtTeamLeaderName.KeyDown, ctxtTeamLeaderCode.KeyDown
        If (e.KeyCode = Keys.F1) Then
            Dim sname = sender.name
            If sname = "chkCboEditFirmNo" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2817")
            ElseIf sname = "ctxtTeamLeaderCode" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2818")
            ElseIf sname = "CtxtTeamLeaderName" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2819")
            ElseIf sname = "ctxtAdd1" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2820")
            ElseIf sname = "ctxtAdd2" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2821")
            ElseIf sname = "ctxtAdd3" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2822")
            ElseIf sname = "ctxtCity" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2823")
            ElseIf sname = "ntxtPinCode" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2824")
            ElseIf sname = "ctxtCountry" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2825")
            ElseIf sname = "ctxtState" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2826")
            End If
        End If
    End Sub
#End Region

#Region "Operations Function"

    Private Sub OnSave()
        ' msgBoxResult is set by the menu bar before this runs. Yes validates and saves, No
        ' discards through CommonAfterOperation, and Cancel leaves the form as it is.
        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then
            If Not ValidateOnSave() Then
                Exit Sub
            End If
            Dim lcRetMsg As String = String.Empty
            If CallProcedure(lcRetMsg) = False Then
                Exit Sub
            End If
            ZensatroShowMessage(lcRetMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            ' Runs only after the procedure reports success and its message has been shown.
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Enables the controls, empties the firm grid and clears the firm selection. Focus goes to the
    ''' firm box, which ValidateOnSave checks first.
    ''' </summary>
    Private Sub OnAdd()
        'Add is Selected 
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtTeamLeaderCode.Enabled = True
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub

    ''' <summary>
    ''' Sends no validation, only the current fields and mCucat. On failure CallProcedure has
    ''' already shown the result and lcRetMsg stays empty, so no second message appears.
    ''' </summary>
    Private Sub OnDelete()
        Dim lcRetMsg As String = String.Empty
        If CallProcedure(lcRetMsg) Then
            CommonAfterOperation(grVwFirmDetails)
        End If

        If Not lcRetMsg.Equals(String.Empty) Then
            ZensatroShowMessage(lcRetMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Exit Sub
        Else
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Locks the code and firm box, which identify the record, and makes the firm grid editable.
    ''' </summary>
    Private Sub OnEdit()
        ctxtTeamLeaderCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        CtxtTeamLeaderName.Focus()
    End Sub

    ''' <summary>
    ''' The browse window returns a comma-separated row whose first value is the firm and whose
    ''' second is the code. For example, "F01,TL1,Smith" leads to FindIndex(" Code = 'TL1'", "F01").
    ''' </summary>
    Private Sub OnBrowse()
        'Fill The Browse Querystring & Details
        Dim pcBrowQuery As String = GetDisplayQuery(2)
        'Call The CommonBrowse Form
        Dim lfrmCommonBrowse As New FrmCommonBrowse
        With lfrmCommonBrowse
            .pcBrowFormCap = "Browse : " & Me.Text
            .pcColWidth = "100,100,200"
            .pcBrowQuery = pcBrowQuery
            .pcBrowseInputString = "firmnumber,TeamLeaderCode,TeamLeaderName"
            .mbmultivalue = True
            .ShowDialog(Me)
            ' A cancelled browse returns Nothing, and the form is left unchanged.
            If .pcBrowRetString Is Nothing Then
                Exit Sub
            End If
        End With
        Dim lcArrray() As String
        lcArrray = Split(lfrmCommonBrowse.pcBrowRetString, ",")
        If lcArrray.Count > 0 Then
            Dim lcTeamleader As String = " Code = '" & lcArrray(1) & "'"
            FindIndex(lcTeamleader, lcArrray(0), True, False)
        End If
    End Sub

    ''' <summary>
    ''' The search field list pairs labels with column names, using § between them and ¥ between
    ''' entries. The result is split on ¥ with the firm first and the code second.
    ''' </summary>
    Private Sub OnFind()
        Dim lcSearchQuery As String = GetDisplayQuery(3)

        ' Create the object of the class which called
        Dim lfrmCommon As New frmCommonSearch
        'Fill the class variables
        With lfrmCommon
            .pcSearchFormCap = "Find : " & Me.Text
            .pcColWidth = "100,100,200"
            .Height = 348
            .SearchSQL = lcSearchQuery
            .OrderBy = GetOrderBy()
            .SearchFiledsList = "LD-FirmNumber§cfirmnumber¥LD-TeamLeaderCode§cteamleadercode¥LD-TeamLeaderName§cteamleadername "
            .ShowDialog(Me)
        End With
        Dim lcArrray() As String
        lcArrray = Split(lfrmCommon.pcSearchRetString, "¥")
        ' Fewer than two parts, such as when no row was chosen, leaves the form unchanged.
        If lcArrray.Count > 1 Then
            Dim lcTeamleader As String = " Code = '" & lcArrray(1) & "'"
            FindIndex(lcTeamleader, lcArrray(0), True, False)
        End If
    End Sub
#End Region

#Region "ILDCCMOperation Interface Implementation"

    ''' <summary>
    ''' Each toolbar entry point below hands straight on to its matching On method.
    ''' </summary>
    Private Sub frmSave() Implements IZensatroOperation.frmSave
        'Save is Selected 
        OnSave()
    End Sub

    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        'Add is Selected 
        OnAdd()
    End Sub

    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        OnBrowse()
    End Sub

    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        'Delete is Selected 
        OnDelete()
    End Sub

    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        'Edit is Selected 
        OnEdit()
    End Sub

    Private Sub frmFind() Implements IZensatroOperation.frmFind
        'Find is Selected 
        OnFind()
    End Sub

    Private Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub

    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub
    Private Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub

    ''' <summary>
    ''' Gives the add, edit and delete permission names checked for this form.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        'Code for User role Cheking
        Return New CCMRole("LDTeamleadermasteradd", "LDTeamleadermasteredit", "LDTeamleadermasterdel", Me)
    End Function
#End Region

End Class
