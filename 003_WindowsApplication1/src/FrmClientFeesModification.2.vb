Option Compare Text

Partial Public Class FrmClientFeesModification
    Inherits DevExpress.XtraEditors.XtraForm

    Private Event FetchClicked As FetchClickedEventHandler
    Private Event ActionRequested As ActionRequestedEventHandler
    Private Event LastClicked As LastClickedEventHandler
    Private Event BrowseClicked As BrowseClickedEventHandler
    Private Event ClientSearchClicked As ClientSearchClickedEventHandler
    Private Event CloseRequested As CloseRequestedEventHandler

    '******************************************************************
    '       This event is fired when user click on ESC key or click on X
    '       button on TOP RIGHT Corner of the form
    'On Form Closing, If no is clicked from messbox then Event is set to cancel
    'on form closing.
    '******************************************************************
    Private Sub FrmClientFeesModification_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' The flag is set only after the user confirms closing, so Esc or the X button always
        ' cancels the close unless the confirm path ran first.
        If Not bIsClickYes = True Then
            e.Cancel = True ' the closing event is cancelled
        End If

    End Sub
    '******************************************************************
    'Calls Browse form for enetering the "Search Criteria" and "Search String"
    'makes a call to DisplayRecords function for modifying only the particular 
    'correspobding record
    '******************************************************************
    Private Sub btnBrowse_Click() Handles Me.BrowseClicked
        Dim frmBrowse As New FrmCommonBrowse
        Dim pcBrowseRecords As String = ""

        pcBrowseRecords = ClientFeesQueries.getClientFeesModification(gpdb, 1, "", 0, gcDBSchema)
        ' For an Access database the browse query also needs the client code and name columns
        ' appended.
        If gDBType = EnumDBType.DB_ACCESS Then
            pcBrowseRecords = pcBrowseRecords & _
                    fnAccessBrowseColumns(modDBSpecific.getDBSpecificValue(DBStrings.pcCol_ClientCode), _
                                          modDBSpecific.getDBSpecificValue(DBStrings.pcCol_ClientName))
        End If

        Dim arrstring() As String
        With frmBrowse
            .pcBrowFormCap = modDBSpecific.getDBSpecificValue(DBStrings.pcPopupBrowse_ClientCodeCap)
            .pcBrowQuery = pcBrowseRecords
            .pcColWidth = modDBSpecific.getDBSpecificValue(DBStrings.pcPopupBrowse_ClientCode_colWidth)     'fiveth parameter for display columnwidth
            Dim result As DialogResult = .ShowDialog()
        End With
        ' An empty return string means nothing was picked, so element 0 is read only after the
        ' check below.
        arrstring = Split(frmBrowse.pcBrowRetString, gpdb.SeparatorChar)
        If frmBrowse.pcBrowRetString <> "" Then
            Call DisplayRecords(arrstring(0))
        End If
        ' The transmit button is disabled after every browse, whether or not a record was
        ' picked.
        btnTransmitInLD.Enabled = False
    End Sub
    '******************************************************************
    'Fetch the Client Fee details from client which were not imported
    'and cannot be transmitted to Live Database
    '******************************************************************
    Private Sub FetchClientFees() Handles Me.FetchClicked

        Dim drTable As New DataTable
        Dim pcQueryString As String = ""
        Dim pcErrDesc As String = ""

        'To get those client fees which are not transmitted
        ' This is will fetch those records which are from the client created in LD but could not be not transmitted 
        'd to livedatabase as client was marked as void or isdeleted
        pcQueryString = ClientFeesQueries.getClientFeesModification(gpdb, 2, cTxtClientCode.Text, 0, gcDBSchema)
        drTable = ExecuteQueryReturnDataTable(pcQueryString, pcQryExecForFillGrid, ApplicationName, gcConnectionStrings(0), pcErrDesc, gcDBSchema)
        ' The grids become editable only when unsent records exist; otherwise the user gets
        ' the no-record message and the form stays as it was.
        If drTable.Rows.Count > 0 Then
            Call ToolBarHelper.LD_EnableDisableToolBar(LDBarManager, "FillEnable")
            dnFillDisplay.Enabled = False
            grVwNSDLFeesDetails.OptionsBehavior.Editable = True
            grVwCDSLFeesDetails.OptionsBehavior.Editable = True
            For Each succmnd As Object In LDBarManager.Items
                ' Option Compare Text makes this caption match case-insensitive, so any casing
                ' of "&Save" is disabled.
                If succmnd.Caption = "&Save" Then
                    succmnd.Enabled = False
                End If
            Next
            Dim pcDPID As String = ""
            Dim pcErrState As String = ""
            ' Checked stores 1D and unchecked stores 0D; null cells are drawn as grayed.
            With repochkcdslfeedel
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                .NullText = 0D
            End With
            With repochknsdlfeedel
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                .NullText = 0D
            End With
            chkReplicateData()
            btnTransmitInLD.Enabled = False
            repositoryItemGridLookUpEdit1UnitName.NullText = "Please Select"
            Dim drSegmentDP As DataTable = Nothing
            pcDPID = ClientFeesQueries.getClientFeesModification(gpdb, 3, "", 0, gcDBSchema)
            drSegmentDP = ExecuteQueryReturnDataTable(pcDPID, pcQryExecForFillGrid, ApplicationName, gcConnectionStrings(0), pcErrState, gcDBSchema)
            ' The lookup editor is attached only when the query returns rows; otherwise column
            ' 0 keeps its current editor.
            If Not drSegmentDP Is Nothing Then
                If drSegmentDP.Rows.Count > 0 Then
                    With repositoryItemGridLookUpEdit1UnitName
                        .DisplayMember = modDBSpecific.getDBSpecificValue(DBStrings.pcCol_ClientCode)
                        .ValueMember = modDBSpecific.getDBSpecificValue(DBStrings.pcCol_ClientCode)
                        .DataSource = drSegmentDP.DefaultView
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    ' Column 0 of the CDSL grid must be the client code column, because that
                    ' is where the lookup editor goes.
                    grVwCDSLFeesDetails.Columns(0).ColumnEdit = repositoryItemGridLookUpEdit1UnitName
                End If
            End If
            ' pcDpFlags is set only on this fetch path, not when the query finds no records.
            pcDpFlags = Message.DpCodeFees

        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(MsgBoxDBSpecific.getDBSpecificValue(MsgBoxDBSpecific.pcValidation_NoRecordFound), MsgBoxDBSpecific.getDBSpecificValue(MsgBoxDBSpecific.pcMessageBoxCaption))
        End If

    End Sub

    '******************************************************************
    'For closing the opened Menu,form etc as,the form is unloaded
    'Called from within the form.
    '******************************************************************
    Private Sub ClosingClientFeesModif() Handles Me.CloseRequested

        ' Answering No changes nothing and leaves the flag False, so the form stays open.
        If MessageBox.Show(MsgBoxDBSpecific.getDBSpecificValue(MsgBoxDBSpecific.pcValidation_ConfirmClosingofModify), _
                            modDBSpecific.getDBSpecificValue(MsgBoxDBSpecific.pcMessageBoxCaption.TrimEnd), _
                            MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            ' This must be set before the Close call below, or the FormClosing handler would
            ' cancel that close.
            bIsClickYes = True
            ' These menu items are re-enabled only on a confirmed close.
            Dim objMenu As frmMenu = CSMenuModule.CSMenuFactory.Instance
            objMenu.mnucompparameter.Enabled = True
            objMenu.mnCompany.Enabled = True
            objMenu.mnumandatory.Enabled = True
            objMenu.mnuResetDisplay.Enabled = True
            objMenu.mnuClientFeesMidification.Enabled = True
            objMenu = Nothing
            GrConCDSLFeesDetails.Dispose()
            grVwNSDLFeesDetails.Dispose()
            GC.Collect()
            Dispose(True)
            Close()
            gpdb.gcConn.Dispose()
        End If
    End Sub

    '******************************************************************
    'Calls frmCommonsearch or popup that is used for searching client code
    'Called from within the form.
    '******************************************************************
    Private Sub btnClientSearch_Click() Handles Me.ClientSearchClicked

        Try
            Dim FrmClientSearch As New frmCommonSearch

            srchInFld = Message.ClientCode
            FrmClientSearch.ShowDialog()
            Dim arstring() As String
            arstring = Split(FrmClientSearch.pcSearchRetString, gpdb.SeparatorChar)

            'if value is selected in popup of searchform
            If FrmClientSearch.pcSearchRetString <> "" Then
                ' Index 4 is the client value passed to the fee loaders, while indexes 0, 1
                ' and 3 fill the display boxes, so these positions depend on the column order
                ' the search form returns.
                pcClientCode = arstring(4).ToString
                cTxtClientCode.Text = arstring(0)
                cTxtClientName.Text = arstring(1)
                cTxtAccountType.Text = arstring(3)
                ' CDSL, NSDL and additional fees are all loaded for the same client before the
                ' navigator moves.
                GetClientCDSLFeesModification(pcClientCode)              'Fetching Client details from Fees Table for cdsl
                GetNSDLClientFeesDetails(pcClientCode)                   'Fetching Client NSDL details from Fees Table for nsdl
                GetAdditionalFeesDetails(pcClientCode)                   'Fetching Client details from AdditionalFees Table
                ' This keeps the navigator on the row picked in the search form.
                dnFillDisplay.Position = FrmClientSearch.pnNetPosition
            End If

            ' Transmit is disabled after every search, even when no client was picked.
            btnTransmitInLD.Enabled = False

        Catch ex As Exception
            ' Any failure during lookup or loading is shown through ErrorForm and is not
            ' rethrown.
            Call ErrorForm(ex, Me)
        End Try

    End Sub

    Private Sub btnLast_Click() Handles Me.LastClicked
        ' The Last button and the transmit button call the same routine, differing only in
        ' this flag.
        DisplayClientFeeModifications("N"c)
    End Sub


    Private Sub btnTransmitInLD_Click(sender As Object, e As EventArgs) Handles btnTransmitInLD.Click
        DisplayClientFeeModifications("Y"c)

    End Sub


End Class
