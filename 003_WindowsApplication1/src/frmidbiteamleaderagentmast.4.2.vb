' Supports a maintenance form for team leader agent records, where lookup editors are loaded from
' region, city, source branch, agent category and state tables, and their selected codes fill
' read-only name boxes. Leave handlers warn about blank or invalid fields and pull focus back, but
' only while mCucat is "I" or "U" and IsExiting is not set. Outside those modes, the P and N keys
' drive the DNFillDisplay navigator and F1 opens help. The export joins each agent to its lookup
' tables and opens the rows in FrmSpreadSheet. With Option Compare Text, string comparisons such
' as mCucat = "I" ignore case, so "i" also matches.
Option Compare Text
Imports System.data.OleDb
Imports System.io
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.Office.Utils

Partial Public Class frmidbiteamleaderagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()


    ''' <summary>
    ''' Returns True when no row has the given code, meaning the code is free. When a match is found
    ''' it shows a stop message, moves focus to the code box and returns False.
    ''' </summary>
    Public Function TeamLeaderAgentCodeExist(ByVal cProfileID As String) As Boolean
        Dim rsTemp As OracleDataReader
        Dim lcQuery As Object
        Dim lcErrLoc As String
        lcErrLoc = ""
        lcQuery = ""
        lcQuery = lcQuery & " Select tblidbiteamleaderagent.cTeamleaderagentcode as cTeamleaderagentcode from tblidbiteamleaderagent tblidbiteamleaderagent "
        ' Both the stored column and the input are trimmed before comparing, so " A1" and "A1"
        ' count as the same code. Single quotes are doubled so a value like O'Neil stays inside
        ' the SQL literal.
        lcQuery = lcQuery & " Where Trim(tblidbiteamleaderagent.cTeamleaderagentcode) = '" & cProfileID.Trim.Replace("'", "''") & "' "
        rsTemp = moLdconn.LD_DataReader(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrLoc, Nothing)
        ' The reader is closed on both branches before the result is set, so no open reader is
        ' left behind whichever branch runs.
        If rsTemp.HasRows = True Then
            XtraMessageBox.Show("TeamLeader Agent  Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            rsTemp.Close()
            ctxtTeamleaderagentcode.Focus()
            TeamLeaderAgentCodeExist = False
        Else
            rsTemp.Close()
            TeamLeaderAgentCodeExist = True
        End If
    End Function
    ''' <summary>
    ''' Each query aliases its columns in upper case, such as CREGIONNAME. The LostFocus handlers
    ''' read those exact names through GetColumnValue, so renaming an alias here breaks the matching
    ''' handler.
    ''' </summary>
    Private Sub FillComboBox()
        Dim lcQuery As String
        Dim lcErrLoc As String
        lcQuery = ""
        lcQuery &= " Select tblidbiregion.cRegionCode as CREGIONCODE, tblidbiregion.cRegionname as CREGIONNAME "
        lcQuery &= " from tblidbiregion tblidbiregion "
        lcErrLoc = moLdconn.LD_FillLookUpCombo(leRegionCode, lcQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)

        lcQuery = ""
        lcQuery &= " Select tblidbiCity.cCityCode as CCITYCODE, tblidbiCity.cCityname as CCITYNAME "
        lcQuery &= " from tblidbiCity tblidbiCity "
        lcErrLoc = moLdconn.LD_FillLookUpCombo(leCityCode, lcQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)

        lcQuery = ""
        lcQuery &= " Select tblidbisourceBr.cSbrcode as CSBRCODE, tblidbisourceBr.cSBRNAME as CSBRNAME "
        lcQuery &= " from tblidbisourceBr tblidbisourceBr "
        lcErrLoc = moLdconn.LD_FillLookUpCombo(leBranchCode, lcQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)

        lcQuery = ""
        lcQuery &= " Select tblidbiagentcatg.cAgentcatgcode as CAGENTCATGCODE, tblidbiagentcatg.cAgentcatgname as CAGENTCATGNAME "
        lcQuery &= " from tblidbiagentcatg tblidbiagentcatg "
        lcErrLoc = moLdconn.LD_FillLookUpCombo(leAgentCode, lcQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)

        ' Loads the same city table as leCityCode but names the column CCITY instead of CCITYNAME,
        ' so code reading leCityMast must use CCITY.
        lcQuery = ""
        lcQuery &= " Select tblIdbicity.cCitycode as CCITYCODE, tblIdbicity.cCityname as CCITY "
        lcQuery &= " from tblIdbicity tblIdbicity"
        lcErrLoc = moLdconn.LD_FillLookUpCombo(leCityMast, lcQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)

        lcQuery = ""
        lcQuery &= " Select tblidbistate.cStatecode as CSTATECODE, tblidbistate.cStatename as CSTATE "
        lcQuery &= " from tblidbistate tblidbistate"
        lcErrLoc = moLdconn.LD_FillLookUpCombo(leStateMast, lcQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)

    End Sub
    ''' <summary>
    ''' Copies the name column of the chosen region into its display box and disables that box so it
    ''' cannot be typed into. The next three handlers do the same for city, branch and agent
    ''' category.
    ''' </summary>
    Private Sub leRegionCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leRegionCode.LostFocus
        ctxtNORBENORegionName.Text = CStr(leRegionCode.GetColumnValue("CREGIONNAME"))
        ctxtNORBENORegionName.Enabled = False
    End Sub

    Private Sub leCityCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCityCode.LostFocus
        ctxtNORBENOCityName.Text = CStr(leCityCode.GetColumnValue("CCITYNAME"))
        ctxtNORBENOCityName.Enabled = False
    End Sub

    Private Sub leBranchCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leBranchCode.LostFocus
        ctxtNORBENOBranchName.Text = CStr(leBranchCode.GetColumnValue("CSBRNAME"))
        ctxtNORBENOBranchName.Enabled = False
    End Sub

    Private Sub leAgentCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAgentCode.LostFocus
        ctxtNORBENOAgentname.Text = CStr(leAgentCode.GetColumnValue("CAGENTCATGNAME"))
        ctxtNORBENOAgentname.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs on every exit from the editor. While IsExiting is set the check is skipped, so leaving
    ''' the form does not raise blank-field warnings. Calling Focus after the message sends the user
    ''' back to the empty field.
    ''' </summary>
    Private Sub leRegionCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leRegionCode.Leave
        If Not IsExiting Then
            ' And evaluates both sides here, so Text.Trim is always computed; an all-space entry
            ' counts as blank.
            If leRegionCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
                XtraMessageBox.Show("Region Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                leRegionCode.Focus()
            End If
        End If
    End Sub

    Private Sub leCityCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCityCode.Leave
        If Not IsExiting Then
            If leCityCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
                XtraMessageBox.Show("City Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                leCityCode.Focus()
            End If
        End If
    End Sub

    Private Sub leBranchCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leBranchCode.Leave
        If Not IsExiting Then
            If leBranchCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
                XtraMessageBox.Show("Branch Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                leBranchCode.Focus()
            End If
        End If
    End Sub

    Private Sub leAgentCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAgentCode.Leave
        If Not IsExiting Then
            If leAgentCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
                XtraMessageBox.Show("Agent Category Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                leAgentCode.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The check depends entirely on Code_NoJunk. When it returns True the message is shown and
    ''' focus goes back to the pin box.
    ''' </summary>
    Private Sub ctxtPinCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtPinCode.Leave
        If Not IsExiting Then
            If (mCucat = "I" Or mCucat = "U") Then
                If Code_NoJunk(ctxtPinCode.Text) Then
                    XtraMessageBox.Show("PinCode Cannot Contains Zero or Negative Values", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    ctxtPinCode.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub frmidbiteamleaderagentmast_frmExcel() Handles Me.frmExcel
        Try
            Dim lcQuery As String
            Dim lcErrLoc As String
            Dim dt As DataTable
            lcQuery = ""
            lcErrLoc = ""
            lcQuery = " "
            ' Aliases in double quotes become the column headers shown in the spreadsheet, so they
            ' are quoted to keep spaces and symbols such as "Bank A/c No.".
            lcQuery &= " Select tblidbiteamleaderagent.cTeamleaderagentcode As ""TeamLeader Agent Code"", tblidbiteamleaderagent.cTeamleaderagentname as ""TeamLeader Agent Name"", "
            lcQuery &= " tblidbiteamleaderagent.cAddress1 as ""Address-1"",tblidbiteamleaderagent.cAddress2 as ""Address-2"", "
            lcQuery &= " tblidbiteamleaderagent.cAddress3 as ""Address-3"",tblidbiteamleaderagent.cCountry as ""Country"", "
            lcQuery &= " tblidbiteamleaderagent.cState as ""State"",tblidbiteamleaderagent.cCity as ""City"", "
            lcQuery &= " tblidbiteamleaderagent.cPin as ""Pin"",tblidbiteamleaderagent.cPhonenumber as ""Phonenumber"", "
            lcQuery &= " tblidbiteamleaderagent.cFaxnumber as ""Faxnumber"",tblidbiteamleaderagent.cMobilenumber as ""Mobilenumber"", "
            lcQuery &= " tblidbiteamleaderagent.cSendsms as ""Send-SMS"",tblidbiteamleaderagent.cEmailaddress as ""Email-Id"", "
            lcQuery &= " tblidbiteamleaderagent.cContactperson as ""Contactperson"",tblidbiteamleaderagent.cRegioncode as ""Region Code"", "
            lcQuery &= " tblidbiregion.cRegionname as ""Region Name"",tblidbiteamleaderagent.cBranchcode as ""Branch Code"", "
            lcQuery &= " tblidbisourcebr.cSbrname as ""Branch Name"",tblidbiteamleaderagent.cCitycode as ""City Code"", "
            lcQuery &= " tblidbiCITY.cCityname as ""City Name"",tblidbiteamleaderagent.cPan as ""Pan"", "
            lcQuery &= " tblidbiteamleaderagent.cBankname as ""Bank Name"",tblidbiteamleaderagent.cBankbranchname as ""Bank Branch Name"", "
            lcQuery &= " tblidbiteamleaderagent.cBankaccountno as ""Bank A/c No."",tblidbiteamleaderagent.cBankmicrcode as ""Bank Micr"", "
            lcQuery &= " tblidbiteamleaderagent.cEmployee as ""Employee"",tblidbiteamleaderagent.cAgentcatg as ""Agent Category"", "
            lcQuery &= " tblidbiagentcatg.cAgentcatgname as ""Agent Category Name"" From tblidbiteamleaderagent tblidbiteamleaderagent, "
            lcQuery &= " tblidbiregion tblidbiregion,tblidbiCITY tblidbiCITY,tblidbisourcebr tblidbisourcebr, "
            ' The joins are written as WHERE conditions, making them inner joins. An agent whose
            ' region, city, branch or category code has no match in its table is left out of the
            ' export.
            lcQuery &= " tblidbiagentcatg tblidbiagentcatg Where tblidbiteamleaderagent.cRegioncode = tblidbiregion.cregioncode "
            lcQuery &= " and tblidbiteamleaderagent.cCitycode=tblidbiCITY.cCitycode and tblidbiteamleaderagent.cbranchcode=tblidbisourcebr.cSbrcode "
            lcQuery &= " and tblidbiteamleaderagent.cAgentcatg=tblidbiagentcatg.cAgentcatgcode Order By tblidbiteamleaderagent.cTeamleaderagentcode "
            dt = GetDataTable(lcQuery)
            If Not dt Is Nothing Then
                ' Nothing opens when the query returns no table or zero rows, so an empty result
                ' produces no window and no message.
                If dt.Rows.Count > 0 Then 'Open and export in excel File(SpreadSheet)
                    FrmSpreadSheet.ShowDocument(dt, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            ' Any failure in building the query, fetching the data or opening the spreadsheet is
            ' passed to CatchOperations with this form.
            Dim loErr As Object = ex
            CatchOperations(loErr, Me)
        End Try
    End Sub

    Private Sub frmidbiteamleaderagentmast_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' When this form is maximized, the menu form's logo, logo panel and motto label are sent
        ' behind other controls. The Minimized/Normal branch holds an empty With block, so nothing
        ' is restored when the form shrinks.
        If Me.WindowState = FormWindowState.Maximized Then
            With WindowsApplication1.frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With WindowsApplication1.frmMenu
            End With
        End If
    End Sub

    Private Sub frmidbiteamleaderagentmast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Navigation and help keys work only while mCucat is neither "I" nor "U", so P and N can
        ' be typed as text during editing without moving the record.
        If (mCucat <> "I") And (mCucat <> "U") Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                ' The help file is looked up next to the executable, and the fixed topic id is
                ' passed through HelpNavigator.TopicId.
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "3002")
            End If
        End If
    End Sub

End Class
