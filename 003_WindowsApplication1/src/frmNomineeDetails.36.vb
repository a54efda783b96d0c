' Validates the nominee and guardian editors inside the nominee grids and fills the selected
' nominee rows from contact details held on the form. Option Compare Text makes string comparisons
' ignore case. The PAN, email and date-of-birth handlers cancel the editor's Validating event to
' keep focus in an invalid cell. The two check-box handlers copy either the permanent or the
' correspondence field set into the same seven grid columns, so whichever box was toggled last
' decides the row's values. They read the form-level strings, so those must be filled before the
' boxes are used.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Gate for both DOB validators: VB's = treats Nothing as "", so DOB checks are skipped both
    ''' when this is empty and when it was never assigned.
    ''' </summary>
    Dim strCDSL As String
    ''' <summary>
    ''' Correspondence set, copied into the grid by chcorradd_CheckStateChanged; Add2 and Add3 go to
    ''' the city and state columns.
    ''' </summary>
    Dim strcorrAdd1 As String
    Dim strcorrAdd2 As String
    Dim strcorrAdd3 As String
    Dim strcorrPIN As String
    Dim strcorrEmail As String
    ''' <summary>
    ''' Permanent set, copied by chperadd_CheckStateChanged; strMobile is written by both check-box
    ''' handlers, strEmail and strPerDOB only by the permanent one.
    ''' </summary>
    Dim strperAdd1 As String
    Dim strperAdd2 As String
    Dim strperAdd3 As String
    Dim strperPIN As String
    Dim strMobile As String
    Dim strEmail As String
    Dim strcorrDOB As String
    Dim strPerDOB As String
    ''' <summary>
    ''' Both check-box loops use this field as their For Each variable, so after a loop it holds the
    ''' last row handle processed.
    ''' </summary>
    Dim rowHandle As Integer


