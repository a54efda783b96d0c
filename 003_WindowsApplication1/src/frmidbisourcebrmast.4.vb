' Runs a form for maintaining source branch records through toolbar events (New, Edit, Save,
' Search, Close) and navigator clicks. The CurrentMode field carries state between these handlers:
' New and Edit set it, Save sends it to a stored procedure as the action, and the code-field Leave
' check runs only while it is NEW. dtMain holds the loaded rows, and each handler that moves the
' form passes a key (column 0 of a row, or a search result) to RowChanged to display it. bCloseOn
' is set just before closing so the Leave validation is skipped during shutdown. Option Compare
' Text makes string comparisons here case-insensitive, such as toolbar item names, mode strings
' and navigator button types.
Option Compare Text

Imports Microsoft.VisualBasic.Logging
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmidbisourcebrmast
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Common to all Project"
    Dim obj As LDToolBar
    Dim cnn As LDconnection
    ''' <summary>
    ''' Rows reloaded by fillcontrol; column 0 of a row is the key passed to RowChanged when
    ''' navigating.
    ''' </summary>
    Dim dtMain As DataTable
    Dim cmn As LDcommonFunctions
    ''' <summary>
    ''' Holds NEW, EDIT or CANCEL; it is passed as the stored procedure action on Save and gates the
    ''' code Leave validation.
    ''' </summary>
    Dim CurrentMode As String
    ''' <summary>
    ''' Set only once the user confirms closing; read by ctxtSbrCode_Leave to skip validation.
    ''' </summary>
    Dim bCloseOn As Boolean

#End Region

#Region "Controls"
#End Region

#Region "Edit Button"

    Private Sub frmidbisourcebrmast_EditRecord() Handles Me.EditRecord
        ' Editing needs at least one loaded record; with an empty table only the
        ' cAskNewInsertRecord message is shown and the mode is unchanged.
        If dtMain.Rows.Count > 0 Then
            CurrentMode = "EDIT"
            cmn.LD_EnableChange(Me, True)
            obj.LD_EnableDisableToolBar(brMainMenu, "Edit")

            ' After the shared toolbar switch to edit state, the items named Save and Cancel are
            ' disabled again here.
            For Each bi As Object In brMainMenu.Items
                If bi.Name = "Save" Or bi.Name = "Cancel" Then
                    bi.Enabled = False
                End If
            Next
            ' The code, region and city fields and the navigator are locked, so the record being
            ' edited cannot be re-keyed or switched; focus goes to the name.
            ctxtRegionName.Enabled = False
            ctxtCityName.Enabled = False
            ctxtSbrCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtSbrname.Focus()
        Else
            Dim cAns5 As DialogResult = XtraMessageBox.Show(My.Resources.cAskNewInsertRecord, gCAPTION & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub
#End Region

#Region "Close Form"
    Private Sub frmidbisourcebrmast_CloseRecord() Handles Me.CloseRecord
        Dim cAnswer As DialogResult = XtraMessageBox.Show(My.Resources.cAskCloseForm, gCAPTION & Me.Text, MessageBoxButtons.YesNo)
        If cAnswer = System.Windows.Forms.DialogResult.Yes Then
            ' Set before Close so that ctxtSbrCode_Leave, which can fire as focus leaves during
            ' closing, does not validate.
            bCloseOn = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuidbisourcebranch.Enabled = True
            End With
            MyBase.Close()
        End If
    End Sub

#End Region

#Region "New Button"
    Private Sub frmidbisourcebrmast_NewRecord() Handles Me.NewRecord
        ' Clears the controls, calls LD_EnableChange with False, enables every toolbar item except
        ' Save, reloads dtMain and shows its first row; with an empty table the navigator is left
        ' as it was.
        If XtraMessageBox.Show("Do you want to continue?", gCAPTION & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            CurrentMode = "NEW"
            cmn.LD_ClearControls(Me)
            cmn.LD_EnableChange(Me, False)
            For Each bi As Object In brMainMenu.Items
                If bi.Name = "Save" Then
                    bi.Enabled = False
                Else
                    bi.Enabled = True
                End If
            Next
            fillcontrol()
            If dtMain.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                RowChanged(dtMain.Rows(0)(0).ToString)
            End If
        End If
    End Sub

#End Region

#Region "Save Button"

    Private Sub frmidbisourcebrmast_SaveRecord() Handles Me.SaveRecord
        Dim objAnswer = XtraMessageBox.Show(My.Resources.cAskSaveRecord, gCAPTION & Me.Text, MessageBoxButtons.YesNoCancel)
        ' Yes validates and saves, No returns the form to an editable state without saving, Cancel
        ' discards input and reloads as New does.
        Select Case CInt(objAnswer)
            Case Windows.Forms.DialogResult.Yes
                If SpecialCharactersExist(ctxtSbrCode.Text) Then
                    XtraMessageBox.Show("Source Branch code already Exist", gCAPTION & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtSbrCode.Focus()
                Else
                    If ctxtSbrname.Text.Trim <> vbNullString Then
                        ' Checked only for a non-blank name, so Substring(0, 1) always has a
                        ' character; for example "9 Park" is rejected, while " Park" trims to
                        ' "Park" and passes.
                        If IsNumeric(ctxtSbrname.Text.Trim.Substring(0, 1)) Then
                            XtraMessageBox.Show("Source Branch name can't start with numeric digits", gCAPTION & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ctxtSbrname.Focus()
                            Exit Sub
                        End If
                    End If
                    If SpecialCharactersExist(ctxtSbrname.Text) Then
                        XtraMessageBox.Show("Source Branch name should not contain special characters", gCAPTION & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtSbrname.Focus()
                    Else
                        ' The wait form is shown for the stored procedure call and hidden before
                        ' the result is examined.
                        WaitForm.Instance("Processing", Me) = True
                        ' Order matters: "ACTION" and the mode come first, then one name=value
                        ' pair per procedure argument, each built from trimmed control text.
                        Dim Parameters As New ArrayList
                        With Parameters
                            .Add("ACTION")
                            .Add(CurrentMode)
                            .Add("pcSbrCode=" & ctxtSbrCode.Text.Trim)
                            .Add("pcSbrname=" & ctxtSbrname.Text.Trim)
                            .Add("pcRegionCode=" & leRegionCode.Text.Trim)
                            .Add("pcAddress1=" & ctxtAddress1.Text.Trim)
                            .Add("pcAddress2=" & ctxtAddress2.Text.Trim)
                            .Add("pcAddress3=" & ctxtAddress3.Text.Trim)
                            .Add("pcCityName=" & leCityMast.Text.Trim)
                            .Add("pcStateName=" & leStateMast.Text.Trim)
                            .Add("pcPinCode=" & ctxtPinCode.Text.Trim)
                            .Add("pcCountry=" & ctxtCountry.Text.Trim)
                            .Add("pcPhone=" & ctxtPhonenumber.Text.Trim)
                            .Add("pcFaxNumber=" & ctxtFaxnumber.Text.Trim)
                            .Add("pcContactPerson=" & ctxtContactPerson.Text.Trim)
                            .Add("pcCityCode=" & leCityCode.Text.Trim)
                        End With
                        ' The result begins with a two-character status; only "S." counts as
                        ' success and the rest of the string is the message.
                        Dim s As String = UtilityM.FurtherProcess.cmnFurtherProcess("USP_INSERT_UPDATE_EO_ITSOURCE_BRANCH", Parameters, gConnectionType, gDatabaseType, gSqlDetails(0), 1)
                        WaitForm.Instance("Processing", Nothing) = False
                        ' On failure only the first Chr(2)-separated part is shown without its two
                        ' status characters, so "E.msg" & Chr(2) & "more" shows "msg"; on success
                        ' the whole remainder is shown.
                        Dim s1() As String = Split(s, Chr(2))
                        If s.Substring(0, 2) <> "S." Then
                            XtraMessageBox.Show(s1(0).Substring(2), gCAPTION & Me.Text, MessageBoxButtons.OK)
                        Else
                            Dim cAns As DialogResult = XtraMessageBox.Show(s.Substring(2), gCAPTION & Me.Text, MessageBoxButtons.OK)
                            ' The table is reloaded first so that RowChanged can show the
                            ' just-saved code and the navigator includes the new row.
                            FillControl()
                            RowChanged(ctxtSbrCode.Text)
                            obj.LD_EnableDisableToolBar(brMainMenu, "Save")
                            cmn.LD_EnableChange(Me, False)
                            DNFillDisplay.Enabled = True
                        End If
                    End If

                End If
            Case Windows.Forms.DialogResult.No
                cmn.LD_EnableChange(Me, True)
                ' Only a new record keeps the code field editable; an existing record's key stays
                ' locked.
                ctxtSbrCode.Enabled = IIf(CurrentMode = "NEW", True, False)
                If CurrentMode <> "NEW" Then CurrentMode = "EDIT"
            Case Windows.Forms.DialogResult.Cancel
                CurrentMode = "CANCEL"
                cmn.LD_ClearControls(Me)
                cmn.LD_EnableChange(Me, False)
                For Each bi As Object In brMainMenu.Items
                    If bi.Name = "Save" Then
                        bi.Enabled = False
                    Else
                        bi.Enabled = True
                    End If
                Next
                fillcontrol()
                If dtMain.Rows.Count > 0 Then
                    DNFillDisplay.Enabled = True
                    RowChanged(dtMain.Rows(0)(0).ToString)
                End If
        End Select
    End Sub
#End Region

#Region "Search Button"
    Private Sub frmidbisourcebrmast_SearchRecord() Handles Me.SearchRecord
        Dim cForm As New frmCommonSearch
        cForm.pcSearchFormCap = "ITEL SOURCE BRANCH SEARCH"

        ' City, state and country names are resolved by correlated subqueries from the branch's
        ' SBR_CITY through the city, state and country masters; ROWID is the first column.
        Dim SQL As String = ""
        SQL = SQL & "select ROWID,sbr_code,sbr_Name,sbr_Addr1,sbr_Addr2,sbr_Addr3,(SELECT CityName from Hr_CityMaster WHERE CountryCode=(select CountryCode from Hr_StateMaster where StateCode=(select statecode from Hr_CityMaster WHERE CityCode=i.SBR_CITY))and stateCode=(select statecode from Hr_CityMaster WHERE CityCode=i.SBR_CITY)and CityCode=i.SBR_CITY) as CityName,(select (select CountryName from hr_countrymaster where countrymaster.Countrycode=statemaster.CountryCode)CountryName from Hr_StateMaster statemaster WHERE  StateCode=(select statecode from Hr_CityMaster WHERE CityCode=i.SBR_CITY)) As StateName,sbr_pin,(select (select CountryName from hr_countrymaster where countrymaster.Countrycode=statemaster.CountryCode)CountryName from Hr_StateMaster statemaster WHERE  StateCode=(select statecode from Hr_CityMaster WHERE CityCode=i.SBR_CITY)) As CountryName,sbr_side,sbr_Rcy_Code,sbr_state"
        SQL = SQL & " from IDB_ITSOURCE_BRANCH I"

        pcSearchString = ""
        With cForm
            .pcColWidth = ""
            .Height = 348
            .SearchSQL = SQL
            .OrderBy = "Source Branch Name"
            .SearchFiledsList = "Source Branch Name"
            Dim cResult = .ShowDialog(Me)
        End With
        ' The search form returns fields joined with Chr(2); the first is passed to RowChanged,
        ' and the navigator moves to the position the search form reports.
        Dim d() As String = Split(cForm.pcSearchRetString, Chr(2))
        RowChanged(d(0))
        DNFillDisplay.Position = cForm.pnNetPosition
    End Sub

#End Region

#Region "Event Declaration"

    Private Sub frmidbisourcebrmast_NavigatorButtonClick(ByVal sender As Object, ByVal e As NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick

        Try
            Dim intIndex As Integer = DNFillDisplay.Position
            ' Any other button type leaves the index at the current position, so that row is
            ' redisplayed.
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    intIndex = 0
                Case "Last"
                    intIndex = dtMain.Rows.Count - 1
                Case "Next"
                    intIndex = intIndex + 1
                Case "Prev"
                    intIndex = intIndex - 1
            End Select

            ' Out-of-range moves are ignored, such as Prev at row 0 giving -1 or Next on the last
            ' row giving Rows.Count.
            If intIndex >= 0 And intIndex <= dtMain.Rows.Count - 1 Then
                RowChanged(dtMain.Rows(intIndex).Item(0).ToString)
            End If

        Catch ex As Exception
            Dim intLineNumber As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    intLineNumber = CInt(Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6)))
                End If
            End If
            ' GetCurrentMethod here reports this handler's own name as the location.
            XtraMessageBox.Show(Me, "Exception Message : " & ex.Message & vbCrLf & " Exception Location : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & " Exception Code Line : " & intLineNumber, gCAPTION & "NavigatorButtonClick")
        Finally
        End Try

    End Sub
#End Region

#Region "Source Branch Program Level Validation"

    Private Sub ctxtSbrCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtSbrCode.Leave
        ' Validates only new records and not while closing; each failure returns focus to the code
        ' field, so the user stays there until the code is filled, plain and unused.
        If Not bCloseOn Then
            If CurrentMode = "NEW" Then
                If ctxtSbrCode.Text.Trim = "" Then
                    XtraMessageBox.Show("Please enter Source Branch Code", gCAPTION & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtSbrCode.Focus()
                ElseIf SpecialCharactersExist(ctxtSbrCode.Text) Then
                    XtraMessageBox.Show("Souce Branch code should contain special characters", gCAPTION & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtSbrCode.Focus()
                Else
                    ' SourceBranchCodeExist shows its own message and returns False when the code
                    ' is already present.
                    If SourceBranchCodeExist(ctxtSbrCode.Text) = False Then
                        ctxtSbrCode.Focus()
                    End If
                End If
            End If
        End If
    End Sub
    'Check whether the Source Branch code is still free
    Public Function SourceBranchCodeExist(cSourceBranchCode As String) As Boolean
        Dim cErr As String = ""
        Dim odr As OracleDataReader
        Dim cSqlStr = ""
        cSqlStr = cSqlStr & "Select Sbr_code from IDB_ITSOURCE_BRANCH"
        ' Single quotes are doubled so a code such as AB'C stays inside the SQL string literal.
        cSqlStr = cSqlStr & " where Sbr_code='" & cSourceBranchCode.Trim.Replace("'", "''") & "'"
        odr = cnn.LD_DataReader(cSqlStr, gConnectionType, gDatabaseType, gSqlDetails(0), cErr, Nothing, "SourceBranchCodeExist")
        ' Any row means the code is taken: the reader is closed on both paths, and the function
        ' returns False with focus on the code field, or True when the code is free.
        If odr.HasRows Then
            XtraMessageBox.Show(My.Resources.cKeyFieldExits, gCAPTION & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            odr.Close()
            ctxtSbrCode.Focus()
            Return False
        Else
            odr.Close()
        End If
        Return True
    End Function
#End Region

End Class
