' Lists the rejection reasons of the request currently open in FrmDalvezoPCR, lets the user edit
' each row's status, reason and remark, and sends every row back to the service as its own
' "UpdateMultipleRejReason" request. The constructors show a wait form and fill the request-type
' and status editors. The Load event then reads the rows into _objRejectionList, which is the
' grid's data source, and hides the wait form. The edit handlers, the validation, the save and the
' delete check all read or write that same list. The last service response is kept in
' _strRejectInputXMLstring, and ShowDialog turns it into Yes or No for the caller. Option Compare
' Text makes every = and <> on strings in this file ignore case, so "pending" matches "Pending".
Option Compare Text
Imports System.Text
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Authentication
Imports System.Collections.ObjectModel
Imports System.IO
Imports DevExpress.XtraEditors
Public Class FrmDalvezoRejectReason
    ''' <summary>
    ''' Holds the rows shown in grVwRejComment. Its RejectionDetail collection is the grid's
    ''' DataSource, and the edit handlers write into it by data-source index. It is created in
    ''' InitializeControls; if an earlier step there throws, it stays Nothing and OnRejectionLoad
    ''' binds nothing.
    ''' </summary>
    Dim _objRejectionList As RejectionList
    ''' <summary>
    ''' Supplies the AddRow and DeleteRow calls used by the toolbar buttons and by grid key
    ''' handling.
    ''' </summary>
    Dim mclsRequestModulebase As UCRequestModuleBase
    ''' <summary>
    ''' Appended by SaveRejectionList after every field and once more as the last line of its text
    ''' body.
    ''' </summary>
    Private strUserName As String = "ccm_user"
    Private _strRejReasonFile As String = String.Empty
    ''' <summary>
    ''' Raw response of the most recent GenerateXMLStringEx call, from either a save or a delete
    ''' check. It is overwritten on failure too, so ShowDialog always judges the latest call.
    ''' </summary>
    Private _strRejectInputXMLstring As String = String.Empty
    ''' <summary>
    ''' Set only by the two-argument constructor; when not blank, GetRequestType(-1) appends it to
    ''' the row query.
    ''' </summary>
    Private _strCurrentAdvRequestType As String = String.Empty
    ''' <summary>
    ''' Decides the status given to every loaded row: "Deleted" gives "Deleted", and any other
    ''' value, including empty, gives "Query".
    ''' </summary>
    Private _strCurrentStatus As String = String.Empty
    Private moCheckEdit As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private strErrorInfo As String = ""
    Sub New()
        ' The wait form shown here stays up until the Load handler hides it after the rows are
        ' bound.
        WaitForm.Instance(WinMsgs.LOADING_MSG, Me) = True
        InitializeComponent()
        InitializeControls()
    End Sub
    Sub New(ByVal poCurrentAdvRequestType As String, ByVal poCurrentStatus As String)
        ' Me.New runs InitializeControls before these fields are set. That order holds because
        ' InitializeControls only uses GetRequestType(1), which does not read them; both fields
        ' are first read when the Load event calls OnRejectionLoad.
        Me.New()
        _strCurrentAdvRequestType = poCurrentAdvRequestType
        _strCurrentStatus = poCurrentStatus
    End Sub
    Sub New(ByVal poCurrentStatus As String)
        ' Leaves _strCurrentAdvRequestType empty, so GetRequestType(-1) adds nothing to the query.
        Me.New()
        _strCurrentStatus = poCurrentStatus

    End Sub
    Private Sub GridView_ExportToExcel()
        Try
            GV_ExportToExcel(Me.grVwRejComment, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
    Private Sub InitializeControls()
        Try
            ' All steps share one Try, so an exception in any step skips the steps after it,
            ' including creating _objRejectionList and mclsRequestModulebase.
            LoadReqeustType()
            loadStatus()
            _objRejectionList = New RejectionList
            mclsRequestModulebase = New UCRequestModuleBase
            AddRejReasonCloseUpHandler()
            ' CurrentOperationMode is set through the type name, so it is shared state and not
            ' specific to this form instance.
            UCRequestModuleBase.CurrentOperationMode = OperationMode.Edit
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
    Private Sub loadStatus()
        Try
            Dim dt As DataTable = Nothing
            Dim isFetched As Boolean = False
            Dim strQuery As String = "Select StatusText from tblNcdStatus"
            ' Only an Admin gets the status filter and an encrypted query. For other roles the
            ' unfiltered query is passed through as plain text. The query is logged once before
            ' encryption and once after it.
            If LoggedInUserRole = "Admin" Then
                strQuery &= " where (StatusText='Deleted' or StatusText='Done' or statustext='pending') and BranchCode='" & LoggedInBranch & "'"
                Logger.WriteLog(LogCategory.Information, "FrmNCD loadStatus Rnd no." & strQuery)
                strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Information, "FrmNCD loadStatus- Query" & strQuery)
            End If
            RepositoryItemCheckedComboBoxEdit1.DataSource = FetchDataInArrayList(strQuery, LoggedInUserRole)

            ' ValueMember and DisplayMember are the same column, so a checked value is the same
            ' text the user sees.
            RepositoryItemCheckedComboBoxEdit1.ValueMember = "StatusText"
            RepositoryItemCheckedComboBoxEdit1.DisplayMember = "StatusText"
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
    Private Sub LoadReqeustType()
        Try
            ' Reads the first row of the result. Each column holds text of the form "flag,value".
            ' When the first character is "1", the part after the first comma is kept as an
            ' allowed request type. For example, "1,5" keeps items whose value is 5, while "0,7"
            ' lets items with value 7 be removed. An empty cell or a cell with no comma throws;
            ' the exception is logged and no item is removed. No rows, or a Nothing table, keeps
            ' every item.
            Dim dt As DataTable = FetchDataInArrayList(CStr(GetRequestType(1)), LoggedInUserRole)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    Dim lstIncludedTypes As New List(Of String)
                    For Each col As DataColumn In dt.Columns
                        Dim strItem As String = dt.Rows(0)(col).ToString
                        If strItem.Substring(0, 1) = "1" Then
                            lstIncludedTypes.Add(strItem.Split(",")(1))
                        End If
                    Next
                    ' Items whose Value, compared as text, is not in the allowed list are first
                    ' collected into a separate list. They are removed afterwards so that
                    ' repImgCboReqType.Items is not changed while it is being enumerated.
                    Dim filteredItems As List(Of DevExpress.XtraEditors.Controls.ImageComboBoxItem) = repImgCboReqType.Items.Where(Function(i) Not lstIncludedTypes.Contains(CType(i, DevExpress.XtraEditors.Controls.ComboBoxItem).Value)).Select(Function(i) i).ToList

                    For Each Item As DevExpress.XtraEditors.Controls.ImageComboBoxItem In filteredItems
                        repImgCboReqType.Items.Remove(Item)
                    Next
                    filteredItems = Nothing
                End If
            End If

        Catch ex As Exception
            LogException(ex, Me)
        End Try


    End Sub
    Private Sub ToggleParentFormEnablement(ByVal pblnEnabled As Boolean)
        ' OpenForms is indexed by form name. The form found here is set back to enabled when this
        ' form closes.
        Dim objForm As Form = My.Application.OpenForms("Rejection Reasons")
        objForm.Enabled = pblnEnabled
    End Sub
    Public Sub OnRejectionLoad(ByVal str As String)
        Try
            Dim obj
            ' obj is filled only for RejectReason. For it, the row query comes from
            ' GetRequestType(-1), built from FrmDalvezoPCR's current values.
            If str = RejType.RejectReason Then
                obj = FetchDataInArrayList(CStr(GetRequestType(-1)), LoggedInUserRole)
            ElseIf str = RejType.CallConfirm Then
            End If
            Dim dtable As New DataTable
            Dim _RejectStruct As New ObservableCollection(Of RejectionStruct)
            For Each dr As DataRow In obj.Rows
                ' Each DataRow is copied into a new RejectionStruct. A missing column name, or a
                ' value that CInt or CLng cannot convert, throws and aborts the whole load, which
                ' is then only logged.
                Dim objStruct As New RejectionStruct()

                objStruct.RequestType = CStr(NulltoString(Of String)(dr("RequestType")))
                objStruct.RequestTransNo = CInt(NulltoString(Of String)(dr("Request Trans No")))
                objStruct.BranchCode = CStr(NulltoString(Of String)(dr("BranchCode")))
                objStruct.ClientCode = CStr(NulltoString(Of String)(dr("Client Code")))
                objStruct.CommonClientNumber = CLng(NulltoString(Of String)(dr("Common Client Number")))
                objStruct.FirmNumber = CStr(NulltoString(Of String)(dr("Firm Number")))
                ' Status does not come from the data. IIf evaluates both branches, and the
                ' comparison ignores case, so "deleted" also yields "Deleted".
                objStruct.Status = IIf(_strCurrentStatus = "Deleted", "Deleted", "Query")
                objStruct.TransNumber = CInt(NulltoString(Of String)(dr("transNo")))
                objStruct.RejReason = CStr(NulltoString(Of String)(dr("RejReason")))
                objStruct.ErrorInfo = NulltoString(Of String)(dr("ErrorInfo"))
                objStruct.CRejectRemark = NulltoString(Of String)(dr("CRejectRemark"))
                Dim ost As RejectionStruct = objStruct
                _RejectStruct.Add(ost)
            Next
            ' This check runs after the loop, so when the list is Nothing the rows are built and
            ' then discarded.
            If _objRejectionList Is Nothing Then
                Exit Sub
            End If
            ' Replaces the whole collection. This is how the "No" answer in TryToSaveRejectionList
            ' throws away unsaved edits: the rows are rebuilt from the database.
            _objRejectionList.RejectionDetail = _RejectStruct
            _RejectStruct = Nothing
            If str = RejType.RejectReason Then
                grVwRejComment.Columns("CRejectRemark").OptionsColumn.AllowEdit = True
                grConRejComment.DataSource = _objRejectionList.RejectionDetail
                ' When nothing was found, a placeholder row with RequestType -1 and an empty
                ' reason is added so the grid offers a row to edit.
                If grVwRejComment.RowCount = 0 Then
                    _objRejectionList.RejectionDetail.Add(New RejectionStruct With {.RequestType = -1, .RejReason = String.Empty})
                End If
            ElseIf str = RejType.CallConfirm Then
                ' Binds the grid on the default instance of FrmDalvezoPCR, not a grid on this
                ' form.
                FrmDalvezoPCR.grConCallConfirmation.DataSource = _objRejectionList.RejectionDetail
                If FrmDalvezoPCR.grvwCallconfirmation.RowCount = 0 Then
                    _objRejectionList.RejectionDetail.Add(New RejectionStruct With {.RequestType = -1, .RejReason = String.Empty})
                End If
            End If
            If obj IsNot Nothing Then
                ' The rows have already been copied into RejectionDetail, so the fetched table is
                ' no longer needed.
                obj.Dispose()
            End If
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
    Private Function SaveRejectionList() As Boolean
        Try
            ' Nothing to save counts as success.
            If _objRejectionList.RejectionDetail Is Nothing Then
                Return True
            End If

            WaitForm.Instance.SetLoadingMsg = WinMsgs.LOADING_MSG
            Dim sbXMLString As New StringBuilder
            Try
                ' Each row adds RequestType, strUserName, RejReason, strUserName and "~", and one
                ' final strUserName line closes the text. For example, rows (3,"x") and (4,"y")
                ' give "3ccm_userxccm_user~4ccm_useryccm_user~ccm_user" followed by a line break.
                For Each item In _objRejectionList.RejectionDetail
                    sbXMLString.Append(item.RequestType & strUserName)
                    sbXMLString.Append(item.RejReason & strUserName)
                    sbXMLString.Append("~")
                Next
                sbXMLString.AppendLine(strUserName)
            Catch ex As Exception
                LogException(ex, Me)
                Logger.WriteLog(LogCategory.Information, "Failed to generate XML request. XML generation failed.")
                Return False
            End Try

            ' A GUID with its hyphens removed gives each save its own file name, so two saves
            ' never write to the same file.
            _strRejReasonFile = String.Format("\\{0}", Guid.NewGuid.ToString.Replace("-", "")) & _
              ".txt"
            ' Make Input file
            Dim strInputFile As String = FTPFileURL
            strInputFile &= PATH_SEPARATOR & _strRejReasonFile
            Try
                Using stwrCallConf As New StreamWriter(strInputFile)
                    stwrCallConf.Write(sbXMLString.ToString)
                End Using
            Catch ex As Exception
                LogException(ex, Me)
                Logger.WriteLog(LogCategory.Information, "Failed to generate XML file. XML File " & "generation failed.")
                Return False
            End Try
            WaitForm.Instance.SetLoadingMsg = WinMsgs.SAVING_DATA_MSG
            ' The processing step receives the path of the file just written. When it fails, the
            ' wait form is hidden and a message is shown. When the outer Try catches an exception,
            ' the function falls through and returns False.
            If Not ExecProsGetData(strInputFile, Nothing, Nothing, Nothing, -1, Nothing) Then
                WaitForm.Instance(WinMsgs.LOADING_MSG) = False
                Dim dr As DialogResult = glbfnShowMessage(DalvezoErrorMsg.ErrorMessage0041, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
            WaitForm.Instance.SetLoadingMsg = WinMsgs.RESETTING_DATA_MSG
            Return True
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Gets the batch no from DB and returns the same.
    ''' </summary>
    ''' <returns>Batch no</returns>
    ''' <remarks></remarks>
    Private Function GetBatchNo() As String
        Try
            ' Each call takes the next value of the sequence. The function returns an empty string
            ' when no row comes back, and Nothing when an exception is logged.
            Dim dt As DataTable = FetchDataInArrayList("SELECT  App_Set_Is.seq_PCRBatch.NEXTVAL FROM DUAL", Nothing)
            If dt IsNot Nothing Then
                If (dt.Rows.Count > 0) Then
                    Return CStr(NulltoString(Of String)(dt.Rows(0)(0)))
                End If
            End If
            Return String.Empty
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
    Private Function BTSTDeleteAllowed() As Boolean
        ' Passed to DeleteRow from the toolbar as its permission check. It sends a "Done" update
        ' for the focused row's request type before that row leaves the grid. The delete is
        ' allowed only when the service accepts that update. If the focused cell gives Nothing,
        ' CInt turns it into request type 0.
        Try
            Dim strXMLstring As String = String.Empty
            Dim objRequestType As Object = grVwRejComment.GetRowCellValue(grVwRejComment.FocusedRowHandle, colRequestType)
            If Not GenRejectionReasonXML(strXMLstring, "Done", CInt(objRequestType), Nothing, Nothing, Nothing) Then
                Return False
            End If
            Return True
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Builds the request for the given row values and returns the service response.
    ''' </summary>
    ''' <param name="strXMLstring">To have a valid xml string to be returned by sub</param>
    ''' <param name="strType">Status of the request</param>
    ''' <param name="intRTNo">Request type of the row</param>
    ''' <returns>True or false to suggest validation condition met or not</returns>
    ''' <remarks></remarks>
    Private Function GenRejectionReasonXML(ByRef strXMLstring As String, ByVal strType As String, Optional ByVal intRTNo As Integer = -1, Optional ByVal strRejReason As String = Nothing, Optional ByVal strOldRejReason As String = Nothing, Optional ByVal strCRejectRemark As String = Nothing) As Boolean
        Try
            Dim strClientCode As String = String.Empty
            If strRejReason IsNot Nothing Then
                strClientCode = strRejReason
            End If
            Dim _colValues As ArrayList = New ArrayList
            Dim arrResult() As String
            ' The list starts with an empty entry, followed by name=value pairs. A Nothing reason
            ' or remark adds just "RejReason=" or "CRejectRemark=".
            With _colValues
                .Add("")
                .Add("Status=" & strType)
                ' TransNo, client, firm and branch come from FrmDalvezoPCR's current values, not
                ' from the row. Every row of one save is therefore sent against the same request;
                ' only status, request type, reason and remark vary per row.
                .Add("TransNo=" & FrmDalvezoPCR.CurrentTransNumber)
                .Add("Common Client Number=" & FrmDalvezoPCR.CurrentCommonClientNumber)
                .Add("Firm Number=" & FrmDalvezoPCR.CurrentFirmNumber)
                .Add("BranchCode=" & FrmDalvezoPCR.CurrentBranchCode)
                .Add("RequestType=" & intRTNo)
                .Add("RejReason=" & strRejReason)
                .Add("ErrorInfo=" & strOldRejReason)
                .Add("userid=" & LoginID)
                .Add("CRejectRemark=" & strCRejectRemark)
            End With
            ' The response is stored in the field before it is checked, so a failed response also
            ' becomes what ShowDialog sees.
            _strRejectInputXMLstring = CType(GenerateXMLStringEx("UpdateMultipleRejReason", _colValues, LoginID, SessionID, DBServerList(0), 1), String)
            arrResult = Split(_strRejectInputXMLstring, OP_END_TAG, -1, CompareMethod.Text)
            ' Success means the response begins with INPUT_OK. A response shorter than two
            ' characters makes Substring throw; the exception is logged and the function returns
            ' False.
            If _strRejectInputXMLstring.Substring(0, 2) <> INPUT_OK Then
                Logger.WriteLog(LogCategory.Error, _strRejectInputXMLstring)
                Dim dr As DialogResult = glbfnShowMessage(DalvezoErrorMsg.ErrorMessage0004, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
            ' Returns the response body with INPUT_OK and OP_END_TAG removed and the result
            ' trimmed.
            strXMLstring = _strRejectInputXMLstring.ToString.Replace(INPUT_OK, "").Replace(OP_END_TAG, "").Trim
            Return True
        Catch ex As Exception
            LogException(ex, Me)
            Return False
        End Try
    End Function
    Private Function TryToSaveRejectionList(Optional ByVal pblnEnableCloseMsg As Boolean = True) As Boolean
        Try
            ' The save needs at least one row, and every Deleted or Query row must have a
            ' non-blank reason.
            If Not IsGridRowValid(True) Then
                Return False
            End If
            Dim dr As DialogResult = Nothing
            If pblnEnableCloseMsg Then
                dr = DevExpress.XtraEditors.XtraMessageBox.Show(DalvezoErrorMsg.ErrorMessage0027, Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Else
                dr = DialogResult.Yes
            End If
            ' Yes goes on to save. No reloads the rows from the database, discarding edits, and
            ' returns False. Cancel returns False and keeps the edits.
            If dr = DialogResult.Yes Then
            ElseIf dr = DialogResult.No Then
                OnRejectionLoad(RejType.RejectReason)
                Return False
            ElseIf dr = DialogResult.Cancel Then
                Return False
            End If


            WaitForm.Instance(WinMsgs.SAVING_DATA_MSG, Me) = True
            ' Rows are sent one at a time, and each service response replaces that row's
            ' ErrorInfo. The first refused row stops the loop; nothing here undoes the requests
            ' already sent for earlier rows.
            For Each item In _objRejectionList.RejectionDetail
                Dim _strRejReasonOutputXMLstring As String = String.Empty
                If GenRejectionReasonXML(_strRejReasonOutputXMLstring, item.Status, item.RequestType, item.RejReason, , item.CRejectRemark) Then
                    item.ErrorInfo = _strRejReasonOutputXMLstring

                Else
                    WaitForm.Instance(WinMsgs.LOADING_MSG) = False
                    Return False
                End If
            Next
            WaitForm.Instance(WinMsgs.LOADING_MSG) = False
            Dim drResult As DialogResult = glbfnShowMessage(DalvezoErrorMsg.ErrorMessage0028, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            ' With pblnEnableCloseMsg False, the function returns True and leaves the form open.
            ' With True, the form closes and the function ends without a Return, so it gives
            ' False. Both callers in this form pass True.
            If Not IsDBNull(pblnEnableCloseMsg) Then
                If Not pblnEnableCloseMsg Then Return True
            Else
                Dim drResult1 = XtraMessageBox.Show("Value cannot be null.", "Parameter name: pblnEnableCloseMsg", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Me.Close()
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
    Private Sub RepositoryItemCheckedComboBoxEdit1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim strCheckedItems As String = CStr(RepositoryItemCheckedComboBoxEdit1.GetCheckedItems())
    End Sub
    Private Sub AddRejReasonCloseUpHandler()
        ' Attached in code and not with Handles. InitializeControls calls this once; each further
        ' call would attach the handler again.
        AddHandler RepositoryItemCheckedComboBoxEdit1.CloseUp, AddressOf RepositoryItemCheckedComboBoxEdit1_CloseUp
    End Sub
    Private Function GetRequestType(Optional ByVal intType As Integer = -1) As Object
        Try
            Dim strQuery As String = String.Empty
            ' Builds the row query from FrmDalvezoPCR's current transaction, firm, common client
            ' and client code. A non-blank advanced request type is appended at the end.
            If intType = -1 Then
                strQuery = "" & FrmDalvezoPCR.CurrentTransNumber & "" & FrmDalvezoPCR.CurrentFirmNumber & "" & FrmDalvezoPCR.CurrentCommonClientNumber & "" & FrmDalvezoPCR.CurrentClientCode & ""
                If Not String.IsNullOrEmpty(_strCurrentAdvRequestType.Trim()) Then
                    strQuery = strQuery & "" & _strCurrentAdvRequestType
                End If
            ElseIf intType = 1 Then
                strQuery = "" & FrmDalvezoPCR.CurrentCommonClientNumber & "" & FrmDalvezoPCR.CurrentFirmNumber & "" & FrmDalvezoPCR.CurrentTransNumber
            End If
            ' As in loadStatus, only the Admin role sends an encrypted query; the text is logged
            ' after encryption.
            If LoggedInUserRole = "Admin" Then
                strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Information, "FrmNCD loadStatus- Query" & strQuery)
            End If
            Return strQuery
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
    Private Function IsGridRowValid(Optional ByVal pblnCheckRowCount As Boolean = False, Optional ByVal pblnShowMsg As Boolean = True) As Boolean
        Try
            ' An unbound grid passes. This method is also handed to AddRow as its validity check.
            If grVwRejComment.DataSource IsNot Nothing Then
                If pblnCheckRowCount Then
                    If grVwRejComment.RowCount = 0 Then
                        If pblnShowMsg Then
                            Dim dr As DialogResult = glbfnShowMessage("", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                        End If
                        Return False
                    End If
                End If
                ' For each row, the item at the same position in the data source is checked. A
                ' Deleted or Query row whose reason is blank after Trim fails; for example, Status
                ' "Query" with reason "  " fails. A Nothing reason throws in Trim; the exception
                ' is logged and the method returns False.
                For intRow As Integer = 0 To grVwRejComment.RowCount - 1
                    If (TryCast(TryCast(grVwRejComment.DataSource, IEnumerable).Cast(Of Object)().ElementAtOrDefault(intRow), RejectionStruct).Status = "Deleted" Or TryCast(TryCast(grVwRejComment.DataSource, IEnumerable).Cast(Of Object)().ElementAtOrDefault(intRow), RejectionStruct).Status = "Query") AndAlso String.IsNullOrEmpty(TryCast(TryCast(grVwRejComment.DataSource, IEnumerable).Cast(Of Object)().ElementAtOrDefault(intRow), RejectionStruct).RejReason.Trim) Then
                        If pblnShowMsg Then moCcmTooltip.ShowToolTip("", grVwRejComment, intRow, colRejReason, SystemIcons.Information.ToBitmap())
                        Return False
                    End If
                Next
            End If
            Return True
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
    Private Sub barbuSave_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbutSave.ItemClick
        Try
            ' Moving the focus to the first column of the first row closes any open cell editor,
            ' so its value is posted before the save reads the list.
            grVwRejComment.RefreshData()
            grVwRejComment.FocusedColumn = grVwRejComment.VisibleColumns(0)
            grVwRejComment.FocusedRowHandle = 0
            TryToSaveRejectionList(True)
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
    Private Sub FrmDalvezoRejectReason_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub


    Private Sub FRM_KEY_DOWN(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' In "e.Control And e.KeyCode = Keys.S", = binds before And, so the test is the
            ' Control flag And the key comparison. Escape and Ctrl+E close the form, Ctrl+S saves
            ' and Ctrl+L exports to Excel.
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            ElseIf e.Control And e.KeyCode = Keys.S Then
                Dim blnReturn As Boolean = TryToSaveRejectionList(True)
            ElseIf e.Control And e.KeyCode = Keys.L Then
                GridView_ExportToExcel()
            ElseIf e.Control And e.KeyCode = Keys.E Then
                Me.Close()
            ElseIf e.Control And e.KeyCode = Keys.A Then
            ElseIf e.Control And e.KeyCode = Keys.D Then
            End If
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub

    Private Sub FrmDalvezoRejectReason_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    End Sub
    Private Sub frmElssComments_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Re-enables the form named "Rejection Reasons" whatever way this form was closed.
        ToggleParentFormEnablement(True)
    End Sub
    Private Sub barbut_Excel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbut_Excel.ItemClick
        GridView_ExportToExcel()
    End Sub
    Private Sub FrmElssComments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' OnRejectionLoad catches its own exceptions, so the wait form shown by the constructor is
        ' hidden even when loading fails.
        OnRejectionLoad(RejType.RejectReason)
        WaitForm.Instance(WinMsgs.LOADING_MSG) = False
    End Sub
    Private Sub barbut_Exit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbut_Exit.ItemClick
        Me.Close()
    End Sub

    Private Sub barbut_AddRw_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbut_AddRw.ItemClick
        Try
            mclsRequestModulebase.AddRow(grVwRejComment, Nothing, False, False, False, Nothing, Nothing, Nothing, True, AddressOf IsGridRowValid)
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
    Private Sub barbut_DelRw_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbut_DelRw.ItemClick
        Try
            ' The toolbar delete runs BTSTDeleteAllowed, so the service must accept a "Done"
            ' update before the row is removed.
            mclsRequestModulebase.DeleteRow(grVwRejComment, Nothing, False, False, False, True, AddressOf BTSTDeleteAllowed)
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
    Private Sub AddDelRows(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grConRejComment.ProcessGridKey
        Try
            ' Every grid key is offered to both AddRow and DeleteRow. The key-driven delete passes
            ' no permission check, unlike the toolbar delete.
            If mclsRequestModulebase IsNot Nothing Then
                mclsRequestModulebase.AddRow(grVwRejComment, e, False, False, False, Nothing, Nothing, Nothing, True, AddressOf IsGridRowValid)
                mclsRequestModulebase.DeleteRow(grVwRejComment, e, False, False, False, True, Nothing)
            End If
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
    Private Sub grConRejComment_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grConRejComment.MouseClick
        Try
            ' The popup opens only for a right click on a bound grid. The grid takes focus first,
            ' and the click point is converted to screen coordinates for the popup.
            If Not e.Button = Windows.Forms.MouseButtons.Right Then
                Exit Sub
            End If
            If TryCast(sender, DevExpress.XtraGrid.GridControl).DataSource Is Nothing Then
                Exit Sub
            End If
            CType(TryCast(sender, DevExpress.XtraGrid.GridControl), Control).Focus()
            Dim ptPopUpPosition = sender.PointToScreen(New Point(e.X, e.Y))
            popMnu_Rejection.ShowPopup(ptPopUpPosition)
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
    Private Sub rep_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rep.KeyDown
        Try
            ' Space opens the memo popup. If the sender is not a MemoExEdit, TryCast gives Nothing
            ' and the resulting exception is only logged.
            If Not e.KeyCode.Equals(Keys.Space) Then
                Exit Sub
            End If
            TryCast(sender, DevExpress.XtraEditors.MemoExEdit).ShowPopup()
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
    Private Sub reptxtRejReason_EditValueChanging(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles reptxtRejReason.EditValueChanging
        Try
            If grVwRejComment.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            ' A reason may only be typed on rows whose status is Deleted or Query; for any other
            ' status the change is cancelled and a tooltip is shown. The same rule is applied by
            ' IsGridRowValid and by the status handler below.
            If Not grVwRejComment.GetRowCellValue(grVwRejComment.FocusedRowHandle, colStatus).ToString() = "Deleted" AndAlso Not grVwRejComment.GetRowCellValue(grVwRejComment.FocusedRowHandle, colStatus).ToString() = "Query" Then
                e.Cancel = True
                moCcmTooltip.ShowToolTip(DalvezoErrorMsg.ErrorMessage0016, grVwRejComment, grVwRejComment.FocusedRowHandle, colRejReason, Nothing)
                Exit Sub
            End If
            ' The new text is written into the list item while the editor is still changing, so
            ' the list already holds it before the grid posts the value.
            _objRejectionList.RejectionDetail(grVwRejComment.GetDataSourceRowIndex(grVwRejComment.FocusedRowHandle)).RejReason = CStr(e.NewValue)
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
    Private Sub grVwRejComment_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grVwRejComment.ShowingEditor
        Try
            ' Only the reason, status, error-info and remark columns open an editor; every other
            ' column stays read-only.
            If Not grVwRejComment.FocusedColumn.Equals(colRejReason) AndAlso Not grVwRejComment.FocusedColumn.Equals(colStatus) AndAlso Not grVwRejComment.FocusedColumn.Equals(colErrorInfo) AndAlso Not grVwRejComment.FocusedColumn.Equals(colRejectRemark) Then
                e.Cancel = True
            End If
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
    Private Sub repImgCboStatus_EditValueChanging(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles repImgCboStatus.EditValueChanging
        Try
            If grVwRejComment.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            ' The new status is written into the list item before the checks below run.
            _objRejectionList.RejectionDetail(grVwRejComment.GetDataSourceRowIndex(grVwRejComment.FocusedRowHandle)).Status = CStr(e.NewValue)
            If e.NewValue = "Pending" Then
                Exit Sub
            End If
            ' "Pending" is accepted at once. "Done" can never be chosen here; the change is
            ' cancelled and a tooltip is shown.
            If e.NewValue = "Done" Then
                e.Cancel = True
                moCcmTooltip.ShowToolTip(DalvezoErrorMsg.ErrorMessage0011, grVwRejComment, grVwRejComment.FocusedRowHandle, colStatus, Nothing)
                Exit Sub
            End If
            ' Any status other than Deleted or Query clears the reason, because only those two
            ' statuses keep one.
            If e.NewValue <> "Deleted" And e.NewValue <> "Query" Then
                _objRejectionList.RejectionDetail(grVwRejComment.GetDataSourceRowIndex(grVwRejComment.FocusedRowHandle)).RejReason = String.Empty
            End If

            Dim objCommFn As New CommFn
            ' CheckStatusChange judges the move from the old status to the new one. When Item1 is
            ' False, the change is cancelled and Item2 is shown as the tooltip text.
            Dim flag As Tuple(Of Boolean, String) = objCommFn.CheckStatusChange(CStr(e.NewValue), CStr(e.OldValue), "")
            If Not flag.Item1 Then
                e.Cancel = True
                moCcmTooltip.ShowToolTip(flag.Item2, grVwRejComment, grVwRejComment.FocusedRowHandle, colStatus, Nothing)
            End If
            objCommFn = Nothing


        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Shadows rather than Overrides, so only calls made through a FrmDalvezoRejectReason
    ''' reference reach this version. A call through a Form reference gets the plain base result.
    ''' The frm argument is not read.
    ''' </summary>
    Public Shadows Function ShowDialog(ByVal frm) As DialogResult
        Try
            ' After the modal dialog closes, the result is Yes only when the last service response
            ' began with INPUT_OK. It is No when that response failed or when nothing was sent. If
            ' an exception is logged, the function falls through and returns DialogResult.None.
            Dim dr = MyBase.ShowDialog()
            If String.IsNullOrEmpty(_strRejectInputXMLstring) = False Then
                If _strRejectInputXMLstring.Substring(0, 2) = INPUT_OK Then
                    Return DialogResult.Yes
                End If
            End If
            Return DialogResult.No
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
    Private Sub grConRejComment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConRejComment.Click
    End Sub
End Class
