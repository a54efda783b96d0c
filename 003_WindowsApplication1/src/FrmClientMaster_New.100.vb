' Four check-box handlers copy address text from the general-info controls on ClientMasterForm
' into the focused row of a details grid when checked, and blank the same cells when unchecked.
' Each handler takes its row index from a focus-row field kept on loUsrNSDLDetails or
' loUsrCDSLDetails, not from the grid itself. It first reads a guard cell in that row; if that
' cell is blank after trimming, it shows a message built from another cell of the row and changes
' nothing. Any exception, including one from a cell that returns Nothing, goes to ShowException
' instead of reaching the caller.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Copies the permanent address (three lines, city, pin) into the row of grvwnsdlclnomineedt at
    ''' mnNSDLFocusrownom when checked, or writes empty strings to the same five cells when
    ''' unchecked.
    ''' </summary>
    Private Sub repolensdlNOMPERMFLAG_CheckStateChanged(sender As Object, e As System.EventArgs) Handles repolensdlNOMPERMFLAG.CheckStateChanged
        Try
            Dim lnRow As Integer = 0
            ' The row comes from a stored field, so that field must already hold the intended row
            ' before the check changes, or the wrong row is written.
            lnRow = loUsrNSDLDetails.mnNSDLFocusrownom
            Dim loName As Object = loUsrNSDLDetails.grvwnsdlclnomineedt.GetRowCellValue(lnRow, "")
            Dim loValue As Object = loUsrNSDLDetails.grvwnsdlclnomineedt.GetRowCellValue(lnRow, "")
            ' If this cell holds Nothing, ToString throws and the Catch below handles it; a value
            ' of only spaces counts as empty and stops the handler before any cell is written.
            If loValue.ToString.Trim = "" Then
                XtraMessageBox.Show("" & loName & "", "")
                Exit Sub
            End If
            ' sender is typed Object, so CheckState is resolved late-bound at run time; any state
            ' other than Checked, including Indeterminate, takes the clearing branch.
            If sender.CheckState = CheckState.Checked Then
                ' The five values are read from the general-info text boxes at the moment of the
                ' click, so later edits to those boxes are not carried over.
                loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGenpermline1.Text)
                loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGenpermline2.Text)
                loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGenpermline3.Text)
                loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGenpermcity.Text)
                loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGenpermpin.Text)
            Else
                ' Unchecking blanks the same cells the Checked branch fills, so checking and
                ' unchecking leaves those cells empty, not as they were before.
                loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnRow, "", "")
                loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnRow, "", "")
                loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnRow, "", "")
                loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnRow, "", "")
                loUsrNSDLDetails.grvwnsdlclnomineedt.SetRowCellValue(lnRow, "", "")
            End If
        Catch ex As Exception
            ' Nothing is passed as the second argument, and no cell written before the failing
            ' call is rolled back.
            ShowException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the nominee handler, but writes the correspondence address into the guardian
    ''' grid grvwnsdlnmguardian.
    ''' </summary>
    Private Sub repolensdlNMGUARCORRFLAG_CheckStateChanged(sender As Object, e As System.EventArgs) Handles repolensdlNMGUARCORRFLAG.CheckStateChanged
        Try
            Dim lnRow As Integer = 0
            ' This row field is shared with the permanent-address guardian handler below, so both
            ' flags act on the same guardian row.
            lnRow = loUsrNSDLDetails.mnNSDLFocusrownomguar
            Dim loName As Object = loUsrNSDLDetails.grvwnsdlnmguardian.GetRowCellValue(lnRow, "")
            Dim loValue As Object = loUsrNSDLDetails.grvwnsdlnmguardian.GetRowCellValue(lnRow, "")
            If loValue.ToString.Trim = "" Then
                XtraMessageBox.Show("" & loName & "", "")
                Exit Sub
            End If
            If sender.CheckState = CheckState.Checked Then
                ' The correspondence lines come from the ctxtGencorre* boxes, not the permanent
                ' ones used by the other guardian handler.
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGencorreline1.Text)
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGencorreline2.Text)
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGencorreline3.Text)
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGencorrecity.Text)
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGencorrepin.Text)
            Else
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", "")
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", "")
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", "")
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", "")
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", "")
            End If
        Catch ex As Exception
            ShowException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Guardian counterpart of the nominee handler, copying the permanent address into
    ''' grvwnsdlnmguardian at mnNSDLFocusrownomguar.
    ''' </summary>
    Private Sub repolensdlNMGUARPERMFLAG_CheckStateChanged(sender As Object, e As System.EventArgs) Handles repolensdlNMGUARPERMFLAG.CheckStateChanged
        Try
            Dim lnRow As Integer = 0
            lnRow = loUsrNSDLDetails.mnNSDLFocusrownomguar
            Dim loName As Object = loUsrNSDLDetails.grvwnsdlnmguardian.GetRowCellValue(lnRow, "")
            Dim loValue As Object = loUsrNSDLDetails.grvwnsdlnmguardian.GetRowCellValue(lnRow, "")
            If loValue.ToString.Trim = "" Then
                XtraMessageBox.Show("" & loName & "", "")
                Exit Sub
            End If
            If sender.CheckState = CheckState.Checked Then
                ' Both guardian handlers write to this grid; if the cells they set overlap,
                ' whichever flag was changed last decides the text.
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGenpermline1.Text)
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGenpermline2.Text)
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGenpermline3.Text)
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGenpermcity.Text)
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGenpermpin.Text)
            Else
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", "")
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", "")
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", "")
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", "")
                loUsrNSDLDetails.grvwnsdlnmguardian.SetRowCellValue(lnRow, "", "")
            End If
        Catch ex As Exception
            ShowException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the correspondence address into the CDSL holder grid grvwcdslholderdt at
    ''' mnFocusrowcdslholder; unlike the NSDL handlers it also fills country and state, seven cells
    ''' in all.
    ''' </summary>
    Private Sub repolecdslHOLDERCORRFLAG_CheckStateChanged(sender As Object, e As System.EventArgs) Handles repolecdslHOLDERCORRFLAG.CheckStateChanged
        Try
            Dim lnRow As Integer = 0
            lnRow = loUsrCDSLDetails.mnFocusrowcdslholder
            Dim loName As Object = loUsrCDSLDetails.grvwcdslholderdt.GetRowCellValue(lnRow, "")
            Dim loValue As Object = loUsrCDSLDetails.grvwcdslholderdt.GetRowCellValue(lnRow, "")
            If loValue.ToString.Trim = "" Then
                XtraMessageBox.Show("" & loName & "", "")
                Exit Sub
            End If
            If sender.CheckState = CheckState.Checked Then
                loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGencorreline1.Text)
                loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGencorreline2.Text)
                loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGencorreline3.Text)
                loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGencorrecity.Text)
                loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGencorrepin.Text)
                ' Country comes from a text box, while state is read through the Text property of
                ' leGencorrestate, which gives the text the control shows.
                loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.ctxtGencorrecountry.Text)
                loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnRow, "", ClientMasterForm.loUsrGenInfo.leGencorrestate.Text)
            Else
                ' Seven cells are cleared here to match the seven filled above, including the
                ' country and state cells.
                loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnRow, "", "")
                loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnRow, "", "")
                loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnRow, "", "")
                loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnRow, "", "")
                loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnRow, "", "")
                loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnRow, "", "")
                loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnRow, "", "")
            End If
        Catch ex As Exception
            ShowException(ex, Nothing)
        End Try
    End Sub

End Class