#Region "NOMINEE 1 GRID VALIDATIONS"

    ''' <summary>
    ''' Shared by the nominee and guardian PAN editors. An empty value is accepted. Otherwise the
    ''' first ten characters are split into three slices, and each is checked against an
    ''' allowed-character set by crval.Validate. For "ABCDE1234F" the slices are "ABCDE" (letters),
    ''' "1234" (digits) and "F" (letter). A False result on any slice rejects the value.
    ''' </summary>
    Private Sub repolenomPan_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles repolenomPan.Validating, repolenomguarPan.Validating
        Try

            Dim crval As New clsValidate.CustomValidationRule
            Dim chk As Boolean = False
            Dim strsef As String = "0123456789"
            Dim struhid As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"


            If sender.EditValue.ToString <> "" Then
                ' This must run before the Substring calls, which throw for strings shorter than
                ' ten characters.
                If sender.EditValue.ToString.Length < 10 Then
                    XtraMessageBox.Show("PAN should be in 5 Alphabet, 4 Numbers and 1 Alphabet formate.", "Alert")
                    ' Cancelling keeps focus in the cell, and SelectAll highlights the text so the
                    ' user can type over it.
                    e.Cancel = True
                    sender.SelectAll()
                    Exit Sub
                End If

                chk = crval.Validate(sender, sender.EditValue.ToString.Substring(0, 5), struhid, "PAN", False)
                If (chk = False) Then
                    Dim success As DialogResult = XtraMessageBox.Show("PAN should be in 5 Alphabet, 4 Numbers and 1 Alphabet formate.", "Alert")
                    e.Cancel = True
                    sender.SelectAll()
                    Exit Sub

                End If

                ' Positions 5 to 8 must come from the digit set.
                chk = crval.Validate(sender, sender.EditValue.ToString.Substring(5, 4), strsef, "PAN", False)
                If (chk = False) Then
                    XtraMessageBox.Show("PAN should be in 5 Alphabet, 4 Numbers and 1 Alphabet formate.", "Alert")
                    e.Cancel = True
                    sender.SelectAll()
                    Exit Sub

                End If

                ' Position 9, the tenth character, must be a letter again.
                chk = crval.Validate(sender, sender.EditValue.ToString.Substring(9, 1), struhid, "PAN", False)
                If (chk = False) Then
                    XtraMessageBox.Show("PAN should be in 5 Alphabet, 4 Numbers and 1 Alphabet formate.", "Alert")
                    e.Cancel = True
                    sender.SelectAll()
                    Exit Sub

                End If

            End If

        Catch ex As Exception
            ' An exception is only reported; e.Cancel stays False, so the edit is let through.
            PublicRoutines.ErrorDescription(ex, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' Used for both nominee and guardian email. Whitespace-only text counts as blank and is
    ''' accepted.
    ''' </summary>
    Private Sub repolenomEmail_Validating(sender As Object, e As CancelEventArgs) Handles repolenomEmail.Validating, repolenomguarEmail.Validating
        Try
            Dim lCommon As New LDcommonFunctions

            If sender.Text.Trim = "" Then
                Exit Sub
            End If

            ' OrElse short-circuits, so LD_EmailCheck runs only when an "@" is present.
            If sender.EditValue.IndexOf("@") < 0 OrElse Not (lCommon.LD_EmailCheck(sender.EditValue, False)) Then
                Dim success As DialogResult = XtraMessageBox.Show("Please Enter Valid Email id", "Alert", MessageBoxButtons.OK)
                e.Cancel = True
                sender.SelectAll()
                lCommon = Nothing
                Exit Sub
            End If
        Catch ex As Exception
            PublicRoutines.ErrorDescription(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The text is implicitly converted to DateTime and passed to ValidDOB. Text that cannot be
    ''' converted throws, and the Catch reports it without setting e.Cancel.
    ''' </summary>
    Private Sub repolenomdob_Validating(sender As Object, e As CancelEventArgs) Handles repolenomdob.Validating
        Try

            If strCDSL = "" Then
                Exit Sub
            End If

            If sender.Text = "" Then
                Exit Sub
            End If

            Dim vardob As DateTime = sender.Text
            Dim str As String = "Enter Proper Date"
            ' ValidDOB decides validity; a False result only cancels the event, with no message
            ' box shown here.
            If ValidDOB(vardob, str) = False Then
                e.Cancel = True
                Exit Sub
            End If


        Catch ex As Exception
            PublicRoutines.ErrorDescription(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as repolenomdob_Validating, for the NSDL nominee DOB editor.
    ''' </summary>
    Private Sub repoleNSDLnomdob_Validating(sender As Object, e As CancelEventArgs) Handles repoleNSDLnomdob.Validating
        Try

            If strCDSL = "" Then
                Exit Sub
            End If

            If sender.Text = "" Then
                Exit Sub
            End If

            Dim vardob As DateTime = sender.Text
            Dim str As String = "Enter Proper Date"
            If ValidDOB(vardob, str) = False Then
                e.Cancel = True
                Exit Sub
            End If


        Catch ex As Exception
            PublicRoutines.ErrorDescription(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs for every selected row of grvwcdslnominee. The first row missing a name or share stops
    ''' the whole loop, so rows handled before it keep their new values.
    ''' </summary>
    Private Sub chperadd_CheckStateChanged(sender As Object, e As EventArgs) Handles repolenomchperadd.CheckStateChanged

        Try
            Dim view As GridView = CType(grvwcdslnominee, GridView)
            Dim column As GridColumn = view.Columns.Item("cdslnom_chperadd")
            Dim selectRows() As Integer = grvwcdslnominee.GetSelectedRows()
            For Each rowHandle In selectRows
                Dim cell11 = grvwcdslnominee.GetRowCellValue(rowHandle, "lf_name")
                Dim cell12 = grvwcdslnominee.GetRowCellValue(rowHandle, "sharper")

                ' DBNull is tested first; a DBNull cell and a blank name both mean no nominee has
                ' been chosen for the row.
                If IsDBNull(cell11) OrElse String.IsNullOrWhiteSpace(cell11.ToString) Then
                    XtraMessageBox.Show("Please select Nominee to fill the details.")
                    Exit Sub
                End If


                ' A share percentage is required before any address is copied in.
                If IsDBNull(cell12) OrElse String.IsNullOrWhiteSpace(cell12.ToString) Then
                    Dim success As DialogResult = XtraMessageBox.Show("No share allocated for this Nominee. First allocate share then add address.")
                    Exit Sub
                End If

                ' sender is late-bound here, so CheckState is resolved at run time on the
                ' CheckEdit.
                If sender.CheckState = CheckState.Checked Then
                    ' The three permanent parts map to address, city and state in that order.
                    ' Mobile, email and DOB are also overwritten.
                    view.SetRowCellValue(rowHandle, "cdslnom_chperadd", strperAdd1)
                    view.SetRowCellValue(rowHandle, "cdslnom_chpercity", strperAdd2)
                    view.SetRowCellValue(rowHandle, "cdslnom_chperstate", strperAdd3)
                    view.SetRowCellValue(rowHandle, "cdslnom_chperpin", strperPIN)
                    view.SetRowCellValue(rowHandle, "cdslnom_mobno", strMobile)
                    view.SetRowCellValue(rowHandle, "cdslnom_email", strEmail)
                    view.SetRowCellValue(rowHandle, "cdslnom_chdob", strPerDOB)

                Else
                    ' Unchecking blanks all seven columns, including mobile, email and DOB, even
                    ' if they were typed in by hand.
                    view.SetRowCellValue(rowHandle, "cdslnom_chperadd", String.Empty)
                    view.SetRowCellValue(rowHandle, "cdslnom_chpercity", String.Empty)
                    view.SetRowCellValue(rowHandle, "cdslnom_chperstate", String.Empty)
                    view.SetRowCellValue(rowHandle, "cdslnom_chperpin", String.Empty)
                    view.SetRowCellValue(rowHandle, "cdslnom_mobno", String.Empty)
                    view.SetRowCellValue(rowHandle, "cdslnom_email", String.Empty)
                    view.SetRowCellValue(rowHandle, "cdslnom_chdob", String.Empty)

                End If
            Next

        Catch ex As Exception
            ' Only the stack trace text is passed, not the exception object.
            PublicRoutines.ErrorDescription(ex.StackTrace, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors chperadd_CheckStateChanged but copies the correspondence set into the same columns.
    ''' Convert.ToString turns both Nothing and DBNull into "", so one IsNullOrWhiteSpace test
    ''' covers every empty case.
    ''' </summary>
    Private Sub chcorradd_CheckStateChanged(sender As Object, e As EventArgs) Handles repolenomchcorradd.CheckStateChanged
        Try

            ' Casting sender gives early-bound access to CheckState.
            Dim CheckEditClicked As DevExpress.XtraEditors.CheckEdit = sender
            Dim selectRows() As Integer = grvwcdslnominee.GetSelectedRows()
            For Each rowHandle In selectRows
                If String.IsNullOrWhiteSpace(Convert.ToString(grvwcdslnominee.GetRowCellValue(rowHandle, "lf_name"))) Then
                    XtraMessageBox.Show("Please select Nominee to fill the details.")
                    Exit Sub
                ElseIf String.IsNullOrWhiteSpace(Convert.ToString(grvwcdslnominee.GetRowCellValue(rowHandle, "sharper"))) Then
                    Dim success As DialogResult = XtraMessageBox.Show("No share allocated for this Nominee. First allocate share then add address.")
                    Exit Sub
                Else
                    If CheckEditClicked.CheckState = CheckState.Checked Then
                        grvwcdslnominee.SetRowCellValue(rowHandle, "cdslnom_chperadd", strcorrAdd1)

                        grvwcdslnominee.SetRowCellValue(rowHandle, "cdslnom_chperadd", strcorrAdd1)
                        grvwcdslnominee.SetRowCellValue(rowHandle, "cdslnom_chpercity", strcorrAdd2)
                        grvwcdslnominee.SetRowCellValue(rowHandle, "cdslnom_chperstate", strcorrAdd3)
                        grvwcdslnominee.SetRowCellValue(rowHandle, "cdslnom_chperpin", strcorrPIN)
                        ' The mobile number comes from the same field the permanent handler uses;
                        ' email and DOB come from the correspondence fields.
                        grvwcdslnominee.SetRowCellValue(rowHandle, "cdslnom_mobno", strMobile)
                        grvwcdslnominee.SetRowCellValue(rowHandle, "cdslnom_email", strcorrEmail)
                        grvwcdslnominee.SetRowCellValue(rowHandle, "cdslnom_chdob", strcorrDOB)

                    Else
                        ' Clears exactly the columns the permanent handler fills, so unchecking
                        ' either box empties both sets' data.
                        grvwcdslnominee.SetRowCellValue(rowHandle, "cdslnom_chperadd", String.Empty)
                        grvwcdslnominee.SetRowCellValue(rowHandle, "cdslnom_chpercity", String.Empty)
                        grvwcdslnominee.SetRowCellValue(rowHandle, "cdslnom_chperstate", String.Empty)
                        grvwcdslnominee.SetRowCellValue(rowHandle, "cdslnom_chperpin", String.Empty)
                        grvwcdslnominee.SetRowCellValue(rowHandle, "cdslnom_mobno", String.Empty)
                        grvwcdslnominee.SetRowCellValue(rowHandle, "cdslnom_email", String.Empty)
                        grvwcdslnominee.SetRowCellValue(rowHandle, "cdslnom_chdob", String.Empty)

                    End If
                End If
            Next


        Catch ex As Exception
            ' Only the stack trace text goes to ErrorDescription, as in the permanent-address
            ' handler.
            PublicRoutines.ErrorDescription(ex.StackTrace, Nothing)
        End Try
    End Sub

#End Region


End Class
