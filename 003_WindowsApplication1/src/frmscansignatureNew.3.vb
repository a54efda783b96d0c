' Lets the user pick an account type, load the matching client records into a grid and then use
' the scanning buttons, with an Exit path that hands control back to the main menu. Load builds an
' account-type query, optionally encrypts it, fills the account-type lookup and keeps every
' scanning button disabled. Refresh requires an account type, builds one of two queries depending
' on the holder-change checkbox, fetches a table, binds it and sets column visibility per type.
' Only a successful Refresh enables the scanning buttons. Option Compare Text makes every string
' comparison here case-insensitive, so "m" matches "M".
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports WindowsApplication1.BaseClass


Partial Public Class frmscansignatureNew
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Repository combo used as the editor for the first column of grViewNSDlAuthSign; Load gives
    ''' it six items with values 0 to 5.
    ''' </summary>
    Dim CmbaccType As RepositoryItemComboBox
    Dim blnGridBlankValues As Boolean

    ''' <summary>
    ''' Spliced between CMN172 and CMN152 in the Refresh query built when the holder-change box is
    ''' unchecked.
    ''' </summary>
    Dim strActyperecType As String
    ''' <summary>
    ''' Set to the PRF99 label after every Refresh that gets past the status check.
    ''' </summary>
    Dim strtypeofrec As String

    ''' <summary>
    ''' Sets up the form, fills the account-type lookup and leaves the scanning controls disabled
    ''' until a Refresh succeeds.
    ''' </summary>
    Private Sub frmscansignatureNew_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Dim strSqlCommon As String = ""
            Dim StrType As String = ""
            Me.Top = 0
            Me.Left = 0
            blnGridBlankValues = True
            ' Lets the form see key presses before the focused control does.
            Me.KeyPreview = True
            rdgrptypeofrecord.Enabled = True

            ' The query is plain concatenation of four stored fragments, so their order decides
            ' the resulting SQL text.
            strSqlCommon = BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN79)
            strSqlCommon = strSqlCommon & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN3039)
            strSqlCommon = strSqlCommon & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN51)
            strSqlCommon = strSqlCommon & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN3949)


            ' For connection type "M", a random request tag from Rnd (a value in [0,1)) is
            ' appended. The plain SQL is logged and then replaced by its encrypted form, which is
            ' logged too.
            If strConnectionType = "M" Then
                strEncSqlNumber = Rnd()
                strSqlCommon = strSqlCommon & " Request #" & strEncSqlNumber
                Logger.WriteLog(LogCategory.SystemLog, "sql '" & strSqlCommon)
                strSqlCommon = CommonCryptoEngine.EncryptSql(strSqlCommon, DEBUG_MODE)
                Logger.WriteLog(LogCategory.SystemLog, strSqlCommon)
            End If


            ' Fills leActype from the query, then locks it and hides its second column so only the
            ' first shows in the drop-down.
            StrType = clsCommonFunctionLayer.CreateCombo(leActype, strSqlCommon, strOraUserId, strOraPassword, arrOraDataSource(0), Nothing, strConnectionType)
            leActype.Enabled = False
            leActype.Properties.Columns(1).Visible = False

            ' Maps the check editor to decimal 1 and 0; the grayed state also stores 0, so an
            ' indeterminate box reads as unchecked.
            With repCheckSelection
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
            End With

            ' These buttons stay off until btnRefresh_Click finishes a fetch and turns them on.
            grViewClient.HideFindPanel()
            btnRefresh.Enabled = False
            btnResetScanner.Enabled = False
            btnScanSignature.Enabled = False
            btnSelectScanner.Enabled = False
            btnImportSign.Enabled = False

            ' Each item uses the same localized label as its description and value, with image
            ' indexes 0 to 5 in this order.
            CmbaccType.Items.AddRange(New Object() {New ImageComboBoxItem(LoadStringLabel(PRF4989), LoadStringLabel(PRF4989), 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(LoadStringLabel(PRF4928), LoadStringLabel(PRF4928), 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(LoadStringLabel(PRF4920), LoadStringLabel(PRF4920), 2), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(LoadStringLabel(PRF11261), LoadStringLabel(PRF11261), 3), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(LoadStringLabel(PRF11286), LoadStringLabel(PRF11286), 4), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(LoadStringLabel(PRF11308), LoadStringLabel(PRF11308), 5)})
            grViewNSDlAuthSign.Columns(0).ColumnEdit = CmbaccType

            ' When application parameter 16 is "M", the first client column gets the PRF10374
            ' caption instead.
            If arrAppParam(16) = "M" Then
                grViewClient.Columns(0).Caption = LoadStringLabel(PRF10374)
            End If
            WaitForm.Instance("CloseOverlayWindow", Nothing) = False
            chkScanAuth.Enabled = False
        Catch ex As Exception
            ' Failures are logged with this form as context and not rethrown, so the form can open
            ' partly set up.
            clsCommonFunctionLayer.LogError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' After a Yes confirmation, enables five menu entries on frmMenu and the ribbon scan button,
    ''' then closes the form.
    ''' </summary>
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Try
            If XtraMessageBox.Show(LoadStringLabel(PRF1107), LoadStringLabel(PRF10488) & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                blnGridBlankValues = True
                Dim frm = frmMenu
                frm.mnucompparameter.Enabled = True
                frm.mnCompany.Enabled = True
                frm.mnumandatory.Enabled = True
                frm.mnuResetDisplay.Enabled = True
                frm.mnuScan.Enabled = True
                frm = Nothing
                ribbonMain.btnscansign.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            clsCommonFunctionLayer.LogError(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Loads client records for the chosen account type and adjusts which grid columns show.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Try
            Dim strSqlStatement As String = ""
            Dim tbltemp As DataTable
            Dim strMsg As String = ""
            ' Clears both images first so a picture from an earlier record is not left on screen
            ' if the fetch fails.
            AxImgMain.Image = Nothing
            ImgCl.Image = Nothing
            ' Without a chosen account type, enables the lookup and returns focus to it, leaving
            ' the buttons as they were.
            If leActype.EditValue Is Nothing Then
                XtraMessageBox.Show(LoadStringLabel(TFR1995), LoadStringLabel(PRF10488) & Me.Text)
                leActype.Enabled = True
                leActype.Focus()
                Exit Sub
            End If

            strSqlStatement = ""

            ' The unchecked and checked states use entirely different fragment sets; both end with
            ' CMN3909.
            If chkboholderchange.Checked = False Then
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN3832)
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN11718)
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN298)
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN1028)
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN1033)
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN949)
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN5774)
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN6058)
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN6255)
                ' The account-type value is concatenated straight into the SQL text between CMN836
                ' and CMN79.
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN836) & leActype.EditValue & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN79)
                strSqlStatement = strSqlStatement & CMN172 & strActyperecType & CMN152
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN3909)
            Else

                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN6354)
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN4623)
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN2075)
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN298)
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN135)
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN8148)
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN4803)
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN5305)
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN2080)
                ' A single quote is appended right after the account-type value in this branch.
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN9091) & leActype.EditValue & "'"
                strSqlStatement = strSqlStatement & BaseClass.clsLDCCMN.FetchCCMNValue(CCMNColumn.CMN3909)
            End If

            ' Same optional random tag, logging and encryption as in Load.
            If strConnectionType = "M" Then
                strEncSqlNumber = Rnd()
                strSqlStatement = strSqlStatement & " Request #" & strEncSqlNumber
                Logger.WriteLog(LogCategory.SystemLog, "sql '" & strSqlStatement)
                strSqlStatement = CommonCryptoEngine.EncryptSql(strSqlStatement, DEBUG_MODE)
                Logger.WriteLog(LogCategory.SystemLog, strSqlStatement)
            End If

            ' strMsg returns a status whose first two characters after trimming are the result
            ' code.
            tbltemp = clsOraConDBmain.OraFetchDataTable(strSqlStatement, strOraUserId, strOraPassword, arrOraDataSource(0), strMsg, strConnectionType)

            ' Any code other than "00" shows the rest of the message and stops, e.g. "05 text"
            ' shows "text". A message shorter than two characters makes Substring throw, and the
            ' Catch logs it.
            If strMsg.Trim().Substring(0, 2) <> "00" Then
                Dim dlgResult As DialogResult = XtraMessageBox.Show(strMsg.Substring(2).Trim, LoadStringLabel(PRF10488) & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Binds the table before InitMdiGrid so the grid setup runs against the new columns,
            ' then makes the view editable.
            Me.grConClient.DataSource = tbltemp
            Call clsCommonFunctionLayer.InitMdiGrid(grViewClient)
            grViewClient.OptionsBehavior.Editable = True

            ' Column 2 is hidden in every branch; columns 3, 4 and 9 vary by type. For example,
            ' type 4 shows only column 4 of those, and type 5 shows 4 and 9. Types 2 and 3 also
            ' hide the column captioned by PRF1934. Any other value, including 0, shows 3, 4 and
            ' 9.
            If leActype.EditValue = 1 Then
                grViewClient.Columns(2).Visible = False
                grViewClient.Columns(3).Visible = False
                grViewClient.Columns(4).Visible = False
                grViewClient.Columns(9).Visible = True
            ElseIf leActype.EditValue = 2 Then
                grViewClient.Columns(2).Visible = False
                grViewClient.Columns(3).Visible = True
                grViewClient.Columns(4).Visible = False
                grViewClient.Columns(LoadStringLabel(PRF1934)).Visible = False
                grViewClient.Columns(9).Visible = False

            ElseIf leActype.EditValue = 3 Then
                grViewClient.Columns(2).Visible = False
                grViewClient.Columns(3).Visible = True
                grViewClient.Columns(4).Visible = False
                grViewClient.Columns(9).Visible = True

                grViewClient.Columns(LoadStringLabel(PRF1934)).Visible = False
            ElseIf leActype.EditValue = 4 Then
                grViewClient.Columns(2).Visible = False
                grViewClient.Columns(3).Visible = False
                grViewClient.Columns(4).Visible = True
                grViewClient.Columns(9).Visible = False
            ElseIf leActype.EditValue = 5 Then
                grViewClient.Columns(2).Visible = False
                grViewClient.Columns(3).Visible = False
                grViewClient.Columns(4).Visible = True
                grViewClient.Columns(9).Visible = True
            ElseIf leActype.EditValue = 6 Then
                grViewClient.Columns(2).Visible = False
                grViewClient.Columns(3).Visible = True
                grViewClient.Columns(4).Visible = True
                grViewClient.Columns(9).Visible = False
            Else
                grViewClient.Columns(2).Visible = False
                grViewClient.Columns(3).Visible = True
                grViewClient.Columns(4).Visible = True
                grViewClient.Columns(9).Visible = True
            End If
            strtypeofrec = LoadStringLabel(PRF99)
            ' Columns 11 and 12 stay read-only even though the view was just made editable.
            grViewClient.Columns(11).OptionsColumn.AllowEdit = False
            grViewClient.Columns(12).OptionsColumn.AllowEdit = False

            tbltemp = Nothing
            ' Reached only after a successful fetch, so the scanning buttons never enable after a
            ' failed or skipped Refresh.
            btnRefresh.Enabled = True
            btnResetScanner.Enabled = True
            btnScanSignature.Enabled = True
            btnSelectScanner.Enabled = True
            btnImportSign.Enabled = True
        Catch ex As Exception
            clsCommonFunctionLayer.LogError(ex, Me)
        End Try
    End Sub

End Class
