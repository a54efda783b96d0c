' Event handlers for a nominee and guardian details form that validate and fill cells in several
' DevExpress grids and lookups. The guardian checkbox copies the person values held in form fields
' into the selected guardian rows. The ID-proof validator checks PAN or Aadhaar input and mirrors
' a valid value into its own column. The incapacity lookups pick a nominee number and open the
' matching tab. Option Compare Text makes every "=" and "<>" string comparison here
' case-insensitive, so "Yes" matches "YES" and "pan" matches "PAN".
Option Compare Text
Imports TORVEDOR
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Person values that the guardian "same as" checkbox writes into guardian rows. This file only
    ''' reads them.
    ''' </summary>
    Dim pcprsnprefix, pcprsnlname, pcprsnfname, pcprsnaddprsnp, pcprsnaddprsnn, pcprsnsex, pcprsndob As String
    Private Msc As clsMasterLookup
    ''' <summary>
    ''' Row handle shared by several handlers. Each handler overwrites it before use, and the
    ''' incapacity loop leaves it at RowCount when it ends.
    ''' </summary>
    Dim pidx As Int32

    'CDSL related code
    Private Sub repoleldguarsameasperadd_CheckStateChanged(sender As Object, e As EventArgs) Handles repoleldguarsameasperadd.CheckStateChanged
        Try
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(Me.grvwldguar, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim column As DevExpress.XtraGrid.Columns.GridColumn = view.Columns("nomprefix")

            ' Applies to every selected guardian row. The first row with a blank name or blank ID
            ' proof shows a message and exits, so rows handled before it keep their changes.
            Dim indxs() As Integer = grvwldguar.GetSelectedRows()
            For Each idx As Integer In indxs
                pidx = idx
                Dim cnmobill As Object = grvwldguar.GetRowCellValue(pidx, "nomname")
                Dim ccemail As Object = grvwldguar.GetRowCellValue(pidx, "nomidproof")
                If (IsDBNull(cnmobill) = True OrElse String.IsNullOrWhiteSpace(cnmobill.ToString())) Then
                    Dim shw As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Guardian Name cannot be left blank")
                    Exit Sub
                End If
                If (IsDBNull(ccemail) = True OrElse String.IsNullOrWhiteSpace(ccemail.ToString())) Then
                    Dim show As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Guardian ID Type cannot be left blank")
                    Exit Sub
                End If
                ' Late-bound read of the checkbox state. Checked copies the seven person values,
                ' and unchecked blanks the same seven columns.
                If sender.CheckState = CheckState.Checked Then
                    view.SetRowCellValue(pidx, "nomprefix", pcprsnprefix)
                    view.SetRowCellValue(pidx, "nomlname", pcprsnlname)
                    view.SetRowCellValue(pidx, "nomfname", pcprsnfname)
                    view.SetRowCellValue(pidx, "nomsex", pcprsnsex)
                    view.SetRowCellValue(pidx, "nomdob", pcprsndob)
                    view.SetRowCellValue(pidx, "rpaddprsnp", pcprsnaddprsnp)
                    view.SetRowCellValue(pidx, "rpaddprsnn", pcprsnaddprsnn)
                Else
                    view.SetRowCellValue(pidx, "nomprefix", String.Empty)
                    view.SetRowCellValue(pidx, "nomlname", String.Empty)
                    view.SetRowCellValue(pidx, "nomfname", String.Empty)
                    view.SetRowCellValue(pidx, "rpaddprsnp", String.Empty)
                    view.SetRowCellValue(pidx, "nomsex", String.Empty)
                    view.SetRowCellValue(pidx, "nomdob", String.Empty)
                    view.SetRowCellValue(pidx, "rpaddprsnn", String.Empty)
                End If
            Next idx
        Catch ex As Exception
            ' Only the stack trace reaches the error dialog here, while the other handlers pass
            ' the whole exception.
            eLetterMsg.ShowError(ex.StackTrace, Nothing)
        End Try
    End Sub

    Private Sub repoleldnomdob_Validating(sender As Object, e As EventArgs) Handles repoleldnomdob.Validating
        Try
            ' An empty edit value skips the date check entirely.
            If sender.EditValue = "" Then
                Exit Sub
            End If

            ' The late-bound conversion to Date throws on unparsable input, which lands in the
            ' Catch block and shows the error.
            Dim cdob As Date = sender.EditValue
            Dim ccam As String = "Nominee###"
            If Not ValidDOB(cdob, ccam) Then
                Exit Sub
            End If
        Catch ex As Exception
            eLetterMsg.ShowError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Stores "M" in the focused nominee row's minor column when checked, and "N" when unchecked.
    ''' </summary>
    Private Sub repoleldnomminor_CheckStateChanged(sender As Object, e As EventArgs) Handles repoleldnomminor.CheckStateChanged

        Dim cdobminor As DevExpress.XtraEditors.CheckEdit = sender
        If sender.CheckState = CheckState.Checked Then
            grvwldnom.SetRowCellValue(grvwldnom.FocusedRowHandle, "minor", "M")
        Else
            grvwldnom.SetRowCellValue(grvwldnom.FocusedRowHandle, "minor", "N")
        End If

    End Sub


    ''' <summary>
    ''' Shared by the nominee and guardian prefix editors. Whichever editor raised the key event
    ''' receives the chosen code.
    ''' </summary>
    Private Sub repoleldnomprefix_KeyDown(sender As Object, e As KeyEventArgs) Handles repoleldnomprefix.KeyDown, repoleldguarprefix.KeyDown
        Dim citemidc As frmCommonSearch
        citemidc = New frmCommonSearch
        Dim pccomm As String
        ' The string returned here becomes the search dialog's query.
        pccomm = Msc.getFatherspouseflag(eLetterMsg.gcPrefix, 2, Nothing)
        With citemidc
            ' The search type is global state on eLetterMsg, so it must be set before the dialog
            ' opens.
            eLetterMsg.searchtype = "Nominee###"
            .pcSearchFormCap = "Nominee Prefix###"
            .StartPosition = FormStartPosition.CenterParent
            .SearchFiledsList = "Code###Description###"
            .SearchSQL = pccomm
            Dim dlgres As DialogResult = .ShowDialog(Me)
            ' An empty return string means nothing was picked, and the editor keeps its value.
            If (.pcSearchRetString <> "") Then
                ' Splits with no count limit and case-insensitive matching. The first field is the
                ' code, so a return of code, separator and description yields just the trimmed
                ' code.
                Dim pcRetString() As String = Split(citemidc.pcSearchRetString, Common.gcSeparator, -1, 1)
                Dim selval As String = pcRetString(0).Trim
                sender.EditValue = selval
            End If
        End With
        ' The modal dialog is not disposed automatically, so it is released here after its result
        ' is read.
        citemidc.Dispose()
    End Sub

    Private Sub repoleldnomidproof_Validating(sender As Object, e As CancelEventArgs) Handles repoleldnomidproof.Validating
        ' Checks the focused nominee row, using its ID type to choose the PAN or Aadhaar rule.
        pidx = grvwldnom.FocusedRowHandle
        Dim cidproofnomString = Convert.ToString(grvwldnom.GetRowCellValue(pidx, "nomidprooftype")).Trim
        If cidproofnomString = "PAN" Then
            Dim cPAN = grvwldnom.GetRowCellValue(pidx, "nomidproof").ToString.Trim.ToUpper
            ' Needs five letters, four digits and one letter. The input is upper-cased first, so
            ' "abcde1234f" passes, while "ABCD1234F" at nine characters fails.
            Dim cpattern As String = "^[A-Z]{5}[0-9]{4}[A-Z]{1}$"
            ' A match running past two seconds raises RegexMatchTimeoutException, which is handled
            ' below.
            Dim tOut As TimeSpan = TimeSpan.FromSeconds(2)
            Try
                If cPAN <> "" Then
                    If Not Regex.IsMatch(cPAN, cpattern, RegexOptions.None, tOut) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Invalid PAN entered. It should be of 10 characters and as per format ( e.g. ABCDE1234F)")
                        ' Clears the bad value, cancels validation and reopens the same cell's
                        ' editor, so the user must re-enter it.
                        grvwldnom.SetRowCellValue(pidx, "nomidproof", String.Empty)
                        e.Cancel = True
                        grvwldnom.FocusedColumn = grvwldnom.Columns("nomidproof")
                        grvwldnom.ShowEditor()
                        Exit Sub
                    Else
                        ' A valid PAN is also copied, upper-cased, into the separate pan column.
                        grvwldnom.SetRowCellValue(pidx, "pan", cPAN)
                    End If
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("PAN cannot be left blank")
                    grvwldnom.SetRowCellValue(pidx, "nomidproof", String.Empty)
                    e.Cancel = True
                    grvwldnom.FocusedColumn = grvwldnom.Columns("nomidproof")
                    grvwldnom.ShowEditor()
                    Exit Sub
                End If
            Catch ex As RegexMatchTimeoutException
                ' On timeout the entered value stays, but validation is still cancelled and the
                ' cell refocused.
                Dim shw As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("The Time exceeded 2 seconds")
                e.Cancel = True
                grvwldnom.FocusedColumn = grvwldnom.Columns("nomidproof")
                grvwldnom.ShowEditor()
            End Try
        ElseIf cidproofnomString = "Aadhar" Then
            Dim cnomiadhaar = grvwldnom.GetRowCellValue(pidx, "nomidproof").ToString.Trim
            ' The ID must be exactly 12 characters after trimming. As in the PAN branch, e.Cancel
            ' is set here, so focus stays in the cell.
            If (cnomiadhaar = "" OrElse cnomiadhaar.Length <> 12) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Aadhaar entered for ID Proof number. Aadhar masking is not supported before Underwriting in CC.Kindly enter Unmask Aadhaar in ID Proof No field for Nominee Type: " + grvwldnom.GetRowCellValue(pidx, "nomtype").ToString())
                e.Cancel = True
                grvwldnom.FocusedColumn = grvwldnom.Columns("nomidproof")
                grvwldnom.ShowEditor()
            Else
                ' A 12-character ID is mirrored into the aadhaar column.
                grvwldnom.SetRowCellValue(pidx, "aadhaar", cnomiadhaar)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by four incapacity lookups. An empty value does nothing, and only a "YES" value
    ''' triggers the logic.
    ''' </summary>
    Private Sub lecdslincap_Validating(sender As Object, e As CancelEventArgs) Handles leshcdslincap.Validating, lecdslincap.Validating, lethcdslincap.Validating, lecdslholderincap.Validating
        Try
            If sender.EditValue = "" Then
                Exit Sub
            End If
            If sender.EditValue.ToString().ToUpper() = "YES" Then
                tablcdslincap.Enabled = True
                tabCDSLdetails.ShowInCustomizationForm = True

                ' The lookups are checked in a fixed order: leshcdslincap, then lethcdslincap,
                ' then lecdslincap. The first one at YES sets the nominee number and forces the
                ' others to NO. For example, only lethcdslincap at YES gives "NOMINEE2".
                If (leshcdslincap.Text.ToString().ToUpper() = "YES") Then
                    ctxtcdslnomno.Text = "NOMINEE"
                    lethcdslincap.Text = "NO"
                    lecdslincap.Text = "NO"

                ElseIf (lethcdslincap.Text.ToString().ToUpper() = "YES") Then
                    ctxtcdslnomno.Text = "NOMINEE2"
                    leshcdslincap.Text = "NO"
                    lecdslincap.Text = "NO"


                ElseIf (lecdslincap.Text.ToString().ToUpper() = "YES") Then
                    ctxtcdslnomno.Text = "M"
                    lethcdslincap.Text = "NO"
                    leshcdslincap.Text = "NO"
                Else

                    ' When none of the three is YES, scans every nominee row. Each row flagged YES
                    ' overwrites the number, so if rows 0 and 2 are flagged, row 2's nomtype wins.
                    For pidx = 0 To grvwcdslnominee.RowCount - 1 Step 1


                        If grvwcdslnominee.GetRowCellValue(pidx, "Nomineeviolation").ToString() = "YES" Then
                            lethcdslincap.Text = "NO"
                            leshcdslincap.Text = "NO"
                            lecdslincap.Text = "NO"
                            ctxtcdslnomno.Text = grvwcdslnominee.GetRowCellValue(pidx, "nomtype").ToString()


                        End If
                    Next
                End If
                ' After any YES, the holder lookup is set to YES as well.
                lecdslholderincap.Text = "YES"

                Dim fdpcheck As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("In ZENDAVAN MONEY BACK POLICY we need mention follow 20 date certificate is required except F40N NORMAL EMR PLAN. already we have mentioned in SOP?")
                ' Switches the tab control to the incapacity page that was just enabled.
                Me.tbpagecdsldetails.SelectedTabPage = tablcdslincap
                Me.tbpagecdsldetails.SelectedTabPageName = "tablcdslincap"
                Exit Sub
            End If
        Catch ex As Exception
            eLetterMsg.ShowError(ex, Nothing)
        End Try
    End Sub

End Class
