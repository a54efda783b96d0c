Option Compare Text

Imports TORVEDOR
Imports CCMService
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports LdSchil
Imports CCMService.Common

Partial Public Class frmDisplayDelbrok
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    Private mo_LdMasterdetail As TORVEDOR.clsLdmasterdetails
    ''../ Key variables Used in Form Display Delete.

    ''../ This is a part of frmDisplayDelbrok which contains
    ''../ code required for maintaining DELBROKSLAB MASTER

#Region "FromAddEditDelete"
    Public Sub frmAdd() Implements IZensatroOperation.frmAdd


        ''../ First calling a common method
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)


        ''../ Then Calling Needed Methods for that screen


        CommonBeforeOperation(True, True, False, False, False)

        ''../ Then Do Form specific Stuuf

        grconFirmDetails.DataSource = Nothing

        chkIsBrokDefault.Checked = False
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()

        ' Called with Nothing for both arguments, so that handler must not rely on its sender or
        ' event arguments.
        ctxtBrokDesc_Validating(Nothing, Nothing)

        grVwDelbrokslab.OptionsBehavior.Editable = True

    End Sub
    Public Sub frmEdit() Implements IZensatroOperation.frmEdit

        ''../ First calling a common method
        CommonBeforeOperation(False, True, False, False, False)

        grVwFirmDetails.OptionsBehavior.Editable = True
        grVwDelbrokslab.OptionsBehavior.Editable = True

        ''../ We cannot update this, it is only to be Deleted and reinserted
        ''../ so Exisiting brokerage Code Should not be editable.


        chkCboEditFirmNo.Enabled = False

        ''../ Set focus to Brokerage Code
        ctxtBrokDesc.Focus()

    End Sub
    Public Sub frmDelete() Implements IZensatroOperation.frmDelete

        Dim pcDeleteString As String = String.Empty

        ''../ For Firm Detail Deletion
        If SaveFirmDetails(pcDeleteString) Then

            CommonAfterOperation(grVwFirmDetails)

        End If


        ''../ Display Status of Deletion
        If Not pcDeleteString.Equals(String.Empty) Then ShowMessage(pcDeleteString, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)

    End Sub

    Public Sub frmSave() Implements IZensatroOperation.frmSave

        Dim pcErrString, pcSaveString As String

        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then

            ' Commits the slab cell still being edited so that SaveRecord sees the typed value.
            grVwDelbrokslab.PostEditor()

            ''../ Now Do The Editing / new
            If Not SaveRecord() Then
                ''../ And then Do The Common Error part
                ''../ If button does not change then Error.
                Exit Sub
            End If

            ''../ This is to Save Firm Details
            pcErrString = String.Empty
            If SaveFirmDetails(pcErrString) Then
                ' Any text returned by SaveFirmDetails replaces the success message.
                pcSaveString = IIf(pcErrString.Equals(String.Empty), "Record Saved Succesfully", pcErrString)
                ShowMessage(pcSaveString, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)

                CommonAfterOperation(grVwFirmDetails)

            End If
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
            ' No discards the changes and resets the screen, while Cancel leaves it in edit mode.
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
    End Sub

#End Region

