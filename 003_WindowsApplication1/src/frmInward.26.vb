' Handles input events on an inward entry form built on DevExpress controls. It sets a selection
' column and a PO-number column on every row of the outward grid, fills a region code from a
' branch code, loads modification request types once, checks a PAN through PANVerification, and
' looks up bank names for IFSC codes in the inward details grid. Requests are built by
' moClientSetting.getinwardData or moLookupQueries.getCDSLbanklookup with a numeric selector, then
' turned into data by XmlToDS, moValidator.GetRecord or clsFormBrowse.GetBrowseData. The
' select-all check box drives both the selection toggle and whether a validated PO number is
' copied to rows. Option Compare Text makes each string = and <> in this file case-insensitive.
Option Compare Text

Imports TORVEDOR
Imports CCMService.Authentication.CcmServiceClient
Imports System.Web
Imports System.Data.Common
Imports DevExpress.XtraPrinting.Shape.Native
Imports System.ServiceModel
Imports DevExpress.XtraEditors

Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' These helpers are not assigned in this file, so they must be set before any handler below
    ''' runs.
    ''' </summary>
    Dim moValidator As clsValidate
    Dim moLookupQueries As clsMasterLookup
    Dim moClientSetting As clsMasterClientsetting


    ''' <summary>
    ''' Writes 1 or 0 into the selection column of each row from 0 to RowCount-1, so toggling the
    ''' box replaces any choices made row by row; with no rows the loops do nothing.
    ''' </summary>
    Private Sub nchkSelectAllClient_CheckStateChanged(sender As Object, e As EventArgs) Handles nchkSelectAllClient.CheckStateChanged
        Try
            If (nchkSelectAllClient.CheckState = CheckState.Checked) Then
                For I = 0 To Me.GrVwOutwardEntry.RowCount - 1
                    GrVwOutwardEntry.SetRowCellValue(I, gc_Column_InwardCliselect, 1)
                Next I
            Else
                For I = 0 To Me.GrVwOutwardEntry.RowCount - 1
                    GrVwOutwardEntry.SetRowCellValue(I, gc_Column_InwardCliselect, 0)

                Next I
            End If

        Catch ex As Exception
            Call ExceptionMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When select-all is checked, the validated PO number is copied to every row; otherwise the PO
    ''' column is blanked on every row, so a number typed while the box is unchecked is not kept in
    ''' the grid.
    ''' </summary>
    Private Sub ctxtPODno_Validated(sender As Object, e As EventArgs) Handles ctxtPODno.Validated
        Try
            If (nchkSelectAllClient.CheckState = CheckState.Checked) Then
                For I = 0 To Me.GrVwOutwardEntry.RowCount - 1
                    GrVwOutwardEntry.SetRowCellValue(I, gc_column_inwardClipoNo, ctxtPODno.Text)
                Next I

            Else
                For I = 0 To Me.GrVwOutwardEntry.RowCount - 1

                    GrVwOutwardEntry.SetRowCellValue(I, gc_column_inwardClipoNo, "")
                Next I

            End If

        Catch ex As Exception
            Call ExceptionMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs before the edit is committed: unchecking one row's selection (value 0) blanks that
    ''' row's PO number, so only selected rows keep one.
    ''' </summary>
    Private Sub GrVwOutwardEntry_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GrVwOutwardEntry.CellValueChanging
        If e.Column.FieldName = gc_Column_InwardCliselect Then
            If e.Value = 0 Then
                GrVwOutwardEntry.SetRowCellValue(e.RowHandle, gc_column_inwardClipoNo, "")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only in-person self clients and POA clients, read from gstrClientType(16), get a lookup.
    ''' Selector 14 builds a request keyed by the trimmed branch code, and GetRecord turns it into a
    ''' state code. The region code box is overwritten unless the result is a single space.
    ''' </summary>
    Private Sub ctxtInBranchCode_Validated(sender As Object, e As EventArgs) Handles ctxtInBranchCode.Validated
        Try
            Dim _String As String = ""
            If gstrClientType(16) = Clientele_InPersonSelfClient Or
                    gstrClientType(16) = Clientele_POAClientconst Then
                _String = ""
                _String = moClientSetting.getinwardData(gCDSLSoaped, 14, ctxtInBranchCode.Text.Trim, "", "", "", "", "", "", "", "", gstruser)
                Dim StateCode As String = moValidator.GetRecord(_String, gstruser)
                If StateCode <> " " Then
                    ctxtldregioncode.Text = StateCode
                End If
            End If

        Catch ex As Exception
            Call ExceptionMsg(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The DataSource check loads the list only once, so later calls reuse the first result.
    ''' Selector 15 fetches the rows; interface_desc is shown and interface_cond is the stored
    ''' value.
    ''' </summary>
    Private Sub LoadModificationRequestTypes()
        Dim str_String As String = ""
        Dim _String As String = ""

        Try
            If (lesslmodreqtype.Properties.DataSource Is Nothing) Then
                str_String = moClientSetting.getinwardData(gCDSLSoaped, 15, "", "", "", "", "", "", "", "", "", gstruser)
                lesslmodreqtype.Properties.DataSource = XmlToDS(str_String, gstruser)
                lesslmodreqtype.Properties.DisplayMember = "interface_desc"
                lesslmodreqtype.Properties.ValueMember = "interface_cond"
                lesslmodreqtype.Properties.ShowPopupShadow = False
            End If

        Catch ex As Exception
            Call ExceptionMsg(ex, Me)
        End Try
    End Sub

    Private Sub btnInPANVerify_Click(sender As Object, e As EventArgs) Handles btnInPANVerify.Click
        Dim strdob As String = ""
        Try
            ' *** If PAN is not 'NONE' OR 'APPLIED'

            If Not (ctxtInPAN.Text.Trim = "NONE" Or ctxtInPAN.Text.Trim = "APPLIED") Then

                ' Only CM-type applications with a 10-character PAN are verified. First, middle
                ' and last names are joined by single spaces, so an empty middle name leaves two
                ' spaces between the other names.
                If (gstrApplicationType = Which_CM And ctxtInPAN.Text.Trim.Length = 10) Then

                    Dim varTaxValidateResult As String

                    varTaxValidateResult = PANVerification(ctxtInPAN.Text.Trim, ctxtInFirstName.Text.Trim & " " & ctxtInMiddleName.Text.Trim & " " & ctxtInLastName.Text.Trim, "", ddpinwarddob.Text.Trim.ToString, gstrPANUserId, False, strdob)

                    ' The result is checked only on the client side, and only when PAN validation
                    ' covers all clients. The holder-name list has its spaces removed and is split
                    ' on commas, so "A B, C" becomes AB and C. An empty list, an empty result, or
                    ' a result found in that list each show the mismatch message, return focus to
                    ' the PAN box and stop.
                    If (gClientServerFlag = "Client" And gPANValidateValuation = AllClients) Then
                        If gPANHolderNamestr.Trim <> "" Then
                            Dim temp As String() = gPANHolderNamestr.Replace(" ", "").Split(",")
                            Dim ABC As Boolean = temp.Contains(varTaxValidateResult)
                            If (varTaxValidateResult = "") Then
                                Dim result As DialogResult = XtraMessageBox.Show(gPANHolderMsgDoeNotMatch, "Information")
                                ctxtInPAN.Focus()
                                Exit Sub
                            End If
                            If (ABC = True) Or (varTaxValidateResult = "") Then

                                Dim result As DialogResult = XtraMessageBox.Show(gPANHolderMsgDoeNotMatch, "Information")
                                ctxtInPAN.Focus()
                                Exit Sub
                            End If

                        Else
                            Dim result As DialogResult = XtraMessageBox.Show(gPANHolderMsgDoeNotMatch, "Information")
                            ctxtInPAN.Focus()
                            Exit Sub

                        End If

                    End If
                End If

            End If
        Catch ex As Exception
            Call ExceptionMsg(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Runs when focus leaves a column. Negative row handles exit at once. A lookup by IFSC code
    ''' with selector 4 runs only when the column just left is the IFSC column and its cell is not
    ''' DBNull.
    ''' </summary>
    Private Sub GrVwinward_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwInwardDetails.FocusedColumnChanged
        Dim pintRowHandle As Integer = 0
        pintRowHandle = grvwInwardDetails.FocusedRowHandle
        Dim dt As DataTable
        Dim strQuery As String = ""
        Dim lstr_ErrMsg As String = ""
        Dim FrmCommonBrowse As New FrmCommonBrowse

        If grvwInwardDetails.FocusedRowHandle < 0 Then
            Exit Sub
        End If

        If IsDBNull(grvwInwardDetails.GetRowCellValue(pintRowHandle, gc_column_ifsccodeinward)) = False Then
            If e.PrevFocusedColumn IsNot Nothing AndAlso e.PrevFocusedColumn.FieldName = gc_column_ifsccodeinward Then
                strQuery = moLookupQueries.getCDSLbanklookup(gCDSLSoaped, 4, Trim(grvwInwardDetails.GetRowCellValue(pintRowHandle, gc_column_ifsccodeinward)), gstruser)
                FrmCommonBrowse.pcBrowFormCap = "ifsclbanklookup"

                dt = clsFormBrowse.GetBrowseData(strQuery, gcon, gstrDatabaseType, gstrDatabaseNames(0), lstr_ErrMsg, gstruser)

                ' Exactly one match fills the bank name from interface_desc. More than one match
                ' shows a duplicate message and leaves the name as it was, and no match changes
                ' nothing.
                If dt.Rows.Count > 0 Then
                    If dt.Rows.Count > 1 Then
                        Dim result As DialogResult = XtraMessageBox.Show("ifsc code already existes!, Duplicate record")
                    Else

                        grvwInwardDetails.SetRowCellValue(pintRowHandle, gc_column_bankname, dt.Rows(0)("interface_desc").ToString)
                    End If
                End If

            End If


        End If
    End Sub

    ''' <summary>
    ''' F2 in the bank-name column opens a multi-value browse dialog at a fixed screen point,
    ''' queried with selector 3.
    ''' </summary>
    Private Sub Reptexteditifsccode_KeyDown(sender As Object, e As KeyEventArgs) Handles Reptexteditifsccode.KeyDown
        Dim objCommonSearch As frmCommonSearch

        Dim lstr_ErrMsg As String()

        Try
            objCommonSearch = New frmCommonSearch
            If e.KeyCode = Keys.F2 Then
                If (grvwInwardDetails.FocusedColumn.FieldName = gc_column_bankname) Then
                    Dim strQuery As String = ""
                    ' The code comes from the grid's first column of the focused row. If that cell
                    ' is Nothing, ToString raises and the catch reports the error.
                    Dim strcode As String = grvwInwardDetails.GetRowCellValue(grvwInwardDetails.FocusedRowHandle, grvwInwardDetails.Columns(0)).ToString()
                    Dim FrmCommonBrowse As New FrmCommonBrowse
                    strQuery = moLookupQueries.getCDSLbanklookup(gCDSLSoaped, 3, strcode, gstruser)
                    FrmCommonBrowse.pcBrowFormCap = "ifsclbanklookup"
                    FrmCommonBrowse.Width = 100
                    FrmCommonBrowse.pcBrowQuery = strQuery
                    FrmCommonBrowse.mbmultivalue = True
                    Dim dialogres As DialogResult
                    FrmCommonBrowse.StartPosition = FormStartPosition.Manual
                    FrmCommonBrowse.Location = New Point(100, 200)
                    dialogres = FrmCommonBrowse.ShowDialog(Me)

                    ' The bank name is written from pcBrowRetStringifsc, but only when
                    ' pcBrowRetString is non-empty, so cancelling the dialog leaves the cell
                    ' unchanged.
                    If FrmCommonBrowse.pcBrowRetString <> "" Then
                        grvwInwardDetails.SetRowCellValue(grvwInwardDetails.FocusedRowHandle, gc_column_bankname, FrmCommonBrowse.pcBrowRetStringifsc.ToString.Trim)
                    End If
                    FrmCommonBrowse.Dispose()
                End If
            End If


        Catch ex As Exception
            Call ExceptionMsg(ex)
        End Try
    End Sub

    Private Delegate Sub InvokeCallback1()
    Private Delegate Sub InvokeCallback2()
    Private Delegate Sub InvokeCallback3()
    Private Delegate Sub InvokeCallback4()
    Private Delegate Sub InvokeCallback5()
    Private Delegate Sub InvokeCallback6()
    Private Delegate Sub InvokeCallback7()
    Private Delegate Sub InvokeCallback8()
    Private Delegate Sub InvokeCallback9()
    Private Delegate Sub InvokeCallback10()

End Class
