' Fills the five lookup editors and validates their entries for the bidst master form, and runs a
' combined lookup check whose result goes to FillLookUpErrorMessage. Each lookup query is built by
' joining CommonFillDropDown or CommonFillLookUp fragments. When FillType is ORACLE, a random key
' is appended and the text is encrypted before it is sent, with the log recording it before and
' after. The Leave handlers keep focus on a blank required field only while FormAction is "1" or
' "2", and P/N/F1 navigation works only outside those two modes. Option Compare Text makes every
' string comparison here case-insensitive, so "oracle" also matches "ORACLE".
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmidbidstmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The form's mode, compared as text: "1" and "2" turn on the blank-field checks, and any other
    ''' value turns on keyboard navigation in the KeyDown handler.
    ''' </summary>
    Dim FormAction As String
    ''' <summary>
    ''' While this is True, the three lookup Leave checks show nothing.
    ''' </summary>
    Dim lblnShowMessage As Boolean

#Region "DropDown Fill Methods"

    ''' <summary>
    ''' Runs five build-encrypt-fill passes in the same order, each putting the approval fragment
    ''' ahead of the main fragment, and fills one editor per pass.
    ''' </summary>
    Private Sub FillDropDowns()
        Dim strFillDropDown As String

        'Region Name
        strFillDropDown = ""
        strFillDropDown += CommonFillDropDown.APPROVAL
        strFillDropDown += CommonFillDropDown.REGIONMAST

        ' CommonModule.SqlRandomKey is a shared field that every pass overwrites, so after this
        ' method it holds the key of the state query. A Rnd value such as 0.5 is appended as the
        ' text "0.5" after the separator.
        If CommonModule.FillType = "ORACLE" Then
            CommonModule.SqlRandomKey = CStr(Rnd())
            strFillDropDown = strFillDropDown & CommonModule.SQL_RANDOM_SEPARATOR & CommonModule.SqlRandomKey
            ' The plain text is logged before encryption and the ciphertext after, so each pass
            ' writes two log entries.
            Logger.WriteLog(LogCategory.FillLookUps, CommonModule.LOG_SQL_BEFORE & strFillDropDown)
            strFillDropDown = CommonCryptoEngine.EncryptSql(strFillDropDown, CommonModule.SQL_ENCRYPT_KEY)
            Logger.WriteLog(LogCategory.FillLookUps, CommonModule.LOG_SQL_AFTER & strFillDropDown)
        End If

        ' LoginBranchCodes(0) needs at least one element; with an empty array this line throws
        ' before any editor is filled. The result string is reassigned on each later pass and is
        ' not read.
        Dim strFillResult As String = FillLookUp(leRegionCode, strFillDropDown, CommonModule.LoginUserId, CommonModule.LoginCompanyCode, CommonModule.LoginBranchCodes(0), Nothing, CommonModule.FillType)

        'CITY CODE
        strFillDropDown = ""
        strFillDropDown += CommonFillDropDown.CITY_APPROVAL
        strFillDropDown += CommonFillDropDown.CITY

        If CommonModule.FillType = "ORACLE" Then
            CommonModule.SqlRandomKey = CStr(Rnd())
            strFillDropDown = strFillDropDown & CommonModule.SQL_RANDOM_SEPARATOR & CommonModule.SqlRandomKey
            Logger.WriteLog(LogCategory.FillLookUps, CommonModule.LOG_SQL_BEFORE & strFillDropDown)
            strFillDropDown = CommonCryptoEngine.EncryptSql(strFillDropDown, CommonModule.SQL_ENCRYPT_KEY)
            Logger.WriteLog(LogCategory.FillLookUps, CommonModule.LOG_SQL_AFTER & strFillDropDown)
        End If
        strFillResult = FillLookUp(leCityCode, strFillDropDown, CommonModule.LoginUserId, CommonModule.LoginCompanyCode, CommonModule.LoginBranchCodes(0), Nothing, CommonModule.FillType)

        'BRANCH CODE
        strFillDropDown = ""
        strFillDropDown += CommonFillDropDown.BRANCHMAST_APPROVAL
        strFillDropDown += CommonFillDropDown.BRANCHMAST

        If CommonModule.FillType = "ORACLE" Then
            CommonModule.SqlRandomKey = CStr(Rnd())
            strFillDropDown = strFillDropDown & CommonModule.SQL_RANDOM_SEPARATOR & CommonModule.SqlRandomKey
            Logger.WriteLog(LogCategory.FillLookUps, CommonModule.LOG_SQL_BEFORE & strFillDropDown)
            strFillDropDown = CommonCryptoEngine.EncryptSql(strFillDropDown, CommonModule.SQL_ENCRYPT_KEY)
            Logger.WriteLog(LogCategory.FillLookUps, CommonModule.LOG_SQL_AFTER & strFillDropDown)
        End If
        strFillResult = FillLookUp(leBranchCode, strFillDropDown, CommonModule.LoginUserId, CommonModule.LoginCompanyCode, CommonModule.LoginBranchCodes(0), Nothing, CommonModule.FillType)

        'SANCTION AMOUNT BIDST CODE
        strFillDropDown = ""
        strFillDropDown += CommonFillDropDown.BIDSTAMOUNT_APPROVAL
        strFillDropDown += CommonFillDropDown.BIDSTAMOUNT

        If CommonModule.FillType = "ORACLE" Then
            CommonModule.SqlRandomKey = CStr(Rnd())
            strFillDropDown = strFillDropDown & CommonModule.SQL_RANDOM_SEPARATOR & CommonModule.SqlRandomKey
            Logger.WriteLog(LogCategory.FillLookUps, CommonModule.LOG_SQL_BEFORE & strFillDropDown)
            strFillDropDown = CommonCryptoEngine.EncryptSql(strFillDropDown, CommonModule.SQL_ENCRYPT_KEY)
            Logger.WriteLog(LogCategory.FillLookUps, CommonModule.LOG_SQL_AFTER & strFillDropDown)
        End If
        ' The sanction amount query fills leCityMast, not a city editor.
        strFillResult = FillLookUp(leCityMast, strFillDropDown, CommonModule.LoginUserId, CommonModule.LoginCompanyCode, CommonModule.LoginBranchCodes(0), Nothing, CommonModule.FillType)

        'STATE CODE
        strFillDropDown = ""
        strFillDropDown += CommonFillDropDown.StateCODE_APPROVAL
        strFillDropDown += CommonFillDropDown.StateCODE

        If CommonModule.FillType = "ORACLE" Then
            CommonModule.SqlRandomKey = CStr(Rnd())
            strFillDropDown = strFillDropDown & CommonModule.SQL_RANDOM_SEPARATOR & CommonModule.SqlRandomKey
            Logger.WriteLog(LogCategory.FillLookUps, CommonModule.LOG_SQL_BEFORE & strFillDropDown)
            strFillDropDown = CommonCryptoEngine.EncryptSql(strFillDropDown, CommonModule.SQL_ENCRYPT_KEY)
            Logger.WriteLog(LogCategory.FillLookUps, CommonModule.LOG_SQL_AFTER & strFillDropDown)
        End If
        strFillResult = FillLookUp(leStateMast, strFillDropDown, CommonModule.LoginUserId, CommonModule.LoginCompanyCode, CommonModule.LoginBranchCodes(0), Nothing, CommonModule.FillType)


    End Sub

#End Region
#Region "RegionCode LookUp EDIT EVENTS"

    ''' <summary>
    ''' Copies the region name column of the selected row into the read-only name box. In WinForms,
    ''' Leave fires before LostFocus, so the blank check below runs before this copy.
    ''' </summary>
    Private Sub leRegionCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leRegionCode.LostFocus
        ctxtRegionName.Text = leRegionCode.GetColumnValue(CommonModule.RegionName)
        ctxtRegionName.Enabled = False
    End Sub
#End Region
#Region "CityCode LookUp EDIT EVENTS "

    Private Sub leCityCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCityCode.LostFocus
        ctxtCityDescription.Text = leCityCode.GetColumnValue(CommonModule.CITY_DESCRIPTION)
        ctxtCityDescription.Enabled = False
    End Sub
#End Region
#Region "BranchCode LookUp EDIT EVENTS"

    Private Sub leBranchCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leBranchCode.LostFocus
        ctxtBranchName.Text = leBranchCode.GetColumnValue(CommonModule.BRANCH_NAME)
        ctxtBranchName.Enabled = False
    End Sub
#End Region
#Region "VALIDATE REGION CODE"
    ''' <summary>
    ''' The outer and inner tests check the same flag, so the body runs only when lblnShowMessage is
    ''' False.
    ''' </summary>
    Private Sub leRegionCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leRegionCode.Leave
        If lblnShowMessage = False Then
            If lblnShowMessage = False Then
                If leRegionCode.Text.Trim = "" And (FormAction = "1" Or FormAction = "2") Then
                    ' The message box takes focus, so the Focus call after it is needed to return
                    ' the cursor to the empty lookup. The user cannot move on until a value is
                    ' chosen.
                    Dim dtresult As DialogResult = XtraMessageBox.Show(CommonModule.Blank_Fields_Message, CommonModule.Message_Heading & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Dim blnRes As Boolean = leRegionCode.Focus()
                End If
            End If
        End If

    End Sub
#End Region

#Region "VALIDATE City CODE"
    Private Sub leCityCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCityCode.Leave
        If lblnShowMessage = False Then
            ' Trim means that input made only of spaces counts as blank, just like an empty field.
            If leCityCode.Text.Trim = "" And (FormAction = "1" Or FormAction = "2") Then
                XtraMessageBox.Show(CommonModule.CITY_CODE_BLANK, CommonModule.Message_Heading & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dim blnRes As Boolean = leCityCode.Focus()
            End If
        End If

    End Sub
#End Region

#Region "VALIDATE BRANCH CODE"
    Private Sub leBranchCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leBranchCode.Leave
        If lblnShowMessage = False Then
            If leBranchCode.Text.Trim = "" And (FormAction = "1" Or FormAction = "2") Then
                Dim dtresult As DialogResult = XtraMessageBox.Show(CommonModule.BRANCH_CODE_BLANK, CommonModule.Message_Heading & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leBranchCode.Focus()
            End If
        End If

    End Sub
#End Region
#Region "Validate Pin Code"

    ''' <summary>
    ''' Unlike the three lookup checks, this one ignores lblnShowMessage, so it reports a blank pin
    ''' code whenever FormAction is "1" or "2".
    ''' </summary>
    Private Sub ctxtPinCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtPinCode.Leave


        If FormAction = "1" Or FormAction = "2" Then
            If CommonModule.IsNullOrBlank(ctxtPinCode.Text) Then
                Dim dtresult As DialogResult = XtraMessageBox.Show(CommonModule.PIN_CODE_BLANK, CommonModule.Message_Heading & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dim blnRes As Boolean = ctxtPinCode.Focus()
            End If
        End If

    End Sub

#End Region

#Region "Control Lost Focus"

    ''' <summary>
    ''' Runs on the form's ccba037e9dbc9c6663ba76c3da3835d59 event, despite its name. It sends one
    ''' query made of ten fragments, the five main lookups followed by their five approval
    ''' counterparts. A non-empty table is passed to FillLookUpErrorMessage together with this form.
    ''' </summary>
    Private Sub frmidbidstmast_CmdSaveClick() Handles Me.ccba037e9dbc9c6663ba76c3da3835d59
        Try

            Dim dtLookUpEdit As System.Data.DataTable
            Dim strLookUpEdit As String = ""
            Dim strFieldName As String = ""
            strLookUpEdit = ""
            strLookUpEdit += CommonFillLookUp.Branch
            strLookUpEdit += CommonFillLookUp.Region
            strLookUpEdit += CommonFillLookUp.City
            strLookUpEdit += CommonFillLookUp.State
            strLookUpEdit += CommonFillLookUp.Bidst
            strLookUpEdit += CommonFillLookUp.BranchApproval
            strLookUpEdit += CommonFillLookUp.RegionApproval
            strLookUpEdit += CommonFillLookUp.CityApproval
            strLookUpEdit += CommonFillLookUp.StateApproval
            strLookUpEdit += CommonFillLookUp.BidstApproval

            ' The same encryption step as in FillDropDowns, so this also overwrites the shared
            ' SqlRandomKey.
            If CommonModule.FillType = "ORACLE" Then
                CommonModule.SqlRandomKey = CStr(Rnd())
                strLookUpEdit = strLookUpEdit & CommonModule.SQL_RANDOM_SEPARATOR & CommonModule.SqlRandomKey
                Logger.WriteLog(LogCategory.FillLookUps, CommonModule.LOG_SQL_BEFORE & strLookUpEdit)
                strLookUpEdit = CommonCryptoEngine.EncryptSql(strLookUpEdit, CommonModule.SQL_ENCRYPT_KEY)
                Logger.WriteLog(LogCategory.FillLookUps, CommonModule.LOG_SQL_AFTER & strLookUpEdit)
            End If

            dtLookUpEdit = getDataTable(strLookUpEdit, CommonModule.FillType)
            ' A Nothing result and an empty table are both treated as nothing to report, and the
            ' call is skipped.
            If dtLookUpEdit IsNot Nothing Then
                If dtLookUpEdit.Rows.Count > 0 Then
                    FillLookUpErrorMessage(dtLookUpEdit, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If

        Catch ex As Exception
            ' Any exception from building, encrypting or running the query is caught here and
            ' reported against this form, so it does not reach the event source.
            ExceptionMessage(ex, Me)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' When the form is maximized, three of frmMenu's logo controls are sent to the back of their
    ''' containers' z-order. The minimized and normal branch changes nothing.
    ''' </summary>
    Private Sub frmidbidstmast_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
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
    ''' Navigation keys are handled only when FormAction is neither "1" nor "2", so these letters do
    ''' not move records during those modes. KeyCode ignores modifiers, so Shift+P or Ctrl+N also
    ''' navigate.
    ''' </summary>
    Private Sub frmidbidstmast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If FormAction <> "1" And FormAction <> "2" Then
            If e.KeyCode = Keys.P Then
                ' DoClick raises the navigator's own Prev button action, so paging follows the
                ' same path as a mouse click on DNFillDisplay.
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then

                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                ' Opens the help file at the application's startup folder joined with FrmHelpName,
                ' at topic id "085".
                System.Windows.Forms.Help.ShowHelp(Me,
                                                   System.Windows.Forms.Application.StartupPath & FrmHelpName,
                                                   System.Windows.Forms.HelpNavigator.TopicId, "085")
            End If
        End If
    End Sub

    Private Sub GrpSAMInformation_Paint(sender As Object, e As PaintEventArgs) Handles GrpSAMInformation.Paint

    End Sub


End Class
