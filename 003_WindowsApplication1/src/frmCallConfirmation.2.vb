' Shows the call-confirmation rows for the transaction, client and firm held on FrmDalvezoPCR, and
' saves the first row's status, call attempts and remarks through a stored procedure. Load builds
' the query through getConfirmationDetailQyery, which leaves it in lcSql, then binds the grid and
' attaches the check and combo editors. Save runs OnSave, which reads grid row 0, packs the
' attempts and remarks into one comma-joined string and passes it to CallProcedure. The query's
' decoded values ('1'/'0', 'Call Confirm'/'Call Reject'/'Pending') are the same values OnSave
' tests, so the two must change together. Text comparison makes these string tests
' case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors.Repository
Public Class frmCallConfirmation
    ''' <summary>
    ''' Request-type filter applied by getConfirmationDetailQyery; if it is non-empty it must be
    ''' numeric text, because it goes through CLng.
    ''' </summary>
    Private mcCurrentAdvReqType As String = String.Empty
    Private mcCurrentStatus As String = String.Empty
    ''' <summary>
    ''' Written by getConfirmationDetailQyery and read by the Load handler, so the builder must run
    ''' before GetDataTable.
    ''' </summary>
    Private lcSql As String = String.Empty
    Private RejectionStruct As New RejectionList

    ''' <summary>
    ''' Raw reply of the last procedure call; a leading "99" marks success.
    ''' </summary>
    Private mcProcMsg As String = String.Empty
    Dim loRepositoryItemCheckEdit As New RepositoryItemCheckEdit
    Dim loRepositoryItemComboBox As New RepositoryItemComboBox

    Public Sub New()

        ' The wait form is raised before InitializeComponent builds the controls; OnSave clears it
        ' with a Nothing owner.
        WaitForm.Instance.Loading("Loading...", Me) = True
        InitializeComponent()
    End Sub
    Public Sub New(ByVal poCurrentAdvRequestType As String)
        ' Chains to the parameterless constructor so the wait form and the controls exist before
        ' the filter is stored.
        Me.New()
        mcCurrentAdvReqType = poCurrentAdvRequestType
    End Sub
    ''' <summary>
    ''' With pbShowMsg False the prompt is skipped, Yes is assumed and True is returned on success
    ''' instead of closing the form.
    ''' </summary>
    Private Function OnSave(Optional ByVal pbShowMsg As Boolean = True) As Boolean
        Try
            Dim Result As Object

            '----- Confirmation messgae on save ---------------------------  
            Result = Nothing
            If pbShowMsg = True Then
                Result = generalmodule.ZensatroShowMessage(" Do You Want To Save ?  ", Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Else
                Result = Windows.Forms.DialogResult.Yes
            End If

            ' Yes falls through to the save; No opens the rejection-reason form and returns False
            ' without saving.
            If Result = Windows.Forms.DialogResult.Yes Then
            ElseIf Result = Windows.Forms.DialogResult.No Then
                WindowsApplication1.FrmDalvezoRejectReason.OnRejectionLoad("Callfrm")
                Return False

            ElseIf Result = Windows.Forms.DialogResult.Cancel Then
                Return False
            End If
            WaitForm.Instance.Loading("Saving...", Me) = True

            Dim lcReturnMsg As String = String.Empty
            Dim lcCallstatus As String = String.Empty
            Dim pnRequestType As Integer
            ' Only grid row 0 is saved. The labels map back to the C, F and P codes that the
            ' query's decode turned into text; any other value stops the save.
            If grvwCallconfirmation.GetRowCellValue(0, "Status").ToString = "Call Confirm" Then
                lcCallstatus = "C"
            ElseIf grvwCallconfirmation.GetRowCellValue(0, "Status").ToString = "Call Reject" Then
                lcCallstatus = "F"
            ElseIf grvwCallconfirmation.GetRowCellValue(0, "Status").ToString = "Pending" Then
                lcCallstatus = "P"
            Else
                WaitForm.Instance.Loading("Loading...", Nothing) = False
                ZensatroShowMessage(" Please select the status")
                Return False
            End If

            ' RequestNo is the hidden nreqtype column, passed as the procedure's request type.
            pnRequestType = grvwCallconfirmation.GetRowCellValue(0, "RequestNo")
            Dim lcAttempt1, lcAttempt2, lcAttempt3, lcAttempt4 As String
            lcAttempt1 = "N"
            lcAttempt2 = "N"
            lcAttempt3 = "N"
            lcAttempt4 = "N"
            ' "1" is the ValueChecked string set on the check editor in Load, so a ticked box
            ' becomes "Y".
            If grvwCallconfirmation.GetRowCellValue(0, "Attempt 1") = "1" Then
                lcAttempt1 = "Y"
            End If
            If grvwCallconfirmation.GetRowCellValue(0, "Attempt 2") = "1" Then
                lcAttempt2 = "Y"
            End If
            If grvwCallconfirmation.GetRowCellValue(0, "Attempt 3") = "1" Then
                lcAttempt3 = "Y"
            End If
            If grvwCallconfirmation.GetRowCellValue(0, "Attempt 4") = "1" Then
                lcAttempt4 = "Y"
            End If
            Dim lcRemark1, lcRemark2, lcRemark3, lcRemark4 As String
            Dim lcFinalRemark As String
            lcRemark1 = " "
            lcRemark2 = " "
            lcRemark3 = " "
            lcRemark4 = " "
            lcFinalRemark = " "
            lcRemark1 = grvwCallconfirmation.GetRowCellValue(0, "Remark 1").ToString
            lcRemark2 = grvwCallconfirmation.GetRowCellValue(0, "Remark 2").ToString
            lcRemark3 = grvwCallconfirmation.GetRowCellValue(0, "Remark 3").ToString
            lcRemark4 = grvwCallconfirmation.GetRowCellValue(0, "Remark 4").ToString
            lcFinalRemark = grvwCallconfirmation.GetRowCellValue(0, "Final Remark").ToString

            Dim lcStringScore As String
            lcStringScore = ""
            ' Empty remarks become a single space so every field keeps its place. For example,
            ' attempt 1 ticked with remark "ok" and nothing else gives "Y,ok,N, ,N, ,N, , ".
            lcStringScore = lcAttempt1 & "," & IIf(lcRemark1 = "", " ", lcRemark1) & "," & lcAttempt2 & "," & IIf(lcRemark2 = "", " ", lcRemark2) & "," & lcAttempt3 & "," & IIf(lcRemark3 = "", " ", lcRemark3) & "," & lcAttempt4 & "," & IIf(lcRemark4 = "", " ", lcRemark4) & "," & IIf(lcFinalRemark = "", " ", lcFinalRemark)
            ' The rejection reason is left out, so only the status and the score string change
            ' here.
            If Not CallProcedure(lcReturnMsg, lcCallstatus, pnRequestType, , lcStringScore) Then
                WaitForm.Instance.Loading("Loading...", Nothing) = False
                Return False
            Else
                WaitForm.Instance.Loading("Loading...", Nothing) = False
                generalmodule.ZensatroShowMessage(" Data saved successfully. ")
                If pbShowMsg = False Then
                    Return True
                End If
                Me.Close()
            End If

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Function

    Private Function CallProcedure(ByRef lcReturnMsg As String, ByVal pcUAC As String, ByRef pnRequestType As Integer, Optional ByVal pRejectReason As String = Nothing, Optional ByVal icCallconfirm As String = Nothing) As Boolean
        Dim lcRejectionReason As String = String.Empty

        If Not pRejectReason Is Nothing Then
            lcRejectionReason = pRejectReason
        End If
        Try
            Dim pcArgList As ArrayList
            Dim arRes() As String

            pcArgList = New ArrayList
            With pcArgList
                .Add("oresult¥O¥C¥")
                .Add("icStatus¥I¥C¥" + pcUAC)
                ' The transaction, client, firm and branch come from the shared values on
                ' FrmDalvezoPCR, the same ones the query filters on.
                .Add("intrannumber¥I¥N¥" & FrmDalvezoPCR.CurrentTransNumber)
                .Add("incommonclientnumber¥I¥N¥" & FrmDalvezoPCR.CurrentCommonClientNumber)
                .Add("icfirmnumber¥I¥C¥" + FrmDalvezoPCR.CurrentFirmNumber)
                .Add("icBranchCode¥I¥C¥" + FrmDalvezoPCR.CurrentBranchCode)
                .Add("inRequestType¥I¥N¥" & pnRequestType)
                ' pRejectReason is used directly; when it is Nothing, string concatenation gives
                ' an empty value.
                .Add("icRejectionReason¥I¥C¥" + pRejectReason)
                .Add("icCallconfirm¥I¥C¥" + icCallconfirm)
                .Add("icusername¥I¥C¥" + generalmodule.gcUserId)
            End With

            ' The reply is a "~"-delimited string whose first two characters are a status code.
            mcProcMsg = LD_ExecProcedure("zensatro.PK_PROFILEUPDATE.sp_RequestAcceptReject", pcArgList, gcUserId, gcUserPass, generalmodule.gcDataString(0), 1)
            arRes = Split(mcProcMsg, "~")
            ' A reply shorter than two characters makes Substring throw, which lands in the Catch
            ' and ends the function with its default False.
            If mcProcMsg.Substring(0, 2) <> "99" Then
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, mcProcMsg)
                generalmodule.ZensatroShowMessage("Error occured. Please see log for error detail. ", Text)
                Return False
            Else
                ' On success, the code is dropped, the "~" separators are removed and the rest is
                ' handed back through lcReturnMsg.
                lcReturnMsg = mcProcMsg.ToString.Substring(2).Replace("~", "").Trim()
                Return True
            End If

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Stores the SQL in lcSql and also returns it. The quoted aliases become the grid column names
    ''' that Load and OnSave refer to.
    ''' </summary>
    Function getConfirmationDetailQyery(Optional ByVal bool As Boolean = False)
        Try
            ' Firm number and client code are quoted with doubled apostrophes; the transaction and
            ' common client numbers are concatenated unquoted as numbers.
            lcSql = " select nreqtranno                    as ""RequestTransNo"",        " & _
                     "ntrannumber                   as ""TransNumber"",        " & _
                     "tblclmast.cclientcode         as ""ClientCode"",        " & _
                     "cfirmnumber                   as ""FirmNumber"",        " & _
                     "tblclmast.ncommonclientnumber as ""CommonClientNumber"",        " & _
                     "nreqtype                        as ""RequestNo"" ,        " & _
                     "CREQUESTDESC                      as ""RequestType"",       " & _
                     "decode(tblclupdaterequest.ccallconfirm,'C','Call Confirm','F','Call Reject','Pending') as ""Status"",        " & _
                     "cbranchcode                   as ""BranchCode""," & _
                     "        decode(cattempt1,'N','0','Y','1','0') as  ""Attempt 1"" ,       " & _
                     "cremark1                           as ""Remark 1"" ,       " & _
                     "decode(cattempt2,'N','0','Y','1','0') as  ""Attempt 2"" ,       " & _
                     "cremark2                          as ""Remark 2"" ,       " & _
                     "decode(cattempt3,'N','0','Y','1','0') as  ""Attempt 3"" ,       " & _
                     "cremark3                           as ""Remark 3""," & _
                     "        decode(cattempt4,'N','0','Y','1','0') as  ""Attempt 4"" ,       " & _
                     "cremark4                           as ""Remark 4"" ,       " & _
                     "tblclupdaterequest.cfinalremark    as ""Final Remark""   " & _
                     "from tblclupdaterequest   " & _
                     "inner join tblclmast on tblclmast.ncommonclientnumber = " & _
                     "                         tblclupdaterequest.ncommonclientnumber  " & _
                     "inner join tblclrequestdesc on tblclupdaterequest.nreqtype = tblclrequestdesc.NREQUESTNO   " & _
                     "where ntrannumber = " & FrmDalvezoPCR.CurrentTransNumber & "  and cfirmnumber = '" & Replace(FrmDalvezoPCR.CurrentFirmNumber, "'", "''") & "'  " & _
                     "and tblclmast.ncommonclientnumber = " & FrmDalvezoPCR.CurrentCommonClientNumber & "  and trim(cclientcode) = '" & Replace(FrmDalvezoPCR.CurrentClientCode, "'", "''") & "' "

            ' True limits rows to request types flagged cconfirm = 'Y'.
            If bool Then
                lcSql = lcSql & " and tblclrequestdesc.cconfirm = 'Y' "
            End If
            If Not String.IsNullOrEmpty(mcCurrentAdvReqType.Trim) Then
                ' CLng throws on non-numeric text, which goes to CatchOperations after lcSql has
                ' already been set to the unfiltered query.
                lcSql = lcSql & " and nreqtype =  " & CLng(mcCurrentAdvReqType.Trim)
            End If

            Return lcSql
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Function

    Private Sub frmCallConfirmation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            '--- Grid Filling -------- 
            getConfirmationDetailQyery()
            Dim lcDt As DataTable = generalmodule.GetDataTable(lcSql)
            grConCallConfirmation.DataSource = lcDt

            ' One shared check editor serves all four attempt columns.
            grvwCallconfirmation.Columns("Attempt 1").ColumnEdit = loRepositoryItemCheckEdit
            grvwCallconfirmation.Columns("Attempt 2").ColumnEdit = loRepositoryItemCheckEdit
            grvwCallconfirmation.Columns("Attempt 3").ColumnEdit = loRepositoryItemCheckEdit
            grvwCallconfirmation.Columns("Attempt 4").ColumnEdit = loRepositoryItemCheckEdit
            grvwCallconfirmation.Columns("Status").ColumnEdit = loRepositoryItemComboBox

            ' Hidden by position in the SELECT: 0 RequestTransNo, 1 TransNumber, 4
            ' CommonClientNumber, 8 BranchCode. Reordering the query would hide the wrong columns.
            grvwCallconfirmation.Columns(0).Visible = False
            grvwCallconfirmation.Columns(1).Visible = False
            grvwCallconfirmation.Columns(4).Visible = False
            grvwCallconfirmation.Columns(8).Visible = False
            grvwCallconfirmation.Columns("RequestNo").Visible = False

            ' These items must match the labels that OnSave turns back into status codes.
            loRepositoryItemComboBox.Items.Add("Call Confirm")
            loRepositoryItemComboBox.Items.Add("Call Reject")
            loRepositoryItemComboBox.Items.Add("Pending")

            ' String values match the '1'/'0' text that the query's decode produces for the
            ' attempt columns.
            loRepositoryItemCheckEdit.ValueChecked = "1"
            loRepositoryItemCheckEdit.ValueUnchecked = "0"
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub butSave_Click(sender As Object, e As EventArgs) Handles butSave.Click
        ' The prompt is shown, and the Boolean result is discarded.
        OnSave(True)
    End Sub

    Private Sub butExit_Click(sender As Object, e As EventArgs) Handles butExit.Click
        ' Closes without saving any grid edits.
        Me.Close()
    End Sub
End Class
