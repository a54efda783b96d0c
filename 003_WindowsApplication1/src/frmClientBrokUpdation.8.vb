' Loads a client list into a data navigator and fills the form's edit controls from whichever row
' the user steps to. It also fills an account-type lookup, opens a client search from the
' client-code box, shows F1 help, and sends a transmit request. The rows live in dt_BrokrMail, so
' getClientDetail must run before any navigator click. Rnd_no_ExportCSV is set in getClientDetail
' and strclientcode is read by both search and transmit, so both tie the transmit step to earlier
' state. Option Compare Text makes every string comparison here ignore case, so "ok" passes the
' "OK" status checks.
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.Windows.Forms

Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm

    Dim dt_BrokrMail As DataTable
    Dim strclientcode As String
    Dim iCallSearch As Integer
    Dim AcVal As Double
    Dim clsMasterOther As TORVEDOR.clsMasterother
    Dim clsMasterLookup As TORVEDOR.clsMasterLookup

    Private Sub getClientDetail()
        Try
            Dim sSuccess As String = ""
            ' Starts from the base query for mode 6 with empty filters, then appends shared
            ' fragments; the Oracle fragment below is added only for that database type.
            Dim sqlstmt As String = clsMasterOther.getClientBrokUpdation(gUsrLoc, 6, "", "", "", "", 0, "", Nothing)
            If gDatabaseType = DatabaseTypes.Oracle Then
                sqlstmt += Build(CCMService.Common.Int2, CCMService.Common.Int3)
            End If
            sqlstmt += CCMService.Common.[Select]
            sqlstmt += CCMService.Common.Di
            If DBuserName = "SqlServer" Then
                ' Rnd returns a Single in [0,1), so this is text such as "0.7055475". It is kept
                ' in the shared Rnd_no_ExportCSV and later sent with the transmit parameters; on
                ' other database paths the earlier value stays.
                Rnd_no_ExportCSV = CStr(Rnd())
                sqlstmt += " union All select  " + Rnd_no_ExportCSV
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Exception, "sqlstmt" & sqlstmt)
                ' The plain and encrypted text are each logged, and only the encrypted text is
                ' executed on this path.
                sqlstmt = CCMService.Common.CommonCryptoEngine.EncryptSql(sqlstmt, "Filter")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Exception, "Encrypted sqlstmt" & sqlstmt)
            End If
            dt_BrokrMail = PubTradingProExt.Rec_trading_proExt(sqlstmt, CurrentDBType, UserType, PoolConnecttion(0), sSuccess, DBuserName)

            ' The result starts with a two-character status; a status shorter than two characters
            ' makes Substring raise, and the Catch below reports it.
            If sSuccess.Trim().Substring(0, 2) <> "OK" Then
                ' Shows only the text after the status, so "XXno rows" is displayed as "no rows".
                XtraMessageBox.Show(sSuccess.Trim.Substring(2), "Error - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The navigator always follows the latest result, even when it is empty or missing.
            If Not dt_BrokrMail Is Nothing Then
                DNFillDisplay.DataSource = dt_BrokrMail.DefaultView
            Else
                DNFillDisplay.DataSource = Nothing
            End If
        Catch ex As Exception
            Call showExceptionMsg(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the lookup only while its DataSource is empty, so a recreated handle does not add the
    ''' columns a second time.
    ''' </summary>
    Private Sub leAcType_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAcType.HandleCreated
        Dim ssql As String = ""
        Dim sPrefix As String = ""
        Try
            If leAcType.Properties.DataSource Is Nothing Then

                ssql = clsMasterLookup.getAccounttype(gUsrLoc, 1, DBuserName)
                leAcType.Properties.DataSource = PubTradingProExt.Rec_trading_proExt(ssql, CurrentDBType, UserType, PoolConnecttion(0), sPrefix, DBuserName).DefaultView

                With leAcType.Properties
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("acname", 20, "Account Type"))
                    Dim col1 As Integer = .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("acsc", 10, "Account Type"))
                    ' acname is shown while acsc becomes EditValue; the client search passes that
                    ' value as its account-type filter.
                    .DisplayMember = "acname"
                    .ValueMember = "acsc"
                    .Columns.Item("acsc").Visible = False
                    .ShowPopupShadow = False
                End With
            End If
        Catch ex As Exception
            Call showExceptionMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Works out the target row from the navigator's position before the move. For example, with 5
    ''' rows at position 3, Next gives 4 and fills from that row; at position 4, Next gives 5, which
    ''' fails the range check, so nothing changes.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim lnPosition As Integer
            lnPosition = Me.DNFillDisplay.Position
            ' The button type's enum name is compared as text, so NextPage moves one row like
            ' Next.
            Dim str As String = e.Button.ButtonType.ToString()
            If (str = "First") Then
                lnPosition = 0
            Else
                If (str = "Last") Then
                    ' On an empty table this gives -1, which the range check rejects.
                    lnPosition = dt_BrokrMail.Rows.Count - 1
                Else
                    If (str = "NextPage" Or str = "Next") Then
                        lnPosition = lnPosition + 1
                    Else
                        If (str = "PrevPage" Or str = "Prev") Then
                            lnPosition = lnPosition - 1
                        End If
                    End If
                End If
            End If
            If (lnPosition >= 0 And lnPosition <= dt_BrokrMail.Rows.Count - 1) Then
                ObjLDCommon.LD_ClearControls(Me, False)
                ' Clears the controls first so no field keeps a value from the previous row, then
                ' fills them from the row's first column.
                FillControl(dt_BrokrMail.Rows(lnPosition)(0).ToString())
            End If
        Catch ex As Exception
            Call showExceptionMsg(ex, Me)
        End Try
    End Sub

    Private Sub frmClientBrokUpdation_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            ' Only the maximized state sends the menu form's logo and motto controls behind;
            ' minimized and normal states change nothing.
            If Me.WindowState() = FormWindowState.Maximized Then
                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf Me.WindowState() = FormWindowState.Minimized Or Me.WindowState() = FormWindowState.Normal Then
                With frmMenu
                End With
            End If
        Catch ex As Exception
            Call showExceptionMsg(ex, Me)
        End Try
    End Sub

    Private Sub ctxtClientName_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtClientName.KeyDown, ctxtclientcode.KeyDown, leAcType.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' One handler serves three controls; sender is late-bound, and its Name picks the
                ' help topic.
                Select Case sender.Name
                    Case "ctxtClientName"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & CCMService.Common.Help_File, HelpNavigator.TopicId, clientname_Help_ID)
                    Case "ctxtclientcode"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & CCMService.Common.Help_File, HelpNavigator.TopicId, AccountCode_Help_ID)
                    Case "leAcType"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & CCMService.Common.Help_File, HelpNavigator.TopicId, AccountType_Help_ID)
                End Select

            End If
        Catch ex As Exception
            Call showExceptionMsg(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' ctxtclientcode also raises the F1 handler above. Nothing happens until strclientcode is set.
    ''' Under MASTER binding the search opens for any key; otherwise only Space is handled, by
    ''' suppressing it.
    ''' </summary>
    Private Sub ctxtclientcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtclientcode.KeyDown
        Dim objSearchForm2 As New frmCommonSearch
        Dim objForm1 As frmCommonSearch = Nothing
        Try
            If strclientcode = "" Then Exit Sub
            objForm1 = New frmCommonSearch
            If User_Binding = "MASTER" Then
                Dim ResultSQL As String
                ' CStr of an empty EditValue gives "", so the search runs without an account-type
                ' filter.
                ResultSQL = clsMasterOther.getClientBrokUpdation(gUsrLoc, 7, "", CStr(leAcType.EditValue), "", "", 0, "", DBuserName)

                With objForm1
                    pcSearchFormCap = ""
                    .pcSearchFormCap = "Client Search"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "ClientName,Clientcode"
                    .SearchSQL = ResultSQL
                    Dim cText As String = .ctxtSreachText.Text.ToUpper
                    .ShowDialog()
                    ' An empty result ends here without changing the code box; the Finally block
                    ' still disposes both forms.
                    If .ResultList.Trim = "" Then Exit Sub
                    ' The first part of the return string, split on SplitWord, becomes the client
                    ' code.
                    Dim arr() As String = Split(objForm1.pcSearchRetString, SplitWord)
                    ctxtclientcode.Text = arr(0).ToString.Trim
                End With
            ElseIf e.KeyCode = Keys.Space Then
                e.SuppressKeyPress = True
            End If

        Catch ex As Exception
            Call showExceptionMsg(ex, Nothing)
        Finally
            objSearchForm2.Dispose()
            If objForm1 IsNot Nothing Then objForm1.Dispose()
        End Try
    End Sub

    Private Sub leFirm_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leFirm.Validating
        ' After a firm is entered, the firm box locks and Refresh becomes available; Refresh
        ' unlocks it again.
        If leFirm.Text.Trim <> "" Then
            leFirm.Enabled = False
            BtnRefresh.Enabled = True
        End If
    End Sub


    Private Sub btnTransmitInLD_Click(sender As Object, e As EventArgs) Handles btnTransmitInLD.Click
        Try
            Call GlobalVariables()
            Dim ArrPst As New ArrayList
            ' The three parameters go in this order; the second and third carry the client code
            ' and the number from getClientDetail.
            ArrPst.Add(diHO1)
            ArrPst.Add(diHO2 & strclientcode)
            ArrPst.Add(diHO3 & Rnd_no_ExportCSV)

            WaitForm.Instance(diFormCap, Nothing) = False
            Dim sTransmitret As String = CType(PubTradingProExt.ArrTransmitLD(CInt_TRANBROKUPDATION, ArrPst, CurrentDBType, UserType, CLng(gcComp(0)(0)), 1), String)

            ' On a failed status the button stays enabled for another attempt; on success the same
            ' message is shown and the button is disabled.
            If sTransmitret.Substring(0, 2) <> "OK" Then
                Dim dr As DialogResult = XtraMessageBox.Show(sTransmitret.Substring(2), CStr("Transmit"), MessageBoxButtons.OK)

                Exit Sub
            End If
            Dim dr1 As DialogResult = XtraMessageBox.Show(sTransmitret.Substring(2), CStr("Transmit"), MessageBoxButtons.OK)
            btnTransmitInLD.Enabled = False

        Catch ex As Exception
            Call showExceptionMsg(ex, Me)

        End Try
    End Sub
    Private Sub BtnRefresh_Click(sender As Object, e As EventArgs) Handles BtnRefresh.Click
        Try
            leFirm.Enabled = True
            ' Reloads through getdata with the stored AcVal and the current tab.
            getdata(AcVal, Active_Tab)
        Catch ex As Exception
            Call showExceptionMsg(ex, Nothing)
        End Try
    End Sub
End Class
