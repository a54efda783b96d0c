' Shows agent master records one at a time. The DNFillDisplay navigator moves a position over
' moDataTable, and the first column of the chosen row is passed as the agent code to
' DisplayRecords, which queries tblAgent with its sales manager and RSM and copies every field
' into the editors. Load builds the toolbar, fills the lookup editors, shows the first row and
' then turns editing off. While mCucat is "I" or "U", the Escape refresh and the P/N keys do
' nothing. Other members propose the next agent code and export all agents to a spreadsheet.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraNavBar

Partial Public Class FrmAgentMaster
    Inherits XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Loads one agent by code and fills every editor from the first returned row. In VB a string
    ''' compared with Nothing counts as empty, so an empty code also exits at once. A null result or
    ''' zero rows exits silently, leaving the previous agent's values on screen.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Dim cSqlSring As String
        Dim CsqlStr1 As String = ""
        Dim loDataTable As DataTable
        Try
            CsqlStr1 = ""
            If (Lcstr = Nothing) Then
                Exit Sub
            End If
            cSqlSring = ""
            CsqlStr1 = ""
            CsqlStr1 += " Select tblAgent.cAgentcode as cAgentCode,tblAgent.cAgentfirstname as cAgentfirstname,tblAgent.cAgentmiddlename as cAgentmiddlename, "
            CsqlStr1 += " tblAgent.cAgentlastname as cAgentlastname,tblAgent.cPermanentaddress1 as cPermanentaddress1,tblAgent.cPermanentaddress2 as cPermanentaddress2, "
            CsqlStr1 += " tblAgent.cPermanentaddress3 as cPermanentaddress3,tblAgent.cPermanentcity as CPERMANENTCITY,tblAgent.cPermanentpincode as cPermanentpincode, "
            CsqlStr1 += " tblAgent.cPermanentstate as CPERMANENTSTATE,tblAgent.cTelnumber as cTelnumber,tblAgent.cMobilenumber as cMobilenumber,tblAgent.cPermanentemailaddress as cPermanentemailaddress, "
            CsqlStr1 += " tblAgent.cCorrespondenceaddress1 as cCorrespondenceaddress1,tblAgent.cCorrespondenceaddress2 as cCorrespondenceaddress2,tblAgent.cCorrespondenceaddress3 as cCorrespondenceaddress3, "
            CsqlStr1 += " tblAgent.cCorrespondencecity as cCorrespondencecity,tblAgent.cCorrespondencepincode as cCorrespondencepincode,tblAgent.cCorrespondencestate as cCorrespondencestate, "
            CsqlStr1 += " tblAgent.cCorrespondenceemail as cCorrespondenceemail,tblAgent.cBankname as cBankname,tblAgent.cBankBranch as cBankBranch,tblAgent.cBankAccountno as cBankAccountno, "
            CsqlStr1 += " tblAgent.cAccountType as cAccountType,tblAgent.cPannumber as cPannumber,tblAgent.cAddressproof as cAddressproof,tblAgent.cMappedtoSMCode as CSMCODE, "
            CsqlStr1 += " tblEmpmaster.cEmpname as CSMNAME,tblEmpmaster.cBranchname as cBranchname, tblEmpmaster.cZone as cZone,tblAgent.cQualification as cQualification, "
            ' Converting to text and back keeps only day, month and year, so any time part stored
            ' with these dates is dropped before they reach the date editors.
            CsqlStr1 += " To_date(to_char(tblAgent.dIssuedate, 'dd/mm/yyyy'), 'dd/mm/yyyy') as dIssuedate,To_date(to_char(tblAgent.dDateofbirth, 'dd/mm/yyyy'), 'dd/mm/yyyy') as dDateofbirth, "
            CsqlStr1 += " tblAgent.cRSMCode as CRSMCODE,tblRSMMaster.cRsmname as CRSMNAME From tblAgent tblAgent,tblempmaster tblempmaster,(Select tblempmaster.cEmpcode as cRSMCODE,tblempmaster.cEmpname as CRSMNAME "
            ' The (+) marks make these outer joins, so an agent still comes back when no sales
            ' manager or RSM matches. Putting the grade filter on the outer side keeps an agent
            ' whose mapped employee is not a Sales Manager; its SM name, branch and zone then come
            ' back null and show as blank.
            CsqlStr1 += " From tblempmaster Where tblempmaster.cEmpgrade = 'RSM') tblRSMMaster Where tblAgent.cMappedtosmcode=tblempmaster.cempcode(+) and tblempmaster.cEmpgrade(+) = 'Sales Manager' "
            ' Both sides are trimmed, so padded stored codes still match. Single quotes are
            ' doubled so they stay inside the literal, e.g. A'1 is sent as 'A''1'.
            CsqlStr1 = CsqlStr1 & " and tblAgent.cRsmcode = tblRSMMaster.cRSMCODE(+) and trim(tblAgent.cAgentcode) = '" & Lcstr.Trim.Replace("'", "''") & "' "
            loDataTable = ModDataCall.LD_DataTable(CsqlStr1, gcUserId, gcUserPass, gcDataString(0), cSqlSring)
            If loDataTable Is Nothing Then Exit Sub
            If loDataTable.Rows.Count = 0 Then Exit Sub
            ' Trim of ToString turns a DBNull column into empty text, so missing values clear the
            ' box instead of failing.
            Me.ctxtAgentcode.Text = Trim(loDataTable(0)("cAgentCode").ToString)
            Me.ctxtAgentFirstName.Text = Trim(loDataTable(0)("cAgentfirstname").ToString)
            Me.ctxtAgentMiddleName.Text = Trim(loDataTable(0)("cAgentmiddlename").ToString)
            Me.ctxtAgentLastName.Text = Trim(loDataTable(0)("cAgentlastname").ToString)
            Me.ctxtAgentAddress1.Text = Trim(loDataTable(0)("cPermanentaddress1").ToString)
            Me.ctxtAgentAddress2.Text = Trim(loDataTable(0)("cPermanentaddress2").ToString)
            Me.ctxtAgentAddress3.Text = Trim(loDataTable(0)("cPermanentaddress3").ToString)
            ' The city and state lookups get the stored name as their text, matching the
            ' CPERMANENTCITY alias used when FillComboBox loads the city lookups.
            Me.leCityMast.Text = Trim(loDataTable(0)("CPERMANENTCITY").ToString)
            Me.ctxtAgentPinCode.Text = Trim(loDataTable(0)("cPermanentpincode").ToString)
            Me.leStateMast.Text = Trim(loDataTable(0)("CPERMANENTSTATE").ToString)
            Me.ctxtAgentTeleNo.Text = Trim(loDataTable(0)("cTelnumber").ToString)
            Me.ctxtAgentMobile.Text = Trim(loDataTable(0)("cMobilenumber").ToString)
            Me.ctxtPermanentEmailid.Text = Trim(loDataTable(0)("cPermanentemailaddress").ToString)
            Me.ctxtCorrespondenceAddress1.Text = Trim(loDataTable(0)("cCorrespondenceaddress1").ToString)
            Me.ctxtCorrespondenceAddress2.Text = Trim(loDataTable(0)("cCorrespondenceaddress2").ToString)
            Me.ctxtCorrespondenceAddress3.Text = Trim(loDataTable(0)("cCorrespondenceaddress3").ToString)
            Me.leCorrCity.Text = Trim(loDataTable(0)("cCorrespondencecity").ToString)
            Me.ctxtCorrespondencePinCode.Text = Trim(loDataTable(0)("cCorrespondencepincode").ToString)
            Me.leCorrState.Text = Trim(loDataTable(0)("cCorrespondencestate").ToString)
            Me.ctxtCorrespondenceEmailId.Text = Trim(loDataTable(0)("cCorrespondenceemail").ToString)
            Me.ctxtBankName.Text = Trim(loDataTable(0)("cBankname").ToString)
            Me.ctxtBankBranch.Text = Trim(loDataTable(0)("cBankBranch").ToString)
            Me.ctxtBankAccount.Text = Trim(loDataTable(0)("cBankAccountno").ToString)
            Me.ctxtAccountType.Text = Trim(loDataTable(0)("cAccountType").ToString)
            Me.ctxtPANNumber.Text = Trim(loDataTable(0)("cPannumber").ToString)
            Me.ctxtEmployeeAddressProof.Text = Trim(loDataTable(0)("cAddressproof").ToString)
            Me.ctxtQualification.Text = Trim(loDataTable(0)("cQualification").ToString)
            ' Dates are set through EditValue; a null clears the editor so the previous agent's
            ' date does not remain.
            If (Not IsDBNull(loDataTable(0)("dIssuedate"))) Then
                dtxtIsueDate.EditValue = loDataTable(0)("dIssuedate")
            Else
                dtxtIsueDate.EditValue = Nothing
            End If
            If (Not IsDBNull(loDataTable(0)("dDateofbirth"))) Then
                dtxtDateofBirth.EditValue = loDataTable(0)("dDateofbirth")
            Else
                dtxtDateofBirth.EditValue = Nothing
            End If
            Me.leSmCode.Text = Trim(loDataTable(0)("CSMCODE").ToString)
            Me.ctxtSMName.Text = Trim(loDataTable(0)("CSMNAME").ToString)
            Me.ctxtEmployeeBranch.Text = Trim(loDataTable(0)("cBranchname").ToString)
            Me.ctxtEmployeeZone.Text = Trim(loDataTable(0)("cZone").ToString)
            Me.leRSMCode.Text = Trim(loDataTable(0)("CRSMCODE").ToString)
            Me.ctxtRSMName.Text = Trim(loDataTable(0)("CRSMNAME").ToString)
        Catch loErr As Exception
            CatchOperations(loErr, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the six lookup editors. The aliases CSMNAME and CRSMNAME are the columns that the
    ''' LostFocus handlers below read back with GetColumnValue.
    ''' </summary>
    Private Sub FillComboBox()
        ''first combo CSMCODE
        Dim cSqlstring As String = String.Empty
        Dim csqlstr As String
        cSqlstring += " Select tblSalesman.cEmpcode as CSMCODE, tblSalesman.cEmpname as CSMNAME, "
        cSqlstring += " tblSalesman.cBranchname as cBranchname, tblSalesman.cZone as cZone "
        cSqlstring += " from tblempmaster tblSalesman where tblSalesman.cempgrade = 'Sales Manager' "
        ' Only employees graded 'Sales Manager' are offered, which is the same grade the join in
        ' DisplayRecords requires for the SM name to appear.
        Dim LCSTR As String = LD_FillLookUpCombo(Me.leSmCode, cSqlstring, gcUserId, gcUserPass, gcDataString(0), Nothing)
        csqlstr = ""
        csqlstr += " Select tblEmpmaster.cEmpcode as CRSMCODE, tblEmpmaster.cEmpname as CRSMNAME "
        csqlstr += " From tblEmpmaster tblEmpmaster Where cEmpgrade = 'RSM'"
        LCSTR = LD_FillLookUpCombo(Me.leRSMCode, csqlstr, gcUserId, gcUserPass, gcDataString(0), Nothing)
        ''for city
        csqlstr = ""
        csqlstr += " Select tblUtiCityMast.nCitycode as NCITYCODE, tblUtiCityMast.cCityname as CPERMANENTCITY "
        csqlstr += " from tblUtiCityMast tblUtiCityMast "
        LCSTR = LD_FillLookUpCombo(Me.leCityMast, csqlstr, gcUserId, gcUserPass, gcDataString(0), Nothing)
        csqlstr = ""
        csqlstr += " Select tblUtiStateMast.nStatecode as NSTATECODE, tblUtiStateMast.cStatename as CSTATENAME "
        csqlstr += " from tblUtiStateMast tblUtiStateMast "
        LCSTR = LD_FillLookUpCombo(Me.leStateMast, csqlstr, gcUserId, gcUserPass, gcDataString(0), Nothing)
        ' The permanent and correspondence city and state lookups are loaded with the same two
        ' queries, so both address blocks offer the same lists.
        csqlstr = ""
        csqlstr += " Select tblUtiCityMast.nCitycode as NCITYCODE, tblUtiCityMast.cCityname as CPERMANENTCITY "
        csqlstr += " from tblUtiCityMast tblUtiCityMast "
        LCSTR = LD_FillLookUpCombo(Me.leCorrCity, csqlstr, gcUserId, gcUserPass, gcDataString(0), Nothing)
        csqlstr = ""
        csqlstr += " Select tblUtiStateMast.nStatecode as NSTATECODE, tblUtiStateMast.cStatename as CSTATENAME "
        csqlstr += " from tblUtiStateMast tblUtiStateMast "
        LCSTR = LD_FillLookUpCombo(Me.leCorrState, csqlstr, gcUserId, gcUserPass, gcDataString(0), Nothing)
    End Sub
    ''' <summary>
    ''' Exports every agent, ordered by code, to a spreadsheet. Quoted aliases become the column
    ''' headings; cqualification has no alias, so it keeps its own column name as the heading.
    ''' </summary>
    Public Sub Create_Excelfile()
        Dim csqlStr As String
        Dim loDataTable As DataTable
        csqlStr = " select cagentcode as ""Agent Code"", " & _
                  "        cagentfirstname as ""Agent First Name"", " & _
                  "        cagentmiddlename as ""Agent Middle Name"", " & _
                  "        cagentlastname as ""Agent Last Name"", " & _
                  "        cpermanentaddress1 as ""Address1"", " & _
                  "        cpermanentaddress2 as ""Address2"", " & _
                  "        cpermanentaddress3 as ""Address3"", " & _
                  "        cpermanentcity as ""City"", " & _
                  "        cpermanentstate as ""State"", " & _
                  "        cpermanentpincode as ""Pin"", " & _
                  "        cpermanentemailaddress as ""Email Address"", " & _
                  "        ccorrespondenceaddress1 as ""Corre.Address1"", " & _
                  "        ccorrespondenceaddress2 as ""Corre.Address2"", " & _
                  "        ccorrespondenceaddress3 as ""Corre.Address3"", " & _
                  "        ccorrespondencecity as ""Corre.City"", " & _
                  "        ccorrespondencestate as ""Corre.State"", " & _
                  "        ccorrespondencepincode as ""Corre.Pin"", " & _
                  "        ccorrespondenceemail as ""Corre.Email Address"", " & _
                  "        cpannumber as ""Pan Number"", " & _
                  "        cqualification, " & _
                  "        caddressproof as ""Address Proof"", " & _
                  "        cmappedtosmcode as ""SM Code"", " & _
                  "        dissuedate as ""Issue Date"", " & _
                  "        cbankname as ""Bank Name"", " & _
                  "        cbankaccountno as ""Bank A/c No"", " & _
                  "        cbankbranch as ""Bank Branch"", " & _
                  "        caccounttype as ""A/c Type"" " & _
                  "  from tblagent " & _
                  "  order by tblagent.cagentcode "
        ' The header list above is the only thing shaping the sheet; the rows go straight to the
        ' spreadsheet form without further filtering.
        loDataTable = GetDataTable(csqlStr)
        Call FrmSpreadSheet.ShowDocument(loDataTable, Me, True, Nothing, "Agent Master Details", False, True, False)
    End Sub

    ''' <summary>
    ''' Proposes the next agent code by writing it into ctxtAgentcode rather than through the return
    ''' value. If LD_DataTable returns Nothing, the text box is left unchanged.
    ''' </summary>
    Public Function GetNew_AgentId() As Integer
        Dim csqlstr As String = ""
        Dim cSqlQuery As String
        Dim loDataTable As DataTable
        ' cSqlQuery starts as Nothing, which VB concatenation treats as an empty string. to_number
        ' means the codes are compared numerically, not as text.
        cSqlQuery += " Select Max(to_number(tblAgent.cAgentcode)) as cAgentcode from tblAgent tblAgent "
        ' The HAVING clause yields no row when the table is empty or the highest code is not above
        ' zero, which sends control to the 700001 default.
        cSqlQuery += " Having(Max(to_number(tblAgent.cAgentcode)) > 0) "
        loDataTable = ModDataCall.LD_DataTable(cSqlQuery, gcUserId, gcUserPass, gcDataString(0), csqlstr)
        If Not loDataTable Is Nothing Then
            If loDataTable.Rows.Count = 0 Then
                Me.ctxtAgentcode.Text = "700001"
            Else
                ' Val parses the highest code and 1 is added, e.g. a maximum of 700015 yields
                ' 700016.
                Me.ctxtAgentcode.Text = CStr(CInt(Val(loDataTable(0)(0).ToString) + 1))
            End If
        End If
    End Function
    Private Sub FrmAgentMaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub
    Private Sub FrmAgentMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled unless IsExiting is set. Together with the close button disabled on
        ' load, this leaves the form closable only by code that sets that flag.
        If Not IsExiting Then e.Cancel = True
    End Sub
    ''' <summary>
    ''' Handles keyboard shortcuts. Escape reloads the current row from the database, F1 opens the
    ''' help topic, and P and N click the navigator's Prev and Next buttons, which runs
    ''' DNFillDisplay_ButtonClick.
    ''' </summary>
    Private Sub FrmAgentMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim CurrentPos As Integer = DNFillDisplay.Position
        If (e.KeyCode = Keys.Escape) Then
            ' The bounds check avoids an index error when the table is empty or the position is
            ' -1. The refresh is skipped during insert or update so unsaved edits are not
            ' overwritten.
            If (Not mCucat = "I" And Not mCucat = "U") AndAlso CurrentPos >= 0 AndAlso CurrentPos < moDataTable.Rows.Count Then
                Call DisplayRecords(moDataTable.Rows(CurrentPos)(0).ToString)
                XtraMessageBox.Show("Data Refreshed", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "3004")
        End If
        ' Navigation keys are blocked while a record is being added or edited, for the same reason
        ' as the Escape refresh.
        If (Not mCucat = "I") And (Not mCucat = "U") Then
            If (e.KeyCode = Keys.P) Then ' Press "P" to go Previous Record...
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf (e.KeyCode = Keys.N) Then ' Press "N" to go Next Record...
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets up the form in a fixed order: toolbar, navigator data, lookups, first record, then
    ''' editing turned off. DisplayRecords must run after FillComboBox so the lookup editors already
    ''' hold their lists when their text is set.
    ''' </summary>
    Private Sub FrmAgentMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        ' Space closes each lookup and date popup, committing the highlighted choice from the
        ' keyboard.
        Me.leSmCode.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        Me.leRSMCode.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        Me.leCityMast.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        Me.leStateMast.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        Me.leCorrCity.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        Me.leCorrState.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        Me.dtxtIsueDate.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        Me.dtxtDateofBirth.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        frmMenu.PicApexLogo.SendToBack()
        Dim btnMenu As Collections.ArrayList
        Dim oBarItem As Object
        Try
            btnMenu = New Collections.ArrayList
            ' Each entry is a caption, with & marking its access key, followed by a number after
            ' $; LD_ToolBar receives these strings as given.
            With btnMenu
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainmenu, Bar1, btnMenu)

            Call FillDNFillDisplay()
            Call FillComboBox()
            ' The first record is shown only when the table has rows; otherwise the editors stay
            ' blank.
            If moDataTable.Rows.Count > 0 Then Call DisplayRecords(moDataTable.Rows(0)(0).ToString)
            moLdcommFunc.LD_EnableChange(Me, False)

            ' Save starts disabled because the form opens in view mode, and every other item is
            ' enabled. The items are reached late-bound through Object, which Option Strict Off
            ' permits, and each hint is set to the item's name.
            For Each oBarItem In brMainmenu.Items
                If (oBarItem.name = "Save") Then
                    oBarItem.enabled = False
                Else
                    oBarItem.enabled = True
                End If
                oBarItem.hint = oBarItem.name
            Next oBarItem
            ' Sets the "Loading..." wait form entry to False once the form is ready.
            WaitForm.Instance("Loading...", Nothing) = False

        Catch loEx As Exception
            CatchOperations(loEx, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Works out the target row from the button type before the navigator moves, then loads that
    ''' row. Targets outside the table are ignored, e.g. Prev at row 0 gives -1 and nothing loads;
    ''' with 5 rows, Last gives row 4. Any other button keeps the current position and reloads that
    ''' row.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim temppos As Integer
        Dim btntype As String
        Try
            temppos = DNFillDisplay.Position
            btntype = e.Button.ButtonType.ToString
            If (btntype = "First") Then
                temppos = 0
            ElseIf (btntype = "Last") Then
                temppos = moDataTable.Rows.Count - 1
            ElseIf (btntype = "Next") Then
                temppos = temppos + 1
            ElseIf (btntype = "Prev") Then
                temppos = temppos - 1
            End If
            If (temppos >= 0 And temppos <= moDataTable.Rows.Count - 1) Then
                ' The navigation is logged to ActionAudit only for in-range moves, just before the
                ' record is loaded.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuagent)
                Call DisplayRecords(moDataTable.Rows(temppos)(0).ToString)
            End If
        Catch loErr As Exception
            CatchOperations(loErr, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the chosen sales manager's name from the lookup's CSMNAME column and disables the
    ''' name box, so it only displays the value.
    ''' </summary>
    Private Sub leSmCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leSmCode.LostFocus
        Me.ctxtSMName.Text = leSmCode.GetColumnValue("CSMNAME")
        ctxtSMName.Enabled = False
    End Sub
    ''' <summary>
    ''' Same as for the sales manager: the RSM name comes from the lookup's CRSMNAME column, and its
    ''' box is made display-only.
    ''' </summary>
    Private Sub leRSMCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leRSMCode.LostFocus
        Me.ctxtRSMName.Text = leRSMCode.GetColumnValue("CRSMNAME")
        ctxtRSMName.Enabled = False
    End Sub
End Class