#Region "FormFindExit"
    Public Sub frmFind() Implements IZensatroOperation.frmFind


        ''../ Get the Query String to Pass to the Next Screen
        Dim pcBrowseQuery As String
        pcBrowseQuery = mo_LdMasterdetail.getDisplayDelBrok(pcCommonLoad, 4, "", "", pcSearchType, plViewOption)

        If plViewOption = CCMViewOptions.SEARCH_ALL Then
            ''../ For All Option you must have All search Strings that you ned thing to
            ''../ browse File. In Some cases this is needed.

            pcBrowseQuery = CommonCryptoEngine.DecryptSql(pcBrowseQuery, "DBXML")
            ' Only the text before the "AllSplit" marker is used as the search query.
            Dim pcSearchAllPart = Split(pcBrowseQuery, "AllSplit")
            pcBrowseQuery = pcSearchAllPart(0)

        End If

        Dim o_ComSearch As New frmCommonSearch
        With o_ComSearch
            .pcSearchFormCap = "DELBROK SEARCH"
            .pcColWidth = "2500|8000"
            .Height = 348

            .SearchSQL = pcBrowseQuery

            ' The extra All_Fields entry is offered only when the search type is not SEARCH_ALL.
            If pcSearchType = CCMViewOptions.SEARCH_ALL Then
                .SearchFiledsList = "ist.DISPLAY_DELBROK_CODE|Brokerage Code~" &
                                 "ist.DISPLAY_DELBROK_DESC|Brokerage Description"
            Else
                .SearchFiledsList = "ist.DISPLAY_DELBROK_CODE|Brokerage Code~" &
                                 "ist.DISPLAY_DELBROK_DESC|Brokerage Description~" &
                                 "Ist.ALL_FIELDS|All_Fields"
            End If

            .ShowDialog(Me)
        End With

        Dim pcSearchValues As String = o_ComSearch.pcSearchRetString
        Dim pcSearchSplitValues() As String = Split(pcSearchValues, "||")

        ' Fewer than two parts means nothing was chosen, so no record is located. Part 0 goes to
        ' FindIndex and part 1 is the brokerage code.
        If Not pcSearchSplitValues.Count > 1 Then

        Else
            ''../ Now Find Field has to be determined and record to be located and the corrrect record to be made current
            Dim pcFindString As String = String.Format("DISPLAY_DELBROK_CODE = '{0}'", pcSearchSplitValues(1))

            FindIndex(pcFindString, pcSearchSplitValues(0), True, False)

        End If

    End Sub

    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse


        Dim o_Browse As New FrmCommonBrowse
        Dim pcBrowseQuery As String = String.Empty


        ''../ For All Option you must have All search Strings that you
        ''../ need thing to browse File. In Some cases this is needed.

        pcBrowseQuery = mo_LdMasterdetail.getDisplayDelBrok(pcCommonLoad, 1, "", "", pcSearchType, plViewOption)

        With o_Browse
            .pcBrowFormCap = "DELBROK BROWSE"
            .pcColWidth = "2500|8000"

            .pcBrowQuery = pcBrowseQuery

            .pcBrowseInputString = "DISPLAY_DELBROK_CODE"

            .mbmultivalue = True

            .ShowDialog(Me)

        End With

        ' Nothing comes back when the browse screen is closed without a selection.
        If o_Browse.pcBrowRetString Is Nothing Then
            Exit Sub
        End If


        ''../ Now Find Field has to be determined and record to be located and the corrrect record to be made current

        Dim pcBrowseSplitValues() As String = Split(o_Browse.pcBrowRetString, "|")

        If pcBrowseSplitValues.Count > 1 Then

            Dim pcFindString As String = "DISPLAY_DELBROK_CODE = '" & pcBrowseSplitValues(1) & "'"

            FindIndex(pcFindString, pcBrowseSplitValues(0), True, False)

        End If
    End Sub

    Public Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub
    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh


    End Sub
#End Region

#Region "FromExcel"
    Public Sub frmExcel() Implements IZensatroOperation.frmExcel


    End Sub
#End Region

#Region "GetFormOperationRole"
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        GetOperationRole = New CCMService.CCMRole(CCMService.CCMAccess_Type.FORM_OPERATION_ROLE, _
                                                 "FORM_OPERATIONS", _
                                                 CCMService.CCMRoleSubType.OPERATION_ROLE, _
                                                 Me)
    End Function
#End Region

    Private Sub grVwDelbrokslab_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwDelbrokslab.CellValueChanged
        If e.Column.FieldName = CCM_FIELDS.HI_SALAB_SL_TO Then

            Dim drv = grVwDelbrokslab.GetFocusedRow
            ' A blank upper value leaves the next slab's lower value untouched.
            If drv(CCM_FIELDS.HI_SALAB_SL_TO).ToString.Trim.Equals(String.Empty) Then Exit Sub

            ' Val reads the leading number and gives 0 for text that does not start with one, so a
            ' non-numeric entry still yields a value here.
            Dim pvalue As Decimal = CDec(Val(drv(CCM_FIELDS.HI_SALAB_SL_TO)).ToString.Trim)

            ' The next slab starts one paisa above this slab's upper value, e.g. an upper value of
            ' 500 sets the next lower value to 500.01, so slabs neither overlap nor leave a gap.
            Dim nv As Double = CType(pvalue, Double) + 0.01
            ' Only the row directly below the edited one is filled in; later slabs keep their
            ' values.
            grVwDelbrokslab.SetRowCellValue(e.RowHandle + 1, CCM_FIELDS.LO_SALAB_SL_FR, nv)

        End If
    End Sub
End Class
