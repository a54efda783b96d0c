' Loads one agent record through a remote query service and copies its columns into the form's
' editors, and routes navigator and toolbar clicks. The navigator handler works out a row index in
' m_TrainerMast from the clicked button and passes that row's first column to DisplayAllRecords as
' the id. The toolbar handler maps the clicked item's name to one of the form's events, so
' subscribers do the actual work. Each method logs exceptions through LogException instead of
' letting them propagate. Option Compare Text makes every string comparison here case-insensitive,
' including the Select Case branches and the status check.
Option Compare Text

Imports CCMService.Common
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Imaging

Partial Public Class frmidbiagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the editors from the first row returned for Dsid, and leaves them unchanged when there
    ''' is no id or no row.
    ''' </summary>
    Private Sub DisplayAllRecords(ByVal Dsid As String)
        Try
            Dim sSQLQuery As String = ""
            ' In VB, comparing a String to Nothing is also true for "", so an empty id exits here
            ' too.
            If Dsid = Nothing Then
                Exit Sub
            End If
            Dim dtDisplay As DataTable
            Dim CheckSql As String = ""
            sSQLQuery = ""
            sSQLQuery = sSQLQuery & CCMStrings.Str4977847
            sSQLQuery = sSQLQuery & CCMStrings.Str4978019 & CCMStrings.Str4978185 & CCMStrings.Str4978331 & CCMStrings.Str4978483
            sSQLQuery = sSQLQuery & CCMStrings.Str4978725 & CCMStrings.Str4978913 & CCMStrings.Str4979061 & CCMStrings.Str4979205 & CCMStrings.Str4979377
            sSQLQuery = sSQLQuery & CCMStrings.Str4979541 & CCMStrings.Str4979701 & CCMStrings.Str4979885 & CCMStrings.Str4980012 & CCMStrings.Str4980204
            sSQLQuery = sSQLQuery & CCMStrings.Str4980368 & CCMStrings.Str4980538 & CCMStrings.Str4980698 & CCMStrings.Str4980884 & CCMStrings.Str4981094 & CCMStrings.Str4981254
            ' The id is trimmed and each single quote is doubled, so an id like a'b stays inside
            ' the SQL string literal.
            sSQLQuery = sSQLQuery & CCMStrings.Str4981377 & Dsid.Trim.Replace("'", "''") & CCMStrings.Str14452

            ' Only under this one DBMS setting, a random Single from Rnd (0 to below 1) is
            ' appended and also kept in gGSTRURANDOM. The plain query is logged, and then the
            ' query is encrypted with a fixed key before it is sent.
            If CCMEnvConst.gGSTRDBMS = CCMStrings.Str38015 Then
                gGSTRURANDOM = Rnd()
                sSQLQuery = sSQLQuery & CCMStrings.Str38018 & gGSTRURANDOM
                Logger.WriteLog(LogCategory.DEBUG_LOG, "Display All Record Query in Front end: " & sSQLQuery)
                sSQLQuery = CommonCryptoEngine.EncryptSql(sSQLQuery, CCMStrings.Str38056)
                Logger.WriteLog(LogCategory.DEBUG_LOG, "Encrypted query: " & sSQLQuery)
            End If
            ' CheckSql is read afterwards as a status: its first two characters are a code and the
            ' rest is a message.
            dtDisplay = clsCCBSServices.FIGetResult(sSQLQuery, sCCBSWS_APPID, sCCBSWS_TOKENID, gGSTRUSERINFO(0), CheckSql, CCMEnvConst.gGSTRDBMS)
            ' Any other status code shows the message, but execution still goes on to fill the
            ' form from whatever rows came back.
            If CheckSql.Trim.Substring(0, 2) <> CCMStrings.Str2104 Then
                Dim dr As DialogResult
                dr = XtraMessageBox.Show(CheckSql.Substring(2).Trim, CCMStrings.Str1127371 & Me.Text, MessageBoxButtons.OK)
            End If
            ' Rows after the first are ignored.
            If dtDisplay.Rows.Count = 0 Then Exit Sub
            ctxtAgentCode.Text = Trim(dtDisplay(0)(CCMStrings.Str4736192).ToString)
            ctxtAgentName.Text = Trim(dtDisplay(0)(CCMStrings.Str4981454).ToString)
            leRegionCode.Text = Trim(dtDisplay(0)(CCMStrings.Str4977481).ToString)
            ctxtNORBENORegionName.Text = Trim(dtDisplay(0)(CCMStrings.Str4977504).ToString)
            leCityCode.Text = Trim(dtDisplay(0)(CCMStrings.Str4976461).ToString)
            ctxtNORBENOCityName.Text = Trim(dtDisplay(0)(CCMStrings.Str2139401).ToString)
            leBranchCode.Text = Trim(dtDisplay(0)(CCMStrings.Str1430515).ToString)
            ctxtNORBENOBarnchName.Text = Trim(dtDisplay(0)(CCMStrings.Str1430532).ToString)
            leTeamLeaderDSTCode.Text = Trim(dtDisplay(0)(CCMStrings.Str1429746).ToString)
            ctxtTeamLeaderDSTName.Text = Trim(dtDisplay(0)(CCMStrings.Str1429787).ToString)
            leAgentCategoryCode.Text = Trim(dtDisplay(0)(CCMStrings.Str4973570).ToString)
            ctxtAgentCategoryName.Text = Trim(dtDisplay(0)(CCMStrings.Str4973599).ToString)
            ctxtPANNumber.Text = Trim(dtDisplay(0)(CCMStrings.Str1886155).ToString)
            ctxtAddress1.Text = Trim(dtDisplay(0)(CCMStrings.Str4889842).ToString)
            ctxtAddress2.Text = Trim(dtDisplay(0)(CCMStrings.Str4889861).ToString)
            ctxtAddress3.Text = Trim(dtDisplay(0)(CCMStrings.Str4889880).ToString)
            leCityMast.Text = Trim(dtDisplay(0)(CCMStrings.Str4889899).ToString)
            ctxtPinCode.Text = Trim(dtDisplay(0)(CCMStrings.Str4889910).ToString)
            leStateMast.Text = Trim(dtDisplay(0)(CCMStrings.Str4889919).ToString)
            ctxtCountry.Text = Trim(dtDisplay(0)(CCMStrings.Str4981475).ToString)
            ctxtPhonenumber.Text = Trim(dtDisplay(0)(CCMStrings.Str4981492).ToString)
            ctxtFaxnumber.Text = Trim(dtDisplay(0)(CCMStrings.Str4981517).ToString)
            ctxtMobileNumber.Text = Trim(dtDisplay(0)(CCMStrings.Str4738052).ToString)
            ' The box is ticked only when the trimmed column text equals the constant, compared
            ' without regard to case.
            chkSendSMS.Checked = IIf(Trim(dtDisplay(0)(CCMStrings.Str4981538).ToString) = CCMStrings.Str2193, True, False)
            ctxtEmailID.Text = Trim(dtDisplay(0)(CCMStrings.Str4981555).ToString)
            ctxtContactPerson.Text = Trim(dtDisplay(0)(CCMStrings.Str4981582).ToString)
            ctxtBankName.Text = Trim(dtDisplay(0)(CCMStrings.Str1889493).ToString)
            ctxtBranchName.Text = Trim(dtDisplay(0)(CCMStrings.Str4981611).ToString)
            ctxtAccountNumber.Text = Trim(dtDisplay(0)(CCMStrings.Str4981642).ToString)
            ctxtMICRCode.Text = Trim(dtDisplay(0)(CCMStrings.Str4981671).ToString)
            chkEmployee.Checked = IIf(Trim(dtDisplay(0)(CCMStrings.Str4981698).ToString) = CCMStrings.Str2193, True, False)

        Catch ex As Exception
            ' Columns are copied in order, so an exception such as a missing column leaves the
            ' earlier fields filled and the later ones unchanged.
            LogException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Moves to the first, last, next or previous record of m_TrainerMast and displays it.
    ''' </summary>
    Private Sub onControlNavigator(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        Try
            Dim currentRow As Integer
            Dim DNavigator As DevExpress.XtraEditors.NavigatorButtonType
            ' The new index starts from the navigator's current Position.
            currentRow = DNFillDisplay.Position
            DNavigator = e.Button.ButtonType
            ' The button type's enum name is compared with the constants. Any other button leaves
            ' the index unchanged, so the current row is shown again.
            Select Case DNavigator.ToString
                Case CCMStrings.Str1791585
                    currentRow = 0
                Case CCMStrings.Str1791634
                    currentRow = m_TrainerMast.Rows.Count - 1
                Case CCMStrings.Str1919984
                    currentRow = currentRow + 1
                Case CCMStrings.Str1919993
                    currentRow = currentRow - 1
            End Select
            ' With Position 3 and four rows, "next" gives 4, which exceeds the last index 3, so
            ' nothing is shown. An empty table gives an upper bound of -1, so nothing is shown
            ' either.
            If currentRow >= 0 And currentRow <= m_TrainerMast.Rows.Count - 1 Then
                ' Column 0 of the row is the id that DisplayAllRecords queries.
                DisplayAllRecords(m_TrainerMast.Rows(currentRow)(0).ToString)
            End If
        Catch ex As Exception
            LogException(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Names without a match raise no event.
    ''' </summary>
    Private Sub frmidbiagentmast_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            Select Case e.Item.Name
                Case CCMStrings.Str1331807
                    RaiseEvent ExecuteClick()
                Case CCMStrings.Str71262
                    RaiseEvent NewClick()
                Case CCMStrings.Str71280
                    RaiseEvent PrintClick()
                Case CCMStrings.Str71298
                    RaiseEvent ExcelClick()
                Case CCMStrings.Str1280714
                    RaiseEvent FindClick()
                Case CCMStrings.Str1331825
                    RaiseEvent CancelClick()
                Case CCMStrings.Str1331838
                    RaiseEvent HelpClick()
                Case CCMStrings.Str71289
                    RaiseEvent ExtraClick1()
                Case CCMStrings.Str1331814
                    RaiseEvent ExtraClick2()
            End Select
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
End Class
