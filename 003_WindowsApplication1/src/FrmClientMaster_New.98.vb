' Validates NSDL and CDSL depository entries on the client master form through the Validating
' handlers of repository editors. One shared PAN handler splits the typed value into three fixed
' slices and checks each slice against a rule string taken from the message resources. On failure
' it cancels the edit and clears the value. The name handlers read focused-row counters kept on
' the NSDL and CDSL detail user controls: a counter of zero checks the control's own first-name
' text box, and any other value reads grid row counter minus one. These name handlers run only
' when gobjUserInfo.myProfite is non-empty, and they clear rejected input without cancelling.
' Option Compare Text makes every string = and <> comparison in this file ignore case.
Option Compare Text
Imports CCMServiceProxy
Imports CCMService.Entity
Imports System.Math
Imports System.ServiceModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.Data.Helpers
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.Skins
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraRichEdit
Imports System.ComponentModel
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraEditors.Repository
Imports IS_XSECLib

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Form-level field; the handlers below test gobjUserInfo.myProfite, not this field.
    ''' </summary>
    Friend myProfite As String

#Region "---- Variable Declaration for NSDL CDSL Apetures-----------"
#End Region

    ''' <summary>
    ''' One handler serves six PAN editors across the NSDL holder, nominee and guardian fields and
    ''' the CDSL holder field, so any change to the slicing rule affects all of them.
    ''' </summary>
    Private Sub repolensdlHOLDERPAN_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
    repolensdlHOLDERPAN.Validating, repolensdlnomPan.Validating, repolensdlguarPan.Validating, repolenomPan.Validating, repolenomguarPan.Validating, repolecdslholderPan.Validating
        Try
            Dim loValidate As New clsValidate.CustomValidationRule
            Dim lbValid As Boolean = False
            Dim lsPANSTR As String = Resources.Messages.AppValidationMsg(1370)
            Dim lmsgTitleValidpan As String = Resources.Messages.AppValidationMsg(1279)
            ' An empty value skips all three checks. A value shorter than ten characters makes one
            ' of the Substring calls throw, which lands in the Catch block and leaves e.Cancel
            ' unset.
            If sender.EditValue.ToString <> "" Then
                ' For a value such as ABCDE1234F the three slices are ABCDE (index 0, length 5),
                ' 1234 (index 5, length 4) and F (index 9). Characters past the tenth are never
                ' checked.
                lbValid = loValidate.Validate(sender, sender.EditValue.ToString.Substring(0, 5), lmsgTitleValidpan, String.Empty, False) '------- Valid String 
                If lbValid = False Then
                    Dim imsg As DialogResult = XtraMessageBox.Show(Resources.Messages.AppValidationMsg(1292), Resources.Messages.AppValidationMsg(141))
                    ' Cancelling keeps focus in the editor, clearing removes the rejected text,
                    ' and Return skips the remaining slice checks.
                    e.Cancel = True
                    sender.Clear()
                    Return
                End If
                lbValid = loValidate.Validate(sender, sender.EditValue.ToString.Substring(5, 4), lsPANSTR, String.Empty, False) '------- Alpha String
                If lbValid = False Then
                    Dim imsg As DialogResult = XtraMessageBox.Show(Resources.Messages.AppValidationMsg(1371), Resources.Messages.AppValidationMsg(141))
                    e.Cancel = True
                    sender.Clear()
                    Return
                End If
                lbValid = loValidate.Validate(sender, sender.EditValue.ToString.Substring(9, 1), lmsgTitleValidpan, String.Empty, False) '------- Valid String 
                If lbValid = False Then
                    Dim imsg As DialogResult = XtraMessageBox.Show(Resources.Messages.AppValidationMsg(1438), Resources.Messages.AppValidationMsg(141))
                    e.Cancel = True
                    sender.Clear()
                    Return
                End If
            End If
        Catch ex As Exception
            ' Errors, including Substring failures, go to ErrorManager rather than blocking the
            ' edit.
            ErrorManager(ex, Nothing)
        End Try
    End Sub

    Private Sub repolensdlnomname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles repolensdlnomname.Validating
        Try
            ' A blank profile value turns this check off entirely.
            If gobjUserInfo.myProfite = "" Then
                Exit Sub
            End If
            Dim inomimageopen As Integer = 0
            inomimageopen = loUsrNSDLDetails.mnNSDLFocusrownom
            ' Only modules 4 through 7 get the nominee check; in other modules any name is
            ' accepted.
            If m_moduleNo = 4 Or m_moduleNo = 5 Or m_moduleNo = 6 Or m_moduleNo = 7 Then
                ' A counter of zero means the first nominee, whose name lives in the control's
                ' text box rather than in the grid.
                If inomimageopen = 0 Then
                    If sender.EditValue.Trim <> "" Then
                        If loUsrNSDLDetails.ctxtnsdl3rdnomname.Text.Trim = "" Then
                            XtraMessageBox.Show(Resources.Messages.AppValidationMsg(1446), Me.Text)
                            sender.EditValue = ""
                            ' Focus moves to the first-nominee name box so the user fills that in
                            ' before this field.
                            loUsrNSDLDetails.ctxtnsdl3rdnomname.Focus()
                            Exit Sub
                        End If
                    End If
                Else
                    Dim lsnomname As Object = ""
                    Dim lsnomadd As Object = ""
                    ' Counter n maps to grid row n-1, so a counter of 3 reads row 2.
                    lsnomname = loUsrNSDLDetails.grvwnsdlclnomineedt.GetRowCellValue(inomimageopen - 1, "nomfname")
                    lsnomadd = loUsrNSDLDetails.grvwnsdlclnomineedt.GetRowCellValue(inomimageopen - 1, "nomadd")
                    If sender.EditValue.Trim <> "" Then
                        ' A blank address on that row rejects a non-blank entry. The value is
                        ' cleared but e.Cancel stays false, so focus may still leave the editor.
                        If lsnomadd = "" Then
                            XtraMessageBox.Show("Nominee No. of " & lsnomname & " Address No. is ", Me.Text)
                            sender.EditValue = ""
                            Exit Sub
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ErrorManager(ex, Nothing)
        End Try
    End Sub

    Private Sub repolensdlguarname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles repolensdlguarname.Validating
        Try
            If gobjUserInfo.myProfite = "" Then
                Exit Sub
            End If
            Dim inomimageopen As Integer = 0
            inomimageopen = loUsrNSDLDetails.mnNSDLFocusrownomguar

            ' Unlike the other handlers, this one uses the guardian counter directly as the row
            ' index, without subtracting one.
            Dim lsnomadd As Object = loUsrNSDLDetails.grvwnsdlclnomineedt.GetRowCellValue(inomimageopen, "nomadd")
            ' When the row's address differs from exsecurityflag, a non-blank guardian name is
            ' rejected with a message and a blank one is set to an empty string. When it matches,
            ' the entry is left as typed.
            If lsnomadd <> exsecurityflag Then
                If sender.EditValue.Trim <> "" Then
                    XtraMessageBox.Show(Resources.Messages.AppValidationMsg(1447), Me.Text)
                    sender.EditValue = ""
                    Exit Sub
                Else
                    sender.EditValue = ""
                End If
            End If
        Catch ex As Exception
            ErrorManager(ex, Nothing)
        End Try
    End Sub

    Private Sub repolecdslholderfname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles repolecdslholderfname.Validating
        Try
            If gobjUserInfo.myProfite = "" Then
                Exit Sub
            End If
            Dim inomimageopen As Integer = 0
            inomimageopen = loUsrCDSLDetails.mnFocusrowcdslholder
            ' Same two-branch rule as the NSDL nominee name handler, applied to CDSL holders but
            ' without any module check.
            If inomimageopen = 0 Then
                If sender.EditValue.Trim <> "" Then
                    If loUsrCDSLDetails.ctxtcdslthfirstname.Text.Trim = "" Then
                        XtraMessageBox.Show(Resources.Messages.AppValidationMsg(1446), Me.Text)
                        sender.EditValue = ""
                        loUsrCDSLDetails.ctxtcdslthfirstname.Focus()
                        Exit Sub
                    End If
                End If
            Else

                Dim lsnomname As Object = ""
                Dim lsnomadd As Object = ""
                ' The name and address come from columns ch_fname and ch_add of row counter minus
                ' one.
                lsnomname = loUsrCDSLDetails.grvwcdslholderdt.GetRowCellValue(inomimageopen - 1, "ch_fname")
                lsnomadd = loUsrCDSLDetails.grvwcdslholderdt.GetRowCellValue(inomimageopen - 1, "ch_add")
                If sender.EditValue.Trim <> "" Then
                    If lsnomadd = "" Then
                        XtraMessageBox.Show("Nominee No. of " & lsnomname & " Address No. is ", Me.Text)
                        sender.EditValue = ""
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            ErrorManager(ex, Nothing)
        End Try

    End Sub

    Private Sub repolensdlHOLDERname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles repolensdlHOLDERname.Validating
        Try
            If gobjUserInfo.myProfite = "" Then
                Exit Sub
            End If
            Dim inomimageopen As Integer = 0
            inomimageopen = loUsrNSDLDetails.mnFocusrownsdlholder
            ' Counter zero checks the NSDL first-holder name box. Any other counter reads the
            ' holder grid, taking the name from ch_fname and the address from nh_add.
            If inomimageopen = 0 Then
                If sender.EditValue.Trim <> "" Then
                    If loUsrNSDLDetails.ctxtnsdlthname.Text.Trim = "" Then
                        Dim imsg As DialogResult = XtraMessageBox.Show(Resources.Messages.AppValidationMsg(1446), Me.Text)
                        sender.EditValue = ""
                        loUsrNSDLDetails.ctxtnsdlthname.Focus()
                        Exit Sub
                    End If
                End If
            Else
                Dim lsnomname As Object = ""
                Dim lsnomadd As Object = ""
                lsnomname = loUsrNSDLDetails.grvwnsdlholderdt.GetRowCellValue(inomimageopen - 1, "ch_fname")
                lsnomadd = loUsrNSDLDetails.grvwnsdlholderdt.GetRowCellValue(inomimageopen - 1, "nh_add")
                If sender.EditValue.Trim <> "" Then
                    ' As in the other name handlers, a blank address on the referenced row clears
                    ' a non-blank entry without cancelling validation.
                    If lsnomadd = "" Then
                        XtraMessageBox.Show("Nominee No. of " & lsnomname & " Address No. is ", Me.Text)
                        sender.EditValue = ""
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            ErrorManager(ex, Nothing)
        End Try
    End Sub
End Class
