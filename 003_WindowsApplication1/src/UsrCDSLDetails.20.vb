' Event handlers for a CDSL details user control, each of which does nothing while
' frmClientMaster.cFormTitle is empty. Grid handlers act only when the focused row is the last
' row, either dropping it after its scheme code is filled or formatting a mobile number and
' appending a fresh row. Address handlers move a third address line up when the second is blank.
' Picture handlers show a signature in a modal viewer, and an F2 key handler fills an IFSC code
' from a shared search dialog by setting module-level search variables before opening it. Under
' Option Compare Text, every "=" and "<>" string test in this file ignores letter case.
Option Compare Text

Imports CCMService.Entity
Imports ZENSATROBusiness.LDEnvironment
Imports ZENSATROBusiness.LDMethods
Imports ZENSATROBusiness.LDClient
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors
Imports TORVEDOR.ldbutton
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports DevExpress.XtraSpellChecker.Native
Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Row handle of the multiple-NRI grid row whose mobile-number cell was last opened for
    ''' editing; set in grvwcdslmultiplereffornri_ShowingEditor.
    ''' </summary>
    Private intMobNoRowHandle As Integer

    Private Sub grvwcdslboasnames_Click(sender As Object, e As EventArgs) Handles grvwcdslboasnames.Click
        Try
            If frmClientMaster.cFormTitle = "" Then Exit Sub
            ' Acts only on the last row: with 4 rows, the focused handle must be 3.
            If grvwcdslboasnames.RowCount - 1 = grvwcdslboasnames.FocusedRowHandle Then
                Dim noEx As Integer

                noEx = grvwcdslboasnames.FocusedRowHandle
                ' ToString is called on the cell value directly, so the scheme-code cell must hold
                ' a value for this test to run; an exception here goes to ErrorInMethod.
                If (grvwcdslboasnames.GetRowCellValue(noEx, "BO_SAVINGSMASTER_SCHEMECODE")).ToString().Trim() <> "" Then
                    ' Delete is called late-bound on the sender; the focus is then moved back to
                    ' the new last row.
                    sender.Delete()
                    Dim bln As Boolean = grvwcdslboasnames.UpdateCurrentRow()
                    grvwcdslboasnames.FocusedRowHandle = grvwcdslboasnames.RowCount - 1
                End If

            End If
        Catch ex As Exception
            ErrorInMethod(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwcdslboasnames_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwcdslboasnames.ValidateRow
        Try
            If frmClientMaster.cFormTitle = "" Then Exit Sub

            ' Same last-row test as the Click handler, run again when the row is validated.
            If grvwcdslboasnames.RowCount - 1 = grvwcdslboasnames.FocusedRowHandle Then
                Dim noEx As Integer
                noEx = grvwcdslboasnames.FocusedRowHandle
                If (grvwcdslboasnames.GetRowCellValue(noEx, "BO_SAVINGSMASTER_SCHEMECODE")).ToString().Trim() <> "" Then
                    Dim objDel As Object = sender.Delete()
                    grvwcdslboasnames.UpdateCurrentRow()
                    grvwcdslboasnames.FocusedRowHandle = grvwcdslboasnames.RowCount - 1
                End If
            End If
        Catch ex As Exception
            ErrorInMethod(ex, Nothing)
        End Try
    End Sub

    Private Sub ddpcdslguardiandob_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpcdslguardiandob.Validating
        If frmClientMaster.cFormTitle = "" Then
            Exit Sub
        End If
        ' A blank date is accepted without checking, so the field may be left empty.
        If sender.Text.Trim() = "" Then Exit Sub
        Dim bln As Boolean = frmClientMaster.ValidDOB(sender.DateTime, sender.Text)
        ' Cancelling keeps focus in the date editor until ValidDOB accepts the value.
        If bln = False Then e.Cancel = True

    End Sub

    Private Sub picCDSLPOASign_DoubleClick(sender As Object, e As EventArgs) Handles picCDSLPOASign.DoubleClick
        ' Without an image, the viewer is never opened.
        If picCDSLPOASign.Image Is Nothing Then Exit Sub
        frmClientMaster_New.PictureEdit1.Image = picCDSLPOASign.Image
        ' The image and flag are set on the shared viewer form before ShowDialog, so the viewer
        ' has them when it opens.
        frmClientMaster_New.boolsignature = True
        frmClientMaster_New.ShowDialog(Me)
    End Sub

    Private Sub PictureEdit1_DoubleClick(sender As Object, e As EventArgs) Handles PictureEdit1.DoubleClick
        If PictureEdit1.Image Is Nothing Then Exit Sub
        frmClientMaster_New.PictureEdit1.Image = PictureEdit1.Image
        frmClientMaster_New.boolsignature = True
        Dim dg3 As DialogResult = frmClientMaster_New.ShowDialog(Me)
    End Sub

    Private Sub ctxtcdslguardianaddress3_Validated(sender As Object, e As EventArgs) Handles ctxtcdslguardianaddress3.Validated
        Try
            If frmClientMaster.cFormTitle = "" Then Exit Sub
            If sender.Text.Trim() <> "" Then
                If ctxtcdslguardianaddress2.Text.Trim() = "" Then
                    Dim dsRes7 As DialogResult
                    dsRes7 = XtraMessageBox.Show(ClsMessages.ConstValueAddData, ClsMessages.FormHeaderInfo)
                    ctxtcdslguardianaddress2.Text = sender.Text
                    sender.Text = ""
                    ctxtcdslguardianaddress2.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ErrorInMethod(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtcdslnriindianaddr3_Validated(sender As Object, e As EventArgs) Handles ctxtcdslnriindianaddr3.Validated
        Try
            If frmClientMaster.cFormTitle = "" Then Exit Sub
            If sender.Text.Trim() <> "" Then
                If ctxtcdslnriindianaddr2.Text.Trim() = "" Then
                    Dim dsRes4 As DialogResult
                    dsRes4 = XtraMessageBox.Show(ClsMessages.ConstValueAddData, ClsMessages.FormHeaderInfo)
                    ctxtcdslnriindianaddr2.Text = sender.Text
                    sender.Text = ""
                    ctxtcdslnriindianaddr2.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ErrorInMethod(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtcdslshaddress3_Validated(sender As Object, e As EventArgs) Handles ctxtcdslshaddress3.Validated
        Try
            If frmClientMaster.cFormTitle = "" Then Exit Sub
            If sender.Text.Trim() <> "" Then
                If ctxtcdslshaddress2.Text.Trim() = "" Then
                    Dim dsRes5 As DialogResult
                    dsRes5 = XtraMessageBox.Show(ClsMessages.ConstValueAddData, ClsMessages.FormHeaderInfo)
                    ctxtcdslshaddress2.Text = sender.Text
                    sender.Text = ""
                    Dim blnc As Boolean = ctxtcdslshaddress2.Focus
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ErrorInMethod(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtcdslthaddress3_Validated(sender As Object, e As EventArgs) Handles ctxtcdslthaddress3.Validated
        Try
            If frmClientMaster.cFormTitle = "" Then Exit Sub
            If sender.Text.Trim() <> "" Then
                If ctxtcdslthaddress2.Text.Trim() = "" Then
                    Dim dsRes6 As DialogResult
                    dsRes6 = XtraMessageBox.Show(ClsMessages.ConstValueAddData, ClsMessages.FormHeaderInfo)
                    ctxtcdslthaddress2.Text = sender.Text
                    sender.Text = ""
                    Dim blnc As Boolean = ctxtcdslthaddress2.Focus
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ErrorInMethod(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwcdslmultiplereffornri_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grvwcdslmultiplereffornri.ShowingEditor
        If frmClientMaster.cFormTitle = "" Then Exit Sub
        If grvwcdslmultiplereffornri.DataSource Is Nothing Then Exit Sub
        ' The row handle is recorded only when the editor opens on the mobile-number column.
        If grvwcdslmultiplereffornri.FocusedColumn.FieldName = "CDSL_NRI_MULTIPLENRIHOLDERMOBNO" Then
            intMobNoRowHandle = grvwcdslmultiplereffornri.FocusedRowHandle
        End If
    End Sub

    Private Sub ctxtcdslnomineefirstname_Validated(sender As Object, e As EventArgs) Handles ctxtcdslnomineefirstname.Validated
        If frmClientMaster.cFormTitle = "" Then Exit Sub
    End Sub

    Private Sub Repolecdslsubstatus1_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles Repolecdslsubstatus1.EditValueChanging
        If frmClientMaster.cFormTitle = "" Then Exit Sub

        Try
            Dim chck As String
            ' ToString is called on the cell value directly, so the mobile-number cell of the
            ' focused row must hold a value; an exception here goes to ErrorInMethod.
            chck = (grvwcdslmultiplereffornri.GetRowCellValue(grvwcdslmultiplereffornri.FocusedRowHandle, "CDSL_NRI_MULTIPLENRIHOLDERMOBNO")).ToString()
            If chck.Trim() <> "" Then
                ' Writes the ValidPhone result of the mobile number into the column at index 5.
                grvwcdslmultiplereffornri.SetRowCellValue(grvwcdslmultiplereffornri.FocusedRowHandle, grvwcdslmultiplereffornri.Columns(5), ValidPhone(grvwcdslmultiplereffornri.GetRowCellValue(grvwcdslmultiplereffornri.FocusedRowHandle, "CDSL_NRI_MULTIPLENRIHOLDERMOBNO").ToString()))
                ' When the focused row is the last row (with 3 rows, handle 2 gives 3 = 2 + 1), a
                ' new row is appended and focused so another holder can be entered.
                If grvwcdslmultiplereffornri.RowCount = grvwcdslmultiplereffornri.FocusedRowHandle + 1 Then
                    grvwcdslmultiplereffornri.AddNewRow()
                    grvwcdslmultiplereffornri.UpdateCurrentRow()
                    grvwcdslmultiplereffornri.FocusedRowHandle = grvwcdslmultiplereffornri.RowCount - 1
                End If
            End If
        Catch ex As Exception
            ErrorInMethod(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtcdsldivibankifsccode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtcdsldivibankifsccode.KeyDown
        ' The search form is created on every key press, including keys other than F2.
        Dim CmnSearch As New frmCommonSearch()
        Try
            If frmClientMaster.cFormTitle = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                ' cSearchCommand and cEnteredTextCmnSearch are set before the dialog opens, and
                ' the search text comes from the MICR box, not the IFSC box.
                cSearchCommand = "CDSL_CLIENT_BANKDIVI_MICR"
                cEnteredTextCmnSearch = ctxtcdsldivibankmicr.Text.Trim()
                Dim dg4 As DialogResult = CmnSearch.ShowDialog(Me)
                ' Clearing the command afterwards keeps it from reaching the next search opened
                ' elsewhere.
                cSearchCommand = ""
                Dim strnarray() As String

                If CmnSearch.pcSearchRetString <> "" Then
                    ' The result is split on ":" and its fourth field (index 3) becomes the IFSC
                    ' code; a result with fewer than four fields throws, and ErrorInMethod handles
                    ' it.
                    strnarray = Split(CmnSearch.pcSearchRetString, ":")
                    ctxtcdsldivibankifsccode.Text = strnarray(3).ToString()
                End If
            End If
        Catch ex As Exception
            ErrorInMethod(ex, Nothing)
        End Try
    End Sub

End Class
