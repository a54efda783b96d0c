' Validation and check-box handlers for the depository sections of the client master form, each
' triggered by an editor event on a grid repository item. Each handler first reads the focused-row
' index stored by the CDSL or NSDL detail control (mnFocusrownom, mnFocusrownomguar,
' mnFocusrownsdlholder, mnNSDLFocusrownom), then reads or writes cells of that row in the matching
' grid view. The nominee and guardian validators do nothing until frmHoldr carries a non-empty
' mstrWisecid, and the nominee check runs only for product ids 2, 3, 6 and 7. The three flag
' handlers either copy address lines from frmHoldr.loUsrGenInfo into the five ckycadrb1 columns or
' blank them. Option Compare Text makes every string equality in the file case-insensitive, and
' every handler sends exceptions to HandleError.
Option Compare Text

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Friend scope lets other classes in the assembly set this id, but the validators below test
    ''' frmHoldr.mstrWisecid, not this field.
    ''' </summary>
    Friend mstrWisecid As String

    ''' <summary>
    ''' Updates Nominee 3 Details and perform validation
    ''' </summary>
    Private Sub repolenomfname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles repolenomfname.Validating

        'Checks whether Nominee 3 details are entered
        Try
            ' In VB a Nothing string also equals "", so an empty or unset id makes the validator
            ' return before any check and keep whatever was typed.
            If frmHoldr.mstrWisecid = "" Then
                Exit Sub
            End If
            Dim lnCnt As Integer = 0
            ' Index of the nominee row focused in grvwcdslnominee, kept by the CDSL detail
            ' control; it decides which earlier nominee must already be filled.
            lnCnt = loUsrCDSLDetails.mnFocusrownom

            ' Only these four product ids are checked; for any other id the typed name is kept as
            ' is.
            If mnProdid = 2 Or mnProdid = 3 Or mnProdid = 6 Or mnProdid = 7 Then
                Select Case lnCnt
                    ' The first nominee row has no grid row above it, so its check looks at the
                    ' separate nominee 3 first-name text box instead.
                    Case 0
                        If sender.Text.Trim <> "" Then
                            If loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Text.Trim = "" Then
                                Dim lsMsgRepl As DialogResult
                                lsMsgRepl = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter NOMINEE 3 First Name", Me.Text)
                                ' e.Cancel is never set, so focus is allowed to leave the editor;
                                ' the typed value is cleared instead and focus is moved to the
                                ' missing field by hand.
                                sender.EditValue = ""
                                loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Focus()
                                Exit Sub
                            End If
                        End If


                    ' Any later row requires the row just above it to have a first name: with
                    ' focus on row 2, row 1's cdsl_nom_cd and cdsl_nom_fname are read, and if that
                    ' name is empty the message names row 1's nominee code.
                    Case Else
                        Dim lvari1, lvari2 As Object
                        lvari1 = loUsrCDSLDetails.grvwcdslnominee.GetRowCellValue(lnCnt - 1, "cdsl_nom_cd")
                        lvari2 = loUsrCDSLDetails.grvwcdslnominee.GetRowCellValue(lnCnt - 1, "cdsl_nom_fname")


                        If sender.Text.Trim <> "" Then
                            ' Convert.ToString turns both Nothing and DBNull into an empty string,
                            ' so an unset cell counts as a missing name.
                            If Convert.ToString(lvari2) = "" Then

                                DevExpress.XtraEditors.XtraMessageBox.Show("Please Fill Nominee " & lvari1 & " First Details", Me.Text)
                                sender.EditValue = ""

                                Exit Sub
                            End If
                        End If
                End Select
            End If
        Catch ex As Exception
            ' Exceptions, such as a late-bound member missing on sender, go to HandleError instead
            ' of escaping the event.
            HandleError(ex, Nothing)

        End Try
    End Sub


    ''' <summary>
    ''' Updates Guardian Details and validate Name
    ''' </summary>
    Private Sub repolenomguarfname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles repolenomguarfname.Validating

        'Checks whether Guardian name is entered for the nominee
        Try
            If frmHoldr.mstrWisecid = "" Then
                Exit Sub
            End If
            Dim lnCnt As Integer = 0

            lnCnt = loUsrCDSLDetails.mnFocusrownomguar
            Dim pvarguar As Object
            ' Unlike the nominee check, the guardian type is read from the focused row itself, not
            ' from the row above.
            pvarguar = loUsrCDSLDetails.grvwcdslnominee.GetRowCellValue(lnCnt, "ckycguardiantype")

            ' Option Compare Text makes this check case-insensitive. Only a guardian type of NA
            ' enters this branch, and inside it the field always ends up empty, whether or not
            ' something was typed.
            If Convert.ToString(pvarguar) = "NA" Then
                If sender.Text.Trim <> "" Then
                    Dim sm3 As DialogResult
                    sm3 = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter GUARDIAN First Name", Me.Text)
                    sender.EditValue = ""
                    Exit Sub
                End If
                sender.EditValue = ""
            End If


            Exit Sub

        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Function to indicate holder correspondence flag 
    ''' </summary>
    Private Sub repolensdlHOLDERCORRFLAG_CheckStateChanged(sender As Object, e As EventArgs) Handles repolensdlHOLDERCORRFLAG.CheckStateChanged

        'Checks whether the holder correspondence flag is checked and updates the address values for the holder
        Try
            Dim lnCnt As Integer = 0
            ' Focused row of the NSDL holder grid; the permanent flag handler below uses the same
            ' index and writes the same columns.
            lnCnt = loUsrNSDLDetails.mnFocusrownsdlholder

            Dim lsnomitype, lscliname As Object
            lsnomitype = loUsrNSDLDetails.grvwnsdlholderdt.GetRowCellValue(lnCnt, "holdertype")
            lscliname = loUsrNSDLDetails.grvwnsdlholderdt.GetRowCellValue(lnCnt, "holdername")
            ' A DBNull name converts to an empty string and stops the copy with a prompt, while a
            ' Nothing cell makes ToString throw, which ends in HandleError.
            If lscliname.ToString.Trim = "" Then
                Dim ssm As Object
                ssm = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter NOMINEE " & lsnomitype & " Holder Name", "Client Master")
                Exit Sub
            Else
                ' Only CheckState.Checked copies the address; an unchecked or indeterminate state
                ' clears the five address columns.
                If sender.EditValue = CheckState.Checked Then
                    ' The general-info text is copied once, when the box is toggled, so later
                    ' edits to those text boxes do not reach the row.
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1l1", frmHoldr.loUsrGenInfo.ctxtGencorreline1.Text)
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1l2", frmHoldr.loUsrGenInfo.ctxtGencorreline2.Text)
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1l3", frmHoldr.loUsrGenInfo.ctxtGencorreline3.Text)
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1city", frmHoldr.loUsrGenInfo.ctxtGencorrecity.Text)
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1pin", frmHoldr.loUsrGenInfo.ctxtGencorrepin.Text)
                Else
                    ' Clearing ignores the permanent flag, so unchecking correspondence empties
                    ' the address even if the permanent flag on the same row is still checked.
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1l1", "")
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1l2", "")
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1l3", "")
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1city", "")
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1pin", "")
                End If
            End If

        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Function to indicate Permanent correspondence flag 
    ''' </summary>
    Private Sub repolensdlHOLDERPERMFLAG_CheckStateChanged(sender As Object, e As EventArgs) Handles repolensdlHOLDERPERMFLAG.CheckStateChanged
        'Checks whether the holder permanent flag is checked and updates the address values for the holder
        Try
            Dim lnCnt As Integer = 0
            lnCnt = loUsrNSDLDetails.mnFocusrownsdlholder
            Dim lsnomitype, lscliname As Object
            lsnomitype = loUsrNSDLDetails.grvwnsdlholderdt.GetRowCellValue(lnCnt, "holdertype")
            lscliname = loUsrNSDLDetails.grvwnsdlholderdt.GetRowCellValue(lnCnt, "holdername")
            If lscliname.ToString.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter NOMINEE " & lsnomitype & " Holder Name", "Client Master")
                Exit Sub
            Else
                ' Writes the same ckycadrb1 columns as the correspondence handler, so whichever
                ' flag was toggled last decides the stored address.
                If sender.EditValue = CheckState.Checked Then
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1l1", frmHoldr.loUsrGenInfo.ctxtGenpermline1.Text)
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1l2", frmHoldr.loUsrGenInfo.ctxtGenpermline2.Text)
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1l3", frmHoldr.loUsrGenInfo.ctxtGenpermline3.Text)
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1city", frmHoldr.loUsrGenInfo.ctxtGenpermcity.Text)
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1pin", frmHoldr.loUsrGenInfo.ctxtGenpermpin.Text)
                Else
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1l1", "")
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1l2", "")
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1l3", "")
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1city", "")
                    loUsrNSDLDetails.grvwnsdlholderdt.SetRowCellValue(lnCnt, "ckycadrb1pin", "")
                End If
            End If

        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Function to indicate Nominee correspondence flag 
    ''' </summary>
    Private Sub repolensdlNOMCORRFLAG_CheckStateChanged(sender As Object, e As EventArgs) Handles repolensdlNOMCORRFLAG.CheckStateChanged

        'Checks whether if the nominee correspondence flag is checked and updates the address values for the nominee
        Try
            Dim lnCnt As Integer = 0
            ' Nominee rows use their own focus index and grid, grvwnsdlclnomineedt; the prompt
            ' shows cdsl_nom_cd and the emptiness check uses nomineename.
            lnCnt = loUsrNSDLDetails.mnNSDLFocusrownom
            Dim lsnomitype, lscliname As Object
            lsnomitype = loUsrNSDLDetails.grvwnsdlclnomineedt.GetRowCellValue(lnCnt, "cdsl_nom_cd")
            lscliname = loUsrNSDLDetails.grvwnsdlclnomineedt.GetRowCellValue(lnCnt, "nomineename")
            If lscliname.ToString.Trim = "" Then
                Dim ssm As Object
                ssm = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter NOMINEE " & lsnomitype & " Name", "Client Master")
                Exit Sub
            Else
                ' Same copy-or-clear rule as the holder flags, with the correspondence address
                ' fields as the source.
                If sender.EditValue = CheckState.Checked Then
                    loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnCnt, "ckycadrb1l1", frmHoldr.loUsrGenInfo.ctxtGencorreline1.Text)
                    loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnCnt, "ckycadrb1l2", frmHoldr.loUsrGenInfo.ctxtGencorreline2.Text)
                    loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnCnt, "ckycadrb1l3", frmHoldr.loUsrGenInfo.ctxtGencorreline3.Text)
                    loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnCnt, "ckycadrb1city", frmHoldr.loUsrGenInfo.ctxtGencorrecity.Text)
                    loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnCnt, "ckycadrb1pin", frmHoldr.loUsrGenInfo.ctxtGencorrepin.Text)
                Else
                    loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnCnt, "ckycadrb1l1", "")
                    loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnCnt, "ckycadrb1l2", "")
                    loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnCnt, "ckycadrb1l3", "")
                    loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnCnt, "ckycadrb1city", "")
                    loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnCnt, "ckycadrb1pin", "")
                End If
            End If

        Catch ex As Exception
            HandleError(ex, Nothing)

        End Try
    End Sub

End Class
