' Loads the profile-change request rows for the transaction, client and firm held in FrmDalvezoPCR
' into a grid, lets the user set each row's status, reason and remark, and saves the rows one at a
' time through a stored procedure. Construction fills the request-type and reason lookups and
' creates RejectionStruct. Load then fills RejectionStruct.RejectionDetail, and the grid's reason
' and status events write edits straight back into that collection. Saving validates the
' collection, calls CallProcedure once per row and keeps the last procedure result in mcProcMsg,
' which the ShowDialog overload reads after the form closes. A wait form shown in the constructor
' stays up until Load finishes, and closing the form re-enables the FrmMenu window.
Option Compare Text

Imports WindowsApplication1.GridValidation
Imports WindowsApplication1.SharedValidationLogic
Imports System.IO
Imports System.Text
Imports CCMService
Imports CCMService.Common
Imports System.Collections.ObjectModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns

''' <summary>
''' This dialog lists the profile-change requests of the transaction currently selected in
''' FrmDalvezoPCR, checks that rejected rows carry a reason, and saves each row through
''' PK_PROFILEUPDATE.sp_RequestAcceptReject.
''' </summary>
Public Class FrmDalvezoRejectReason
    ''' <summary>
    ''' Holds RejectionDetail, the ObservableCollection bound to the grid. The save, validation and
    ''' edit handlers read or write rows through it, and OnRejectionLoad stops early while it is
    ''' Nothing.
    ''' </summary>
    Dim RejectionStruct As RejectionList
    ''' <summary>
    ''' Helper whose AddRow and DeleteRow handle row insertion and deletion in grVwRejComment for
    ''' both the toolbar buttons and the grid keys.
    ''' </summary>
    Private ReqmodBase As UCRequestModuleBase
    ''' <summary>
    ''' Delimiter written after each value in the file that CreateRejFile builds.
    ''' </summary>
    Dim FileSeparator As String = "|"
    Dim mcRejFileName As String = String.Empty
    ''' <summary>
    ''' Raw result string from the most recent CallProcedure call. ShowDialog inspects it after the
    ''' form closes, so it reflects whichever call ran last.
    ''' </summary>
    Dim mcProcMsg As String = String.Empty
    ''' <summary>
    ''' Optional request-type filter. When it is not blank, it is appended unquoted to the detail
    ''' query as a condition on nreqtype.
    ''' </summary>
    Dim mcCurrentAdvReqType As String = String.Empty
    ''' <summary>
    ''' Only "R" matters here. OnRejectionLoad gives every row status "R" when this is "R", and "E"
    ''' for any other value, including empty.
    ''' </summary>
    Dim mcCurrentStatus As String = String.Empty
    Dim loRepositoryItemCheckEdit As New RepositoryItemCheckEdit
    Dim reason As String = ""


    ''' <summary>
    ''' The wait form is shown before the controls are built and stays visible until the Load
    ''' handler hides it. OnInitialise has to run after InitializeComponent because it changes
    ''' repository items created there.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
        OnInitialise()
    End Sub


    ''' <summary>
    ''' Me.New() runs OnInitialise before these fields are set. That order works because both fields
    ''' are first read in the Load handler, when the detail query is built.
    ''' </summary>
    Public Sub New(ByVal poCurrentAdvRequestType As String, poCurrentStatus As String)
        Me.New()
        mcCurrentAdvReqType = poCurrentAdvRequestType
        mcCurrentStatus = poCurrentStatus
    End Sub

    Public Sub New(ByVal poCurrentStatus As String)
        Me.New()
        mcCurrentStatus = poCurrentStatus
    End Sub

    ''' <summary>
    ''' Hands the grid view to FrmSpreadSheet for export. It is reached from the Excel bar button
    ''' and from Ctrl+L.
    ''' </summary>
    Private Sub OnExcel()
        Try
            FrmSpreadSheet.ShowDocument(grVwRejComment, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The request types are pruned and the reasons loaded first, and then RejectionStruct is
    ''' created so that the later Load can fill it. CurrentOperationMode is set through the type
    ''' name, so Edit mode applies to the type, not only to ReqmodBase.
    ''' </summary>
    Private Sub OnInitialise()
        Try
            RemoveRequestType()
            AddRejReason()
            RejectionStruct = New RejectionList()
            ReqmodBase = New UCRequestModuleBase()
            AddHandlers()
            UCRequestModuleBase.CurrentOperationMode = OperationMode.Edit

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the reason lookup to tblReason, sorted by description. The query aliases "Reason Code"
    ''' and "Reason Description" are the names used as ValueMember and DisplayMember, so the two
    ''' must stay in step.
    ''' </summary>
    Private Sub AddRejReason()
        Try
            Dim ldtRejReason As DataTable = Nothing
            Dim llNoneAdded As Boolean = False
            Dim lcSql As String = " Select tblReason.nReasoncode as ""Reason Code"", " & _
                                  "tblReason.cReason as ""Reason Description"" " & _
                                  " From tblReason tblReason Order by tblReason.cReason "
            RepositoryItemCheckedComboBoxEdit1.DataSource = GetDataTable(lcSql)
            RepositoryItemCheckedComboBoxEdit1.ValueMember = "Reason Code"
            RepositoryItemCheckedComboBoxEdit1.DisplayMember = "Reason Description"
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Keeps only the request types flagged "Y" for this transaction in the request-type combo. If
    ''' the query returns no row, the combo keeps all of its items.
    ''' </summary>
    Private Sub RemoveRequestType()
        Try
            Dim llCBFlagdt As DataTable = GetDataTable(GetRejectionDetail_Query(1))
            If llCBFlagdt IsNot Nothing Then
                If llCBFlagdt.Rows.Count > 0 Then
                    Dim lsList As New List(Of String)()

                    For Each dc As DataColumn In llCBFlagdt.Columns
                        ' Each column holds "<flag>,<code>" from query type 1. An empty value
                        ' makes Substring throw, and the rest of the pruning is abandoned through
                        ' CatchOperations.
                        Dim lcvalue As String = llCBFlagdt.Rows(0)(dc).ToString()
                        ' Option Compare Text makes this test case-insensitive. For example, "Y,3"
                        ' adds "3" and "N,5" adds nothing, while the Authorisation column "Y,4,21"
                        ' adds element 1, which is "4".
                        If lcvalue.Substring(0, 1) = "Y" Then
                            lsList.Add(lcvalue.Split(","c)(1))
                        End If
                    Next


                    ' Items to drop are collected into a list first and removed afterwards, so the
                    ' Where query never runs over a collection that is changing. For example, with
                    ' lsList {"1","3"}, an item whose Value is 2 is removed.
                    Dim lsItems = repImgCboReqType.Items.Where(Function(item) (Not lsList.Contains(DirectCast(item, DevExpress.XtraEditors.Controls.ComboBoxItem).Value))).Select(Function(item) item).ToList()
                    For Each item In lsItems
                        repImgCboReqType.Items.Remove(item)
                    Next
                    lsItems = Nothing
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Finds the open form named "FrmMenu" and sets its Enabled flag. The FormClosed handler uses
    ''' this to re-enable that window.
    ''' </summary>
    Private Sub EnableDisable_Parent(pbEnable As Boolean)
        Dim Parent As Form = My.Application.OpenForms("FrmMenu")
        Parent.Enabled = pbEnable
    End Sub

    ''' <summary>
    ''' "Rejectfrm" runs the detail query and binds the rows to this form's grid, while "Callfrm"
    ''' binds the same collection to the grid on frmCallConfirmation. OnSave also calls this with
    ''' "Rejectfrm" to reload the rows and drop unsaved edits.
    ''' </summary>
    Public Sub OnRejectionLoad(str As String)
        Try
            Dim ldtRejectionDetail As Object
            If str = "Rejectfrm" Then
                ldtRejectionDetail = GetDataTable(GetRejectionDetail_Query())
            ElseIf str = "Callfrm" Then
            End If

            Dim llValidRejectionDetail As DataTable = New DataTable()
            Dim loDetailCollection As New ObservableCollection(Of RejectionStruct)
            ' The column names read here must match the aliases in GetRejectionDetail_Query(-1).
            ' The query's Status column is read from the database but never copied into a row.
            For Each llDataRow As DataRow In ldtRejectionDetail.Rows
                Dim lpRejectiondetail = New RejectionStruct()
                lpRejectiondetail.RequestType = CheckForNull(Of String)(llDataRow("RequestType"))
                lpRejectiondetail.RequestTransNo = CheckForNull(Of String)(llDataRow("RequestTransNo"))
                lpRejectiondetail.BranchCode = CheckForNull(Of String)(llDataRow("BranchCode"))
                lpRejectiondetail.ClientCode = CheckForNull(Of String)(llDataRow("ClientCode"))
                lpRejectiondetail.CommonClientNumber = CheckForNull(Of String)(llDataRow("CommonClientNumber"))
                lpRejectiondetail.FirmNumber = CheckForNull(Of String)(llDataRow("FirmNumber"))
                ' Status comes from mcCurrentStatus, not from the row: "R" gives "R", and anything
                ' else, such as "A" or empty, gives "E". Every loaded row therefore starts as "R"
                ' or "E", and ValidateRejGrid requires a reason on such rows.
                lpRejectiondetail.Status = CStr(IIf(mcCurrentStatus = "R", "R", "E"))
                lpRejectiondetail.TransNumber = CheckForNull(Of String)(llDataRow("TransNumber"))
                lpRejectiondetail.RejReason = CheckForNull(Of String)(llDataRow("RejReason"))
                lpRejectiondetail.ErrorInfo = CheckForNull(Of String)(llDataRow("ErrorInfo"))
                lpRejectiondetail.CRejectRemark = CheckForNull(Of String)(llDataRow("CRejectRemark"))
                Dim detail As RejectionStruct = lpRejectiondetail
                loDetailCollection.Add(detail)
            Next

            If Me.RejectionStruct Is Nothing Then Return
            ' Because the collection is replaced rather than cleared, the grid is rebound below to
            ' show the new rows.
            Me.RejectionStruct.RejectionDetail = loDetailCollection
            loDetailCollection = Nothing

            If str = "Rejectfrm" Then
                grVwRejComment.Columns("CRejectRemark").OptionsColumn.AllowEdit = True
                grConRejComment.DataSource = Me.RejectionStruct.RejectionDetail
                If grVwRejComment.RowCount = 0 Then
                    ' An empty result still gets one placeholder row with RequestType -1 and an
                    ' empty reason, so the grid shows a row to edit instead of none.
                    Me.RejectionStruct.RejectionDetail.Add(New RejectionStruct() With {.RequestType = -1, .RejReason = String.Empty})
                End If
            ElseIf str = "Callfrm" Then

                frmCallConfirmation.grConCallConfirmation.DataSource = Me.RejectionStruct.RejectionDetail
                If frmCallConfirmation.grvwCallconfirmation.RowCount = 0 Then

                    Me.RejectionStruct.RejectionDetail.Add(New RejectionStruct() With {.RequestType = -1, .RejReason = String.Empty})
                End If

            End If

            ' ldtRejectionDetail is typed Object, so Dispose is resolved at run time.
            If Not ldtRejectionDetail Is Nothing Then
                ldtRejectionDetail.Dispose()
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a "|"-delimited file holding the request type and reason of each row, writes it under
    ''' gcLocalOutPutFolder and sends it with Ftp_Transfer. It returns True at once when there is no
    ''' collection, and False when building, writing or transferring fails.
    ''' </summary>
    Private Function CreateRejFile() As Boolean
        Try
            If Me.RejectionStruct.RejectionDetail Is Nothing Then
                Return True
            End If

            WaitForm.Instance.SetLoadingMsg = "Creating File..."

            Dim loFileContent As StringBuilder = New StringBuilder()

            Try
                For Each rejComment As RejectionStruct In Me.RejectionStruct.RejectionDetail
                    ' For example, a row with RequestType "3" and reason "Wrong PAN" gives the
                    ' line "3|Wrong PAN|". After all rows, a final line holding only "|" is added.
                    loFileContent.Append(rejComment.RequestType + FileSeparator)
                    loFileContent.Append(rejComment.RejReason + FileSeparator)
                    loFileContent.Append(vbNewLine)
                Next
                loFileContent.AppendLine(FileSeparator)
            Catch ex As Exception
                CatchOperations(ex, Me)
                Logger.WriteLog(LogCategory.Errors, "CreateRejFile->String.Append")
                Return False
            End Try


            ' A GUID with its dashes removed gives 32 hex digits, which keeps each file name
            ' distinct: "RejectionFile" followed by those 32 characters and ".csv".
            mcRejFileName = String.Format("RejectionFile{0}", Guid.NewGuid().ToString().Replace("-", "")) + ".csv"

            Dim lcFilePath As String = gcLocalOutPutFolder + "\" + mcRejFileName


            Try
                Using sw As StreamWriter = New StreamWriter(lcFilePath)
                    sw.Write(loFileContent.ToString())
                End Using
            Catch ex As Exception
                CatchOperations(ex, Me)
                Logger.WriteLog(LogCategory.Errors, "CreateRejFile->FileWrite")
                Return False
            End Try

            WaitForm.Instance.SetLoadingMsg = "Transferring File..."

            ' When the transfer fails, the wait form is hidden before the message box appears. On
            ' success it is left showing "Saving..." for the caller to hide.
            If Not Ftp_Transfer(lcFilePath, Nothing, Nothing, Nothing, -1, Nothing) Then

                WaitForm.Instance("Loading...", Nothing) = False
                ZensatroShowMessage("Unable to transfer Rejection File.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            End If

            WaitForm.Instance.SetLoadingMsg = "Saving..."

            Return True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Returns the directory_name of the CMOUTPUT directory owned by SYS. Given the filter, that is
    ''' either "CMOUTPUT" or an empty string when no such row exists.
    ''' </summary>
    Private Function GetOutputPath() As String
        Try
            Dim logdt As DataTable = GetDataTable("select directory_name as VALUE from dba_directories where dba_directories.directory_name='CMOUTPUT' and owner='SYS'")
            If Not logdt Is Nothing Then
                If logdt.Rows.Count > 0 Then
                    Dim lcReturnValue As String = CheckForNull(Of String)(logdt.Rows(0)(0))
                    Return lcReturnValue
                End If
            End If
            Return String.Empty
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Pre-delete check for the Delete button. It sends status "D" with the focused row's request
    ''' type and returns True only when the procedure answers with "99". A blank request type makes
    ''' CInt throw, and the function then ends with False.
    ''' </summary>
    Private Function BeforeDelete() As Boolean
        Try
            Dim lcMsg As String = String.Empty
            Dim lcReqfieldVal = (grVwRejComment.GetRowCellValue(grVwRejComment.FocusedRowHandle, colRequestType))
            If (Not CallProcedure(lcMsg, "D", CInt(lcReqfieldVal))) Then Return False

            Return True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function


    ''' <summary>
    ''' Runs the accept/reject procedure for one request type and stores the raw result in
    ''' mcProcMsg. A result beginning with "99" counts as success. An exception, including one from
    ''' a result shorter than two characters, ends the function with False.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String, pcUAC As String, Optional pnRequestType As Integer = (-1), Optional pRejectReason As String = Nothing, Optional icCallconfirm As String = Nothing, Optional pRejectremark As String = Nothing) As Boolean
        Try
            Dim lcRejectReason As String = String.Empty
            If pRejectReason IsNot Nothing Then lcRejectReason = pRejectReason
            ' Each entry is a single string whose fields are separated by "¥", with the value
            ' appended last. An omitted optional value concatenates as nothing after the final
            ' separator.
            Dim parray As New ArrayList()
            With parray
                .Add("oresult¥O¥C¥")
                .Add("icStatus¥I¥C¥" & pcUAC)
                ' The transaction, client, firm and branch always come from the shared
                ' FrmDalvezoPCR state, never from the row. Only request type, status, reason and
                ' remark vary between rows.
                .Add("intrannumber¥I¥N¥" & FrmDalvezoPCR.CurrentTransNumber)
                .Add("incommonclientnumber¥I¥N¥" & FrmDalvezoPCR.CurrentCommonClientNumber)
                .Add("icfirmnumber¥I¥C¥" & FrmDalvezoPCR.CurrentFirmNumber)
                .Add("icBranchCode¥I¥C¥" & FrmDalvezoPCR.CurrentBranchCode)
                .Add("inRequestType¥I¥N¥" & pnRequestType)
                .Add("icRejectionReason¥I¥C¥" & pRejectReason)
                .Add("icCallconfirm¥I¥C¥" & icCallconfirm)
                .Add("icusername¥I¥C¥" & gcUserId)
                .Add("icrejectremark¥I¥C¥" & pRejectremark)
            End With

            mcProcMsg = LD_ExecProcedure("zensatro.PK_PROFILEUPDATE.sp_RequestAcceptReject", parray, gcUserId, gcUserPass, gcDataString(0), 1)

            Dim lsProcMsg() As String = Split(mcProcMsg, "~")
            ' Any result that does not start with "99" counts as failure. The full text goes to
            ' the log, and the user sees only a generic message.
            If Not mcProcMsg.Substring(0, 2) = "99" Then
                Logger.WriteLog(LogCategory.General, mcProcMsg)
                ZensatroShowMessage("Error occured. Please see log for error detail. ", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            Else
                ' The leading "99" and every "~" are stripped. For example, "99~Saved" becomes
                ' "Saved", and "99~Row 199 saved" becomes "Row 199 saved".
                lcReturnMsg = mcProcMsg.ToString().Substring(2).Replace("~", "").Trim()
            End If
            Return True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Validates, asks for confirmation, then saves each row in collection order. It returns True
    ''' only when pbShowMsg is False and every row saved. With pbShowMsg True, the form closes and
    ''' the function ends without Return, which yields False.
    ''' </summary>
    Private Function OnSave(Optional pbShowMsg As Boolean = True) As Boolean
        Try
            ' Exit Function here returns False, the Boolean default.
            If Not ValidateRejGrid(True) Then Exit Function

            Dim llResult As Object = Nothing
            If pbShowMsg Then
                llResult = ZensatroShowMessage(" Do You Want To Save ?  ", Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, Me)
            Else
                llResult = DialogResult.Yes
            End If

            ' Yes falls through to the save loop. No reloads the rows from the database and drops
            ' the edits.
            If llResult = DialogResult.Yes Then

            ElseIf llResult = DialogResult.No Then
                OnRejectionLoad("Rejectfrm")
                Return False
            ElseIf llResult = DialogResult.Cancel Then
                Return False
            End If

            WaitForm.Instance("Saving...", Me) = True
            ' Rows are sent one at a time, and the loop stops at the first failure. Rows before it
            ' have already been sent, and nothing here undoes them. Each row's Status is passed as
            ' the procedure's status argument.
            For Each rejEntry As RejectionStruct In Me.RejectionStruct.RejectionDetail
                Dim lcMsg As String = String.Empty
                If Not CallProcedure(lcMsg, rejEntry.Status, CInt(rejEntry.RequestType), rejEntry.RejReason, "", rejEntry.CRejectRemark) Then
                    WaitForm.Instance("Loading...", Nothing) = False
                    Return False
                Else
                    ' ErrorInfo receives the procedure's trimmed message for that row, so the grid
                    ' shows the outcome of each row.
                    rejEntry.ErrorInfo = lcMsg
                End If
            Next

            WaitForm.Instance("Loading...", Nothing) = False
            ZensatroShowMessage(" Data saved successfully. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            If Not IsDBNull(pbShowMsg) Then
                If Not pbShowMsg Then Return True
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Null VAlues Found")
            End If
            Me.Close()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function

    Private Sub RepositoryItemCheckedComboBoxEdit1_CloseUp(sender As Object, e As EventArgs)
        Dim checkedComboBox As String = RepositoryItemCheckedComboBoxEdit1.GetCheckedItems()
    End Sub


    ''' <summary>
    ''' Attaches the CloseUp handler at run time instead of through a Handles clause. OnInitialise
    ''' calls this once, so the handler is attached once.
    ''' </summary>
    Private Sub AddHandlers()
        AddHandler RepositoryItemCheckedComboBoxEdit1.CloseUp, AddressOf RepositoryItemCheckedComboBoxEdit1_CloseUp
    End Sub

    ''' <summary>
    ''' Returns the SQL as text built from FrmDalvezoPCR's current values. Quotes in the firm number
    ''' and client code are doubled so that values containing apostrophes still form valid literals.
    ''' Any other queryType returns an empty string.
    ''' </summary>
    Private Function GetRejectionDetail_Query(Optional queryType As Integer = -1)
        Try
            '------------------------------------------------------------------------------------
            '1. queryType = -1. Rejection grid list of particular request Code using trannumber
            '------------------------------------------------------------------------------------
            '2. queryType = 1. List of possible reject using trannumber
            '------------------------------------------------------------------------------------

            Dim lcReturnSql As String = String.Empty

            If queryType = -1 Then
                lcReturnSql = " select nreqtranno                    as ""RequestTransNo"", " & _
                              "       ntrannumber                   as ""TransNumber"", " & _
                              "       cfirmnumber                   as ""FirmNumber"", " & _
                              "       tblclmast.cclientcode         as ""ClientCode"", " & _
                              "       tblclmast.ncommonclientnumber as ""CommonClientNumber"", " & _
                              "       nreqtype                      as ""RequestType"", " & _
                              "       cstatusflag                   as ""Status"", " & _
                              "       cbranchcode                   as ""BranchCode"", " & _
                              "       crejectionreason              as ""RejReason"" ," & _
                              "       ' '                           as  ""ErrorInfo"" ," & _
                              "       crejectremark                           as  ""CRejectRemark"" " & _
                              "  from tblclupdaterequest " & _
                              "  inner join tblclmast on tblclmast.ncommonclientnumber = " & _
                              "                         tblclupdaterequest.ncommonclientnumber " & _
                              "  where ntrannumber = " + CStr(FrmDalvezoPCR.CurrentTransNumber) & _
                              "  and cfirmnumber = '" & Replace(FrmDalvezoPCR.CurrentFirmNumber, "'", "''") & "' " & _
                              " and tblclmast.ncommonclientnumber = " & FrmDalvezoPCR.CurrentCommonClientNumber &
                              "  and trim(cclientcode) = '" & Replace(FrmDalvezoPCR.CurrentClientCode, "'", "''") & "'"

                ' For example, mcCurrentAdvReqType "3" appends a condition of nreqtype = 3, which
                ' limits the grid to that request type.
                If Not String.IsNullOrEmpty(mcCurrentAdvReqType.Trim) Then
                    lcReturnSql = lcReturnSql & " and nreqtype =  " & mcCurrentAdvReqType
                End If

            ElseIf queryType = 1 Then
                ' Each column yields "<flag>,<code>"; for example, a bank flag of "Y" gives "Y,1".
                ' RemoveRequestType keeps a code when its flag starts with "Y", so these codes
                ' must match the Value of the items in repImgCboReqType.
                lcReturnSql = " select cldetail.cbankflag ||','||1           as ""Bank Request"", " & _
                              "       cldetail.cdpflag  ||','||2            as ""Dp Request"", " & _
                              "       cldetail.caddressflag  ||','||3       as ""Address Request"", " & _
                              "       cldetail.ccontactflag  ||','||4       as ""Contact Request"", " & _
                              "       cldetail.cpoaflag  ||','||5           as ""Poa Request"", " & _
                              "       cldetail.cthirdpartyflag  ||','||6    as ""ThirdParty Request"", " & _
                              "       cldetail.ctradeacclosureflag ||','||7 as ""Trade AC Closure Request"", " & _
                              "       cldetail.cdematacclosureflag ||','||18 as ""Demat AC Closure Request"", " & _
                              "       cldetail.csegmentflag  ||','||8       as ""Segment Request"", " & _
                              "       cldetail.cdormantflag ||','||9        as ""Dormant Ac Activate Request"", " & _
                              "       cldetail.cexposureschemeflag ||','||10 as ""Exposure  Request"", " & _
                              "       cldetail.csmsflag  ||','||11           as ""Sms Request"", " & _
                              "       cldetail.cnominationflag  ||','||12    as ""Nominee Request"", " & _
                              "       cldetail.csignatureflag ||','||13      as ""Signature Request"", " & _
                              "       cldetail.cpanflag  ||','||17           as ""Pan Request"", " & _
                              "       cldetail.cecontractflag  ||','||14     as ""E-Contract Request"", " & _
                              "       cldetail.cnamechangeflag  ||','||15    as ""Name Request"", " & _
                              "       cldetail.conlinedietflag  ||','||16    as ""Online Diet Request"", " & _
                              "       cldetail.CIDPROOFFLAG  ||','||19       as ""Id Proof Request"", " & _
                              "       cldetail.cdpnominationflag  ||','||20  as ""DP Nominee Request"", " & _
                              "       cldetail.cauthorisationchangeflag  ||','||4||','||21  as ""Authorisation Request"" " & _
                              "  from tblclupdate cldetail " & _
                              " inner join tblclmast clmain on clmain.ncommonclientnumber = " & _
                              "                                cldetail.ncommonclientnumber " & _
                              " where 1 = 1" & _
                              " and clmain.ncommonclientnumber = " & FrmDalvezoPCR.CurrentCommonClientNumber &
                              " and cldetail.cfirmnumber = '" & Replace(FrmDalvezoPCR.CurrentFirmNumber, "'", "''") &
                              "' and cldetail.ntrannumber = " & FrmDalvezoPCR.CurrentTransNumber
            End If
            Return lcReturnSql
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' With pbOnSave, an empty grid fails. Every row is then checked, and the first row with status
    ''' "R" or "E" and a reason that is blank after Trim fails, with a tooltip on its reason cell.
    ''' pbShowMsg False suppresses only the messages, and a grid with no DataSource passes.
    ''' </summary>
    Private Function ValidateRejGrid(Optional pbOnSave As Boolean = False, Optional pbShowMsg As Boolean = True) As Boolean
        Try
            If Not grVwRejComment.DataSource Is Nothing Then
                If pbOnSave Then
                    If grVwRejComment.RowCount = 0 Then
                        If pbShowMsg Then ZensatroShowMessage("No Rejection Reason specified. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                        Return False
                    End If
                End If

                ' Rows are read from the bound collection by position, from 0 to RowCount - 1. A
                ' reason of Nothing makes Trim throw, and the function then ends with False.
                For lnRowCounter As Integer = 0 To grVwRejComment.RowCount - 1
                    ' Option Compare Text lets "r" and "e" match here as well.
                    If ((TryCast((TryCast(grVwRejComment.DataSource, IEnumerable)(lnRowCounter)), RejectionStruct)).Status = "R" Or (TryCast((TryCast(grVwRejComment.DataSource, IEnumerable)(lnRowCounter)), RejectionStruct)).Status = "E") AndAlso String.IsNullOrEmpty(((TryCast((TryCast(grVwRejComment.DataSource, IEnumerable)(lnRowCounter)), RejectionStruct)).RejReason.Trim())) Then
                        If pbShowMsg Then moCcmTooltip.ShowToolTip("Rejection reason cannot be left blank.",
                                                                    grVwRejComment,
                                                                    lnRowCounter, colRejReason, Drawing.SystemIcons.Information.ToBitmap())
                        Return False
                    End If
                Next
            End If
            Return True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Refreshing and moving the focus to the first cell before OnSave takes the focus off any cell
    ''' still being edited, so validation reads the rows after that edit.
    ''' </summary>
    Private Sub barbutSave_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbutSave.ItemClick
        Try
            grVwRejComment.RefreshData()
            grVwRejComment.FocusedColumn = grVwRejComment.VisibleColumns(0)
            grVwRejComment.FocusedRowHandle = 0
            OnSave()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmDalvezoRejectReason_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Esc or Ctrl+E closes the form, Ctrl+S saves with confirmation and Ctrl+L exports. Ctrl+A and
    ''' Ctrl+D do nothing here.
    ''' </summary>
    Private Sub FrmDalvezoRejectReason_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try

            If e.KeyCode = Keys.Escape Then
                Me.Close()
            ElseIf e.Control And e.KeyCode = Keys.S Then
                OnSave()
            ElseIf e.Control And e.KeyCode = Keys.L Then
                OnExcel()
            ElseIf e.Control And e.KeyCode = Keys.E Then
                Me.Close()
            ElseIf e.Control And e.KeyCode = Keys.A Then

            ElseIf e.Control And e.KeyCode = Keys.D Then

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmDalvezoRejectReason_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub

    ''' <summary>
    ''' Re-enables the FrmMenu window however the form closes: Esc, Exit, Ctrl+E or after a save.
    ''' </summary>
    Private Sub FrmDalvezoRejectReason_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        EnableDisable_Parent(True)
    End Sub

    Private Sub barbut_Excel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbut_Excel.ItemClick
        OnExcel()
    End Sub

    ''' <summary>
    ''' The rows are loaded before the wait form from the constructor is hidden.
    ''' </summary>
    Private Sub FrmDalvezoRejectReason_Load(sender As Object, e As EventArgs) Handles Me.Load
        OnRejectionLoad("Rejectfrm")
        WaitForm.Instance("Loading...", Nothing) = False

    End Sub

    Private Sub barbut_Exit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbut_Exit.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Passes ValidateRejGrid(False) as the validation callback. That skips the empty-grid check
    ''' but still requires a reason on "R" and "E" rows.
    ''' </summary>
    Private Sub barbut_AddRw_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbut_AddRw.ItemClick
        Try
            ReqmodBase.AddRow(grVwRejComment, Nothing, False, False, False, Nothing, Nothing, Nothing, True, Function() ValidateRejGrid(False))

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Passes BeforeDelete as the pre-delete callback, which ties each delete from this button to a
    ''' "D" procedure call.
    ''' </summary>
    Private Sub barbut_DelRw_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbut_DelRw.ItemClick
        Try
            ReqmodBase.DeleteRow(grVwRejComment, Nothing, False, False, False, True, AddressOf BeforeDelete)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Every grid key is passed to both AddRow and DeleteRow. DeleteRow receives Nothing here,
    ''' where the Delete button passes BeforeDelete.
    ''' </summary>
    Private Sub grConRejComment_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles grConRejComment.ProcessGridKey
        Try
            If ReqmodBase Is Nothing Then Exit Sub
            ReqmodBase.AddRow(grVwRejComment, e, False, False, False, Nothing, Nothing, Nothing, True, Function() ValidateRejGrid(False))
            ReqmodBase.DeleteRow(grVwRejComment, e, False, False, False, True, Nothing)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' A right-click on a bound grid focuses the grid and opens popMnu_Rejection at the click's
    ''' screen position.
    ''' </summary>
    Private Sub grConRejComment_MouseClick(sender As Object, e As MouseEventArgs) Handles grConRejComment.MouseClick
        Try
            If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
            If TryCast(sender, DevExpress.XtraGrid.GridControl).DataSource Is Nothing Then Exit Sub

            TryCast(sender, DevExpress.XtraGrid.GridControl).Focus()
            Dim lopt As Object = (sender.PointToScreen(New Point(e.X, e.Y)))
            popMnu_Rejection.ShowPopup(If(lopt Is Nothing, New Point(), CType(lopt, Point)))
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Space opens the memo editor's popup, and other keys are left alone. A sender that is not a
    ''' MemoExEdit makes TryCast return Nothing, and the call that follows throws into
    ''' CatchOperations.
    ''' </summary>
    Private Sub rep_KeyDown(sender As Object, e As KeyEventArgs) Handles rep.KeyDown
        Try
            If Not e.KeyCode.Equals(Keys.Space) Then
                Exit Sub
            End If
            Dim lbmemoEditorControl As DevExpress.XtraEditors.MemoExEdit = TryCast(sender, DevExpress.XtraEditors.MemoExEdit)
            lbmemoEditorControl.ShowPopup()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Reason edits are allowed only on rows whose status is "R" or "E"; edits on other rows are
    ''' cancelled with a tooltip. Accepted values are written straight into the collection through
    ''' GetDataSourceRowIndex, so the matching item is updated even when grid order and collection
    ''' order differ.
    ''' </summary>
    Private Sub reptxtRejReason_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles reptxtRejReason.EditValueChanging
        Try
            If grVwRejComment.FocusedRowHandle < 0 Then Return

            If (TryCast(grVwRejComment.GetRowCellValue(grVwRejComment.FocusedRowHandle, colStatus), Object)).ToString() <> "R" AndAlso (TryCast(grVwRejComment.GetRowCellValue(grVwRejComment.FocusedRowHandle, colStatus), Object)).ToString() <> "E" Then
                e.Cancel = True
                moCcmTooltip.ShowToolTip("Only Rejection request can have reason.",
                                                                    grVwRejComment,
                                                                    grVwRejComment.FocusedRowHandle, colRejReason, Nothing)
                Return
            End If

            RejectionStruct.RejectionDetail(grVwRejComment.GetDataSourceRowIndex(grVwRejComment.FocusedRowHandle)).RejReason = e.NewValue
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Only the reason, status, error info and remark columns can open an editor, which makes every
    ''' other column read-only.
    ''' </summary>
    Private Sub grVwRejComment_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grVwRejComment.ShowingEditor
        Try
            If Not grVwRejComment.FocusedColumn.Equals(colRejReason) AndAlso Not _
                grVwRejComment.FocusedColumn.Equals(colStatus) AndAlso Not _
                grVwRejComment.FocusedColumn.Equals(colErrorInfo) AndAlso Not _
                grVwRejComment.FocusedColumn.Equals(colRejectRemark) Then
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The new status is written into the collection. "A" returns at once without further checks,
    ''' and "D" is always cancelled with a tooltip. Any value other than "R" or "E" clears the
    ''' reason, and the remaining values go to RequestStepLogic.ValidateOnChangeStatus. An Item1 of
    ''' False from that call cancels the edit and shows Item2.
    ''' </summary>
    Private Sub repImgCboStatus_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles repImgCboStatus.EditValueChanging
        Try
            If grVwRejComment.FocusedRowHandle < 0 Then Exit Sub

            RejectionStruct.RejectionDetail(grVwRejComment.GetDataSourceRowIndex(grVwRejComment.FocusedRowHandle)).Status = e.NewValue

            If e.NewValue = "A" Then
                Exit Sub
            ElseIf e.NewValue = "D" Then
                e.Cancel = True
                moCcmTooltip.ShowToolTip("Dispatch of Physical Document will happen at Branch.",
                                         grVwRejComment,
                                         grVwRejComment.FocusedRowHandle, colStatus, Nothing)
                Exit Sub
            End If

            If e.NewValue <> "R" And e.NewValue <> "E" Then
                RejectionStruct.RejectionDetail(grVwRejComment.GetDataSourceRowIndex(grVwRejComment.FocusedRowHandle)).RejReason = String.Empty
            End If


            Dim loajsonLogic As RequestStepLogic = New RequestStepLogic()
            Dim lcResult As Tuple(Of Boolean, String) = loajsonLogic.ValidateOnChangeStatus(e.NewValue, e.OldValue, "")
            If Not lcResult.Item1 Then
                e.Cancel = True
                moCcmTooltip.ShowToolTip(lcResult.Item2,
                                         grVwRejComment,
                                         grVwRejComment.FocusedRowHandle, colStatus, Nothing)
            End If
            loajsonLogic = Nothing

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the form modally, then maps mcProcMsg to a result: empty gives No, a "99" prefix gives
    ''' Yes and anything else gives No. A message shorter than two characters throws, and the
    ''' function returns the default DialogResult.None.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal frm As Object) As System.Windows.Forms.DialogResult
        Try
            MyBase.ShowDialog()

            If String.IsNullOrEmpty(mcProcMsg) Then Return DialogResult.No

            If (mcProcMsg.Substring(0, 2) = "99") Then
                Return DialogResult.Yes
            End If

            Return DialogResult.No
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function

    Private Sub grConRejComment_Click(sender As Object, e As EventArgs) Handles grConRejComment.Click

    End Sub
End Class
