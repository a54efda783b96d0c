' Handles editing events for the UTISA section of a partial user control, covering both its detail
' grid and its entry fields. Most handlers do nothing while moUsrLDDetails.gsLastEnterinDetchange
' is empty. The grid handlers append a pre-filled row after the last one and fill the PAN and name
' from a search dialog. Field handlers filter keystrokes, check PAN and email values, and copy
' combo text onto the parent details control. When the profile changes, a code is looked up in the
' database and written into every grid row.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports CCMService.Common

Partial Public Class UsrSpecDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Validator shared by the key-press handlers for the standard number and the city field.
    ''' </summary>
    Dim utisavalidate As clsValidate

    Private Sub grVwUTISAdetails_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grVwUTISAdetails.ValidateRow
        Try
            ' An empty change flag means the details are not being edited, so no row is appended.
            If moUsrLDDetails.gsLastEnterinDetchange = "" Then
                Exit Sub
            End If

            ' A row is only appended while the focused row is the last row of the grid.
            If grVwUTISAdetails.RowCount - 1 = grVwUTISAdetails.FocusedRowHandle Then
                Dim ssequence As Integer
                Dim sindex As Integer = grVwUTISAdetails.FocusedRowHandle
                ' Val returns 0 for a blank or non-numeric sequence, so the next sequence becomes
                ' 1. For example, a last sequence of "4" gives 5.
                ssequence = Val(grVwUTISAdetails.GetRowCellValue(sindex, Me.gcolutisaSeq.FieldName)) + 1
                ' The string of four characters at offset 6 of gsactiveFinyear is converted to a
                ' number for the comparison. A new row is added only when that value equals the
                ' next sequence, so with a last sequence of 4 that value must be 5.
                If ssequence = gsactiveFinyear.ToString.Substring(6, 4) Then
                    sender.AddNewRow()
                    grVwUTISAdetails.UpdateCurrentRow()
                    grVwUTISAdetails.FocusedRowHandle = grVwUTISAdetails.RowCount - 1
                    ' The new row gets its identifier, action and row status set to "C", the next
                    ' sequence number, and the applicant's common client number.
                    grVwUTISAdetails.SetRowCellValue(grVwUTISAdetails.FocusedRowHandle, Me.gcolutisaidentifier.FieldName, "C")
                    grVwUTISAdetails.SetRowCellValue(grVwUTISAdetails.FocusedRowHandle, Me.gcolutisaSeq.FieldName, ssequence.ToString())
                    grVwUTISAdetails.SetRowCellValue(grVwUTISAdetails.FocusedRowHandle, Me.gcolutisaaction.FieldName, "C")
                    grVwUTISAdetails.SetRowCellValue(grVwUTISAdetails.FocusedRowHandle, Me.gcolutisarowstatus.FieldName, "C")
                    grVwUTISAdetails.SetRowCellValue(grVwUTISAdetails.FocusedRowHandle, Me.gcolutisaclientnumber.FieldName, goApplication.mloApplicantInfo.mnpcommonclientnumber)
                End If
            End If

        Catch ex As Exception
            ExceptionError(ex, Nothing)
        End Try
    End Sub


    Private Sub grConUTISAdetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grConUTISAdetails.KeyDown
        Try
            ' The search form is created before the edit-flag check, and the Using block disposes
            ' it on every exit path.
            Using frmSearch As New frmCommonSearch
            If moUsrLDDetails.gsLastEnterinDetchange = "" Then
                Exit Sub
            End If
            If grVwUTISAdetails.FocusedColumn.FieldName = "gcolutisapan" Then
                If e.KeyCode = Keys.F2 Then
                    ' gsinsearch is "Y" only while the modal search dialog is open.
                    gsinsearch = "Y"
                    frmSearch.ShowDialog(Me)
                    gsinsearch = ""

                    If frmSearch.pcSearchRetString = "" Then
                        Exit Sub
                    Else
                        Dim arrSearchretAry() As String
                        ' The returned string holds the name at index 0 and the PAN at index 1. A
                        ' string without the splitter makes index 1 raise, and that error goes to
                        ' the handler below.
                        arrSearchretAry = Split(frmSearch.pcSearchRetString, gcaddressspiliter)
                        grVwUTISAdetails.SetRowCellValue(grVwUTISAdetails.FocusedRowHandle, "gcolutisapan", arrSearchretAry(1).ToString())
                        grVwUTISAdetails.SetRowCellValue(grVwUTISAdetails.FocusedRowHandle, "gcolutisaname", arrSearchretAry(0).ToString())
                    End If

                End If
            End If
            End Using

        Catch ex As Exception
            ExceptionError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtutipoastdno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtutipoastdno.KeyPress
        Dim retvalue As Boolean
        ' The Boolean result is not used, so any filtering comes from the call itself acting on e.
        retvalue = utisavalidate.ValidateNumber(e, True, True)
    End Sub

    Private Sub utisa_secname_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtutipoacity.KeyPress
        Dim retvalue As Boolean
        retvalue = utisavalidate.ValidateCharacter(e, True, True)
    End Sub

    Private Sub ccboAccountCategory_Validated(sender As Object, e As EventArgs) Handles ccboAccountCategory.Validated
        ' The trimmed account category is copied into identifier 9 on the parent details control
        ' after validation.
        moUsrLDDetails.loUsrLDDetails.ctxtldlabelidentifier9.Text = ccboAccountCategory.Text.Trim
    End Sub

    Private Sub ctxtutipoapan_Validating(sender As Object, e As CancelEventArgs) Handles ctxtutipoapan.Validating
        Try
            If moUsrLDDetails.gsLastEnterinDetchange = "" Then
                Exit Sub
            End If
            ' A blank PAN is left alone; only a non-empty value is checked.
            If sender.Text.Trim = "" Then
                Exit Sub
            End If
            Dim LDcommon As New LDcommonFunctions
            ' On a failed check the message is shown, focus goes back to the field, and the PAN
            ' details are not downloaded.
            If Not LDcommonFunctions.LD_PANCheck(sender.Text.Trim) Then
                Dim dirsult As DialogResult
                dirsult = (XtraMessageBox.Show(nomi_invalidPancard, Msgcaption))
                sender.Focus()

                Exit Sub
            End If
            ' After a valid PAN, the details are downloaded with type "U" and the current name.
            moUsrLDDetails.DownladPAnInfo(ctxtutipoapan.Text.ToString.Trim, "U", ctxtutipoaname.Text.ToString.Trim)
        Catch ex As Exception
            ExceptionError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtutipoaemailid_Validating(sender As Object, e As CancelEventArgs) Handles ctxtutipoaemailid.Validating
        Try
            If moUsrLDDetails.gsLastEnterinDetchange = "" Then
                Exit Sub
            End If
            If sender.Text.Trim = "" Then
                Exit Sub
            End If
            Dim LDcommon As New LDcommonFunctions
            ' On a failed email check, focus goes back to the field. e.Cancel is not set here.
            If Not LDcommon.LD_EmailCheck(sender.Text.Trim, True) Then
                sender.Focus()

                Exit Sub
            End If
        Catch ex As Exception
            ExceptionError(ex, Nothing)
        End Try
    End Sub
    Private Sub ccboProfile_Validated(sender As Object, e As EventArgs) Handles ccboProfile.Validated
        Try
            moUsrLDDetails.loUsrLDDetails.ctxtldlabelidentifier11.Text = ccboProfile.Text.Trim
        Catch ex As Exception
            ExceptionError(ex, Nothing)
        End Try
    End Sub
    Private Sub ccboProfile_Validating(sender As Object, e As CancelEventArgs) Handles ccboProfile.Validating

        ' Or evaluates both conditions. The lookup runs only when the edit flag is set and
        ' application parameter 16 is "Y".
        If moUsrLDDetails.gsLastEnterinDetchange = "" Or gaoAppParam(16) <> "Y" Then
            Exit Sub
        End If
        Dim custcode = ""
        Dim valappno = String.Empty
        ' Single quotes in the profile text are doubled so the text stays inside the SQL string
        ' literal.
        custcode = "select utisacode from LTB_LD_UTISA_CODE where Profile='" & ccboProfile.Text.ToString.Trim.Replace("'", "''") & "'"
        If gsDatabaseType = "Postgres" Then
            Dim nonceBytes(3) As Byte
            Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                rng.GetBytes(nonceBytes)
            End Using
            ' Four random bytes are read as a UInt32 and integer-divided by 256 to give a 24-bit
            ' value. Dividing by 16777216 then gives a fraction in [0, 1), which is appended to
            ' the query before it is encrypted.
            gsSqlNonce = CStr(CSng(BitConverter.ToUInt32(nonceBytes, 0) \ 256UI) / 16777216.0F)
            custcode = custcode & "" & gsSqlNonce
            Logger.WriteLog(LogCategory.Debug, "" & custcode)
            custcode = CommonCryptoEngine.EncryptSql(custcode, "ENCRYPTION_KEY_PLACEHOLDER")
            Logger.WriteLog(LogCategory.Debug, "" & custcode)
        End If
        Dim loDs As DataTable = DbComp.FetchSqlDataTable(custcode, gsConnectionString_LD, gsLoginUserId, gsaActivemodule_App(0), valappno, gsDatabaseType)
        ' The details are refreshed before the code is applied, whether or not the lookup returned
        ' rows.
        moUsrLDDetails.RefreshLDDetails()
        If loDs IsNot Nothing AndAlso loDs.Rows.Count > 0 Then
            ' The code from the first result row is written to every grid row. An empty result
            ' leaves the grid unchanged.
            For i = 0 To grVwUTISAdetails.RowCount - 1
                grVwUTISAdetails.SetRowCellValue(i, Me.gcolutisacode.FieldName, loDs.Rows(0)("utisacode"))
            Next
        End If
    End Sub

    ''' <summary>
    ''' One handler serves many text boxes. Each control's Tag supplies the rule name, and a
    ''' rejected key is replaced with ChrW(0) so the character is not entered.
    ''' </summary>
    Private Sub ctxtutipoaemailid_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtutisecondaryemail.KeyPress, ctxtutiotherresstatus.KeyPress, ctxtutipoacontact.KeyPress, ctxtutipoamobile.KeyPress, ctxtutipoafinalstatus.KeyPress, ctxtutipoabirthplace.KeyPress, ctxtutipoaname.KeyPress, ctxtutipoaOtherRelation.KeyPress, ctxtutipoaemailid.KeyPress, ctxtutipoaaddress1.KeyPress, ctxtutipoaaddress2.KeyPress, ctxtutipoaaddress3.KeyPress, ctxtutipincode.KeyPress, ctxtutipoastate.KeyPress, ctxtutipoacountry.KeyPress
        Try
            Dim validationRule As New clsValidate.CustomValidationRule
            Dim isValid As Boolean = validationRule.Validate(CType(sender, Control), e.KeyChar, sender.Tag.ToString & "", "", False)
            If Not isValid Then e.KeyChar = ChrW(0)
        Catch ex As Exception
            ExceptionError(ex, Nothing)
        End Try
    End Sub
End Class
