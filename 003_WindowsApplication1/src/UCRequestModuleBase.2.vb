' Base user control for the request-editing modules that run inside FrmDalvezoPCR; derived
' controls supply the data and grid behaviour. The constructor creates the helper objects, and
' Load applies the shared operation mode and then asks the derived class for its data through
' IDataOperations. Toolbar add/delete clicks go to IGridOperations, whose implementations call
' back into AddRow and DeleteRow here. These two routines, like the mode switch, read the shared
' CurrentOperationMode, and GetDocImgQueryCommon builds a document-image query from
' FrmDalvezoPCR's current client and transaction numbers.
Imports System.Collections.ObjectModel
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms
Imports DevExpress.XtraBars

Public Class UCRequestModuleBase

    ''' <summary>
    ''' Created in OnInitialise during construction, so any code that runs after New can use it.
    ''' </summary>
    Public moCcmValidation As clsValidate = Nothing
    Public moCcmTooltip As CCMToolTipCtrl = Nothing
    Public moClsControlInfo As ClsControlInfo = Nothing
    Public IsValidated As Boolean = True
    Public LoadDocument As Boolean = False
    Public ListStruct As List(Of RequestStructBase)
    Public ListRequest As List(Of ProfileRequestType)

    ''' <summary>
    ''' Shared, so one mode applies to every instance; AddRow and DeleteRow do nothing unless it is
    ''' Edit.
    ''' </summary>
    Public Shared Property CurrentOperationMode As OperationMode = OperationMode.NonEdit

    Public Overridable ReadOnly Property Entity As RequestStructBase
        Get

        End Get
    End Property

    Public Overridable ReadOnly Property RequestType As Integer
        Get

        End Get
    End Property

    Public Overridable ReadOnly Property NoofImageTab As Integer
        Get

        End Get
    End Property

    ''' <summary>
    ''' Passed to EnableDisableFields.EnableControl in Edit mode; derived modules override it to
    ''' change that call.
    ''' </summary>
    Public Overridable ReadOnly Property EnableControl As Boolean
        Get
            Return True
        End Get
    End Property

    Friend ReadOnly Property CurrentStatus As String
        Get
            ' Needs FrmDalvezoPCR to be open, since TryCast gives Nothing otherwise.
            Return TryCast(My.Application.OpenForms("FrmDalvezoPCR"), WindowsApplication1.FrmDalvezoPCR).CheckForCurrentStatus
        End Get
    End Property

    Friend ReadOnly Property CurrentAdvRequestType As ProfileRequestAdvBrowse
        Get
            ' Like CurrentStatus, this gives Nothing unless a form named FrmDalvezoPCR is in the
            ' open-forms collection.
            Return TryCast(My.Application.OpenForms("FrmDalvezoPCR"), WindowsApplication1.FrmDalvezoPCR).CurrentAdvRequestType
        End Get
    End Property

    Protected ReadOnly Property OnlyTrading As Boolean
        Get
            Return FrmDalvezoPCR.CurrentAccountType = AccountType.Trading
        End Get
    End Property

    Protected ReadOnly Property OnlyDP As Boolean
        Get
            ' True for the Dp value and also for the raw account type 4.
            Return (FrmDalvezoPCR.CurrentAccountType = AccountType.Dp Or FrmDalvezoPCR.CurrentAccountType = 4)
        End Get
    End Property

    Public Enum AccountType
        Trading = 1
        Dp = 2
    End Enum

    Public Sub New()

        InitializeComponent()
        ' Runs after InitializeComponent, so the designer controls exist before the helpers are
        ' created.
        OnInitialise()
    End Sub

    Private Sub UCRequestModuleBase_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        If Not Me.RecreatingHandle Then Finalize()
    End Sub

    Private Sub UCRequestModuleBase_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' With no current client selected, Load stops here: no mode is applied, no data is loaded
        ' and the wait form is left as it is.
        If FrmDalvezoPCR.CurrentCommonClientNumber = -1 Then
            Return
        End If

        ' The mode is applied before data is loaded, so controls are enabled or disabled before
        ' the derived class fills them.
        ChangeOpModeEvent_Handler(CurrentOperationMode)
        LoadData()

        WaitForm.Instance("Loading...", Nothing) = False


    End Sub
    ''' <summary>
    ''' Only NonEdit and Edit change the controls; any other mode leaves them as they are.
    ''' </summary>
    Private Sub ChangeOpModeEvent_Handler(OpMode As OperationMode)

        If OpMode = OperationMode.NonEdit Then
            EnableDisableFields.DisableControl(Me, Nothing, True)
        ElseIf OpMode = OperationMode.Edit Then
            ' Edit mode enables controls using the advanced request type of the open FrmDalvezoPCR
            ' and this module's EnableControl value.
            EnableDisableFields.EnableControl(Me, CurrentAdvRequestType, EnableControl)
        End If

    End Sub

    Private Sub butAddRow_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles butAddRow.ItemClick
        ' Derived modules choose grid behaviour by implementing IGridOperations; without it the
        ' button does nothing.
        If TypeOf Me Is IGridOperations Then
            TryCast(Me, IGridOperations).AddRow()
        End If

    End Sub

    Private Sub butDelRow_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles butDelRow.ItemClick
        If TypeOf Me Is IGridOperations Then
            TryCast(Me, IGridOperations).DeleteRow()
        End If
    End Sub

    Private Sub OnInitialise()

        moCcmValidation = New clsValidate
        moCcmTooltip = New CCMToolTipCtrl
        moClsControlInfo = New ClsControlInfo
        LoadDocument = True
    End Sub

    ''' <summary>
    ''' Errors raised by the derived loader are passed to CatchOperations, so a failed load does not
    ''' escape the Load event.
    ''' </summary>
    Private Sub LoadData()
        Try
            If TypeOf Me Is IDataOperations Then
                TryCast(Me, IDataOperations).LoadRequestData()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds an Oracle query for the current client and transaction. The temp CTE keeps the
    ''' highest punch count for each option, and the join on both columns returns only the latest
    ''' image row per option. The first decode groups option numbers, with 5 as the fallback. For
    ''' example, noptionno 12 gives OptionNo 1 and name 'Nominee', and 40 gives 5 and 'Commodity
    ''' Details'.
    ''' </summary>
    Public Function GetDocImgQueryCommon(ByVal pOptions As String) As String
        Return " with temp as " & _
        "   (   select max(npunchcount) as npunchcount , noptionno from tblclupdateimages where ncommonclientnumber = " & FrmDalvezoPCR.CurrentCommonClientNumber & _
        "     and ntrannumber = " & FrmDalvezoPCR.CurrentTransNumber & _
        "  group by noptionno )" & _
        "  select cldetail.ntrannumber           as ""TranNumber""," & _
        "        cldetail.ncommonclientnumber   as ""CommonClientNumber""," & _
        "        decode(cldetail.noptionno,13,0,15,0,23,0," & _
        "             12,1,20,1, " & _
        "             3,2,4,2,19,2, " & _
        "             1,3,10,3,2,3, " & _
        "             5,4,6,4,7,4,9,4,18,4,17,4,21,4, " & _
        "             11,5,14,5,16,5,8,5,22,5,40,5,5)   as ""OptionNo""," & _
        "              cldetail.noptionno   as ""DocOptionNo""," & _
        "              decode(cldetail.noptionno,13,'Signature',15,'Name', 23,'Delinking'," & _
        "              12,'Nominee',20,'DP Nominee'," & _
        "              3,'Address',4,'Contact',19,'Id Proof'," & _
        "              1,'Bank Detail',10,'Exposure',2,'Dp Detail'," & _
        "              5,'POA',6,'Third Party Auth',7,'Trade AC Closure',9,'Dormant AC Activate',18,'Demat AC Closure',17,'PAN Change', 21,'Authorisation'," & _
        "              11,'SMS Activation',14,'E-Contract',16,'Online Diet',8,'Segment',22 ,'Annual Income',40,'Commodity Details') " & _
        "     as ""OptionName""," & _
        "        cldetail.pimage                as ""FormZip""," & _
        "        cldetail.bdocattached          as ""DocZip""," & _
        "        cldetail.imagetype             as ""Imagetype"" ," & _
        "        cldetail.cfirmnumber           as ""FirmNumber""  " & _
        " from tblclupdateimages cldetail " & _
        " inner join tblclupdate clmain on cldetail.ncommonclientnumber = " & _
        "                                   clmain.ncommonclientnumber " & _
        "                               and cldetail.ntrannumber = clmain.ntrannumber " & _
        "                               and cldetail.cfirmnumber = clmain.cfirmnumber " & _
        " inner join temp a1 on a1.npunchcount = cldetail.npunchcount " & _
        " and a1.noptionno = cldetail.noptionno " & _
        " where cldetail.ncommonclientnumber = " & FrmDalvezoPCR.CurrentCommonClientNumber & _
        " and cldetail.ntrannumber = " & FrmDalvezoPCR.CurrentTransNumber & _
        " order by cldetail.ntrannumber,cldetail.noptionno "


    End Function


    ''' <summary>
    ''' Public entry point so other code can switch this control's fields after changing the mode.
    ''' </summary>
    Public Sub RaiseChangeOpModeEvent(OpMode As OperationMode)
        ChangeOpModeEvent_Handler(OpMode)
    End Sub

    ''' <summary>
    ''' Only the first set flag is handled, checked in the order bank, DP, POA, rejection. The
    ''' matching validation delegate must be passed with that flag, because it is invoked without a
    ''' null check. The grid's DataSource must be an ObservableCollection of the matching type.
    ''' </summary>
    Public Sub AddRow(grVw As GridView, Optional e As KeyEventArgs = Nothing, Optional IsBank As Boolean = False, _
                      Optional IsDp As Boolean = False, Optional IsPoa As Boolean = False, Optional bankValidation As IGridOperations.ValidateFunction = Nothing, _
                      Optional dpValidation As IGridOperations.ValidateFunction = Nothing, Optional poaValidation As IGridOperations.ValidateFunction = Nothing, _
                      Optional IsRejection As Boolean = False, Optional rejValidation As IGridOperations.ValidateFunction = Nothing)

        If e IsNot Nothing Then

            ' When called from a key handler, only the Return key adds a row; a null e means a
            ' button click.
            If Not e.KeyCode.Equals(Keys.Return) Then Return

        End If

        If CurrentOperationMode <> OperationMode.Edit Then Return

        ' Commits the cell being edited so that validation and the flag reset see the typed value.
        grVw.PostEditor()

        If IsBank Then

            If Not bankValidation.Invoke() Then Return

            Dim Liabk As ObservableCollection(Of BankDetail) = TryCast(grVw.DataSource, IEnumerable(Of BankDetail))
            ' Clears the default flag on every existing bank row so that the row inserted at the
            ' top is the only one marked Y.
            For Each Liabkp As BankDetail In Liabk
                Liabkp.DefaultFlag = "N"
            Next
            Liabk.Insert(0, New BankDetail() With {.DefaultFlag = "Y", .BankCode = String.Empty, .BankName = String.Empty, .ACNo = String.Empty, .ACType = 1, _
                                                   .BranchCode = String.Empty, .MicrCode = String.Empty, .RTGSName = String.Empty, .IFSCCode = String.Empty})

        ElseIf IsDp Then

            If Not dpValidation.Invoke() Then Return

            Dim Lidp As ObservableCollection(Of DPDetail) = TryCast(grVw.DataSource, IEnumerable(Of DPDetail))
            For Each Lidpp As DPDetail In Lidp
                Lidpp.IsDefaultFlag = "N"
            Next
            ' Same pattern as the bank case: older DP rows lose the default, and the new blank row
            ' at index 0 becomes the default.
            Lidp.Insert(0, New DPDetail() With {.IsDefaultFlag = "Y", .DpId = String.Empty, .DpCode = String.Empty})

        ElseIf IsPoa Then

            If Not poaValidation.Invoke() Then Return

            Dim Lipoa As ObservableCollection(Of PoaDetail) = TryCast(grVw.DataSource, IEnumerable(Of PoaDetail))
            ' POA rows are appended rather than inserted. The activation date is today's date as
            ' dd/MM/yyyy, so the fifth of March becomes 05/03 followed by the four-digit year.
            Lipoa.Add(New PoaDetail() With {.Holder = 1, .PoaType = "I", .PoaId = String.Empty, .ActivationDt = Today.Date.ToString("dd/MM/yyyy") _
                          , .DeActivationDt = Date.MinValue})

        ElseIf IsRejection Then

            If Not rejValidation.Invoke() Then Return

            Dim Rej As ObservableCollection(Of RejectionStruct) = TryCast(grVw.DataSource, IEnumerable(Of RejectionStruct))
            Rej.Add(New RejectionStruct() With {.RequestType = "0", .RejReason = String.Empty})
        End If


    End Sub

    ''' <summary>
    ''' Unlike AddRow, the only check here is the optional BeforeDelete delegate, and it runs after
    ''' the user confirms.
    ''' </summary>
    Public Sub DeleteRow(grVw As GridView, Optional e As KeyEventArgs = Nothing, Optional IsBank As Boolean = False, _
                       Optional IsDp As Boolean = False, Optional IsPoa As Boolean = False, Optional IsRejection As Boolean = False, Optional BeforeDelete As IGridOperations.ValidateFunction = Nothing)

        If e IsNot Nothing Then
            ' When called from a key handler, only the Delete key removes a row.
            If Not e.KeyCode.Equals(Keys.Delete) Then Return
        End If

        If CurrentOperationMode <> OperationMode.Edit Then Return

        If ZensatroShowMessage("Do you want to delete ? ", "Delete Current Row    ", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, Nothing) = DialogResult.No Then Return
        grVw.PostEditor()
        ' A negative data-source index means the focused row has no backing item, so nothing is
        ' removed.
        If grVw.GetDataSourceRowIndex(grVw.FocusedRowHandle) < 0 Then Return

        If BeforeDelete IsNot Nothing Then
            If Not BeforeDelete.Invoke() Then Return
        End If

        If IsBank Then

            Dim Liabk As ObservableCollection(Of BankDetail) = TryCast(grVw.DataSource, IEnumerable(Of BankDetail))
            ' The row handle is mapped to a data-source index, so the correct item is removed even
            ' when the grid is sorted or filtered.
            Liabk.RemoveAt(grVw.GetDataSourceRowIndex(grVw.FocusedRowHandle))

        ElseIf IsDp Then

            Dim Lidp As ObservableCollection(Of DPDetail) = TryCast(grVw.DataSource, IEnumerable(Of DPDetail))
            Lidp.RemoveAt(grVw.GetDataSourceRowIndex(grVw.FocusedRowHandle))

        ElseIf IsPoa Then

            Dim Lipoa As ObservableCollection(Of PoaDetail) = TryCast(grVw.DataSource, IEnumerable(Of PoaDetail))
            Lipoa.RemoveAt(grVw.GetDataSourceRowIndex(grVw.FocusedRowHandle))

        ElseIf IsRejection Then

            Dim Rej As ObservableCollection(Of RejectionStruct) = TryCast(grVw.DataSource, IEnumerable(Of RejectionStruct))
            Rej.RemoveAt(grVw.GetDataSourceRowIndex(grVw.FocusedRowHandle))
        End If


    End Sub

End Class
