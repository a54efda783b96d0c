' Runs a custodian lookup form. On data load it puts the form into a restricted edit mode. The
' browse, find and first-record toolbar events each build a query through
' pobjclsCustodian.getLDCustodian with a different eStatus. Browse and find show a common picker
' dialog, split its return string, pass three values to Sub_FillDetails to fill the controls, then
' move dnFillDisplay to the picked position. Option Compare Text makes this file's string
' comparisons, such as the tag, exchange-name and empty-string checks, case-insensitive.
Option Compare Text
Imports TORVEDOR
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Entity.StandardEnums
Partial Public Class FrmCustodianMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private pobjtoolbar As LDToolBar
    ''' <summary>
    ''' Holds the custodian records. Load only reads its row count, and the close handler sets it to
    ''' Nothing.
    ''' </summary>
    Private pobjDtCustodian As DataTable
    Private pbModifyFlag As Boolean
    Private pobjclsCommonFunctions As LDcommonFunctions
    Private pccCurrNotSelected As String
    Private pobjclsCustodian As TORVEDOR.clsLdmasterdetails

    ''' <summary>
    ''' When records exist, it enables editing and the toolbar, then turns off the Add and Add-more
    ''' items and the navigator, exchange and institution controls, so existing rows can be viewed
    ''' and changed but not added. With no rows it only shows a message box.
    ''' </summary>
    Private Sub FrmCustodianMaster_Load() Handles Me.FormDataLoad
        Try
            ' If pobjDtCustodian is Nothing, reading Rows throws, and the Catch passes the
            ' exception to ShowException.
            If pobjDtCustodian.Rows.Count > 0 Then
                pccCurrNotSelected = LookUpValues.CURRNOTSELECTED
                pobjclsCommonFunctions.LD_EnableChange(Me, True)
                pobjtoolbar.LD_EnableDisableToolBar(brMainMenu, True)
                For Each lobjitems As Object In brMainMenu.Items
                    ' Items are scanned as Object, so Tag is read late-bound. Or evaluates both
                    ' comparisons on every item.
                    If lobjitems.tag = DBTrnMnuItm_ADD Or lobjitems.tag = DBTrnMnuItm_ADDMore Then
                        lobjitems.Enabled = False
                    End If
                Next
                dnFillDisplay.Enabled = False
                leexchange.Enabled = False
                ctxtInstitution.Enabled = False
            Else
                Dim dialog As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Common_Lib.ResourceMessage.ERR_NODATA_DELETE, Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            Call ShowException(ex, Me)
        End Try
    End Sub
    Private Sub btnBrowse_Click() Handles Me.BrowseClicked
        Dim lobjBrowse As New FrmCommonBrowse
        Dim lcsql As String
        Try
            ' The Browse status query takes no filter values, so all three filter arguments are
            ' empty.
            lcsql = pobjclsCustodian.getLDCustodian(MainFormName, eStatus.Browse, "", "", "", ExchangeName)
            lobjBrowse.pcBrowseInputString = BrowseExcName & Newmsgstring
            With lobjBrowse
                .pcBrowFormCap = Me.Text
                .pcColWidth = brColWidths
                .mbmultivalue = True
                .pcBrowQuery = lcsql
                Dim dialog1 As DialogResult = .ShowDialog(Me)
                ' An empty return string means the dialog was closed without a pick. Exit Sub
                ' still runs the Finally, so the dialog is disposed.
                If .pcBrowRetString = String.Empty Then
                    Exit Sub
                End If
                Dim lcStringSplit() As String 'Custodian code\Institution\Status
                ' The return string is split on Nwln. Its first three parts go by position into
                ' Sub_FillDetails as CustomerID, ParticipantName and ExchCode.
                lcStringSplit = Split(lobjBrowse.pcBrowRetString, Nwln, -1, CompareMethod.Text)
                If lcStringSplit.Count > 0 Then
                    Call Sub_FillDetails(lcStringSplit(0), lcStringSplit(1), lcStringSplit(2)) 'Data Display Routine
                End If
                ' The navigator moves to the position the browse dialog reports, after the details
                ' have been filled.
                dnFillDisplay.Position = CInt(.pnNetPosition)
            End With
        Catch ex As Exception
            Call ShowException(ex, Me)
        Finally
            lobjBrowse.Dispose()
        End Try

    End Sub
    Private Sub btnFind_Click() Handles Me.FindClicked
        Try
            Dim lobjSearch As New frmCommonSearch
            Dim lcSearchQuery As String = ""
            Dim lcStringSplit() As String
            lcSearchQuery = pobjclsCustodian.getLDCustodian(MainFormName, eStatus.Search, "", "", "", ExchangeName)
            ' Only when ExchangeName equals DBType is the search SQL decrypted with DBCryptoKey.
            ' Just its first Nwln-separated part is kept as the query.
            If ExchangeName = DBType Then
                lcSearchQuery = CommonCryptoEngine.DecryptSql(lcSearchQuery, DBCryptoKey)
                lcStringSplit = Split(lcSearchQuery, Nwln, -1, CompareMethod.Text)
                lcSearchQuery = lcStringSplit(0)
            End If
            ComputerName = ""
            With lobjSearch
                .pcSearchFormCap = "Custodian Master - " & Me.Text
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = lcSearchQuery
                .OrderBy = Enum_CustodianMaster.InstitutionCode
                .SearchFiledsList = ddlValues
                Dim dialog1 As DialogResult = .ShowDialog(Me)
            End With
            ' A search result is a comma-separated string, for example "A1, B2, C3", which gives
            ' the trimmed values "A1", "B2" and "C3".
            If lobjSearch.pcSearchRetString <> "" Then
                Dim lcRetSplit() As String = Split(lobjSearch.pcSearchRetString, COMMA, -1, CompareMethod.Text)
                Call Sub_FillDetails(lcRetSplit(0).Trim, lcRetSplit(1).Trim, lcRetSplit(2).Trim)
                dnFillDisplay.Position = lobjSearch.pnNetPosition
            End If
            lobjSearch.Dispose()
        Catch ex As Exception
            Call ShowException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The three arguments are passed to getLDCustodian in reverse order: ExchCode,
    ''' ParticipantName, CustomerID. Only row 0 of the result is copied into the controls, and a
    ''' Nothing or empty table leaves them unchanged.
    ''' </summary>
    Private Sub Sub_FillDetails(ByVal CustomerID As String, ByVal ParticipantName As String, ByVal ExchCode As String)
        Try
            Dim lcSql As String = ""
            Dim lcErrStr As String = ""
            lcSql = pobjclsCustodian.getLDCustodian(MainFormName, eStatus.SearchWithCustNmPrtNm, ExchCode, ParticipantName, CustomerID, ExchangeName)
            Dim dtTemp As DataTable = MainClsExecDb.ExecDataTable(lcSql, MainAppName, MainUser, QueryType(0), lcErrStr, ExchangeName)
            If dtTemp Is Nothing Then
                Exit Sub
            End If
            If dtTemp.Rows.Count > 0 Then
                CmbFirmName.Text = Trim(dtTemp(0)(eLDCustodian.InstitutionName).ToString)
                leexchange.Text = Trim(dtTemp(0)(eLDCustodian.ExchCode).ToString)
                cTxtparticipantcode.Text = Trim(dtTemp(0)(eLDCustodian.ParticipantCode).ToString)
                ctxtterminalcode.Text = Trim(dtTemp(0)(eLDCustodian.TerminalCode).ToString)
                ' InstitutionCode fills both ctxtInstitution and cTxtcustodiancode, and
                ' InstitutionName likewise fills both CmbFirmName and ctxtinstitute.
                ctxtInstitution.Text = Trim(dtTemp(0)(eLDCustodian.InstitutionCode).ToString)
                cTxtcustodiancode.Text = Trim(dtTemp(0)(eLDCustodian.InstitutionCode).ToString)
                ctxtinstitute.Text = Trim(dtTemp(0)(eLDCustodian.InstitutionName).ToString)
                cTxtAddress.Text = Trim(dtTemp(0)(eLDCustodian.Address).ToString)
                lecountry.Text = Trim(dtTemp(0)(eLDCustodian.Country).ToString)
                ctxtpincode.Text = Trim(dtTemp(0)(eLDCustodian.Pincode).ToString)
                leState.Text = Trim(dtTemp(0)(eLDCustodian.State).ToString)
                ctxtotherstate.Text = Trim(dtTemp(0)(eLDCustodian.OtherState).ToString)
                lecity.Text = Trim(dtTemp(0)(eLDCustodian.City).ToString)
                cTxtstdcode.Text = Trim(dtTemp(0)(eLDCustodian.STD_Code).ToString)
                cTxtisd.Text = Trim(dtTemp(0)(eLDCustodian.ISD_Code).ToString)
                ctxttelephone.Text = Trim(dtTemp(0)(eLDCustodian.Telephone).ToString)
                ctxtmobile.Text = Trim(dtTemp(0)(eLDCustodian.Mobile).ToString)
                ctxtemail.Text = Trim(dtTemp(0)(eLDCustodian.Email).ToString)
                ctxtpangir.Text = Trim(dtTemp(0)(eLDCustodian.User_PanGir).ToString)
            End If

        Catch ex As Exception
            Call ShowException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Although it is named btnNew_Click, it handles CloseClicked. Nothing is released unless the
    ''' user answers Yes.
    ''' </summary>
    Private Sub btnNew_Click() Handles Me.CloseClicked
        If DevExpress.XtraEditors.XtraMessageBox.Show(Common_Lib.LanguageDictionary.ConfirmMessage.CAP_CONFIRM, Common_Lib.ResourceMessage.PROMPT_CLOSE + Space(1) + Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            pbModifyFlag = True
            ' The helper objects and the data table are dropped before the form closes.
            pobjclsCommonFunctions = Nothing
            pobjtoolbar = Nothing
            pobjDtCustodian = Nothing
            Dim lfrmMain As frmMenu = My.Forms.frmMenu
            ' These frmMenu items are enabled before this form closes.
            lfrmMain.mnucompparameter.Enabled = True
            lfrmMain.mnCompany.Enabled = True
            lfrmMain.mnumandatory.Enabled = True
            lfrmMain.mnuResetDisplay.Enabled = True
            lfrmMain.menucustodianmaster.Enabled = True
            lfrmMain = Nothing
            MyBase.Close()
        End If
    End Sub
    Private Sub btnFirst_Click() Handles Me.FirstClicked
        ' The query uses the same status as Sub_FillDetails but with empty filters, and its whole
        ' result table is handed to DataNavigator to display.
        Dim lcSql As String = pobjclsCustodian.getLDCustodian(MainFormName, eStatus.SearchWithCustNmPrtNm, "", "", "", ExchangeName)
        Dim ldtRecords As DataTable = GetDataTable(lcSql, ExchangeName)
        DataNavigator.SubFillDisplayat_Record(ldtRecords, Me, True, Nothing, "", False, True, False)
    End Sub
End Class
