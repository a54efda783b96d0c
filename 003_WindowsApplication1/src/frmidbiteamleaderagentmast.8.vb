' Loads the lookup editors of this form from the database and checks them as the user moves
' between fields. Fill_data builds one query per lookup, may tag and encrypt it, and passes it
' with the target editor to GetLookUpSearchByValuePair. When a code lookup loses focus, its name
' box is filled from the selected row and disabled. Its Leave handler then rejects a blank code
' while strALFlag is "Show" or "Save", unless LostFocusFlag is set. On load, field settings read
' from SEC_AUDIT_FLD_MAST are applied to the form. Option Compare Text makes string comparisons
' here case-insensitive, so "show" also passes the strALFlag checks.
Option Compare Text

Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common

Partial Public Class frmidbiteamleaderagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Mode text compared against "Show" and "Save" in every Leave handler; any other value turns
    ''' the blank-code and pincode checks off.
    ''' </summary>
    Dim strALFlag As String
    ''' <summary>
    ''' When True, every Leave handler returns without checking or showing a message.
    ''' </summary>
    Dim LostFocusFlag As Boolean

    ''' <summary>
    ''' Fills six lookups in turn: region, city, branch and agent from the same agent_vw query, then
    ''' leCityMast and leStateMast from their own tables. Each block resets strsql before building
    ''' its query, so no text carries over from one block to the next.
    ''' </summary>
    Private Sub Fill_data()
        Dim strsql As String = ""

        strsql = strsql & "Select NORBENO_REGION_CODE,NORBENO_REGION_NAME,NORBENO_STATE_CODE,NORBENO_STATE_NAME,NORBENO_CITY_CODE,NORBENO_CITY_NAME,NORBENO_BRANCH_CODE,NORBENO_BRANCH_NAME,NORBENO_AGENT_CODE,NORBENO_AGENT_NAME,NORBENO_TEAM_CODE,NORBENO_TEAM_NAME,NORBENO_TEAM_LEADER_CODE,NORBENO_TEAM_LEADER_NAME,NORBENO_AGENT_POSITION_CODE,NORBENO_AGENT_POSITION_DESC "
        ' The filter Agent_Position_Code='83' limits all four code lookups to rows with that one
        ' position code.
        strsql = strsql & "  From agent_vw where Agent_Position_Code='83'"
        ' Appending "--" plus a Rnd value adds a trailing SQL comment, so the text differs on each
        ' run (for example "...='83'--0.7055475") while the query stays the same. Only this tagged
        ' text is then encrypted.
        If strSqlEncrypt = "Y" Then
            strRandomNo = CStr(Rnd())
            strsql = strsql & "--" & strRandomNo
            Logger.WriteLog(LogCategory.Debug, "Before Encrypt: " & strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "After Encrypt : " & strsql)
        End If
        ' The strSqlEncrypt flag is passed along with the query, so the callee is told whether the
        ' text is encrypted.
        Dim strResult As String = GetLookUpSearchByValuePair(leRegionCode, strsql, global_Name, global_Login, global_Param(0), Nothing, strSqlEncrypt)

        strsql = ""
        strsql = strsql & "Select NORBENO_REGION_CODE,NORBENO_REGION_NAME,NORBENO_STATE_CODE,NORBENO_STATE_NAME,NORBENO_CITY_CODE,NORBENO_CITY_NAME,NORBENO_BRANCH_CODE,NORBENO_BRANCH_NAME,NORBENO_AGENT_CODE,NORBENO_AGENT_NAME,NORBENO_TEAM_CODE,NORBENO_TEAM_NAME,NORBENO_TEAM_LEADER_CODE,NORBENO_TEAM_LEADER_NAME,NORBENO_AGENT_POSITION_CODE,NORBENO_AGENT_POSITION_DESC "
        strsql = strsql & "  From agent_vw where Agent_Position_Code='83'"
        If strSqlEncrypt = "Y" Then
            strRandomNo = CStr(Rnd())
            strsql = strsql & "--" & strRandomNo
            Logger.WriteLog(LogCategory.Debug, "Before Encrypt: " & strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "After Encrypt : " & strsql)
        End If
        strResult = GetLookUpSearchByValuePair(leCityCode, strsql, global_Name, global_Login, global_Param(0), Nothing, strSqlEncrypt)

        strsql = ""
        strsql = strsql & "Select NORBENO_REGION_CODE,NORBENO_REGION_NAME,NORBENO_STATE_CODE,NORBENO_STATE_NAME,NORBENO_CITY_CODE,NORBENO_CITY_NAME,NORBENO_BRANCH_CODE,NORBENO_BRANCH_NAME,NORBENO_AGENT_CODE,NORBENO_AGENT_NAME,NORBENO_TEAM_CODE,NORBENO_TEAM_NAME,NORBENO_TEAM_LEADER_CODE,NORBENO_TEAM_LEADER_NAME,NORBENO_AGENT_POSITION_CODE,NORBENO_AGENT_POSITION_DESC "
        strsql = strsql & "  From agent_vw where Agent_Position_Code='83'"
        If strSqlEncrypt = "Y" Then
            strRandomNo = CStr(Rnd())
            strsql = strsql & "--" & strRandomNo
            Logger.WriteLog(LogCategory.Debug, "Before Encrypt: " & strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "After Encrypt : " & strsql)
        End If
        strResult = GetLookUpSearchByValuePair(leBranchCode, strsql, global_Name, global_Login, global_Param(0), Nothing, strSqlEncrypt)

        strsql = ""
        strsql = strsql & "Select NORBENO_REGION_CODE,NORBENO_REGION_NAME,NORBENO_STATE_CODE,NORBENO_STATE_NAME,NORBENO_CITY_CODE,NORBENO_CITY_NAME,NORBENO_BRANCH_CODE,NORBENO_BRANCH_NAME,NORBENO_AGENT_CODE,NORBENO_AGENT_NAME,NORBENO_TEAM_CODE,NORBENO_TEAM_NAME,NORBENO_TEAM_LEADER_CODE,NORBENO_TEAM_LEADER_NAME,NORBENO_AGENT_POSITION_CODE,NORBENO_AGENT_POSITION_DESC "
        strsql = strsql & "  From agent_vw where Agent_Position_Code='83'"
        If strSqlEncrypt = "Y" Then
            strRandomNo = CStr(Rnd())
            strsql = strsql & "--" & strRandomNo
            Logger.WriteLog(LogCategory.Debug, "Before Encrypt: " & strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "After Encrypt : " & strsql)
        End If
        strResult = GetLookUpSearchByValuePair(leAgentCode, strsql, global_Name, global_Login, global_Param(0), Nothing, strSqlEncrypt)

        ' The UNION joins two readings of the same city_mast rows: one takes the region name from
        ' region_mast.Brms_User, the other from hr_employee_mast.Hr_Emp_Name, both matched on
        ' CITY_MAST_REGION_CODE. UNION removes rows that come out identical in both halves.
        strsql = ""
        strsql = strsql & "Select CITY_MAST_CITY_CODE,CITY_MAST_CITY_NAME,CITY_MAST_REGION_CODE,(Select Brms_User from region_mast where region_mast_region_code=CITY_MAST_REGION_CODE) as region_mast_region_name,CITY_MAST_STATE_CODE,(Select State_Mast_State_Name from State_Mast where State_Mast_State_Code=CITY_MAST_STATE_CODE) as CITY_MAST_STATE_NAME from city_mast Union"
        strsql = strsql & " Select CITY_MAST_CITY_CODE,CITY_MAST_CITY_NAME,CITY_MAST_REGION_CODE,(Select Hr_Emp_Name from hr_employee_mast where hr_emp_code=CITY_MAST_REGION_CODE) as region_mast_region_name,CITY_MAST_STATE_CODE,(Select State_Mast_State_Name from State_Mast where State_Mast_State_Code=CITY_MAST_STATE_CODE) as CITY_MAST_STATE_NAME from city_mast"
        If strSqlEncrypt = "Y" Then
            strRandomNo = CStr(Rnd())
            strsql = strsql & "--" & strRandomNo
            Logger.WriteLog(LogCategory.Debug, "Before Encrypt: " & strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "After Encrypt : " & strsql)
        End If
        strResult = GetLookUpSearchByValuePair(leCityMast, strsql, global_Name, global_Login, global_Param(0), Nothing, strSqlEncrypt)

        strsql = ""
        ' Only code and name are selected, so leStateMast can offer just those two columns.
        strsql = strsql & "Select STATE_MAST_STATE_CODE,STATE_MAST_STATE_NAME "
        strsql = strsql & "  From STATE_MAST"
        If strSqlEncrypt = "Y" Then
            strRandomNo = CStr(Rnd())
            strsql = strsql & "--" & strRandomNo
            Logger.WriteLog(LogCategory.Debug, "Before Encrypt: " & strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "After Encrypt : " & strsql)
        End If
        strResult = GetLookUpSearchByValuePair(leStateMast, strsql, global_Name, global_Login, global_Param(0), Nothing, strSqlEncrypt)
    End Sub

    ''' <summary>
    ''' Reads the region name from the row now selected in leRegionCode, then disables the box so it
    ''' stays a display of the lookup. The other three LostFocus handlers follow the same pattern,
    ''' each with its own column.
    ''' </summary>
    Private Sub leRegionCode_LostFocus(sender As Object, e As System.EventArgs) Handles leRegionCode.LostFocus
        ctxtNORBENORegionName.Text = Me.leRegionCode.GetColumnValue("NORBENO_REGION_NAME")
        ctxtNORBENORegionName.Enabled = False
    End Sub

    Private Sub leCityCode_LostFocus(sender As Object, e As System.EventArgs) Handles leCityCode.LostFocus
        ctxtNORBENOCityName.Text = Me.leCityCode.GetColumnValue("NORBENO_CITY_NAME")

        ctxtNORBENOCityName.Enabled = False
    End Sub

    Private Sub leBranchCode_LostFocus(sender As Object, e As System.EventArgs) Handles leBranchCode.LostFocus
        ctxtNORBENOBranchName.Text = Me.leBranchCode.GetColumnValue("NORBENO_BRANCH_NAME")
        ctxtNORBENOBranchName.Enabled = False
    End Sub

    Private Sub leAgentCode_LostFocus(sender As Object, e As System.EventArgs) Handles leAgentCode.LostFocus
        ctxtNORBENOAgentname.Text = Me.leAgentCode.GetColumnValue("NORBENO_AGENT_NAME")
        ctxtNORBENOAgentname.Enabled = False
    End Sub
    ''' <summary>
    ''' Leave runs whenever focus moves off the editor. A blank or all-space code raises an error
    ''' only in "Show" or "Save" mode. VB's And is not short-circuit, so both sides are always
    ''' evaluated, which is harmless here.
    ''' </summary>
    Private Sub leRegionCode_Leave(sender As Object, e As System.EventArgs) Handles leRegionCode.Leave
        If LostFocusFlag = False Then

            If leRegionCode.Text.Trim = "" And (strALFlag = "Show" Or strALFlag = "Save") Then
                Dim strBtn As DialogResult = XtraMessageBox.Show("Invalid Region Code.", "Information" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Focus goes back to the lookup, so the user cannot move on until a code is
                ' entered. Leaving again while it is still blank shows the message again.
                leRegionCode.Focus()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same blank-code check as for region, applied to leCityCode.
    ''' </summary>
    Private Sub leCityCode_Leave(sender As Object, e As System.EventArgs) Handles leCityCode.Leave
        If LostFocusFlag = False Then

            If leCityCode.Text.Trim = "" And (strALFlag = "Show" Or strALFlag = "Save") Then
                Dim strBtn As DialogResult = XtraMessageBox.Show("Invalid City  Code.", "Information" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leCityCode.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same blank-code check, applied to leBranchCode.
    ''' </summary>
    Private Sub leBranchCode_Leave(sender As Object, e As System.EventArgs) Handles leBranchCode.Leave
        If LostFocusFlag = False Then

            If leBranchCode.Text.Trim = "" And (strALFlag = "Show" Or strALFlag = "Save") Then
                Dim strBtn As DialogResult = XtraMessageBox.Show("Invalid Branch  Code.", "Information" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leBranchCode.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same blank-code check, applied to leAgentCode.
    ''' </summary>
    Private Sub leAgentCode_Leave(sender As Object, e As System.EventArgs) Handles leAgentCode.Leave
        If LostFocusFlag = False Then

            If leAgentCode.Text.Trim = "" And (strALFlag = "Show" Or strALFlag = "Save") Then
                Dim strBtn As DialogResult = XtraMessageBox.Show("Invalid Agent  Code.", "Information" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leAgentCode.Focus()
            End If
        End If

    End Sub
    ''' <summary>
    ''' The error is shown whenever IsNumericOrNot returns True for the pincode text, and focus is
    ''' then sent back to the pincode box. Like the lookups, it is checked only in "Show" or "Save"
    ''' mode and only while LostFocusFlag is False.
    ''' </summary>
    Private Sub ctxtPinCode_Leave(sender As Object, e As System.EventArgs) Handles ctxtPinCode.Leave
        If LostFocusFlag = False Then
            If strALFlag = "Show" Or strALFlag = "Save" Then
                If IsNumericOrNot(ctxtPinCode.Text) Then
                    Dim strBtn As DialogResult = XtraMessageBox.Show("Pincode Numeric is invalid ", "Information" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtPinCode.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles the custom FormLoaded event rather than Load.
    ''' </summary>
    Private Sub frmidbiteamleaderagentmast_Load() Handles Me.FormLoaded
        Try
            Dim dt As DataTable
            Dim strsql As String = ""
            ' Ordering by Fld_obj hands the field rows to SetFrmPropty in a fixed order.
            strsql = "Select FLD_NAME,FLD_OBJ From SEC_AUDIT_FLD_MAST Order by Fld_obj"
            If strSqlEncrypt = "Y" Then
                strRandomNo = CStr(Rnd())
                strsql = strsql & "--" & strRandomNo
                Logger.WriteLog(LogCategory.Debug, "Before Encrypt: " & strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "After Encrypt : " & strsql)
            End If
            dt = GetDataTable(strsql, strSqlEncrypt)
            ' A Nothing table or an empty one skips SetFrmPropty, so the form keeps its designer
            ' settings.
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then SetFrmPropty(dt, Me, True, Nothing, Nothing, False, True, False)
            End If

        Catch ex As Exception
            ' Any exception from the query or from SetFrmPropty is passed to HandleException with
            ' this form, so loading does not end in an unhandled error.
            ex.HandleException(Me)
        End Try
    End Sub

    Private Sub frmidbiteamleaderagentmast_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        ' On maximize, the logo picture, its panel and the motto label on the frmMenu default
        ' instance are moved behind that form's other controls.
        If WindowState = FormWindowState.Maximized Then
            With My.Forms.frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With
        ElseIf (WindowState = FormWindowState.Minimized Or WindowState = FormWindowState.Normal) Then
            With My.Forms.frmMenu
            End With
        End If
    End Sub

End Class
