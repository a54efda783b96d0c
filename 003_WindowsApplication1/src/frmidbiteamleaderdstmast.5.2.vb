' Editing screen for team leader records: fills lookup editors from the region, city, source
' branch, agent category and state tables, mirrors each chosen code's name into a disabled text
' box, and validates fields as the user tabs out of them. The Leave validations run only while
' mCucat is "I" or "U", and each one is skipped when IsExiting is True. The same mCucat test gates
' the keyboard shortcuts, which page through records with the DNFillDisplay navigator only when
' neither value is set. A separate handler exports the whole team leader table, with joined names,
' to a spreadsheet view.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmidbiteamleaderdstmast
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaration"

    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmExcelEventHandler()
#End Region

    ''' <summary>
    ''' Each lookup gets its own query run through LD_FillLookUpCombo with the logged-in user's
    ''' credentials and the first data string; the column aliases chosen here are the names the
    ''' LostFocus handlers later read with GetColumnValue, so renaming an alias breaks those
    ''' handlers.
    ''' </summary>
    Private Sub FillComboBox()
        Dim lcQuery As String
        lcQuery = ""
        lcQuery = lcQuery & " Select tblidbiregion.cRegionCode as CREGIONCODE, tblidbiregion.cRegionname as CREGIONNAME "
        lcQuery = lcQuery & " from tblidbiregion tblidbiregion "
        Call LD_FillLookUpCombo(Me.leRegionCode, lcQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)

        lcQuery = ""
        lcQuery = lcQuery & " Select tblidbiCity.cCityCode as CCITYCODE, tblidbiCity.cCityname as CCITYNAME "
        lcQuery = lcQuery & " from tblidbiCity tblidbiCity "
        Call LD_FillLookUpCombo(Me.leCityCode, lcQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)

        lcQuery = ""
        lcQuery = lcQuery & " Select tblidbisourceBr.cSbrcode as CSBRCODE, tblidbisourceBr.cSBRNAME as CSBRNAME "
        lcQuery = lcQuery & " from tblidbisourceBr tblidbisourceBr "
        Call LD_FillLookUpCombo(Me.leBranchCode, lcQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)

        lcQuery = ""
        lcQuery = lcQuery & " Select tblidbiagentcatg.cAgentcatgcode as CAGENTCATGCODE, tblidbiagentcatg.cAgentcatgname as CAGENTCATGNAME "
        lcQuery = lcQuery & " from tblidbiagentcatg tblidbiagentcatg "
        Call LD_FillLookUpCombo(Me.leAgentCode, lcQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)

        lcQuery = ""
        ' leCityMast reads the same city table as leCityCode but exposes the name under the alias
        ' CCITY instead of CCITYNAME.
        lcQuery = lcQuery & " Select tblIdbicity.cCitycode as CCITYCODE, tblIdbicity.cCityname as CCITY "
        lcQuery = lcQuery & " from tblIdbicity tblIdbicity"
        Call LD_FillLookUpCombo(Me.leCityMast, lcQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)

        lcQuery = ""
        lcQuery = lcQuery & " Select tblidbistate.cStatecode as CSTATECODE, tblidbistate.cStatename as CSTATE "
        lcQuery = lcQuery & " from tblidbistate tblidbistate"
        Call LD_FillLookUpCombo(Me.leStateMast, lcQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)

    End Sub

    ''' <summary>
    ''' Copies the region name of the selected lookup row into its display box and disables that
    ''' box, so the name changes only by picking another code.
    ''' </summary>
    Private Sub leRegionCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leRegionCode.LostFocus
        ctxtNORBENORegionName.Text = leRegionCode.GetColumnValue("CREGIONNAME")
        ctxtNORBENORegionName.Enabled = False
    End Sub

    Private Sub leCityCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCityCode.LostFocus
        ctxtNORBENOCityName.Text = leCityCode.GetColumnValue("CCITYNAME")
        ctxtNORBENOCityName.Enabled = False
    End Sub

    Private Sub leBranchCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leBranchCode.LostFocus
        ctxtNORBENOBranchName.Text = leBranchCode.GetColumnValue("CSBRNAME")
        ctxtNORBENOBranchName.Enabled = False
    End Sub

    ''' <summary>
    ''' The agent name box is filled from CAGENTCATGNAME, the category-name alias of the leAgentCode
    ''' query.
    ''' </summary>
    Private Sub leAgentCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAgentCode.LostFocus
        ctxtNORBENOAgentname.Text = leAgentCode.GetColumnValue("CAGENTCATGNAME")
        ctxtNORBENOAgentname.Enabled = False
    End Sub

    Private Sub leRegionCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leRegionCode.Leave
        If IsExiting = True Then
            Return
        End If
        ' Under Option Compare Text these = tests ignore case, so a lowercase "i" or "u" also
        ' triggers the check; calling Focus pulls the user back to the empty editor.
        If leRegionCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
            XtraMessageBox.Show("Region Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leRegionCode.Focus()
        End If
    End Sub

    Private Sub leCityCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCityCode.Leave
        If IsExiting = True Then
            Return
        End If
        If leCityCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
            XtraMessageBox.Show("City Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leCityCode.Focus()
        End If
    End Sub

    Private Sub leBranchCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leBranchCode.Leave
        If IsExiting = True Then
            Return
        End If
        If leBranchCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
            XtraMessageBox.Show("Branch Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leBranchCode.Focus()
        End If
    End Sub


    Private Sub leAgentCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAgentCode.Leave
        If IsExiting = True Then
            Return

        End If
        ' Same pattern as the region check; the message speaks of agent category because this
        ' editor is filled from the agent category table.
        If leAgentCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
            XtraMessageBox.Show("Agent Category Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leAgentCode.Focus()
        End If
    End Sub

    Private Sub ctxtPinCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtPinCode.Leave
        If IsExiting Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            ' The pin code is rejected whenever Code_NoJunk returns True, and focus goes back to
            ' the pin box.
            If Code_NoJunk(ctxtPinCode.Text) Then
                XtraMessageBox.Show("PinCode Cannot Contains Zero or Negative Values", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtPinCode.Focus()
            End If
        End If
    End Sub

    Private Sub frmidbiteamleaderdstmast_frmExcel() Handles Me.frmExcel
        Dim lcQuery, lcExpr As String
        Try
            lcQuery = ""
            lcExpr = ""
            lcQuery = ""
            lcQuery = lcQuery & " Select tblIdbiteamleaderdst.cTeamleaderdstcode as cTeamleaderdstcode, tblIdbiteamleaderdst.cTeamleaderdstname as cTeamleaderdstname, "
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cRegioncode as CREGIONCODE, tblidbiregion.cRegionname as CREGIONNAME, "
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cCitycode as CCITYCODE,tblidbicity.cCityname as CCITYNAME,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cBranchcode as CSBRCODE,tblidbisourcebr.cSbrname as CSBRNAME,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cAgentcatg as CAGENTCATGCODE,tblidbiagentcatg.cAgentcatgname as CAGENTCATGNAME, "
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cPan as cPan,tblIdbiteamleaderdst.cAddress1 as cAddress1, "
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cAddress2 as cAddress2,tblIdbiteamleaderdst.cAddress3 as cAddress3,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cCity as CCITY,tblIdbiteamleaderdst.cPin as CPIN,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cState as CSTATE,tblIdbiteamleaderdst.cCountry as cCountry,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cPhonenumber as cPhonenumber,tblIdbiteamleaderdst.cFaxnumber as cFaxnumber,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cMobilenumber as cMobilenumber,tblIdbiteamleaderdst.cEmailaddress as cEmailaddress,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cContactperson as cContactperson,tblIdbiteamleaderdst.cBankname as cBankname,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cBankbranchname as cBankbranchname,tblIdbiteamleaderdst.cBankaccountno as cBankaccountno,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cBankmicrcode as cBankmicrcode, tblIdbiteamleaderdst.cSendsms as cSendSMS,tblIdbiteamleaderdst.cEmployee as cEmployee"
            lcQuery = lcQuery & " From tblIdbiteamleaderdst tblIdbiteamleaderdst,tblIdbiregion tblIdbiregion,"
            lcQuery = lcQuery & " tblIdbicity tblIdbicity,tblidbisourcebr tblidbisourcebr,tblidbiagentcatg tblidbiagentcatg "
            ' The (+) markers are Oracle outer-join syntax, so each join to region, city, source
            ' branch and agent category is an outer join and a team leader whose code has no match
            ' still appears, with a null name column.
            lcQuery = lcQuery & " Where tblIdbiteamleaderdst.cRegioncode = tblIdbiregion.cRegioncode(+) and tblIdbiteamleaderdst.cCitycode=tblIdbicity.cCitycode(+) "
            lcQuery = lcQuery & " and tblIdbiteamleaderdst.cBranchcode=tblidbisourcebr.cSbrcode(+) and tblIdbiteamleaderdst.cAgentcatg=tblidbiagentcatg.cAgentcatgcode(+) "
            lcQuery = lcQuery & " Order by tblIdbiteamleaderdst.cTeamleaderdstcode"

            Dim tblExcel As DataTable = GetDataTable(lcQuery)
            ' A null table or one with zero rows opens nothing and shows no message, so an empty
            ' export looks like no action was taken.
            If tblExcel IsNot Nothing Then
                If tblExcel.Rows.Count > 0 Then
                    FrmSpreadSheet.ShowDocument(tblExcel, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmidbiteamleaderdstmast_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' When this form is maximized, the logo picture, logo panel and motto label on frmMenu are
        ' pushed to the back of the z-order.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                frmMenu.PicApexLogo.SendToBack()
                frmMenu.PnlCntrApexlogo.SendToBack()
                frmMenu.lblapexMoto.SendToBack()
            End With

        ElseIf Me.WindowState = FormWindowState.Normal Or Me.WindowState = FormWindowState.Minimized Then
            With frmMenu
            End With
        End If
    End Sub

    Private Sub frmidbiteamleaderdstmast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' While mCucat is "I" or "U" every key is ignored here; otherwise P and N press the
        ' navigator's Prev and Next buttons, and F1 opens ZENSATRO.chm from the startup folder at
        ' topic 2999.
        If mCucat = "I" Or mCucat = "U" Then
            Return
        ElseIf e.KeyCode = Keys.P Then
            DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
        ElseIf e.KeyCode = Keys.N Then
            DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2999")
            Return
        End If
    End Sub


End Class
