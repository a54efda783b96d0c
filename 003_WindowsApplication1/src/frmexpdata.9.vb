' Fetches the rows for the export screen's current mode, held in expFlag. It does this either by
' posting to the KRA API through EnvConfigSection.ENV_OBJ or by running one stored procedure per
' mode through DBAccess. Inputs come from the form's date, option and lookup editors, and from
' grid rows whose MODIFIED_FLAG is 1, which are joined into a reference list. Results go to the
' shared fields objExpResult or dtExport, and BindExportGrid is marshalled to the UI thread to
' show them. Errors are stored in ExpErrorMsg instead of being raised. Option Compare Text makes
' every = and <> string comparison in this file case-insensitive.
Option Compare Text
Imports WindowsApplication1.Utility
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraSpreadsheet
Imports System.IO
Imports DevExpress.Office.Utils
Imports System.Runtime.InteropServices
Imports CCMService.Entity.ContractApproval
Imports CCMService.Entity.BorrowBook
Imports CCMService.Entity
Imports System.Net.Mail
Imports clientlevel.Helper
Imports System.Text
Imports Renci.SshNet
Imports System.Security.Cryptography
Imports System.Configuration
Imports System.Text.Json
Imports CCMService.Entity.Generated
Imports Chilkat
Partial Public Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Function"
    ''' <summary>
    ''' One of three paths is chosen once at entry: the on-premises KRA API upload, the cloud KRA
    ''' API upload, or the stored-procedure dispatch on expFlag. Several paths leave early through
    ''' Return after a message box or a failed file step. Each procedure call sits in its own Try,
    ''' so a database failure only sets ExpErrorMsg. BindExportGrid is reached only through Invoke
    ''' inside an InvokeRequired test, so the grid is bound from here only when this method runs on
    ''' a worker thread. The two API paths never call it.
    ''' </summary>
    Private Sub FetchExportData()
        Dim ResultMsg2 As String = ""
        Dim AL As New ArrayList
        Dim carrayList As ArrayList
        Dim ds1 As New DataSet
        Dim ResultMessage As String = ""
        Dim strQuery As String = ""
        ' PCode is overwritten only by the lookup cases (the first cell of the lookup table) and
        ' by the KRA modify case (the grid's DP ID). A lookup that returns no rows leaves it at
        ' DEFAULT_PCODE, and that default is then what those cases send.
        Dim PCode As String = CCMService.Common.Constants.DEFAULT_PCODE
        Dim dtLookup As New DataTable
        Dim objLock As Object = New Object
        Dim Datagroup As String
        Dim CBI As String = ""
        Dim PBrno As String = ""
        Dim PDaoc As String = ""
        Dim filePrefix As String = CCMService.Common.Constants.EXP_FILE_PREFIX
        Dim fileName, filePath As String
        ' The name is a prefix, the current time formatted with FILE_DATETIME_FORMAT, and an
        ' extension. filePath places it under UPLOAD_PATH. Only the EXP_FILE_UPLOAD_CODE and
        ' ADD_SEG_CODE cases use them: they hand both to CreateExportFile and pass only the bare
        ' fileName on to the server.
        fileName = filePrefix & Now.ToString(CCMService.Common.Constants.FILE_DATETIME_FORMAT) & CCMService.Common.Constants.EXP_FILE_EXT
        filePath = CCMService.Common.Constants.UPLOAD_PATH & fileName
        ' Ending the active cell edit first commits a value the user is still typing. This way the
        ' loops below, which read MODIFIED_FLAG and the reference columns, see the change that was
        ' just made rather than the value from before the edit.
        grVwMain.CloseEditor()
        Dim IsValid As Boolean = Me.grVwMain.ValidateEditor
        ' The on-premises API path needs all three conditions: the KRA upload mode, API upload
        ' switched on, and DATA_GRP equal to ONE. VB's And does not short-circuit, so every
        ' operand is evaluated. If any condition fails and the cloud test below also fails, an
        ' EXP_KRA_UPLOAD_CODE request falls through to the stored-procedure case for that flag.
        If expFlag = CCMService.Common.Constants.EXP_KRA_UPLOAD_CODE And IsApiUpload And mdlGeneral.DATA_GRP = CCMService.Common.Constants.ONE Then
            ' The toolbar is adjusted before the upload. The two client-export items are hidden,
            ' and every other item with a non-empty caption is shown; items with an empty caption
            ' are left as they are. ITEM is typed Object, so Caption and Visible are resolved by
            ' late binding at run time, and the caption tests ignore case under Option Compare
            ' Text. The same loop runs again after each API result.
            For Each ITEM As Object In Me.BarManagerExpData.Items
                If Not ITEM.Caption.ToString = "" Then
                    If ITEM.Caption = "Client Level Export" Or ITEM.Caption = "Client Export" Then
                        ITEM.Visible = False
                    Else
                        ITEM.Visible = True
                    End If
                End If
            Next
            setExpdefault()
            Dim clientSttus As String = String.Empty
            ' The client status sent to the API is CCC when the KYC option reads CLIENT. It is IND
            ' for every other option, CCC&INDV included. The same value also titles the result
            ' window, which becomes that status followed by " Table".
            If Me.cmbckycoption.Text = CCMService.Common.Constants.CLIENT Then
                clientSttus = CCMService.Common.Constants.CCC
            Else
                clientSttus = CCMService.Common.Constants.IND
            End If
            ' ENV_OBJ is rebuilt here only in the ENV_URL_OFC mode, from the configuration named
            ' by the ENV_TYPE app setting, so that mode reads fresh settings on each fetch. In any
            ' other mode the call below uses whatever ENV_OBJ already holds, so it must have been
            ' set before this method runs.
            If mdlGeneral.ENLIVE_MODE = mdlGeneral.EnvMode.ENV_URL_OFC Then
                EnvConfigSection.ENV_OBJ = New EnvConfigSection().ReadConfig(ConfigurationManager.AppSettings("ENV_TYPE"))
            End If
            ' Grid editing is switched off before the long call, and nothing in this method
            ' switches it back on. Rows therefore cannot be re-marked from this method after an
            ' API upload.
            grVwMain.OptionsBehavior.Editable = False
            ' The wait form is addressed through Instance, indexed by its caption. It is shown for
            ' the duration of the API call only and cleared as soon as the reply string comes
            ' back, before any message or dialog appears.
            WaitForm.Instance("Please wait...") = True
            ' cmbDateCriteria must hold at least one character, because Substring(0, 1) throws on
            ' an empty string. An empty client status is passed as an empty string, meaning all
            ' statuses. The fourth-from-last argument is ONE only for the combined "CCC&INDV"
            ' option.
            Dim resmess As String = EnvConfigSection.ENV_OBJ.UploadtoKRAAPI(clientSttus, Me.CBranchCode, 0, ddpDateFrom.Text, ddpDateTo.Text, leucccategory.EditValue, "", dtKRAappdt.Text, chkSelectAll.CheckState, IIf(cmbckycoption.Text = "CCC&INDV", CCMService.Common.Constants.ONE, CCMService.Common.Constants.ZERO), If(cboclientstatus.Text.Trim() = "", String.Empty, cboclientstatus.Text.Trim().Substring(0, 1)), cmbDateCriteria.Text.Substring(0, 1), lekraupdateFlag.EditValue, True, cmbckycoption.Text)
            WaitForm.Instance("Please wait...") = False
            ' Or evaluates both sides, but VB treats a Nothing string as empty in an = comparison,
            ' so a null reply reaches the no-data message without an exception. Only the exact
            ' reply "NO Records" (in any case) counts as empty. Every other reply is parsed as
            ' JSON.
            If resmess Is Nothing Or resmess = "NO Records" Then
                Dim noDataRes As DialogResult = XtraMessageBox.Show(CCMService.Common.Constants.NO_DATA_FND, Me.Text)
            Else
                ' The JSON reply is turned into a DataTable, and the upload-result message is
                ' shown first. The table is then opened in a modal frmdisplaygrid centred on this
                ' form. The toolbar loop that follows runs only after the user closes that dialog.
                Dim dtRiskres As DataTable = JsonStringToDataTable(resmess)
                Dim riskres As DialogResult = XtraMessageBox.Show(CCMService.Common.Constants.KRA_upload_res, Me.Text)
                Dim grd As frmdisplaygrid = New frmdisplaygrid()
                grd.Text = clientSttus & " Table"
                grd.grConClient.DataSource = dtRiskres
                grd.StartPosition = FormStartPosition.CenterParent
                Dim showres As DialogResult = grd.ShowDialog(Me)
                For Each ITEM As Object In Me.BarManagerExpData.Items
                    If Not ITEM.Caption.ToString = "" Then
                        If ITEM.Caption = "Client Level Export" Or ITEM.Caption = "Client Export" Then
                            ITEM.Visible = False
                        Else
                            ITEM.Visible = True
                        End If
                    End If
                Next
            End If
        ElseIf mdlGeneral.ENLIVE_MODE = mdlGeneral.EnvMode.ENV_CLOUD_OFC And expFlag = CCMService.Common.Constants.EXP_KRA_CLOUD_CODE And mdlGeneral.UserRights(16) = CCMService.Common.Constants.USER_RIGHT_YES And IsApiUpload Then
            Dim CBIList As String
            For Each ITEM As Object In Me.BarManagerExpData.Items
                If Not ITEM.Caption.ToString = "" Then
                    If ITEM.Caption = "Client Level Export" Or ITEM.Caption = "Client Export" Then
                        ITEM.Visible = False
                    Else
                        ITEM.Visible = True
                    End If
                End If
            Next
            ' With Select All unchecked, only rows marked modified contribute. Each reference is
            ' wrapped in QUOTE and joined with COMMA, so marked rows X and Y give QUOTE X QUOTE
            ' COMMA QUOTE Y QUOTE. With Select All checked, or with no marked row, CBIList stays
            ' Nothing. In VB, Nothing = "" is True, which is why the first-item test works on the
            ' very first append.
            If chkSelectAll.Checked = False Then
                For i As Integer = 0 To grVwMain.RowCount - 1
                    If grVwMain.GetRowCellValue(i, CCMService.Common.Constants.MODIFIED_FLAG) = 1 Then
                        If CBIList = "" Then
                            CBIList &= CCMService.Common.Constants.QUOTE & grVwMain.GetRowCellValue(i, CCMService.Common.Constants.CBI_REFERENCE_NO) & CCMService.Common.Constants.QUOTE
                        Else
                            CBIList &= CCMService.Common.Constants.COMMA & CCMService.Common.Constants.QUOTE & grVwMain.GetRowCellValue(i, CCMService.Common.Constants.CBI_REFERENCE_NO) & CCMService.Common.Constants.QUOTE
                        End If
                    End If
                Next
            End If
            Dim clientss As String = String.Empty
            ' The cloud path always sends the fixed status K. The reference list goes in the
            ' argument slot where the first path sends CBranchCode, and the result window is
            ' titled "K Table".
            clientss = "K"
            grVwMain.OptionsBehavior.Editable = False
            WaitForm.Instance("Please wait...") = True
            ' The argument layout matches the on-premises call: API client status, branch or
            ' reference list, 0, date range, UCC category, an empty string, KRA application date,
            ' Select All state, the CCC&INDV flag, the first letter of the client status, the
            ' first letter of the date criterion, the update flag, True, and the raw KYC option
            ' text.
            Dim resmess As String = EnvConfigSection.ENV_OBJ.UploadtoKRAAPI(clientss, CBIList, 0, ddpDateFrom.Text, ddpDateTo.Text, leucccategory.EditValue, "", dtKRAappdt.Text, chkSelectAll.CheckState, IIf(cmbckycoption.Text = "CCC&INDV", CCMService.Common.Constants.ONE, CCMService.Common.Constants.ZERO), If(cboclientstatus.Text.Trim() = "", String.Empty, cboclientstatus.Text.Trim().Substring(0, 1)), cmbDateCriteria.Text.Substring(0, 1), lekraupdateFlag.EditValue, True, cmbckycoption.Text)
            WaitForm.Instance("Please wait...") = False
            If resmess Is Nothing Or resmess = "NO Records" Then
                XtraMessageBox.Show(CCMService.Common.Constants.NO_DATA_FND, Me.Text)
            Else
                Dim dtRiskres As DataTable = JsonStringToDataTable(resmess)
                Dim riskres As DialogResult = XtraMessageBox.Show(CCMService.Common.Constants.KRA_upload_res, Me.Text)
                Dim grd As frmdisplaygrid = New frmdisplaygrid()
                grd.Text = clientss & " Table"
                grd.grConClient.DataSource = dtRiskres
                grd.StartPosition = FormStartPosition.CenterParent
                grd.ShowDialog(Me)
                For Each ITEM As Object In Me.BarManagerExpData.Items
                    If Not ITEM.Caption.ToString = "" Then
                        If ITEM.Caption = "Client Level Export" Or ITEM.Caption = "Client Export" Then
                            ITEM.Visible = False
                        Else
                            ITEM.Visible = True
                        End If
                    End If
                Next
            End If
        Else
            ' For these modes the marked references become a quoted list. Each reference is
            ' appended with COMMA, then every COMMA is replaced by QUOTE_COMMA_QUOTE and the whole
            ' string is wrapped in QUOTE. Rows A and B first give A COMMA B, and then QUOTE A
            ' QUOTE_COMMA_QUOTE B QUOTE. The result is what CBI_NO carries in the cases that send
            ' it.
            If expFlag = CCMService.Common.Constants.EXP_KRA_UPLOAD_CODE Or expFlag = CCMService.Common.Constants.EXP_KRA_CLOUD_CODE Or expFlag = CCMService.Common.Constants.KYC_V3_CODE Or expFlag = CCMService.Common.Constants.EXP_FILE_UPLOAD_CODE Or expFlag = CCMService.Common.Constants.ADD_SEG_CODE Or expFlag = CCMService.Common.Constants.EXP_AF_UNISSUED_CAF Then
                For i As Integer = 0 To grVwMain.RowCount - 1
                    If grVwMain.GetRowCellValue(i, CCMService.Common.Constants.MODIFIED_FLAG) = 1 Then
                        If CBI = "" Then
                            CBI &= grVwMain.GetRowCellValue(i, CCMService.Common.Constants.CBI_REFERENCE_NO)
                            ' The running list is logged after every append. N marked rows
                            ' therefore write N progressively longer log lines, followed by one
                            ' more line with the quoted form once the loop ends.
                            Logger.WriteLog(LogCategory.OTHER, CBI)
                        Else
                            CBI &= CCMService.Common.Constants.COMMA & grVwMain.GetRowCellValue(i, CCMService.Common.Constants.CBI_REFERENCE_NO)
                            Logger.WriteLog(LogCategory.OTHER, CBI)
                        End If
                    End If
                Next
                ' With no marked rows, CBI is empty before this line and becomes two QUOTE
                ' characters after it. Any later test of CBI <> "" therefore sees a non-empty
                ' value for these modes, even when nothing was selected.
                CBI = CCMService.Common.Constants.QUOTE & CBI.Replace(CCMService.Common.Constants.COMMA, CCMService.Common.Constants.QUOTE_COMMA_QUOTE) & CCMService.Common.Constants.QUOTE
                Logger.WriteLog(LogCategory.OTHER, CBI)
            End If
            If expFlag = CCMService.Common.Constants.EXP_AUTH_INV_CODE Then
                ' Authorisation mode identifies a row by its branch code and client code joined
                ' with SEPARATOR; branch B01 and client C99 give B01, SEPARATOR, C99. The pairs
                ' are comma-joined and then quoted exactly as above, so an empty selection also
                ' ends up as two QUOTE characters.
                For i As Integer = 0 To grVwMain.RowCount - 1
                    If grVwMain.GetRowCellValue(i, CCMService.Common.Constants.MODIFIED_FLAG) = 1 Then
                        If CBI = "" Then
                            CBI &= grVwMain.GetRowCellValue(i, CCMService.Common.Constants.COL_BRANCH_CODE) & CCMService.Common.Constants.SEPARATOR & grVwMain.GetRowCellValue(i, CCMService.Common.Constants.COL_CLIENT_CODE)
                        Else
                            CBI &= CCMService.Common.Constants.COMMA & grVwMain.GetRowCellValue(i, CCMService.Common.Constants.COL_BRANCH_CODE) & CCMService.Common.Constants.SEPARATOR & grVwMain.GetRowCellValue(i, CCMService.Common.Constants.COL_CLIENT_CODE)
                        End If
                    End If
                Next
                CBI = CCMService.Common.Constants.QUOTE & CBI.Replace(CCMService.Common.Constants.COMMA, CCMService.Common.Constants.QUOTE_COMMA_QUOTE) & CCMService.Common.Constants.QUOTE
            End If
            If expFlag = CCMService.Common.Constants.OTHER_DOC_CODE Then
                ' Other-document mode lists trimmed image reference IDs, comma-joined and not
                ' quoted. Unlike the modes above, an empty list stops here: the user is told there
                ' is nothing to modify, PicEdit is hidden, and no procedure runs.
                For i As Integer = 0 To grVwMain.RowCount - 1
                    If grVwMain.GetRowCellValue(i, CCMService.Common.Constants.MODIFIED_FLAG) = 1 Then
                        If CBI = "" Then
                            CBI &= Trim(grVwMain.GetRowCellValue(i, CCMService.Common.Constants.IMAGE_REF_ID))
                        Else
                            CBI = CBI & CCMService.Common.Constants.COMMA & Trim(grVwMain.GetRowCellValue(i, CCMService.Common.Constants.IMAGE_REF_ID))
                        End If
                    End If
                Next
                If CBI = "" Then
                    Dim riskres As DialogResult = XtraMessageBox.Show(CCMService.Common.Constants.NO_RECORDS_TO_MODIFY, CCMService.Common.Constants.INFORMATION & Me.Text)
                    Me.PicEdit.Visible = False
                    Return
                End If
            End If
            ' Custodian KYC follows the same pattern using the trimmed custodian model detail
            ' column. It has the same early exit, with a message and PicEdit hidden, when no row
            ' is marked.
            If expFlag = CCMService.Common.Constants.CUSTODIAN_KYC Then
                For i As Integer = 0 To grVwMain.RowCount - 1
                    If grVwMain.GetRowCellValue(i, CCMService.Common.Constants.MODIFIED_FLAG) = 1 Then
                        If CBI = "" Then
                            CBI &= Trim(grVwMain.GetRowCellValue(i, CCMService.Common.Constants.CUS_MODEL_DETAIL))
                        Else
                            CBI = CBI & CCMService.Common.Constants.COMMA & Trim(grVwMain.GetRowCellValue(i, CCMService.Common.Constants.CUS_MODEL_DETAIL))
                        End If
                    End If
                Next
                If CBI = "" Then
                    Dim riskres As DialogResult = XtraMessageBox.Show(CCMService.Common.Constants.NO_RECORDS_TO_MODIFY, CCMService.Common.Constants.INFORMATION & Me.Text)
                    Me.PicEdit.Visible = False
                    Return
                End If
            End If
            If chkSelectAll.Checked = False And CBI <> "" Then
                Datagroup = 0
            Else
                Datagroup = 1
            End If
            With AL
                ' Each case adds entries to AL in a fixed order, each entry being a constant
                ' prefix concatenated with a value, and then calls one procedure. The order and
                ' the prefixes are all the server receives to tell entries apart, so entries must
                ' not be reordered within a case. An expFlag that matches no case adds nothing,
                ' calls nothing, and leaves objExpResult and ExpErrorMsg untouched.
                Select Case expFlag
                    ' Three AF modes share SP_EXP_AF_DETAILS. AFIssueCode and AFBranchCode come
                    ' from form state. CBI_NO carries the quoted list only for
                    ' EXP_AF_UNISSUED_CAF, because that is the only one of the three that builds
                    ' it before the Select; the other two send the prefix with an empty value.
                    Case CCMService.Common.Constants.EXP_AF_BRANCH_CODE, CCMService.Common.Constants.EXP_AF_ISS_CODE, CCMService.Common.Constants.EXP_AF_UNISSUED_CAF
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        .Add(CCMService.Common.Constants.ISSUE_CODE & AFIssueCode)
                        .Add(CCMService.Common.Constants.PBRNO & AFBranchCode)
                        .Add(CCMService.Common.Constants.CHK_SELECTALL_KRA_FLAG & chkSelectAll.CheckState)
                        .Add(CCMService.Common.Constants.CBI_NO & CBI)
                        Try
                            ' ExecuteProcedure receives the entry list, the user ID, the
                            ' connection string, the first DbParams entry, and 1. Its result goes
                            ' to the objExpResult field rather than a local, so it outlives this
                            ' call. Any exception is reduced to its message in ExpErrorMsg, and
                            ' that field is the only sign of failure this case leaves.
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_EXP_AF_DETAILS, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            ' InvokeRequired is True only off the UI thread. Invoke then blocks
                            ' this thread until BindExportGrid has run on the UI thread, so
                            ' binding is complete before this method returns. On the UI thread the
                            ' test is False and nothing is bound here.
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.EXP_AF_IMAGE_CODE
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.PCODE & ledpcode.EditValue)
                        ' The image mode sends the DP code from ledpcode together with the grid's
                        ' current row count, so the row count reflects whatever the grid shows at
                        ' the moment of the call.
                        .Add(CCMService.Common.Constants.NROWS_IMG & grVwMain.RowCount)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_IMAGE, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    ' The DP export sends the fixed DP_PARAM entries along with DeletedRows, print
                    ' flag ONE, the grid row count, and the insta-client checkbox as ONE or ZERO.
                    ' It is the only case here that also logs the exception text before storing
                    ' it.
                    Case CCMService.Common.Constants.EXP_DP_CODE
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.DP_PARAM_FROM)
                        .Add(CCMService.Common.Constants.DP_PARAM_TO)
                        .Add(CCMService.Common.Constants.DELETED_ROW & DeletedRows)
                        .Add(CCMService.Common.Constants.DP_PARAM_STATUS)
                        .Add(CCMService.Common.Constants.DP_PARAM_TYPE)
                        ' The branch value is the operator text when one is given. Otherwise the
                        ' user ID is cut to its first six characters when its trimmed length is at
                        ' least six, so ABC123XY gives ABC123 and AB12 is sent whole. Substring
                        ' runs on the untrimmed ID, so any leading spaces count toward the six.
                        If ctxtOperator.Text.Trim() = "" Then
                            If mdlGeneral.UserID.Trim().Length >= 6 Then
                                .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID.Substring(0, 6))
                            Else
                                .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                            End If
                        Else
                            .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & ctxtOperator.Text.Trim())
                        End If
                        .Add(CCMService.Common.Constants.PCODE & ledpcode.EditValue)
                        .Add(CCMService.Common.Constants.PRINT_FLAG & CCMService.Common.Constants.ONE)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        .Add(CCMService.Common.Constants.DP_PARAM_1)
                        .Add(CCMService.Common.Constants.DP_PARAM_2)
                        .Add(CCMService.Common.Constants.DP_PARAM_3)
                        .Add(CCMService.Common.Constants.NROWS & grVwMain.RowCount)
                        .Add(CCMService.Common.Constants.INSERT_CLIENT_STATUS & IIf(Me.chkInstaClient.Checked, CCMService.Common.Constants.ONE, CCMService.Common.Constants.ZERO))
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_DP_DETAILS, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            Logger.WriteLog(LogCategory.OTHER, "Error while calling SP_DP_DETAILS information: " + ex.Message)
                            ExpErrorMsg = ex.Message
                        End Try
                    ' The NRI export builds the same entry list as the DP export, with the same
                    ' operator fallback, and differs only in calling SP_NRI_DETAILS and in not
                    ' logging the exception.
                    Case CCMService.Common.Constants.EXP_NRI_CODE
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.DP_PARAM_FROM)
                        .Add(CCMService.Common.Constants.DP_PARAM_TO)
                        .Add(CCMService.Common.Constants.DELETED_ROW & DeletedRows)
                        .Add(CCMService.Common.Constants.DP_PARAM_STATUS)
                        .Add(CCMService.Common.Constants.DP_PARAM_TYPE)
                        If ctxtOperator.Text.Trim() = "" Then
                            If mdlGeneral.UserID.Trim().Length >= 6 Then
                                .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID.Substring(0, 6))
                            Else
                                .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                            End If
                        Else
                            .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & ctxtOperator.Text.Trim())
                        End If
                        .Add(CCMService.Common.Constants.PCODE & ledpcode.EditValue)
                        .Add(CCMService.Common.Constants.PRINT_FLAG & CCMService.Common.Constants.ONE)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        .Add(CCMService.Common.Constants.DP_PARAM_1)
                        .Add(CCMService.Common.Constants.DP_PARAM_2)
                        .Add(CCMService.Common.Constants.DP_PARAM_3)
                        .Add(CCMService.Common.Constants.NROWS & grVwMain.RowCount)
                        .Add(CCMService.Common.Constants.INSERT_CLIENT_STATUS & IIf(Me.chkInstaClient.Checked, CCMService.Common.Constants.ONE, CCMService.Common.Constants.ZERO))
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_NRI_DETAILS, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.EXPDATA_UPDATE_RECRD_CODE
                        setExpdefault()
                        Dim strFileName As String
                        ' The update-record mode names its file UPD_FILE_PREFIX, then the current
                        ' time formatted with FILE_DATE_FORMAT, then UPD_FILE_EXT. Only the name
                        ' is sent, alongside KraBranchCode.
                        strFileName = CCMService.Common.Constants.UPD_FILE_PREFIX & Format(Now, CCMService.Common.Constants.FILE_DATE_FORMAT) & CCMService.Common.Constants.UPD_FILE_EXT
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.PBRNO & KraBranchCode)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        .Add(CCMService.Common.Constants.FILE_NAME_PARAM & strFileName)
                        ' The DP code goes under PCODE when the KYC option is the client option
                        ' and under PCODE_OTHER otherwise. The value is the same either way; only
                        ' the prefix the procedure sees changes.
                        If cmbckycoption.Text = CCMService.Common.Constants.KYC_OPT_CLIENT Then
                            .Add(CCMService.Common.Constants.PCODE & ledpcode.EditValue)
                        Else
                            .Add(CCMService.Common.Constants.PCODE_OTHER & ledpcode.EditValue)
                        End If
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_KRA_UPD_RECRD, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.EXP_PA_CODE
                        ' The lookup modes first read a code table. getImportLookup builds the
                        ' query for AppCode with selector 1, and GetLookupTable fills
                        ' ResultMessage. The first two characters of ResultMessage are compared
                        ' with SUCCESS_CODE, and on failure the text from position 3 onward is
                        ' shown and the method returns. ResultMessage must therefore be at least
                        ' two characters long, and at least three when it reports a failure.
                        strQuery = oImport.getImportLookup(mdlGeneral.AppCode, 1, mdlGeneral.EncryptMode)
                        dtLookup = New DataTable
                        dtLookup = DBAccess.GetLookupTable(strQuery, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), ResultMessage, mdlGeneral.EncryptMode)
                        If ResultMessage.Substring(0, 2) <> CCMService.Common.Constants.SUCCESS_CODE Then
                            Dim lookupRes As DialogResult = XtraMessageBox.Show(Me, ResultMessage.Substring(3), CCMService.Common.Constants.INFORMATION & Me.Text, MessageBoxButtons.OK)
                            Return
                        End If
                        ' On success PCode becomes the first cell of the first lookup row. An
                        ' empty table leaves DEFAULT_PCODE in place.
                        If dtLookup.Rows.Count > 0 Then PCode = dtLookup.Rows(0)(0)
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.PCODE_LS & ledpcode.EditValue)
                        .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                        .Add(CCMService.Common.Constants.DATA_GRP_LS & mdlGeneral.DataGroup)
                        .Add(CCMService.Common.Constants.PRINT_FLAG & 0)
                        .Add(CCMService.Common.Constants.CBI_NO)
                        .Add(CCMService.Common.Constants.INSERT_CLIENT_STATUS & IIf(Me.chkInstaClient.Checked, CCMService.Common.Constants.ONE, CCMService.Common.Constants.ZERO))
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_PA_DETAILS, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                            ' The lookup table is disposed only when the procedure call and
                            ' binding complete without an exception.
                            dtLookup.Dispose()
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.EXP_RES_CODE
                        ' The guardian-details call uses the same lookup step, then sends the
                        ' looked-up PCode together with mdlGeneral.FinYear.
                        strQuery = oImport.getImportLookup(mdlGeneral.AppCode, 1, mdlGeneral.EncryptMode)
                        dtLookup = New DataTable
                        dtLookup = DBAccess.GetLookupTable(strQuery, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), ResultMessage, mdlGeneral.EncryptMode)
                        If ResultMessage.Substring(0, 2) <> CCMService.Common.Constants.SUCCESS_CODE Then
                            Dim lookupRes As DialogResult = XtraMessageBox.Show(Me, ResultMessage.Substring(3), CCMService.Common.Constants.INFORMATION & Me.Text, MessageBoxButtons.OK)
                            Return
                        End If
                        If dtLookup.Rows.Count > 0 Then PCode = dtLookup.Rows(0)(0)
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.PCODE_LS & PCode)
                        .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        .Add(CCMService.Common.Constants.FIN_YEAR & mdlGeneral.FinYear)
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_GUARDIAN_DETAILS, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.EXP_DP_SIGN_CODE
                        strQuery = oImport.getImportLookup(mdlGeneral.AppCode, 1, mdlGeneral.EncryptMode)
                        dtLookup = New DataTable
                        dtLookup = DBAccess.GetLookupTable(strQuery, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), ResultMessage, mdlGeneral.EncryptMode)
                        If ResultMessage.Substring(0, 2) <> CCMService.Common.Constants.SUCCESS_CODE Then
                            Dim lookupRes As DialogResult = XtraMessageBox.Show(Me, ResultMessage.Substring(3), CCMService.Common.Constants.INFORMATION & Me.Text, MessageBoxButtons.OK)
                            Return
                        End If
                        If dtLookup.Rows.Count > 0 Then PCode = dtLookup.Rows(0)(0)
                        ' RowCount.ToString() > 0 compares a string with a number, and VB converts
                        ' the string back to a number. The test is therefore simply "the grid has
                        ' at least one row". An empty grid shows NO_DATA_TO_EXPORT and calls
                        ' nothing.
                        If grVwMain.RowCount.ToString() > 0 Then
                            .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                            .Add(CCMService.Common.Constants.PCODE_LS & PCode)
                            .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                            .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                            .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                            ' MODIFIED_STATUS is added twice: first for the signature-modified
                            ' checkbox, then for the POA-modified checkbox, each as ONE or ZERO.
                            ' The two entries share a prefix, so only their position tells them
                            ' apart.
                            .Add(CCMService.Common.Constants.MODIFIED_STATUS & IIf(nchksignmodified.CheckState = CheckState.Checked, CCMService.Common.Constants.ONE, CCMService.Common.Constants.ZERO))
                            .Add(CCMService.Common.Constants.MODIFIED_STATUS & IIf(nchkpoaModified.CheckState = CheckState.Checked, CCMService.Common.Constants.ONE, CCMService.Common.Constants.ZERO))
                            .Add(CCMService.Common.Constants.DATA_GRP_LS & mdlGeneral.DataGroup)
                            Try
                                objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_DPSIGN_DETAILS, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                                If Me.InvokeRequired Then
                                    Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                                End If
                            Catch ex As Exception
                                ExpErrorMsg = ex.Message
                            End Try
                        Else
                            Dim noRowsRes As DialogResult = XtraMessageBox.Show(CCMService.Common.Constants.NO_DATA_TO_EXPORT)
                        End If
                    Case CCMService.Common.Constants.EXP_KRA_MODIFY_CODE
                        ' A missing row 0 or a null DP ID cell reads as blank. A blank ID falls
                        ' back to mdlGeneral.DefaultDpId.
                        PCode = Convert.ToString(grVwMain.GetRowCellValue(0, CCMService.Common.Constants.COL_DP_ID)).Trim()
                        If PCode = "" Then PCode = mdlGeneral.DefaultDpId
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        ' Val keeps only the leading numeric part of PCode, so 12345 is sent as
                        ' 12345, 12AB as 12, and a code that starts with a letter as 0.
                        .Add(CCMService.Common.Constants.PCODE & Val(PCode))
                        .Add(CCMService.Common.Constants.NROWS_KRA & grVwMain.RowCount)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        ' The KRA-modified checkbox is sent as its CheckState, so the entry ends
                        ' in the enum's numeric text, for example 1 when checked.
                        .Add(CCMService.Common.Constants.KRA_MODIFIED_FLAG & chkkramodified.CheckState)
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_KRA_MODIFY, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    ' This case handles KRA uploads that did not take either API path. It resets
                    ' defaults, then sends the date range, the KRA application date, the Select
                    ' All state and CBranchCode, followed by the option and status entries.
                    Case CCMService.Common.Constants.EXP_KRA_UPLOAD_CODE
                        setExpdefault()
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.KRA_APP_DATE & dtKRAappdt.Text)
                        .Add(CCMService.Common.Constants.CHK_SELECTALL_KRA_FLAG & chkSelectAll.CheckState)
                        .Add(CCMService.Common.Constants.PBRNO & CBranchCode)
                        ' KYC_OPTION_FLAG is ONE only when the option text is CCC&INDV (in any
                        ' case) and ZERO for every other option.
                        .Add(CCMService.Common.Constants.KYC_OPTION_FLAG & IIf(cmbckycoption.Text = "CCC&INDV", CCMService.Common.Constants.ONE, CCMService.Common.Constants.ZERO))
                        ' A blank status box sends CLIENT_STATUS_ALL with no value. Otherwise only
                        ' the first letter of the trimmed status text is sent, so a status reading
                        ' Active gives CLIENT_STATUS followed by A. The date criterion likewise
                        ' sends only its first letter, so that combo must not be empty.
                        If cboclientstatus.Text.Trim() = "" Then
                            .Add(CCMService.Common.Constants.CLIENT_STATUS_ALL)
                        Else
                            .Add(CCMService.Common.Constants.CLIENT_STATUS & cboclientstatus.Text.Trim().Substring(0, 1))
                        End If
                        .Add(CCMService.Common.Constants.DATE_CRITERIA & cmbDateCriteria.Text.Substring(0, 1))
                        .Add(CCMService.Common.Constants.KRA_UPDATE_FLAG & lekraupdateFlag.EditValue)
                        .Add(CCMService.Common.Constants.KYC_OPTION & cmbckycoption.Text)
                        ' The three API entries are added only when IsApiUpload is on. That
                        ' happens, for example, when API upload is switched on but DATA_GRP is not
                        ' ONE. The procedure therefore receives a longer list in that situation.
                        If IsApiUpload Then
                            .Add(CCMService.Common.Constants.API_PARAM_1)
                            .Add(CCMService.Common.Constants.API_PARAM_2 & 0)
                            .Add(CCMService.Common.Constants.API_PARAM_3)
                        End If
                        Try
                            ' The individual KYC option goes to SP_KRA_UPLOAD_IND and every other
                            ' option to SP_KRA_UPLOAD, and the result is logged either way. The
                            ' toolbar loop runs only if the procedure did not throw.
                            If cmbckycoption.Text = CCMService.Common.Constants.KYC_OPT_INDIVIDUAL Then
                                objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_KRA_UPLOAD_IND, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                                Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_KRA_IND_RESULT & objExpResult)
                            Else
                                objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_KRA_UPLOAD, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                                Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_KRA_RESULT & objExpResult)
                            End If
                            For Each ITEM As Object In Me.BarManagerExpData.Items
                                If Not ITEM.Caption.ToString = "" Then
                                    If ITEM.Caption = "Client Level Export" Or ITEM.Caption = "Client Export" Then
                                        ITEM.Visible = False
                                    Else
                                        ITEM.Visible = True
                                    End If
                                End If
                            Next
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    ' The CBI mode sends the upload mode's date, option and status entries, plus
                    ' the UCC category and CBI_NO. CBI is built before the Select only for the
                    ' modes listed there, so for any other flag this entry carries an empty value.
                    Case CCMService.Common.Constants.EXP_KRA_CBI_CODE
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.KRA_APP_DATE & dtKRAappdt.Text)
                        .Add(CCMService.Common.Constants.UCC_CATEGORY & leucccategory.EditValue)
                        .Add(CCMService.Common.Constants.CHK_SELECTALL_KRA_FLAG & chkSelectAll.CheckState)
                        .Add(CCMService.Common.Constants.CBI_NO & CBI)
                        .Add(CCMService.Common.Constants.KYC_OPTION_FLAG & IIf(cmbckycoption.Text = "CCC&INDV", CCMService.Common.Constants.ONE, CCMService.Common.Constants.ZERO))
                        If cboclientstatus.Text.Trim() = "" Then
                            .Add(CCMService.Common.Constants.CLIENT_STATUS_ALL)
                        Else
                            .Add(CCMService.Common.Constants.CLIENT_STATUS & cboclientstatus.Text.Trim().Substring(0, 1))
                        End If
                        .Add(CCMService.Common.Constants.DATE_CRITERIA & cmbDateCriteria.Text.Substring(0, 1))
                        .Add(CCMService.Common.Constants.KRA_UPDATE_FLAG & lekraupdateFlag.EditValue)
                        .Add(CCMService.Common.Constants.KYC_OPTION & cmbckycoption.Text)
                        If IsApiUpload Then
                            .Add(CCMService.Common.Constants.API_PARAM_1)
                            .Add(CCMService.Common.Constants.API_PARAM_2 & 0)
                            .Add(CCMService.Common.Constants.API_PARAM_3)
                        End If
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_KRA_CBI, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_KRA_CBI_DONE)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    ' Two flags share the client-details procedure. The on-premises variant sends
                    ' CLIENT_TYPE_ONPREM and the other sends CLIENT_TYPE_DEFAULT, which is how the
                    ' procedure tells the two callers apart.
                    Case CCMService.Common.Constants.EXP_CUST_DATA_FLAG, CCMService.Common.Constants.EXP_CUST_DATA_FLAG_OFC_ONPREM
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        If expFlag = CCMService.Common.Constants.EXP_CUST_DATA_FLAG_OFC_ONPREM Then
                            .Add(CCMService.Common.Constants.CLIENT_TYPE_ONPREM)
                        Else
                            .Add(CCMService.Common.Constants.CLIENT_TYPE_DEFAULT)
                        End If
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_CLIENT_DETAILS, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    ' The download mode sends the same entries as the CBI mode up to and including
                    ' the date criterion, but without the update flag, the KYC option text, or the
                    ' API entries.
                    Case CCMService.Common.Constants.EXP_KRA_DOWNLOAD_CODE
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.KRA_APP_DATE & dtKRAappdt.Text)
                        .Add(CCMService.Common.Constants.UCC_CATEGORY & leucccategory.EditValue)
                        .Add(CCMService.Common.Constants.CHK_SELECTALL_KRA_FLAG & chkSelectAll.CheckState)
                        .Add(CCMService.Common.Constants.CBI_NO & CBI)
                        .Add(CCMService.Common.Constants.KYC_OPTION_FLAG & IIf(cmbckycoption.Text = "CCC&INDV", CCMService.Common.Constants.ONE, CCMService.Common.Constants.ZERO))
                        If cboclientstatus.Text.Trim() = "" Then
                            .Add(CCMService.Common.Constants.CLIENT_STATUS_ALL)
                        Else
                            .Add(CCMService.Common.Constants.CLIENT_STATUS & cboclientstatus.Text.Trim().Substring(0, 1))
                        End If
                        .Add(CCMService.Common.Constants.DATE_CRITERIA & cmbDateCriteria.Text.Substring(0, 1))
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_KRA_DOWNLOAD, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    ' The sign export and the contact export below send the same five entries
                    ' (branch from the user ID, date range, data group) and differ only in the
                    ' procedure they call.
                    Case CCMService.Common.Constants.EXP_COM_DATA_FLAG
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_IMPORT_SIGN_DETAILS, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.EXP_CON_DATA_FLAG
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_CONTACT_DETAILS, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.EXP_CLIENT_DATA
                        Dim kycOption As String = ""
                        ' The KYC option sent is KYC_OPT_CLIENT when the selected item equals it,
                        ' and KYC_OPT_INDV for every other selection. SelectedItem is read before
                        ' the Try, so with no selection ToString raises out of this method instead
                        ' of landing in ExpErrorMsg.
                        If cmbckycoption.SelectedItem.ToString() = CCMService.Common.Constants.KYC_OPT_CLIENT Then
                            kycOption = CCMService.Common.Constants.KYC_OPT_CLIENT
                        Else
                            kycOption = CCMService.Common.Constants.KYC_OPT_INDV
                        End If
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.KYC_OPTION & kycOption)
                        .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_GET_CLIENT_DETAILS_DATA, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    ' The NON_320 and ANI cases send only the date range and the data group. They
                    ' are the simplest calls here and bind through the single-line Invoke form.
                    Case CCMService.Common.Constants.SP_NON_320_CODE
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.NON_320_GETDETAILS, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.SP_GET_ANI_DATA
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_ANI_DETAILS, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.EXP_AUTH_INV_CODE
                        ' This uses the same lookup and ResultMessage check as the other lookup
                        ' modes. A failure shows the message and returns before any entry is added
                        ' or any procedure runs.
                        strQuery = oImport.getImportLookup(mdlGeneral.AppCode, 1, mdlGeneral.EncryptMode)
                        dtLookup = New DataTable
                        dtLookup = DBAccess.GetLookupTable(strQuery, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), ResultMessage, mdlGeneral.EncryptMode)
                        If ResultMessage.Substring(0, 2) <> CCMService.Common.Constants.SUCCESS_CODE Then
                            XtraMessageBox.Show(Me, ResultMessage.Substring(3), CCMService.Common.Constants.INFORMATION & Me.Text, MessageBoxButtons.OK)
                            Return
                        End If
                        If dtLookup.Rows.Count > 0 Then PCode = dtLookup.Rows(0)(0)
                        ' Without the new format, the quoted branch-and-client list built earlier
                        ' goes out as CAF_NO, with Select All as 1 or 0, to SP_AUTH_INV_DETAILS.
                        ' With the new format ticked, the list is not sent. Instead
                        ' AUTH_NEW_FORMAT, the user ID and the insta-client flag go to
                        ' SP_AUTH_INV_NEW_FORMAT.
                        If Not chknewformat.Checked Then
                            .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                            .Add(CCMService.Common.Constants.PCODE_LS & PCode)
                            .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                            .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                            .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                            .Add(CCMService.Common.Constants.DATA_GRP_LS & mdlGeneral.DataGroup)
                            .Add(CCMService.Common.Constants.SELECT_ALL_FLAG & IIf(chkSelectAll.Checked, 1, 0))
                            .Add(CCMService.Common.Constants.CAF_NO & CBI)
                            Try
                                objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_AUTH_INV_DETAILS, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                                If Me.InvokeRequired Then
                                    Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                                End If
                            Catch ex As Exception
                                ExpErrorMsg = ex.Message
                            End Try
                        Else
                            .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                            .Add(CCMService.Common.Constants.PCODE_LS & PCode)
                            .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                            .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                            .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                            .Add(CCMService.Common.Constants.SELECT_ALL_FLAG & IIf(chkSelectAll.Checked, 1, 0))
                            .Add(CCMService.Common.Constants.AUTH_NEW_FORMAT)
                            .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                            .Add(CCMService.Common.Constants.INSTA_CLIENT_FLAG & IIf(chkInstaClient.Checked, CCMService.Common.Constants.ONE, CCMService.Common.Constants.ZERO))
                            ' In the new-format path, each value sent is written to the log one
                            ' line at a time before the call. A failed call can then be matched
                            ' against its inputs.
                            Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_AUTH_INV_START)
                            Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_AUTH_PCODE & PCode)
                            Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_AUTH_DATE_FROM & ddpDateFrom.Text)
                            Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_AUTH_DATE_TO & ddpDateTo.Text)
                            Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_AUTH_DATA_GRP & mdlGeneral.DataGroup)
                            Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_AUTH_SELECT_ALL & IIf(chkSelectAll.Checked, 1, 0))
                            Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_AUTH_USER & mdlGeneral.UserID)
                            Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_AUTH_INSTA & IIf(chkInstaClient.Checked, CCMService.Common.Constants.ONE, CCMService.Common.Constants.ZERO))
                            Try
                                objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_AUTH_INV_NEW_FORMAT, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                                If Me.InvokeRequired Then
                                    Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                                End If
                            Catch ex As Exception
                                ExpErrorMsg = ex.Message
                            End Try
                        End If
                    Case CCMService.Common.Constants.EXP_PCR_CODE
                        strQuery = oImport.getImportLookup(mdlGeneral.AppCode, 1, mdlGeneral.EncryptMode)
                        dtLookup = New DataTable
                        dtLookup = DBAccess.GetLookupTable(strQuery, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), ResultMessage, mdlGeneral.EncryptMode)
                        If ResultMessage.Substring(0, 2) <> CCMService.Common.Constants.SUCCESS_CODE Then
                            Dim lookupRes As DialogResult = XtraMessageBox.Show(Me, ResultMessage.Substring(3), CCMService.Common.Constants.INFORMATION & Me.Text, MessageBoxButtons.OK)
                            Return
                        End If
                        If dtLookup.Rows.Count > 0 Then PCode = dtLookup.Rows(0)(0)
                        ' The PCR export sends print flag 0, the insta-client and PCR checkboxes
                        ' as ONE or ZERO, the fixed PCR_PARAM entry, and the date range under
                        ' PCR-specific prefixes rather than DATE_FROM and DATE_TO.
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.PCODE_LS & PCode)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        .Add(CCMService.Common.Constants.PRINT_FLAG_PCR & 0)
                        .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                        .Add(CCMService.Common.Constants.INSTA_CLIENT_FLAG & IIf(chkInstaClient.Checked, CCMService.Common.Constants.ONE, CCMService.Common.Constants.ZERO))
                        .Add(CCMService.Common.Constants.PCR_DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.PCR_DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.PCR_PARAM)
                        .Add(CCMService.Common.Constants.PCR_FLAG & IIf(chkpcr.Checked, CCMService.Common.Constants.ONE, CCMService.Common.Constants.ZERO))
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_PCR_DETAILS, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.EXP_FILE_UPLOAD_CODE
                        ' The file upload mode writes the export file locally and then sends it.
                        ' If either step reports failure, the wait form is cleared and the method
                        ' returns without calling the procedure and without setting ExpErrorMsg.
                        ' The procedure receives only the bare file name, with upload flag 1.
                        If Not CreateExportFile(fileName, filePath) Then
                            WaitForm.Instance("Please wait...") = False
                            Return
                        End If
                        If Not mdlGeneral.UploadFile(mdlGeneral.FilePath, fileName) Then
                            WaitForm.Instance("Please wait...") = False
                            Return
                        End If
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.FILE_NAME & fileName)
                        .Add(CCMService.Common.Constants.DATA_GRP_UPLOAD & mdlGeneral.DataGroup)
                        .Add(CCMService.Common.Constants.UPLOAD_FLAG & 1)
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_FILE_UPLOAD, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.ADD_SEG_CODE
                        ' For the individual and combined options, the file is created and
                        ' uploaded first. CBI is then cleared, so CBI_NO goes out empty for those
                        ' options. The other options keep the quoted list built earlier and skip
                        ' the file step.
                        If cmbckycoption.Text.Trim() = CCMService.Common.Constants.INDIVIDUAL Or cmbckycoption.Text.Trim() = "CCC&INDV" Then
                            If Not CreateExportFile(fileName, filePath) Then
                                WaitForm.Instance("Please wait...") = False
                                Return
                            End If
                            If Not mdlGeneral.UploadFile(mdlGeneral.FilePath, fileName) Then
                                WaitForm.Instance("Please wait...") = False
                                Return
                            End If
                            CBI = ""
                        End If
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.KRA_APP_DATE & dtKRAappdt.Text)
                        .Add(CCMService.Common.Constants.UCC_CATEGORY & leucccategory.EditValue)
                        .Add(CCMService.Common.Constants.CHK_SELECTALL_KRA_FLAG & chkSelectAll.CheckState)
                        .Add(CCMService.Common.Constants.CBI_NO & CBI)
                        .Add(CCMService.Common.Constants.KYC_OPTION_FLAG & IIf(cmbckycoption.Text = "CCC&INDV", CCMService.Common.Constants.ONE, CCMService.Common.Constants.ZERO))
                        .Add(CCMService.Common.Constants.EMP_CODE & leckycempcdoe.Text.Trim())
                        .Add(CCMService.Common.Constants.DATE_CRITERIA & cmbDateCriteria.Text.Substring(0, 1))
                        Try
                            ' The client, non-individual and custodian options each call their own
                            ' procedure with the shared entry list. Any other option, including
                            ' the individual and combined ones, adds the file name and takes the
                            ' query route below, whose rows land in dtExport.
                            If cmbckycoption.Text.Trim() = CCMService.Common.Constants.CLIENT Then
                                objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_ADD_SEG_CLIENT, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            ElseIf cmbckycoption.Text.Trim() = CCMService.Common.Constants.KYC_OPT_NON_IND Then
                                objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_ADD_SEG_NON_IND, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            ElseIf cmbckycoption.Text.Trim() = CCMService.Common.Constants.KYC_OPT_CUSTODIAN Then
                                objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_ADD_SEG_CUS, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            Else
                                .Add(CCMService.Common.Constants.FILE_NAME_ADD_SEG & fileName)
                                ' setImportgriddata with selector 46 yields query text. That text
                                ' travels in carrayList alongside AL to ExecuteQueryProcedure,
                                ' which also receives objExpResult as an argument rather than
                                ' assigning it from a return value.
                                strQuery = oImport.setImportgriddata(mdlGeneral.AppCode, 46)
                                carrayList = New ArrayList()
                                carrayList.Add(strQuery)
                                ' With encryption on, a fresh key is drawn for this call. It is
                                ' appended to the query after BEGIN_RND_BLK, then the whole text
                                ' is encrypted with EncryptSql under E_PROC_COLL. Both the plain
                                ' query and the encrypted result are logged.
                                If mdlGeneral.EncryptMode = CCMService.Common.Constants.ENCRYPT_ON Then
                                    Dim rndBytes(3) As Byte
                                    Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
                                        rng.GetBytes(rndBytes)
                                    End Using
                                    ' Four random bytes form a UInt32. Shifting right by 8 keeps
                                    ' its top 24 bits (0 to 16777215), and dividing by 16777216
                                    ' gives a fraction in [0, 1). For example, 0x80000000 becomes
                                    ' 8388608 and then 0.5. CSng rounds to about seven digits, and
                                    ' CStr writes the value with the current culture's decimal
                                    ' separator.
                                    mdlGeneral.CryptKey = CStr(CSng((BitConverter.ToUInt32(rndBytes, 0) >> 8) / 16777216.0R))
                                    carrayList(0) &= CCMService.Common.Constants.BEGIN_RND_BLK & mdlGeneral.CryptKey
                                    Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.PLAIN_CALL_STACK & strQuery)
                                    carrayList(0) = CCMService.Common.CommonCryptoEngine.EncryptSql(CStr(carrayList(0)), CCMService.Common.Constants.E_PROC_COLL)
                                    Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.ENC_CALL_STACK & carrayList(0))
                                End If
                                ' The combined option logs every entry before calling
                                ' SP_ADD_SEG_BOTH. The individual option, or any unlisted option,
                                ' calls SP_ADD_SEG with the same lists and no extra logging.
                                If cmbckycoption.Text.Trim() = "CCC&INDV" Then
                                    Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_DATA_GRP & mdlGeneral.DataGroup)
                                    Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_DATE_FROM & ddpDateFrom.Text)
                                    Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_DATE_TO & ddpDateTo.Text)
                                    Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_KRA_APP_DATE & dtKRAappdt.Text)
                                    Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_UCC_CATEGORY & leucccategory.EditValue)
                                    Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_SELECT_ALL_STATE & chkSelectAll.CheckState)
                                    Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_CBI_NO & CBI)
                                    Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_KYC_OPTION_FLAG & IIf(cmbckycoption.Text = "CCC&INDV", CCMService.Common.Constants.ONE, CCMService.Common.Constants.ZERO))
                                    Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_EMP_CODE & leckycempcdoe.Text.Trim())
                                    Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_DATE_CRITERIA & cmbDateCriteria.Text.Substring(0, 1))
                                    Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_FILE_NAME & fileName)
                                    ds1 = DBAccess.ExecuteQueryProcedure(CCMService.Common.Constants.SP_ADD_SEG_BOTH, AL, 1, carrayList, objExpResult)
                                    Logger.WriteLog(LogCategory.OTHER, CCMService.Common.Constants.LOG_ADD_SEG_DONE)
                                Else
                                    ds1 = DBAccess.ExecuteQueryProcedure(CCMService.Common.Constants.SP_ADD_SEG, AL, 1, carrayList, objExpResult)
                                End If
                                ' dtExport is cleared first so that a failed or empty result
                                ' cannot leave the previous export's rows behind. If the returned
                                ' set has no tables, Tables(0) throws, and the Catch turns that
                                ' into ExpErrorMsg.
                                dtExport = Nothing
                                If ds1.Tables(0) IsNot Nothing Then dtExport = ds1.Tables(0)
                            End If
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    ' The account-enrichment case sends the DP code under ENRICH_PCODE and the
                    ' grid row count under NROWS_KRA, the same row-count prefix the KRA modify
                    ' case uses.
                    Case CCMService.Common.Constants.EXPDATA_ACCT_ENRICH_CODE
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.ENRICH_PCODE & ledpcode.EditValue)
                        .Add(CCMService.Common.Constants.NROWS_KRA & grVwMain.RowCount)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_ACCT_ENRICH, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.EXP_TRADER_CODE
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        ' The trader export sends the DP code from ledpcode under TRADER_PCODE,
                        ' followed by the usual branch, date range and data group entries.
                        .Add(CCMService.Common.Constants.TRADER_PCODE & ledpcode.EditValue)
                        .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_TRADER_DETAILS, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.EXP_INV_MAND_ADDRESS_CHANGE_CODE
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        ' The mandatory-address-change case adds the trigger-date editor's text.
                        ' Its procedure name is written as a literal string rather than taken from
                        ' Constants.
                        .Add(CCMService.Common.Constants.TRIGGERDATE & leTriggerDate.Text)
                        Try
                            objExpResult = DBAccess.ExecuteProcedure("SP_INV_MAND_ADDRESS_DETAILS", AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.CLIENT_MAND_CONSOLIDATED_DET
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        ' The consolidated mandate details case passes the trimmed KYC option text
                        ' as its last entry.
                        .Add(CCMService.Common.Constants.KYC_OPTION & cmbckycoption.Text.Trim())
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_CLIENT_MAND_DET, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.APPLY_FLAG
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.Text)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.Text)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        ' APPLY_FLAG always sends Select All as 1 and CAF_NO with no value
                        ' attached, so the grid's marks play no part in this call.
                        .Add(CCMService.Common.Constants.CHK_SELECTALL_KRA_FLAG & Decimal.One)
                        .Add(CCMService.Common.Constants.CAF_NO)
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.KORDER_PENDING, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.EXP_BULK_UPLOAD_CODE
                        Dim bulkFileName As String
                        Dim sbAll As New System.Text.StringBuilder()
                        Dim sbLine As New System.Text.StringBuilder()
                        ' The bulk upload writes one text file under mdlGeneral.FilePath, using
                        ' the platform default encoding and overwriting any file with the same
                        ' name. For each marked row, the bulk value, FIELD_SEPARATOR and then
                        ' LINE_SEPARATOR are appended to sbLine. Values V1 and V2 thus give V1 F L
                        ' V2 F L, which is written once and followed by a newline.
                        bulkFileName = CCMService.Common.Constants.BULK_FILE_PREFIX & Now.ToString(CCMService.Common.Constants.FILE_DATETIME_FORMAT) & CCMService.Common.Constants.BULK_FILE_EXT
                        Dim sw As New System.IO.StreamWriter(mdlGeneral.FilePath & CCMService.Common.Constants.Backslash & bulkFileName, False, System.Text.Encoding.Default)
                        With grVwMain
                            For i As Integer = 0 To grVwMain.RowCount - 1
                                If grVwMain.GetRowCellValue(i, CCMService.Common.Constants.MODIFIED_FLAG) = 1 Then
                                    sbAll.Append(sbLine.Append(grVwMain.GetRowCellValue(i, CCMService.Common.Constants.COL_BULK_VALUE) & CCMService.Common.Constants.FIELD_SEPARATOR))
                                    sbLine.Append(CCMService.Common.Constants.LINE_SEPARATOR)
                                End If
                            Next
                            sw.WriteLine(sbLine)
                            sw.Close()
                            ' The grid is unbound once the file is closed and before the upload.
                            ' It therefore stays empty even if the upload fails and the method
                            ' returns.
                            grConMain.DataSource = Nothing
                        End With
                        ' A failed upload returns with no message and no procedure call. On
                        ' success only the file name, the user-based branch and the data group go
                        ' to SP_BULK_UPLOAD.
                        If Not mdlGeneral.UploadFile(mdlGeneral.FilePath, bulkFileName) Then Return
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.MSG_BRANCH_CODE_LS & mdlGeneral.UserID)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        .Add(CCMService.Common.Constants.FILE_NAME & bulkFileName)
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_BULK_UPLOAD, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.OTHER_DOC_CODE
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        ' The other-document and custodian cases send the unquoted comma list
                        ' built before the Select. That list is non-empty here because an empty
                        ' one returned earlier. They pass the date editors' EditValue rather than
                        ' their text, so the dates keep the editors' own value type.
                        .Add(CCMService.Common.Constants.IMAGE_REF_IDS & CBI)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.EditValue)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.EditValue)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        .Add(CCMService.Common.Constants.DOC_TYPE_OTHER)
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_OTHER_DOC, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                    Case CCMService.Common.Constants.CUSTODIAN_KYC
                        .Add(CCMService.Common.Constants.APPLICATION_TYPE)
                        .Add(CCMService.Common.Constants.IMAGE_REF_IDS & CBI)
                        .Add(CCMService.Common.Constants.DATE_FROM & ddpDateFrom.EditValue)
                        .Add(CCMService.Common.Constants.DATE_TO & ddpDateTo.EditValue)
                        .Add(CCMService.Common.Constants.DATA_GRP & mdlGeneral.DataGroup)
                        ' The two document modes differ only in their DOC_TYPE entry and the
                        ' procedure they call.
                        .Add(CCMService.Common.Constants.DOC_TYPE_CUS)
                        Try
                            objExpResult = DBAccess.ExecuteProcedure(CCMService.Common.Constants.SP_CUSTODIAN_DOC, AL, mdlGeneral.UserID, mdlGeneral.ConnString, mdlGeneral.DbParams(0), 1)
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(AddressOf BindExportGrid))
                            End If
                        Catch ex As Exception
                            ExpErrorMsg = ex.Message
                        End Try
                End Select
            End With
        End If
    End Sub

#End Region

End Class
