' Manages an ICMS DST master record form, loading lookup lists and checking field values as the
' user leaves them. It also checks whether a code is already in the table, exports the joined
' master data to a spreadsheet and handles keyboard navigation between records. The mode flag
' mCucat is read throughout. Input checks and the duplicate warning apply only when it is "I" or
' "U", and record paging and help keys apply only outside those modes. The Leave checks also skip
' their work while IsExiting is set. Option Compare Text makes every string "=" and "<>"
' comparison here case-insensitive, so an mCucat of "i" counts the same as "I".
Option Compare Text

Imports System.ComponentModel
Imports System.Data.OleDb
Imports DevExpress.Tutorials
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmidbiicmsdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True when no row's trimmed cIcmsdstcode equals the trimmed argument, so the code is
    ''' free to use. If a match exists, it warns the user, puts focus back on the code box and
    ''' returns False. The error text filled in by LD_DataTable is not examined; only the row count
    ''' decides the result.
    ''' </summary>
    Public Function ICMSDSTCodeExist(ByVal cICMSDSTCode As String) As Boolean
        Dim tmpsqlstring As String
        Dim tmpdtblOptionMaster As DataTable
        Dim tmpErrorMessage As String
        tmpsqlstring = ""
        tmpErrorMessage = ""
        tmpsqlstring = tmpsqlstring + " Select tblidbiicmsdst.cIcmsdstcode as cIcmsdstcode from tblidbiicmsdst tblidbiicmsdst "
        ' Both sides are trimmed, so " A01 " matches a stored "A01". Single quotes are doubled
        ' before the value is placed inside the SQL literal, so O'K becomes 'O''K'.
        tmpsqlstring = tmpsqlstring + " Where Trim(tblidbiicmsdst.cIcmsdstcode) = '" & cICMSDSTCode.Trim.Replace("'", "''") & "' "
        tmpdtblOptionMaster = LD_DataTable(tmpsqlstring, gcUserId, gcUserPass, gcDataString(0), tmpErrorMessage)
        If tmpdtblOptionMaster.Rows.Count > 0 Then
            XtraMessageBox.Show("ICMS DST Code Already Exist", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.ctxtICMSDSTCode.Focus()
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Loads seven lookup editors from their master tables in turn. The upper-case column aliases
    ''' are the names the LostFocus handlers later pass to GetColumnValue, so an alias renamed here
    ''' must be renamed there too. Each returned message overwrites tmpErrMsg and none is checked.
    ''' </summary>
    Private Sub FillComboBox()
        Dim tmpErrMsg As String
        Dim tmpsqlstring As String
        '================================= FOR Region
        tmpsqlstring = ""
        tmpsqlstring = tmpsqlstring + " Select tblidbiregion.cRegionCode as CREGIONCODE, tblidbiregion.cRegionname as CREGIONNAME "
        tmpsqlstring = tmpsqlstring + " from tblidbiregion tblidbiregion "
        tmpErrMsg = LD_FillLookUpCombo(Me.leRegionCode, tmpsqlstring, gcUserId, gcUserPass, gcDataString(0), Nothing)
        '================================= FOR City
        tmpsqlstring = ""
        tmpsqlstring = tmpsqlstring + " Select tblidbiCity.cCityCode as CCITYCODE, tblidbiCity.cCityname as CCITYNAME "
        tmpsqlstring = tmpsqlstring + " from tblidbiCity tblidbiCity "
        tmpErrMsg = LD_FillLookUpCombo(Me.leCityCode, tmpsqlstring, gcUserId, gcUserPass, gcDataString(0), Nothing)
        '================================= FOR Branch
        tmpsqlstring = ""
        tmpsqlstring = tmpsqlstring + " Select tblidbisourceBr.cSbrcode as CSBRCODE, tblidbisourceBr.cSBRNAME as CSBRNAME "
        tmpsqlstring = tmpsqlstring + " from tblidbisourceBr tblidbisourceBr "
        tmpErrMsg = LD_FillLookUpCombo(Me.leBranchCode, tmpsqlstring, gcUserId, gcUserPass, gcDataString(0), Nothing)
        '================================= FOR Teamleader
        tmpsqlstring = ""
        tmpsqlstring = tmpsqlstring + " Select tblidbiteamleaderdst.cTeamleaderDSTCode as CTEAMLEADERDSTCODE, tblidbiteamleaderdst.cTeamleaderDSTName as CTEAMLEADERDSTNAME "
        tmpsqlstring = tmpsqlstring + " from tblidbiteamleaderdst tblidbiteamleaderdst "
        tmpErrMsg = LD_FillLookUpCombo(Me.leTeamLeaderDSTCode, tmpsqlstring, gcUserId, gcUserPass, gcDataString(0), Nothing)
        '================================= FOR Agent-Catg
        tmpsqlstring = ""
        tmpsqlstring = tmpsqlstring + " Select tblidbiagentcatg.cAgentcatgcode as CAGENTCATGCODE, tblidbiagentcatg.cAgentcatgname as CAGENTCATGNAME "
        tmpsqlstring = tmpsqlstring + " from tblidbiagentcatg tblidbiagentcatg "
        tmpErrMsg = LD_FillLookUpCombo(Me.leAgentCategoryCode, tmpsqlstring, gcUserId, gcUserPass, gcDataString(0), Nothing)
        '================================= FOR CITY
        tmpsqlstring = ""
        ' This reads the same city table as leCityCode but aliases the name column as CCITY rather
        ' than CCITYNAME. Code reading leCityMast must use CCITY.
        tmpsqlstring = tmpsqlstring + " Select tblIdbicity.cCitycode as CCITYCODE, tblIdbicity.cCityname as CCITY "
        tmpsqlstring = tmpsqlstring + " from tblIdbicity tblIdbicity"
        tmpErrMsg = LD_FillLookUpCombo(Me.leCityMast, tmpsqlstring, gcUserId, gcUserPass, gcDataString(0), Nothing)
        '================================= FOR State
        tmpsqlstring = ""
        tmpsqlstring = tmpsqlstring + " Select tblidbistate.cStatecode as CSTATECODE, tblidbistate.cStatename as CSTATE "
        tmpsqlstring = tmpsqlstring + " from tblidbistate tblidbistate"
        tmpErrMsg = LD_FillLookUpCombo(Me.leStateMast, tmpsqlstring, gcUserId, gcUserPass, gcDataString(0), Nothing)
    End Sub
    ''' <summary>
    ''' After a region is chosen, copies the matching CREGIONNAME from the lookup's selected row
    ''' into the name box and disables that box, so the name can only change through the code
    ''' lookup. The next three handlers follow the same pattern for city, branch, team leader and
    ''' agent category.
    ''' </summary>
    Private Sub leRegionCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leRegionCode.LostFocus
        Me.ctxtNORBENORegionName.Text = Me.leRegionCode.GetColumnValue("CREGIONNAME")
        Me.ctxtNORBENORegionName.Enabled = False
    End Sub


    Private Sub leCityCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCityCode.LostFocus
        Me.ctxtNORBENOCityName.Text = Me.leCityCode.GetColumnValue("CCITYNAME")
        Me.ctxtNORBENOCityName.Enabled = False
    End Sub

    Private Sub leBranchCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leBranchCode.LostFocus
        Me.ctxtNORBENOBarnchName.Text = Me.leBranchCode.GetColumnValue("CSBRNAME")
        Me.ctxtNORBENOBarnchName.Enabled = False
    End Sub

    Private Sub leTeamLeaderDSTCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leTeamLeaderDSTCode.LostFocus
        Me.ctxtTeamLeaderDSTName.Text = Me.leTeamLeaderDSTCode.GetColumnValue("CTEAMLEADERDSTNAME")
        Me.ctxtTeamLeaderDSTName.Enabled = False
    End Sub

    Private Sub leAgentCategoryCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAgentCategoryCode.LostFocus
        Me.ctxtAgentCategoryName.Text = Me.leAgentCategoryCode.GetColumnValue("CAGENTCATGNAME")
        Me.ctxtAgentCategoryName.Enabled = False
    End Sub

    ''' <summary>
    ''' Rejects a blank team leader code in insert or update mode by warning the user and returning
    ''' focus to the lookup. The user cannot move on until a value is chosen. The IsExiting check
    ''' lets the form close without raising this message. The region, city, branch and agent
    ''' category handlers below follow the same pattern.
    ''' </summary>
    Private Sub leTeamLeaderDSTCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leTeamLeaderDSTCode.Leave
        If IsExiting = True Then Exit Sub
        If Me.leTeamLeaderDSTCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
            XtraMessageBox.Show("TeamLeader Code Cannot be Blank", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.leTeamLeaderDSTCode.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub leRegionCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leRegionCode.Leave
        If IsExiting = True Then Exit Sub
        If Me.leRegionCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
            XtraMessageBox.Show("Region Code Cannot be Blank", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.leRegionCode.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub leCityCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCityCode.Leave
        If IsExiting = True Then Exit Sub
        If Me.leCityCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
            XtraMessageBox.Show("City Code Cannot be Blank", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.leCityCode.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub leBranchCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leBranchCode.Leave
        If IsExiting = True Then Exit Sub
        If Me.leBranchCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
            XtraMessageBox.Show("Branch Code Cannot be Blank", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.leBranchCode.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub leAgentCategoryCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAgentCategoryCode.Leave
        If IsExiting = True Then Exit Sub
        If Me.leAgentCategoryCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
            XtraMessageBox.Show("Agent Category Cannot be Blank", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.leAgentCategoryCode.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' In insert or update mode, any PIN that Code_NoJunk flags (it returns True) is refused and
    ''' focus goes back to the PIN box. Other PIN values are accepted without further checks here.
    ''' </summary>
    Private Sub ctxtPinCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtPinCode.Leave
        If IsExiting = True Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If Code_NoJunk(Me.ctxtPinCode.Text) = True Then
                XtraMessageBox.Show("PinCode Cannot Contains Zero or Negative Values", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtPinCode.Focus()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the name in a fixed order: not blank, first character not numeric, then Code_NoJunk.
    ''' The blank test must come first, because Substring(0, 1) on the trimmed text would throw on
    ''' an empty string. For example, "  9Lives" trims to "9Lives", IsNumeric("9") is True, and the
    ''' name is refused. Each failure returns focus to the box and stops at the first problem found.
    ''' </summary>
    Private Sub ctxtICMSDSTName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtICMSDSTName.Leave
        If IsExiting = True Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If Me.ctxtICMSDSTName.Text.Trim = "" Then
                XtraMessageBox.Show("Master Name Cannot be Blank", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtICMSDSTName.Focus()
                Exit Sub
            End If
            If IsNumeric(Me.ctxtICMSDSTName.Text.Trim.Substring(0, 1)) = True Then
                XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtICMSDSTName.Focus()
                Exit Sub
            End If
            If Code_NoJunk(Me.ctxtICMSDSTName.Text) = True Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Values", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtICMSDSTName.Focus()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when the form raises frmExcel. It builds one query over the master table and its five
    ''' lookup tables and opens the result in FrmSpreadSheet. Nothing is shown when the query
    ''' returns no rows or no table.
    ''' </summary>
    Private Sub frmidbiicmsdstmast_frmExcel() Handles Me.frmExcel
        Try
            Dim tmpsqlstring As String
            Dim tmperrormessage As String
            Dim tempDt As DataTable
            tmpsqlstring = "" : tmperrormessage = ""

            ' Double-quoted aliases become the column headers the user sees in the spreadsheet,
            ' such as "ICMS-DST Code", so they can contain spaces and punctuation.
            tmpsqlstring = tmpsqlstring + " Select tblidbiicmsdst.cIcmsdstcode as ""ICMS-DST Code"",tblidbiicmsdst.cIcmsdstname as ""ICMS-DST Name"", "
            tmpsqlstring = tmpsqlstring + " tblidbiicmsdst.cRegioncode as ""Region Code"", tblidbiregion.cRegionname as ""Region Name"", "
            tmpsqlstring = tmpsqlstring + " tblidbiicmsdst.cCitycode as ""City Code"", tblidbicity.cCityname as ""City Name"", "
            tmpsqlstring = tmpsqlstring + " tblidbiicmsdst.cBranchcode as ""Branch Code"",tblidbisourcebr.cSbrname as ""Branch Name"", "
            tmpsqlstring = tmpsqlstring + " tblidbiicmsdst.cTeamleaderdstcode as ""TeamLeader Code"",tblidbiteamleaderdst.cTeamleaderdstname as ""TeamLeader Name"", "
            tmpsqlstring = tmpsqlstring + " tblidbiicmsdst.cAgentcatg as ""Agent-Catg.Code"",tblidbiagentcatg.cAgentcatgname as ""Agent Catg.Name"", "
            tmpsqlstring = tmpsqlstring + " tblidbiicmsdst.cAddress1 as ""Address-1"",tblidbiicmsdst.cAddress2 as ""Address-2"", "
            tmpsqlstring = tmpsqlstring + " tblidbiicmsdst.cAddress3 as ""Address-3"",tblidbiicmsdst.cCountry as ""Country"","
            tmpsqlstring = tmpsqlstring + " tblidbiicmsdst.cState as ""State"",tblidbiicmsdst.cCity as ""City"","
            tmpsqlstring = tmpsqlstring + " tblidbiicmsdst.cPin as ""Pin"",tblidbiicmsdst.cPhonenumber as ""Phone No."","
            tmpsqlstring = tmpsqlstring + " tblidbiicmsdst.cFaxnumber as ""Fax No."",tblidbiicmsdst.cMobilenumber as ""Mobile No."","
            tmpsqlstring = tmpsqlstring + " tblidbiicmsdst.cSendsms as ""Send SMS"",tblidbiicmsdst.cEmailaddress as ""Email Address"","
            tmpsqlstring = tmpsqlstring + " tblidbiicmsdst.cContactperson as ""Contact Person"",tblidbiicmsdst.cPan as ""PAN Number"","
            tmpsqlstring = tmpsqlstring + " tblidbiicmsdst.cBankname as ""Bank Name"",tblidbiicmsdst.cBankbranchname as ""Bank Branch Name"","
            tmpsqlstring = tmpsqlstring + " tblidbiicmsdst.cBankaccountno as ""Bank Account No."",tblidbiicmsdst.cBankmicrcode as ""Bank MICR Code"","
            tmpsqlstring = tmpsqlstring + " tblidbiicmsdst.cEmployee as ""Employee"" from tblidbiicmsdst tblidbiicmsdst,tblidbiregion tblidbiregion,"
            tmpsqlstring = tmpsqlstring + " tblidbicity tblidbicity,tblidbisourcebr tblidbisourcebr,tblidbiteamleaderdst tblidbiteamleaderdst,"
            ' The (+) marks are Oracle outer-join syntax. Master rows whose region, city, branch,
            ' team leader or agent category code has no match in its lookup table are still
            ' exported, with that name column left empty. Results are ordered by the ICMS DST
            ' code.
            tmpsqlstring = tmpsqlstring + " tblidbiagentcatg tblidbiagentcatg Where tblidbiicmsdst.cRegioncode=tblidbiregion.cRegioncode(+) "
            tmpsqlstring = tmpsqlstring + " and tblidbiicmsdst.cCitycode=tblidbicity.cCitycode(+) and tblidbiicmsdst.cBranchcode=tblidbisourcebr.cSbrcode(+) "
            tmpsqlstring = tmpsqlstring + " and tblidbiicmsdst.cTeamleaderdstcode=tblidbiteamleaderdst.cTeamleaderdstcode(+) "
            tmpsqlstring = tmpsqlstring + " and tblidbiicmsdst.cAgentcatg=tblidbiagentcatg.cAgentcatgcode(+) Order By tblidbiicmsdst.cIcmsdstcode "


            ' Both a missing table and an empty table are checked, because either case must skip
            ' opening the spreadsheet.
            tempDt = GetDataTable(tmpsqlstring)
            If tempDt IsNot Nothing Then
                If tempDt.Rows.Count > 0 Then
                    FrmSpreadSheet.ShowDocument(tempDt, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            ' The exception is passed to CatchOperations through an Object variable, and whatever
            ' that variable holds afterwards is assigned back to ex.
            Dim tmpex As Object = ex
            CatchOperations(tmpex, Me)
            ex = tmpex
        End Try


    End Sub

    ''' <summary>
    ''' When this form is maximized, the main menu's logo picture, logo panel and motto label are
    ''' sent behind other controls. The Minimized and Normal branch does nothing.
    ''' </summary>
    Private Sub frmidbiicmsdstmast_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If
    End Sub

    ''' <summary>
    ''' Paging keys work only when the form is neither inserting nor updating: P and N click the
    ''' navigator's Prev and Next buttons. These are plain keys checked without modifiers, so they
    ''' act on every P or N press in browse mode.
    ''' </summary>
    Private Sub frmidbiicmsdstmast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If mCucat <> "I" And mCucat <> "U" Then
            If e.KeyCode = Keys.P Then
                Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Next)

            ElseIf e.KeyCode = Keys.F1 Then
                ' Opens help topic "3001" from ZENSATRO.chm, which is looked for in the
                ' application's startup folder.
                Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "3001")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Parameterless delegate types, one for each form action, with the same signature as the
    ''' frmExcel handler above.
    ''' </summary>
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()

End Class
