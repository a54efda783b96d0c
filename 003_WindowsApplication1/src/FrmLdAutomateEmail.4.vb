' Drives a form that links a master number, shown as the client code, to a set of firms and report
' detail rows, and records that link through a file and a remote call. Every query comes from
' moMasterDetails.getLDAutomateEmail, where the integer argument picks the query variant; this
' file uses variants 1 to 6. The interface methods at the end forward to the On* handlers. Saving
' runs ValidateOnSave, then SaveInFileSystem, then ccm33, and that order matters because ccm33
' sends the file name that SaveInFileSystem stores. Option Compare Text makes the string
' comparisons here, such as against "Y", "CC" and "AF", case-insensitive.
Option Compare Text
Imports System.Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

Partial Public Class FrmLdAutomateEmail
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Source of every query string this form runs; the integer argument decides which variant is
    ''' built.
    ''' </summary>
    Dim moMasterDetails As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Moves the file written by SaveInFileSystem to CurrentDp before the remote call is made.
    ''' </summary>
    Private moCCMFileTransfer As CCMFileTransfer
    ''' <summary>
    ''' Set by SaveInFileSystem to the written file's name and read by ccm33, so it carries state
    ''' between those two calls.
    ''' </summary>
    Dim mcMailAttachmentFileName As String
    ''' <summary>
    ''' Passed to CCMFile.WriteFile as the location for the saved detail file.
    ''' </summary>
    Dim mcFileSavePath As String

    ''' <summary>
    ''' Lnstr indexes moDataTable, the navigator's master list, and pFirmNo picks the firm row. For
    ''' example, if pFirmNo is "F2" and the second firm row has FIRM_NO "F2", lnIndex becomes 1 and
    ''' the name and type come from that row. With no match, or with pFirmNo left as Nothing, row 0
    ''' is used.
    ''' </summary>
    Public Overloads Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        Dim lcQuery As String, lcRepoNo As String
        If moDataTable.Rows.Count = 0 Then
        Else
            lcRepoNo = moDataTable.Rows(Lnstr)("MASTERNO")
            ' An empty master number falls back to variant 3, the same variant that
            ' GetDisplayQuery uses for sequence 1, and no master number is passed.
            If String.IsNullOrEmpty(lcRepoNo) Then
                lcQuery = moMasterDetails.getLDAutomateEmail(goCCMOperations, 3, "", "", mcConType)
            Else
                lcQuery = moMasterDetails.getLDAutomateEmail(goCCMOperations, 4, lcRepoNo, "", mcConType)
            End If

            Dim loDataTable As DataTable = GetDataTable(lcQuery, mcConType)
            ' This return happens before the controls are cleared, so the previous display stays
            ' on screen when no firm rows come back.
            If loDataTable.Rows.Count = 0 Then Return
            Try
                ''clear all controls
                mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
                ClearCheckedListBox(chkCboEditFirmNo)

                Dim lnIndex As Integer = 0
                If Not pFirmNo Is Nothing Then

                    Dim querySelectBy = From loMstRow In loDataTable.Rows
                                        Where loMstRow("FIRM_NO") = pFirmNo
                                        Select loMstRow

                    Dim Resultdtls = querySelectBy.ToList
                    If Resultdtls.Count > 0 Then
                        lnIndex = loDataTable.Rows.IndexOf(Resultdtls(0))
                    End If
                End If

                ' The client code comes from the master list row, while the name and type below
                ' come from the firm query row chosen above.
                ctxtClientCode.Text = CCMNullToStr(Of String)(moDataTable.Rows(Lnstr)("MASTERNO"))
                ctxtClientName.Text = CCMNullToStr(Of String)(loDataTable.Rows(lnIndex)("FIRM_NAME"))
                ctxtClientType.Text = CCMNullToStr(Of String)(loDataTable.Rows(lnIndex)("FIRM_TYPE"))

                FillAndSetFirmDetails(loDataTable.Rows(lnIndex)("FIRM_NO").ToString.Trim)
                SetSelect(loDataTable, grVwFirmDetails)

                If Not pFirmNo Is Nothing Then
                    ' Focus is set only after SetSelect has bound the firm grid, so the row being
                    ' looked for already exists.
                    FocusProperRow(pFirmNo, grVwFirmDetails)
                End If
                FillGridControl(ctxtClientCode.Text)

                FocusProperRow_GrvAlldata("MASTERNO", ctxtClientCode.Text, pFirmNo, Nothing, Nothing)

                ' Keeps the navigator position in step with the record shown, so the next
                ' navigation starts from this record.
                mnuBarAutomate.DNFillDisplay.Position = Lnstr
            Catch ex As Exception
                CCMExceptionHandler(ex, Me)
            Finally
                loDataTable.Dispose()
                loDataTable = Nothing
            End Try
        End If
    End Sub
    Private Function PrimaryValidate() As Boolean
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "enter Firm No.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If
    End Function

    Private Function ValidateFormClntcdeSelected() As Boolean

        ' The master number comes from the client code entered in ctxtClientCode.
        Dim mcMasterNo As String = ctxtClientCode.Text.Trim
        ' The checked combo gives a comma-separated value. Quotes are stripped and each comma
        ' becomes ',' so the list can sit inside quotes in SQL. For example, "A,B" becomes
        ' "A','B".
        Dim mcFirmList As String = chkCboEditFirmNo.EditValue.ToString.Replace("'", "").Replace(",", "','")
        Dim lcQuery As String = ""
        lcQuery = moMasterDetails.getLDAutomateEmail(goCCMOperations, 2, mcMasterNo, mcFirmList, mcConType)

        ' The first cell of the variant 2 result must equal the number of selected firms. For
        ' example, if three firms are selected but the result holds 2, the selection is rejected.
        If GetDataTable(lcQuery, mcConType).Rows(0).Item(0) <> chkCboEditFirmNo.EditValue.ToString.Split(","c).Count Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Builds and returns the variant 1 query text for the given client code; nothing is executed
    ''' here.
    ''' </summary>
    Private Function CheckIfRecordExist(ByVal ClntCdeSelected As String) As String
        Dim lcQuery As String = ""
        lcQuery = moMasterDetails.getLDAutomateEmail(goCCMOperations, 1, ClntCdeSelected, "", mcConType)
        Return lcQuery
    End Function
    ''' <summary>
    ''' Sends an "INSERT" request to the CCM33 remote procedure. Each value is prefixed with a
    ''' ~KEY%~ tag. The function returns True only when cell (0,2) of the reply is "Y". In both
    ''' cases the reply message is shown and copied into lcOutMsg.
    ''' </summary>
    Private Function ccm33(ByRef lcOutMsg As String) As Boolean

        Dim conCus As String
        conCus = String.Empty
        ' Firms is sent only for the "CC" and "AF" categories; for any other category an empty
        ' firm value is sent.
        If mCucat = "CC" Or mCucat = "AF" Then
            conCus = Firms
        End If

        Dim lcColumns As New ArrayList
        lcColumns.Add("INSERT")
        ' The MASTERNO tag carries the file name stored by SaveInFileSystem, so that method must
        ' have run first.
        lcColumns.Add("~MASTERNO%~" & mcMailAttachmentFileName)
        lcColumns.Add("~Firm_No%~" & conCus)
        lcColumns.Add("~USERID%~" & mCucat)

        Dim loRetVal As Object
        loRetVal = CallRPC("CCM33", lcColumns, CcmClassName, CcmFunctionName, CcmInterface(0), 1)

        ' When the flag is not "Y", the function falls through and returns False by default,
        ' with lcOutMsg set to the returned message.
        If loRetVal(0, 2) <> "Y" Then
            ' The message is shown in both branches. On failure, OnSave also shows lcOutMsg a
            ' second time.
            Dim loDialogResult As DialogResult = _
            XtraMessageBox.Show(loRetVal(3), "Information", MessageBoxButtons.OK)
            lcOutMsg = CStr(loRetVal(3))
        Else
            Dim loDialogResult As DialogResult = _
            XtraMessageBox.Show(loRetVal(3), "Information", MessageBoxButtons.OK)
            lcOutMsg = CStr(loRetVal(3))
            Return True
        End If

    End Function
    ''' <summary>
    ''' Checks run in this order: firm selection, then client code, then the database check. The
    ''' first failure shows a tooltip and stops, so the query in ValidateFormClntcdeSelected runs
    ''' only when both fields are filled.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select Firm No.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            If ctxtClientCode.Text.Trim.Equals(String.Empty) Then
                moCcmTooltip.ShowToolTip(ctxtClientCode, "Enter Client Code.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Return False
            Else
                If Not ValidateFormClntcdeSelected() Then
                    moCcmTooltip.ShowToolTip(ctxtClientCode, String.Format("Selected firms are not valid for {0}.", ctxtClientCode.Text.Trim), SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Return False
                Else
                    Return True
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' loGridView is late-bound, and its DataSource is walked as DataRowView rows. Each row becomes
    ''' one line with a trailing separator. For example, client "C1" and a row holding 10, 5, X, B1,
    ''' F1 gives "C1||10||5||X||B1||F1||". The method returns False if the write or the transfer
    ''' fails.
    ''' </summary>
    Private Function SaveInFileSystem(ByVal loGridView As Object) As Boolean
        ''read all detail no
        ''save file

        Dim lcContent As New StringBuilder
        For Each lorow As DataRowView In loGridView.DataSource
            lcContent.AppendLine(ctxtClientCode.Text.Trim & "||" & lorow("REPORTDETAILNO").ToString.Trim & "||" & lorow("DETAILNO").ToString.Trim & "||" & lorow("TOCLNTCDE") & "||" & lorow("BRANCH") & "||" & lorow("FIRMCODE") & "||")
        Next

        Using loCcmFile As New CCMFile(SysDateTime)
            If loCcmFile.WriteFile(lcContent.ToString, Nothing, mcFileSavePath) = False Then
                Return False
            End If
            ' The name is stored before the transfer. A failed transfer returns False, and OnSave
            ' then stops before ccm33.
            mcMailAttachmentFileName = loCcmFile.FileName
            If moCCMFileTransfer.FileTransferToDP(loCcmFile.FilePath, Me, CurrentDp, Nothing) = False Then
                Return False
            End If
        End Using

        Return True
    End Function

    ''' <summary>
    ''' Sequence 1 gives variant 3, and any other value, including the default 2, gives variant 4;
    ''' neither passes a master number.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lcQuery As String = ""
        If lnQuerySeq = 1 Then
            lcQuery = moMasterDetails.getLDAutomateEmail(goCCMOperations, 3, "", "", mcConType)
        Else
            lcQuery = moMasterDetails.getLDAutomateEmail(goCCMOperations, 4, "", "", mcConType)
        End If
        Return lcQuery
    End Function

    Public Overrides Sub GetAllData()
        MyBase.GetAllData()
        grVWAllData.BestFitColumns()
    End Sub

    Public Overrides Function GetOrderBy() As String
        Return "ORDER BY DETAILNO"
    End Function

    Public Overrides Sub FillDNFillDisplay()
        Dim lccontents As String = moMasterDetails.getLDAutomateEmail(goCCMOperations, 6, "", "", mcConType)
        ' Variant 6 fills the navigator, keyed on MASTERNO, with chkCboEditFirmNo passed along.
        FillDNFillDisplay(lccontents, New String() {"MASTERNO"}, chkCboEditFirmNo, mcConType)
    End Sub

    Public Overrides Sub ClearForm(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.ClearForm(e, grVwFirmDetails)
        ' e must be a CcmKeyEventArgs for this cast to work. Only an Add button click locks the
        ' report grid after the base clear.
        If CType(e, CcmKeyEventArgs).IsAddButtonClick = True Then
            grvwReportDetail.OptionsBehavior.Editable = False
        End If
    End Sub

    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)

        MyBase.CommonAfterOperation(grVwFirmDetails)
        ' The report detail grid is locked again after every operation the base completes.
        grvwReportDetail.OptionsBehavior.Editable = False

    End Sub

    Public Sub OnAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ' Loads the detail grid for the code "9999999" and empties the firm grid. The report grid
        ' and firm selector are then unlocked for a new entry.
        FillGridControl("9999999")
        grconFirmDetails.DataSource = Nothing
        grvwReportDetail.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = True

        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub
    Public Sub OnBrowse()
        Dim lcQuery As String = ""
        lcQuery = moMasterDetails.getLDAutomateEmail(goCCMOperations, 5, "", "", mcConType)
        Dim loBrowse As New FrmCommonBrowse
        With loBrowse
            .pcBrowFormCap = "Browse Records :: " & Me.Text
            .pcColWidth = ""
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = ""
            .mbmultivalue = True
            .ShowDialog(Me)
            If .pcBrowRetString Is Nothing Then
                Return
            Else
                ' The browse result is comma-separated: part 1 becomes the MASTERNO filter and
                ' part 0 goes to FindIndex. A result with fewer than two parts is ignored.
                Dim lcFilterType() As String = Split(loBrowse.pcBrowRetString, ",")
                If lcFilterType.Count > 1 Then
                    Dim loFilterLine2 As String
                    loFilterLine2 = String.Format("MASTERNO = '{0}'", lcFilterType(1))
                    FindIndex(loFilterLine2, lcFilterType(0), True, False)
                End If

            End If

        End With
    End Sub
    Public Sub OnFind()
        Dim lcQuery As String = ""
        lcQuery = moMasterDetails.getLDAutomateEmail(goCCMOperations, 5, "", "", mcConType)
        ' For the "BIPSQL" connection type, the query is decrypted first and only the text before
        ' "&X&" is used.
        If mcConType = "BIPSQL" Then
            lcQuery = CCMService.Common.CommonCryptoEngine.DecryptSql(lcQuery, "<SQL_DECRYPT_KEY>")
            Dim loSplitstring() As String = Split(lcQuery, "&X&")
            lcQuery = loSplitstring(0)
        End If
        Dim loSearch As New frmCommonSearch
        loSearch.pcSearchFormCap = "Search Records :: "
        With loSearch
            .pcColWidth = "CCM,DESC"
            .Height = 348
            .SearchSQL = lcQuery
            .OrderBy = "Order By 1"
            .SearchFiledsList = ""
            Dim loDialogResult As DialogResult = .ShowDialog(Me)
        End With
        ' The search result is tab-separated and handled the same way as in OnBrowse.
        Dim loArraylist() As String = Split(loSearch.pcSearchRetString, vbTab)
        If loArraylist.Count > 1 Then

            Dim lcFilterName As String = String.Format("MASTERNO = '{0}'", loArraylist(1))
            FindIndex(lcFilterName, loArraylist(0), True, False)
        End If
    End Sub

    Public Sub OnDelete()

    End Sub
    ''' <summary>
    ''' The firm selector is disabled while the grids are editable, so the firm set cannot change
    ''' during an edit.
    ''' </summary>
    Public Sub OnEdit()
        grVwFirmDetails.OptionsBehavior.Editable = True
        grvwReportDetail.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
    End Sub

    ''' <summary>
    ''' Acts on the choice the menu bar stored. Yes runs validation, then the file save, then the
    ''' remote call. No resets the form through CommonAfterOperation, and Cancel does nothing.
    ''' </summary>
    Public Sub OnSave()

        Select Case mnuBarAutomate.msgBoxResult
            Case Windows.Forms.DialogResult.Yes
                If ValidateOnSave() = False Then Return
                Dim lcOutMsg As String = String.Empty
                If SaveInFileSystem(grvwReportDetail) = False Then Return

                If ccm33(lcOutMsg) = False Then
                    Dim loDialogResult As DialogResult = XtraMessageBox.Show(lcOutMsg)
                    Exit Sub
                End If

            Case Windows.Forms.DialogResult.No
                CommonAfterOperation(grVwFirmDetails)
            Case Windows.Forms.DialogResult.Cancel

        End Select
    End Sub

    Public Sub Onexcel()
        Try
            ' Exports the all-data grid grVWAllData.
            ccm_SetExcel(grVWAllData, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CCMExceptionHandler(ex, Me)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' The interface methods only forward to the On* handlers; frmExit and frmRefresh do nothing.
    ''' </summary>
    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        OnAdd()
    End Sub

    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        OnBrowse()
    End Sub

    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        OnDelete()
    End Sub

    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        OnEdit()
    End Sub

    Public Sub frmExcel() Implements IZensatroOperation.frmExcel
        Onexcel()
    End Sub

    Public Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

    Public Sub frmFind() Implements IZensatroOperation.frmFind
        OnFind()
    End Sub

    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub

    Public Sub frmSave() Implements IZensatroOperation.frmSave
        OnSave()
    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Registers this form under role "33" as a transaction operation.
        Return New CcmRole("33", "Add new Repo", "TRANSACTION", Me)
    End Function
End Class
