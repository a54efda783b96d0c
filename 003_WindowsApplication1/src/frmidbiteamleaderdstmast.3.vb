' Looks up one team-leader record by agent code and copies its columns into the form's controls.
' It also turns toolbar clicks into the form's own events and handles the event that prepares the
' form for a new entry. BindKeysComboEvents builds a select query from text pieces returned by
' ModMain and appends the escaped code. When the application security mode matches, it also adds a
' random value to the query, encrypts it and logs it. It then runs the query through CommonDB and
' reads the status and rows it returns. Option Compare Text makes every string comparison below,
' including the toolbar item names and the checkbox values, case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports TORVEDOR.CommonDBLib
Imports TORVEDOR.CommonToolbar
Imports TORVEDOR.CommonLib

Partial Public Class frmidbiteamleaderdstmast
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Change Combo Box keys to code and name"
    ''' <summary>
    ''' Fills the form from the first row found for the given code and leaves the controls as they
    ''' are when no row comes back. In Visual Basic, comparing a String with Nothing is also true
    ''' for an empty string, so both Nothing and "" return at once.
    ''' </summary>
    Private Sub BindKeysComboEvents(strTeamleaderagentcode As String)
        Try
            Dim objDT As DataTable
            Dim strSelectQryStr As String = ""

            If strTeamleaderagentcode = Nothing Then
                Return
            End If

            Dim strErrorMessage As String = ""
            strSelectQryStr = ""

            ' The query is built by joining the pieces in this fixed order, so inserting or moving
            ' a piece changes the SQL text.
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5063233)
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5063503)
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5063689)
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5063851)
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5064019)
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5064225)
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5064387)
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5064567)
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5064711)
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5064875)
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5065071)
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5065283)
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5065483)
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5065707)
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5065987)
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5066141)
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5066325)
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5066589)
            ' The code is trimmed and each single quote is doubled so it stays inside a quoted
            ' literal: " AB'C1 " becomes AB''C1.
            strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(5066865) & strTeamleaderagentcode.Trim.Replace("'", "''") & ModMain.LD_GetSplitPosValue(14452)

            ' In this security mode, a random value is stored in the shared gstrSqh and appended
            ' to the query. The plain query is logged, then it is encrypted, and the encrypted
            ' text is logged as well. The encryption has to come after the append and the first
            ' log, or the suffix would be left out.
            If gstrAppSecurityMode = ModMain.LD_GetSplitPosValue(38015) Then

                gstrSqh = Rnd()
                strSelectQryStr = strSelectQryStr & ModMain.LD_GetSplitPosValue(38018) & gstrSqh

                Logger.WriteLog(LogCategory.ApplicationLog, ModMain.LD_GetSplitPosValue(38023) & strSelectQryStr)

                strSelectQryStr = CommonCryptoEngine.EncryptSql(strSelectQryStr, ModMain.LD_GetSplitPosValue(38056))

                Logger.WriteLog(LogCategory.ApplicationLog, ModMain.LD_GetSplitPosValue(38089) & strSelectQryStr)

            End If

            ' strErrorMessage is read after this call, so the call is expected to fill it with a
            ' status prefix followed by a message.
            objDT = CommonDB.LD_GetDBHashtable(strSelectQryStr, gstrFormID, gstrDBSQHRowRule, gintDBSQHConst(0), strErrorMessage, gstrAppSecurityMode)

            ' The first two characters are a status code. A message shorter than two characters
            ' after trimming makes Substring throw, and the Catch block then handles it.
            Dim strActiveStatus As String = strErrorMessage.Trim.Substring(0, 2)

            If strActiveStatus <> ModMain.LD_GetSplitPosValue(2104) Then

                ' Only the text after the two-character prefix is shown. Execution goes on
                ' afterwards, so any rows returned are still bound.
                Dim dialogResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(strErrorMessage.Substring(2).Trim, ModMain.LD_GetSplitPosValue(1127371) & Me.Text, MessageBoxButtons.OK)
            End If
            ' With zero rows, the method returns before touching any control.
            If objDT.Rows.Count = 0 Then
                Exit Sub
            End If

            ' Only row 0 is used. Most values are trimmed, but the region, city, branch and agent
            ' lookup fields are assigned untrimmed.
            ctxtTeamleaderagentcode.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(5066958)).ToString())
            ctxtTeamleaderagentname.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(5066995)).ToString())
            leRegionCode.Text = objDT(0)(ModMain.LD_GetSplitPosValue(4977481)).ToString()
            ctxtNORBENORegionName.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4977504)).ToString())
            leCityCode.Text = objDT(0)(ModMain.LD_GetSplitPosValue(4976461)).ToString()
            ctxtNORBENOCityName.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(2139401)).ToString())
            leBranchCode.Text = objDT(0)(ModMain.LD_GetSplitPosValue(1430515)).ToString()
            ctxtNORBENOBranchName.Text = objDT(0)(ModMain.LD_GetSplitPosValue(1430532)).ToString()
            leAgentCode.Text = objDT(0)(ModMain.LD_GetSplitPosValue(4973570)).ToString()
            ctxtNORBENOAgentname.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4973599)).ToString())
            ctxtPanNumber.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(1886155)).ToString())
            ctxtAddress1.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4889842)).ToString())
            ctxtAddress2.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4889861)).ToString())
            ctxtAddress3.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4889880)).ToString())
            leCityMast.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4889899)).ToString())
            ctxtPinCode.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4889910)).ToString())
            leStateMast.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4889919)).ToString())
            ctxtCountry.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4981475)).ToString())
            ctxtPhonenumber.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4981492)).ToString())
            ctxtFaxnumber.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4981517)).ToString())
            ctxtMobileNumber.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4738052)).ToString())
            ' The box is checked when the column matches the compared value, ignoring case. IIf
            ' gives 1 or 0, which converts to True or False.
            chkSendSMS.Checked = IIf(Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4981538)).ToString()) = ModMain.LD_GetSplitPosValue(2193), 1, 0)
            ctxtEmailID.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4981555)).ToString())
            ctxtContactPerson.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4981582)).ToString())
            ctxtBankName.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(1889493)).ToString())
            ctxtBranchName.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4981611)).ToString())
            ctxtAccountNumber.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4981642)).ToString())
            ctxtMICRCode.Text = Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4981671)).ToString())
            chkEmployee.Checked = IIf(Trim(objDT(0)(ModMain.LD_GetSplitPosValue(4981698)).ToString()) = ModMain.LD_GetSplitPosValue(2193), 1, 0)
        Catch ex As Exception
            ' Any exception here, including a column name the table lacks, is passed to
            ' LD_HandleError with this form.
            LD_HandleError(ex, Me)
        End Try
    End Sub
#End Region

#Region "Toolbar Events"
    ''' <summary>
    ''' Each clicked item's name is compared in turn with the names from ModMain, and the first
    ''' match raises its event. A name that matches none does nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = ModMain.LD_GetSplitPosValue(1331807) Then
                RaiseEvent tbmnuNew_Click()
            ElseIf e.Item.Name = ModMain.LD_GetSplitPosValue(71262) Then
                RaiseEvent tbmnuFind_Click()
            ElseIf e.Item.Name = ModMain.LD_GetSplitPosValue(71280) Then
                RaiseEvent tbmnuClear_Click()
            ElseIf e.Item.Name = ModMain.LD_GetSplitPosValue(71298) Then
                RaiseEvent tbmnuSave_Click()
            ElseIf e.Item.Name = ModMain.LD_GetSplitPosValue(1280714) Then
                RaiseEvent tbmnuCancel_Click()
            ElseIf e.Item.Name = ModMain.LD_GetSplitPosValue(1331825) Then
                RaiseEvent tbmnuEdit_Click()
            ElseIf e.Item.Name = ModMain.LD_GetSplitPosValue(1331838) Then
                RaiseEvent tbmnuDelete_Click()
            ElseIf e.Item.Name = ModMain.LD_GetSplitPosValue(71289) Then
                RaiseEvent tbmnuPrint_Click()
            ElseIf e.Item.Name = ModMain.LD_GetSplitPosValue(1331814) Then
                RaiseEvent tbmnuExit_Click()
            End If
        Catch ex As Exception
            LD_HandleError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the form for a new record. The steps run in order: clear the controls, set the shared
    ''' gintSqhStat state, enable editing, then set up the toolbar.
    ''' </summary>
    Private Sub cmdNew_Click() Handles Me.tbmnuNew_Click
        LD_ClearControls(Me)
        gintSqhStat = ModMain.LD_GetSplitPosValue(135876)
        LD_EnableChange(Me, True)
        LD_EnableDisableToolBar(brMainMenu, ModMain.LD_GetSplitPosValue(1884))
        ' These two items are disabled after the general toolbar setup, so this later step decides
        ' their final state.
        For Each item In brMainMenu.Items
            If item.Name = ModMain.LD_GetSplitPosValue(71298) Or item.Name = ModMain.LD_GetSplitPosValue(71289) Then
                item.Enabled = False
            End If
        Next
        ' The DNFillDisplay control is disabled while a new record is being entered.
        DNFillDisplay.Enabled = False
        ctxtTeamleaderagentname.Text = ""
        ' The name field is cleared again and focus moves to the code field, where the record key
        ' is entered first.
        ctxtTeamleaderagentcode.Focus()
    End Sub
#End Region
End Class
