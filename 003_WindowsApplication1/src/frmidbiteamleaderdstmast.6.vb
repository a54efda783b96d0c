' Loads the region, city, branch, agent, city and state lookup editors of a team leader master
' form, shows the name that goes with each chosen code, checks required codes and the pin code on
' Leave, and fills the grid with a joined agent and team leader column list. Every SQL fragment is
' built the same way: plain text first, then, when gstrSqlEncrypt equals gstrYES, a separator and
' the shared random value gstrSqlRandom are appended and the fragment is encrypted before it is
' sent on. The Leave checks read statusFlag and IsPopup, so those fields must be set before focus
' starts moving between the editors. Option Compare Text makes every string comparison here ignore
' case.
Option Compare Text

Imports CCMService.Common
Imports TORVEDOR.XtraForm1
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraGrid
Imports DevExpress.XtraRichEdit
Imports System.ServiceModel.Security
Imports System.Xml.Schema
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils.Extensions
Imports CCMService.Common.CommonCryptoEngine
Imports CCMService.Common.AppConstants

Partial Public Class frmidbiteamleaderdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the form mode, which is compared with gstrADD and gstrEDIT; the blank and pin code
    ''' checks run only in those two modes.
    ''' </summary>
    Private statusFlag As String
    ''' <summary>
    ''' When True, every Leave handler returns at once, so no blank or pin code message is shown.
    ''' </summary>
    Private IsPopup As Boolean

    ''' <summary>
    ''' Fills six lookup editors, one after another, by building a filter condition for each and
    ''' passing it to LoadLookUpEdit against the first entry of gstrDBNames.
    ''' </summary>
    Private Sub LoadCombo()
        Dim strCondition As String = ""
        ' Region rows are limited to STATUS 0 and BUSINESSID 2; the text becomes "<STATUS>=0 AND
        ' <BUSINESSID>=2 " with a trailing space before any separator is added.
        strCondition = strCondition & Description.STATUS & "=" & "0" & " " & "AND" & " " & RegionMaster.BUSINESSID & "=" & "2"
        strCondition = strCondition & " "
        ' Appending a fresh Rnd value after gstrSQLSEPARATOR changes the plain text on each call,
        ' so two identical conditions do not reach EncryptSql as the same input; the plain and
        ' encrypted forms are both written to the debug log.
        If gstrSqlEncrypt = gstrYES Then
            gstrSqlRandom = CStr(Rnd())
            strCondition = strCondition & gstrSQLSEPARATOR & gstrSqlRandom
            Logger.WriteLog(LogCategory.Debug, gstrLOGSQLPLAIN & strCondition)
            strCondition = CommonCryptoEngine.EncryptSql(strCondition, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, gstrLOGSQLENCRYPTED & strCondition)
        End If
        ' gstrSqlEncrypt is passed along so LoadLookUpEdit can tell whether the condition it
        ' receives is encrypted.
        Dim strAppStatus As String = LoadLookUpEdit(leRegionCode, strCondition, gstrUserID, gstrSessionID, gstrDBNames(0), Nothing, gstrSqlEncrypt)
        strCondition = ""
        ' The condition is reset before reuse; city codes are filtered on status only, with no
        ' BUSINESSID clause.
        strCondition = strCondition & Description.STATUS & "=" & "0"
        strCondition = strCondition & " "
        If gstrSqlEncrypt = gstrYES Then
            gstrSqlRandom = CStr(Rnd())
            strCondition = strCondition & gstrSQLSEPARATOR & gstrSqlRandom
            Logger.WriteLog(LogCategory.Debug, gstrLOGSQLPLAIN & strCondition)
            strCondition = CommonCryptoEngine.EncryptSql(strCondition, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, gstrLOGSQLENCRYPTED & strCondition)
        End If
        strAppStatus = LoadLookUpEdit(leCityCode, strCondition, gstrUserID, gstrSessionID, gstrDBNames(0), Nothing, gstrSqlEncrypt)
        strCondition = ""
        ' Branch rows use the same two-part filter as regions, but with the BUSINESSID column
        ' taken from BranchMaster.
        strCondition = strCondition & Description.STATUS & "=" & "0" & " " & "AND" & " " & BranchMaster.BUSINESSID & "=" & "2"
        strCondition = strCondition & " "
        If gstrSqlEncrypt = gstrYES Then
            gstrSqlRandom = CStr(Rnd())
            strCondition = strCondition & gstrSQLSEPARATOR & gstrSqlRandom
            Logger.WriteLog(LogCategory.Debug, gstrLOGSQLPLAIN & strCondition)
            strCondition = CommonCryptoEngine.EncryptSql(strCondition, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, gstrLOGSQLENCRYPTED & strCondition)
        End If
        strAppStatus = LoadLookUpEdit(leBranchCode, strCondition, gstrUserID, gstrSessionID, gstrDBNames(0), Nothing, gstrSqlEncrypt)
        strCondition = ""
        ' Agent rows are filtered the same way, using the BUSINESSID column from AgentMaster.
        strCondition = strCondition & Description.STATUS & "=" & "0" & " " & "AND" & " " & AgentMaster.BUSINESSID & "=" & "2"
        strCondition = strCondition & " "
        If gstrSqlEncrypt = gstrYES Then
            gstrSqlRandom = CStr(Rnd())
            strCondition = strCondition & gstrSQLSEPARATOR & gstrSqlRandom
            Logger.WriteLog(LogCategory.Debug, gstrLOGSQLPLAIN & strCondition)
            strCondition = CommonCryptoEngine.EncryptSql(strCondition, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, gstrLOGSQLENCRYPTED & strCondition)
        End If
        strAppStatus = LoadLookUpEdit(leAgentCode, strCondition, gstrUserID, gstrSessionID, gstrDBNames(0), Nothing, gstrSqlEncrypt)
        strCondition = ""
        strCondition = strCondition & Description.STATUS & "=" & "0"
        strCondition = strCondition & " "
        If gstrSqlEncrypt = gstrYES Then
            gstrSqlRandom = CStr(Rnd())
            strCondition = strCondition & gstrSQLSEPARATOR & gstrSqlRandom
            Logger.WriteLog(LogCategory.Debug, gstrLOGSQLPLAIN & strCondition)
            strCondition = CommonCryptoEngine.EncryptSql(strCondition, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, gstrLOGSQLENCRYPTED & strCondition)
        End If
        ' leCityMast and leStateMast get the status-only filter, the same as leCityCode.
        strAppStatus = LoadLookUpEdit(leCityMast, strCondition, gstrUserID, gstrSessionID, gstrDBNames(0), Nothing, gstrSqlEncrypt)
        strCondition = ""
        strCondition = strCondition & Description.STATUS & "=" & "0"
        strCondition = strCondition & " "
        If gstrSqlEncrypt = gstrYES Then
            gstrSqlRandom = CStr(Rnd())
            strCondition = strCondition & gstrSQLSEPARATOR & gstrSqlRandom
            Logger.WriteLog(LogCategory.Debug, gstrLOGSQLPLAIN & strCondition)
            strCondition = CommonCryptoEngine.EncryptSql(strCondition, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, gstrLOGSQLENCRYPTED & strCondition)
        End If
        strAppStatus = LoadLookUpEdit(leStateMast, strCondition, gstrUserID, gstrSessionID, gstrDBNames(0), Nothing, gstrSqlEncrypt)

    End Sub

    ''' <summary>
    ''' Copies the region name column of the chosen lookup row into the name box and disables the
    ''' box, so the name always comes from the lookup and cannot be typed in.
    ''' </summary>
    Private Sub leRegionCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leRegionCode.LostFocus
        ctxtNORBENORegionName.Text = leRegionCode.GetColumnValue(RegionMaster.REGIONNAME)
        ctxtNORBENORegionName.Enabled = False
    End Sub
    Private Sub leCityCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCityCode.LostFocus
        ' City names are read from the tg_City.CITYDESC column of the lookup row.
        ctxtNORBENOCityName.Text = leCityCode.GetColumnValue(tg_City.CITYDESC)
        ctxtNORBENOCityName.Enabled = False
    End Sub

    Private Sub leBranchCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leBranchCode.LostFocus
        ctxtNORBENOBranchName.Text = leBranchCode.GetColumnValue(BranchMaster.BRANCHNAME)
        ctxtNORBENOBranchName.Enabled = False
    End Sub

    Private Sub leAgentCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAgentCode.LostFocus
        ctxtNORBENOAgentname.Text = leAgentCode.GetColumnValue(AgentMaster.AGENTNAME)
        ctxtNORBENOAgentname.Enabled = False
    End Sub

    ''' <summary>
    ''' A blank region code in add or edit mode shows an error and puts focus back on the editor, so
    ''' the user cannot move on until a code is chosen.
    ''' </summary>
    Private Sub leRegionCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leRegionCode.Leave
        If IsPopup = True Then
            Exit Sub
        End If
        ' Trim makes a code made only of spaces count as blank; the VB And here evaluates both
        ' sides.
        If leRegionCode.Text.Trim = "" And (statusFlag = gstrADD Or statusFlag = gstrEDIT) Then
            Dim dresult As DialogResult = XtraMessageBox.Show("RegionCode cannot be blank", gstrDALSALOR & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Calling Focus from inside Leave returns the caret to this editor after the message
            ' box closes.
            leRegionCode.Focus()
            Exit Sub

        End If
    End Sub


    ''' <summary>
    ''' Applies the same blank check as the region code handler, here for the city code.
    ''' </summary>
    Private Sub leCityCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCityCode.Leave
        If IsPopup = True Then
            Exit Sub
        End If
        If leCityCode.Text.Trim = "" And (statusFlag = gstrADD Or statusFlag = gstrEDIT) Then
            Dim dresult As DialogResult = XtraMessageBox.Show("CityCode cannot be blank", gstrDALSALOR & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leCityCode.Focus()
            Exit Sub

        End If
    End Sub


    ''' <summary>
    ''' Applies the same blank check, here for the branch code.
    ''' </summary>
    Private Sub leBranchCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leBranchCode.Leave
        If IsPopup = True Then
            Exit Sub
        End If
        If leBranchCode.Text.Trim = "" And (statusFlag = gstrADD Or statusFlag = gstrEDIT) Then
            Dim dresult As DialogResult = XtraMessageBox.Show("BranchCode cannot be blank", gstrDALSALOR & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leBranchCode.Focus()
            Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' Applies the same blank check, here for the agent code.
    ''' </summary>
    Private Sub leAgentCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAgentCode.Leave
        If IsPopup = True Then
            Exit Sub
        End If
        If leAgentCode.Text.Trim = "" And (statusFlag = gstrADD Or statusFlag = gstrEDIT) Then
            Dim dresult As DialogResult = XtraMessageBox.Show("AgentCode cannot be blank", gstrDALSALOR & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leAgentCode.Focus()
            Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' Checks the pin code only in add or edit mode; unlike the code editors, it does not first
    ''' test for a blank value.
    ''' </summary>
    Private Sub ctxtPinCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtPinCode.Leave
        If IsPopup = True Then
            Exit Sub
        End If
        If (statusFlag = gstrADD Or statusFlag = gstrEDIT) Then
            ' A True result from chkPinCode is treated as a failed pin code, which shows the six
            ' digit message and refocuses the box.
            If chkPinCode(ctxtPinCode.Text) Then
                XtraMessageBox.Show("Please Enter Six Digit Pin Code", gstrDALSALOR & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtPinCode.Focus()
            End If
        End If
    End Sub



    ''' <summary>
    ''' Runs on the form's GridRefresh event and builds a comma-separated column list that
    ''' GetDataTable turns into the grid's data.
    ''' </summary>
    Private Sub Loadgrid() Handles Me.GridRefresh
        Try
            Dim dt As DataTable = Nothing
            Dim strSelect As String = ""
            Dim strCondition As String = ""

            strSelect = ""
            ' Columns are listed in the order in which they reach FillGrid: region, city, branch
            ' and agent codes with names, then agent address and contact fields, then team leader
            ' fields and audit columns.
            strSelect = strSelect & RegionMaster.REGIONCODE & vbComma & RegionMaster.REGIONNAME & vbComma
            strSelect = strSelect & CityMaster.CITYCODE & vbComma & tg_City.CITYNAME & vbComma
            strSelect = strSelect & DOTIDBIAGENTMAST.BRANCHCODE & vbComma & BranchMaster.BRANCHNAME & vbComma
            strSelect = strSelect & DOTIDBIAGENTMAST.AGENTCODE & vbComma & AgentMaster.AGENTNAME & vbComma
            strSelect = strSelect & DOTIDBIAGENTMAST.ADDRESSLINE1 & vbComma & DOTIDBIAGENTMAST.ADDRESSLINE2 & vbComma
            ' A second city name column is given the alias CITYNAME1, so it does not clash with
            ' the tg_City.CITYNAME column selected two lines above; the state name gets its own
            ' alias, STATENAME.
            strSelect = strSelect & th_CityMaster.Ci & "3." & tg_City.CITYNAME & " " & "CITYNAME1" & vbComma & DOTIDBIAGENTMAST.PINCODE & vbComma
            strSelect = strSelect & th_StateMaster.Ci & "4." & STateMAster.STATENAME & " " & "STATENAME" & vbComma & DOTIDBIAGENTMAST.PHONE1 & vbComma
            strSelect = strSelect & DOTIDBIAGENTMAST.FAX & vbComma & DOTIDBIAGENTMAST.MAILID & vbComma
            strSelect = strSelect & DOTIDBIAGENTMAST.SPOC & vbComma & DOTIDBIAGENTMAST.GST & vbComma
            strSelect = strSelect & DOTIDBIAGENTMAST.PAN & vbComma & DOTIDBIAGENTMAST.EYENO & vbComma
            strSelect = strSelect & DOTIDBIAGENTMAST.REMARKS & vbComma & DOTIDBIAGENTMAST.ACMCODE & vbComma
            strSelect = strSelect & DOTIDBIAGENTMAST.DOTCOM & vbComma & DOTIDBIAGENTMAST.DOTINS & vbComma
            strSelect = strSelect & DOTIDBITeamLeaderMast.TLCODE & vbComma & DOTIDBITeamLeaderMast.TL_NAME & vbComma
            strSelect = strSelect & DOTIDBITeamLeaderMast.CONTACTNAME & vbComma & DOTIDBITeamLeaderMast.COMPANY & vbComma
            strSelect = strSelect & DOTIDBITeamLeaderMast.VOICE & vbComma & DOTIDBITeamLeaderMast.MOBILENO & vbComma
            strSelect = strSelect & DOTIDBITeamLeaderMast.FAX & vbComma & DOTIDBITeamLeaderMast.EMAILID & vbComma
            strSelect = strSelect & DOTIDBITeamLeaderMast.SYSTIMESTAMP & vbComma & DOTIDBITeamLeaderMast.INUSER & vbComma
            strSelect = strSelect & DOTIDBITeamLeaderMast.UPTIMESTAMP & vbComma & DOTIDBITeamLeaderMast.UP_USER & vbComma
            ' The last column has no trailing comma, so the list ends cleanly before any separator
            ' or random suffix is appended.
            strSelect = strSelect & DOTIDBITeamLeaderMast.STATUS
            If gstrSqlEncrypt = gstrYES Then
                gstrSqlRandom = CStr(Rnd())
                strSelect = strSelect & gstrSQLSEPARATOR & gstrSqlRandom
                Logger.WriteLog(LogCategory.Debug, gstrLOGSQLPLAIN & strSelect)
                strSelect = CommonCryptoEngine.EncryptSql(strSelect, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, gstrLOGSQLENCRYPTED & strSelect)
            End If
            dt = GetDataTable(strSelect, Nothing)
            ' A Nothing or empty table leaves the grid untouched, so rows from an earlier fill
            ' stay on screen.
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    FillGrid(dt, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            ' Any failure while building, fetching or filling is passed to HandleException with
            ' this form.
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When this form is maximized, the logo picture, logo panel and motto label on frmMenu are
    ''' sent behind other controls.
    ''' </summary>
    Private Sub frmNORBENOTeamLeaderMast_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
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

End Class
