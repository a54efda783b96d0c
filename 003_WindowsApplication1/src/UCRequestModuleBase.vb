' Base user control for request modules hosted by FrmDalvezoPCR, reading the current client
' number, transaction number, account type and HO auth settings from that form. On load it applies
' the shared operation mode to its child controls, then passes data loading to the derived control
' if it implements IDataOperations. The add and delete row buttons likewise pass to
' IGridOperations. AddRow and DeleteRow are helpers that edit the ObservableCollection behind a
' GridView, and only while the shared mode is Edit. Option Compare Text makes string comparisons
' case-insensitive, so a DBType of "oracle" still passes the "ORACLE" check.
Option Compare Text
Imports System.Collections.ObjectModel
Imports DevExpress.XtraBars
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Authentication
Imports DevExpress.XtraGrid.Views.Grid

Public Class UCRequestModuleBase
    ''' <summary>
    ''' OnlyTrading tests the value 1 and OnlyDP tests 2, matching Trading and Dp here; OnlyDP also
    ''' accepts 4, which this enum does not name.
    ''' </summary>
    Public Enum AccountType
        Trading = 1
        Dp = 2
    End Enum

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Runs after InitializeComponent, so the validation, tooltip and control-info helpers
        ' exist before the Load handler or any derived code uses them.
        InitializeVariables()
    End Sub

    ''' <summary>
    ''' Shared, so every module instance sees the same mode; AddRow and DeleteRow read it on each
    ''' call and do nothing unless it is Edit.
    ''' </summary>
    Public Shared Property CurrentOperationMode As OperationMode = OperationMode.NonEdit

    ''' <summary>
    ''' The base getter has no Return, so it yields Nothing unless a derived module overrides it.
    ''' </summary>
    Public Overridable ReadOnly Property Entity As RequestStructBase
        Get
        End Get
    End Property

    ''' <summary>
    ''' Without an override this returns 0, the Integer default.
    ''' </summary>
    Public Overridable ReadOnly Property RequestType As Integer
        Get
        End Get
    End Property

    ''' <summary>
    ''' Without an override this returns 0.
    ''' </summary>
    Public Overridable ReadOnly Property NoofImageTab As Integer
        Get
        End Get
    End Property

    ''' <summary>
    ''' Passed to SetControlsEditMode when entering Edit mode; derived modules can override it to
    ''' return False.
    ''' </summary>
    Public Overridable ReadOnly Property EnableControl As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Requires FrmDalvezoPCR to be open, or TryCast yields Nothing and the member access throws.
    ''' </summary>
    Friend ReadOnly Property GetHighlightInfo() As String
        Get
            Return TryCast(My.Application.OpenForms("FrmDalvezoPCR"), FrmDalvezoPCR).CheckForCurrentStatus
        End Get
    End Property

    ''' <summary>
    ''' Auth open in HO file for only client/mapped PAN or New PAN
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Friend ReadOnly Property AuthOpenInHO() As AuthOpenHOClient
        Get
            Return TryCast(My.Application.OpenForms("FrmDalvezoPCR"), FrmDalvezoPCR).AuthOpenInHO
        End Get
    End Property

    Protected ReadOnly Property OnlyTrading() As Boolean
        Get
            Return FrmDalvezoPCR.CurrentAccountType = 1
        End Get
    End Property

    Protected ReadOnly Property OnlyDP() As Boolean
        Get
            ' The value 4 is accepted alongside 2, so OnlyDP can be True for either account type
            ' code.
            Return FrmDalvezoPCR.CurrentAccountType = 2 Or FrmDalvezoPCR.CurrentAccountType = 4
        End Get
    End Property

    Public moCcmValidation As clsValidate = Nothing
    Public moCcmTooltip As CCMToolTipCtrl = Nothing
    Public moClsControlInfo As ClsControlInfo = Nothing

    ''' <summary>
    ''' Starts True, so a module counts as validated until code sets it otherwise.
    ''' </summary>
    Public IsValidated As Boolean = True
    Public LoadDocument As Boolean = False
    Public ListStruct As List(Of RequestStructBase)
    Public ListRequest As List(Of ProfileRequestType)

    Private Sub FServeyForm2_FormClosing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        If Not Me.RecreatingHandle Then Me.Finalize()
    End Sub

    Private Sub UCCCMRequest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' -1 means no client is loaded, and the handler stops at once: the mode is not applied, no
        ' data loads and the WaitForm line below does not run.
        If FrmDalvezoPCR.CurrentCommonClientNumber = -1 Then
            Exit Sub
        End If
        SetOpModeForChildrenCtrls(CurrentOperationMode)
        LoadRequestData()
        ' Runs only after LoadRequestData returns; any load error has already been shown by that
        ' method's handler.
        WaitForm.Instance("", Nothing) = False
    End Sub

    Private Sub SetOpModeForChildrenCtrls(ByVal OperationMode As OperationMode)
        ' Only NonEdit and Edit are handled; any other mode leaves the controls as they are.
        If OperationMode = OperationMode.NonEdit Then
            ResetAllControls(Me, Nothing, True)
        ElseIf OperationMode = OperationMode.Edit Then
            SetControlsEditMode(Me, AuthOpenInHO, EnableControl)
        End If
    End Sub

    Private Sub butAddRow_ItemClick(sender As Object, e As ItemClickEventArgs) Handles butAddRow.ItemClick
        ' The button does nothing unless the concrete module implements IGridOperations.
        If TypeOf Me Is IGridOperations Then
            CType(Me, IGridOperations).AddRow()
        End If
    End Sub

    Private Sub butDelRow_ItemClick(sender As Object, e As ItemClickEventArgs) Handles butDelRow.ItemClick
        If TypeOf Me Is IGridOperations Then
            CType(Me, IGridOperations).DeleteRow()
        End If
    End Sub

    Private Sub InitializeVariables()
        moCcmValidation = New clsValidate()
        moCcmTooltip = New CCMToolTipCtrl()
        moClsControlInfo = New ClsControlInfo()
        LoadDocument = True
    End Sub

    ''' <summary>
    ''' Exceptions from the derived loader are caught and shown with ErrorBox, so a failed load does
    ''' not stop the Load handler.
    ''' </summary>
    Private Sub LoadRequestData()
        Try
            If TypeOf Me Is IDataOperations Then
                CType(Me, IDataOperations).LoadRequestData()
            End If

        Catch ex As Exception
            ErrorBox(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a fragment that begins with " AND", meant to be appended to a query that already has
    ''' a WHERE clause using the REP alias. The UNION ALL branch adds thumbnail rows joined from
    ''' replacement records for the same common client number. For example, client number 5 and
    ''' transaction 2 give "INSTANCE_ID = 5 AND TRANS_NO = 2" in both subselects.
    ''' </summary>
    Public Function GetDocImgQueryCommon(ByVal pOptions As String) As String
        Dim lsSQL As String = String.Empty
        lsSQL = " AND REP.COMMON_CLIENT_NO = (SELECT COMMON_CLIENT_NO FROM CCM_INQUEUE WHERE INSTANCE_ID = " & FrmDalvezoPCR.CurrentCommonClientNumber & " AND TRANS_NO = " & FrmDalvezoPCR.CurrentTransNumber & ")" & _
                    " UNION ALL " & _
                    " SELECT DOCIMG.*,REP.REPLACEMENT_DT AS LINKED_TRANSACTION_DT,REP.REPLACEMENT_DT " & _
                    " FROM CCM_CLIENT_PROFILE_REPLACEMENT REP INNER JOIN " & _
                    " CCM_DOCIMG_THUMBS_VIEW DOCIMG ON REP.COMMON_CLIENT_NO = DOCIMG.COMMON_CLIENT_NO AND REP.TRANS_NO = DOCIMG.TRANS_NO " & _
                    " WHERE REP.COMMON_CLIENT_NO = (SELECT COMMON_CLIENT_NO FROM CCM_INQUEUE WHERE INSTANCE_ID = " & FrmDalvezoPCR.CurrentCommonClientNumber & " AND TRANS_NO = " & FrmDalvezoPCR.CurrentTransNumber & ")"

        ' On Oracle the text is logged both before and after it passes through EncryptSql with the
        ' "THUMQUERY" key; other database types get the plain string with no logging.
        If DBType = "ORACLE" Then
            DBRandom = Rnd()
            lsSQL = lsSQL & " AND 1 =     " & DBRandom    ' << --- Force re-execution on every call.
            Logger.WriteLog(LogCategory.ExecutionTrace, "Document Query " & lsSQL)
            lsSQL = CommonCryptoEngine.EncryptSql(lsSQL, "THUMQUERY")
            Logger.WriteLog(LogCategory.ExecutionTrace, "Document Query " & lsSQL)
        End If
        Return lsSQL
    End Function
    ''' <summary>
    ''' Only reconfigures this control's children; CurrentOperationMode is not changed, so AddRow
    ''' and DeleteRow still follow the shared value.
    ''' </summary>
    Public Sub RaiseChangeOpModeEvent(ByVal OpMode As OperationMode)
        SetOpModeForChildrenCtrls(OpMode)
    End Sub

    Public Sub AddRow(ByVal grVw As GridView, Optional ByVal e As KeyEventArgs = Nothing, Optional ByVal IsBank As Boolean = False, Optional ByVal IsDp As Boolean = False, Optional ByVal IsPoa As Boolean = False, Optional ByVal bankValidation As IGridOperations.ValidateFunction = Nothing, Optional dpValidation As IGridOperations.ValidateFunction = Nothing, Optional poaValidation As IGridOperations.ValidateFunction = Nothing, Optional ByVal IsRejection As Boolean = False, Optional rejValidation As IGridOperations.ValidateFunction = Nothing)
        ' A KeyEventArgs means the call came from a key handler, and only Enter goes on; with
        ' Nothing, as from a button, there is no key check.
        If e IsNot Nothing Then
            If Not e.KeyCode.Equals(Keys.Enter) Then
                Exit Sub
            End If
        End If
        If CurrentOperationMode <> OperationMode.Edit Then
            Exit Sub
        End If
        ' Commits any value still in the active editor to the data source, so the validation
        ' delegate and the collection see the latest edit.
        grVw.PostEditor()
        ' The flags are checked in order bank, DP, POA, rejection, and only the first True one
        ' acts. Each flag's delegate is invoked without a null check, so it must be passed
        ' whenever its flag is set.
        If IsBank Then
            If Not bankValidation.Invoke() Then
                Exit Sub
            End If
            ' The grid's DataSource must be an ObservableCollection of the matching type; the same
            ' holds for each branch below.
            Dim bankDetails As ObservableCollection(Of BankDetail) = TryCast(grVw.DataSource, IEnumerable(Of BankDetail))
            ' Clears the default flag on every row so the new top row is the only one marked "S".
            ' For example, rows S,N become N,N, and the insert gives S,N,N.
            For Each bank As BankDetail In bankDetails
                bank.DefaultFlag = "N"
            Next
            bankDetails.Insert(0, New BankDetail With {
                        .DefaultFlag = "S",
                        .BankCode = String.Empty,
                        .BankName = String.Empty,
                        .ACNo = String.Empty,
                        .ACType = 1,
                        .BranchCode = String.Empty,
                        .MicrCode = String.Empty,
                        .RTGSName = String.Empty,
                        .IFSCCode = String.Empty
                              })
        ElseIf IsDp Then
            If Not dpValidation.Invoke() Then
                Exit Sub
            End If
            Dim dpDetails As ObservableCollection(Of DPDetail) = TryCast(grVw.DataSource, IEnumerable(Of DPDetail))
            For Each dp In dpDetails
                dp.IsDefaultFlag = "N"
            Next
            dpDetails.Insert(0, New DPDetail With {
                       .IsDefaultFlag = "S",
                       .DpId = String.Empty,
                       .DpCode = String.Empty
                            })

        ElseIf IsPoa Then
            If Not poaValidation.Invoke() Then
                Exit Sub
            End If
            Dim lstPOADetail As ObservableCollection(Of PoaDetail) = TryCast(grVw.DataSource, IEnumerable(Of PoaDetail))
            ' Unlike bank and DP rows, POA and rejection rows are appended at the end and no
            ' existing row is changed.
            lstPOADetail.Add(New PoaDetail With {
                             .Holder = 1,
                              .PoaType = "New",
                              .PoaId = String.Empty,
                              .ActivationDt = Today.Date.ToString("dd/MM/yyyy"),
                              .DeActivationDt = Date.MinValue
                        })
        ElseIf IsRejection Then
            If Not rejValidation.Invoke() Then
                Exit Sub
            End If
            Dim rejdtls As ObservableCollection(Of RejectionStruct) = TryCast(grVw.DataSource, IEnumerable(Of RejectionStruct))
            rejdtls.Add(New RejectionStruct With {.RequestType = 0, .RejReason = String.Empty})
        End If
    End Sub
    Public Sub DeleteRow(ByVal grVw As GridView, Optional ByVal e As KeyEventArgs = Nothing, Optional ByVal IsBank As Boolean = False, Optional ByVal IsDp As Boolean = False, Optional ByVal IsPoa As Boolean = False, Optional ByVal IsRejection As Boolean = False, Optional BeforeDelete As IGridOperations.ValidateFunction = Nothing)
        If e IsNot Nothing Then
            ' From a key handler only the Delete key goes on.
            If Not e.KeyCode.Equals(Keys.Delete) Then
                Exit Sub
            End If
        End If
        If CurrentOperationMode <> OperationMode.Edit Then
            Exit Sub
        End If
        ' The user is asked to confirm before any pending edit is posted or BeforeDelete runs;
        ' answering No leaves the grid untouched.
        If ShowMessageBox("Are you sure you want to delete ?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, Nothing) = DialogResult.No Then
            Exit Sub
        End If
        Dim result As Boolean = grVw.PostEditor()

        ' BeforeDelete is optional here, unlike the validation delegates in AddRow, and returning
        ' False cancels the delete.
        If BeforeDelete IsNot Nothing Then
            If Not BeforeDelete.Invoke() Then
                Exit Sub
            End If

        End If
        ' A negative index means the focused handle is not a data row, so nothing is removed.
        If grVw.GetDataSourceRowIndex(grVw.FocusedRowHandle) < 0 Then
            Exit Sub
        End If
        ' GetDataSourceRowIndex maps the focused row handle to its position in the collection, so
        ' the correct item is removed even when the grid is sorted or filtered.
        If IsBank Then
            Dim bankDetails As ObservableCollection(Of BankDetail) = TryCast(grVw.DataSource, IEnumerable(Of BankDetail))
            bankDetails.RemoveAt(grVw.GetDataSourceRowIndex(grVw.FocusedRowHandle))
        ElseIf IsDp Then
            Dim dpDetails As ObservableCollection(Of DPDetail) = TryCast(grVw.DataSource, IEnumerable(Of DPDetail))
            dpDetails.RemoveAt(grVw.GetDataSourceRowIndex(grVw.FocusedRowHandle))
        ElseIf IsPoa Then
            Dim lstPOADetail As ObservableCollection(Of PoaDetail) = TryCast(grVw.DataSource, IEnumerable(Of PoaDetail))
            lstPOADetail.RemoveAt(grVw.GetDataSourceRowIndex(grVw.FocusedRowHandle))
        ElseIf IsRejection Then
            Dim rejdtls As ObservableCollection(Of RejectionStruct) = TryCast(grVw.DataSource, IEnumerable(Of RejectionStruct))
            rejdtls.RemoveAt(grVw.GetDataSourceRowIndex(grVw.FocusedRowHandle))
        End If
    End Sub
End Class
