' Keeps the LD details control in step with data entered elsewhere. Three Validating handlers,
' each shared by four editors, copy the validated editor's text into one column of every row of
' one of two grid views, choosing the view and column by the editor's Name; they do nothing while
' BRMF3.gcOut_Brcd is empty. Three CheckedChanged handlers either copy a permanent or
' correspondence address from BRMF3.loUsrGenInfo into the guardian or nominee address editors, or
' clear those editors when unchecked. Paired checkboxes uncheck each other, and each copy needs a
' guardian or nominee name first. Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Nominee name editor; its trimmed text must be non-empty before the nominee address can be
    ''' filled from the correspondence address.
    ''' </summary>
    Friend WithEvents ctxtldnomineename As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' Copies the text of whichever of the four delivery editors was validated into a grid column,
    ''' so the grids take the value when the editor validates, not as it is typed. e.Cancel is never
    ''' set, so validation here never holds focus in the editor.
    ''' </summary>
    Private Sub ledelivery1per_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ledelivery1per.Validating, ledelivery2per.Validating, ledelivery3per.Validating, ledelivery4per.Validating
        ' While BRMF3.gcOut_Brcd is empty the grids are left untouched.
        If BRMF3.gcOut_Brcd = "" Then
            Exit Sub
        Else
            ' sender is typed as Object, so Name and Text are resolved late; a Name matching none
            ' of the four values changes no cell.
            If sender.Name = "0085" Then
                Dim i As Integer
                ' Runs from 0 to RowCount - 1: with 3 rows it sets rows 0, 1 and 2, and with 0
                ' rows the range 0 To -1 runs no times. The same text goes into every row,
                ' overwriting any value a row held before.
                For i = 0 To grVwldsubbrk1and2.RowCount - 1
                    grVwldsubbrk1and2.SetRowCellValue(i, "ftrdel1per", sender.Text)
                Next
            ElseIf sender.Name = "0550" Then
                Dim j As Integer
                For j = 0 To grVwldsubbrk1and2.RowCount - 1
                    grVwldsubbrk1and2.SetRowCellValue(j, "ftrdel2per", sender.Text)
                Next
            ElseIf sender.Name = "0595" Then
                Dim k As Integer
                ' The last two names write into grVwldsubbrk3and4 instead of grVwldsubbrk1and2.
                For k = 0 To grVwldsubbrk3and4.RowCount - 1
                    grVwldsubbrk3and4.SetRowCellValue(k, "oppdel1per", sender.Text)
                Next
            ElseIf sender.Name = "0605" Then
                Dim l As Integer
                For l = 0 To grVwldsubbrk3and4.RowCount - 1
                    grVwldsubbrk3and4.SetRowCellValue(l, "oppdel2per", sender.Text)
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the delivery handler, filling the futures columns from the four futures
    ''' editors.
    ''' </summary>
    Private Sub lefutures1per_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles lefutures1per.Validating, lefutures2per.Validating, lefutures3per.Validating, lefutures4per.Validating
        If BRMF3.gcOut_Brcd = "" Then
            Exit Sub
        Else
            If sender.Name = "0085" Then
                Dim i As Integer
                For i = 0 To grVwldsubbrk1and2.RowCount - 1
                    grVwldsubbrk1and2.SetRowCellValue(i, "ftrfut1per", sender.Text)
                Next
            ElseIf sender.Name = "0550" Then
                Dim j As Integer
                For j = 0 To grVwldsubbrk1and2.RowCount - 1
                    grVwldsubbrk1and2.SetRowCellValue(j, "ftrfut2per", sender.Text)
                Next
            ElseIf sender.Name = "0595" Then
                Dim k As Integer
                For k = 0 To grVwldsubbrk3and4.RowCount - 1
                    grVwldsubbrk3and4.SetRowCellValue(k, "oppfut1per", sender.Text)
                Next
            ElseIf sender.Name = "0605" Then
                Dim l As Integer
                For l = 0 To grVwldsubbrk3and4.RowCount - 1
                    grVwldsubbrk3and4.SetRowCellValue(l, "oppfut2per", sender.Text)
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same pattern again for the four options editors.
    ''' </summary>
    Private Sub leoptions1per_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles leoptions1per.Validating, leoptions2per.Validating, leoptions3per.Validating, leoptions4per.Validating
        If BRMF3.gcOut_Brcd = "" Then
            Exit Sub
        Else
            If sender.Name = "0085" Then
                Dim i As Integer
                For i = 0 To grVwldsubbrk1and2.RowCount - 1
                    grVwldsubbrk1and2.SetRowCellValue(i, "ftroptper", sender.Text)
                Next
            ElseIf sender.Name = "0550" Then
                Dim j As Integer
                For j = 0 To grVwldsubbrk1and2.RowCount - 1
                    grVwldsubbrk1and2.SetRowCellValue(j, "ftroptper", sender.Text)
                Next
            ElseIf sender.Name = "0595" Then
                Dim k As Integer
                For k = 0 To grVwldsubbrk3and4.RowCount - 1
                    grVwldsubbrk3and4.SetRowCellValue(k, "oppopt1per", sender.Text)
                Next
            ElseIf sender.Name = "0605" Then
                Dim l As Integer
                For l = 0 To grVwldsubbrk3and4.RowCount - 1
                    grVwldsubbrk3and4.SetRowCellValue(l, "oppopt2per", sender.Text)
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the guardian address from the permanent address in the general info control when
    ''' checked, and clears it when unchecked.
    ''' </summary>
    Private Sub chkldnmguardsameaspermanan_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkldnmguardsameaspermanan.CheckedChanged
        Try
            ' When the box is checked without a guardian name, only a message is shown; the box
            ' stays checked and the address editors keep their values.
            If chkldnmguardsameaspermanan.CheckState = CheckState.Checked Then
                If ctxtldguardianname.Text.Trim = "" Then
                    Dim dresult As DialogResult
                    dresult = XtraMessageBox.Show("Guardian name is empty! Please enter Guardian name before selecting guardian details same as Permananent address", "Information")
                    Exit Sub
                Else
                    ' Unchecking the correspondence box comes first. If it was checked, its own
                    ' handler then runs and clears the guardian fields, and the copy below writes
                    ' over that clearing instead of being wiped out by it.
                    Me.chkldnmguardsameascorres.CheckState = CheckState.Unchecked
                    ctxtldguardianaddr1.Text = BRMF3.loUsrGenInfo.ctxtGenpermline1.Text
                    ctxtldguardianaddr2.Text = BRMF3.loUsrGenInfo.ctxtGenpermline2.Text
                    ctxtldguardianaddr3.Text = BRMF3.loUsrGenInfo.ctxtGenpermline3.Text

                    ctxtldguardiancountry.Text = BRMF3.loUsrGenInfo.ctxtGenpermcountry.Text
                    ' The country handler is run directly with this handler's sender and e, so
                    ' whatever it does for the new country is done before the state is set.
                    ldguardiancountry_TextChanged(sender, e)
                    ' Both EditValue and Text take the trimmed permanent state text.
                    leldguardianstate.EditValue = BRMF3.loUsrGenInfo.leGenpermstate.Text.Trim
                    leldguardianstate.Text = BRMF3.loUsrGenInfo.leGenpermstate.Text.Trim
                    ctxtldguardiancity.Text = BRMF3.loUsrGenInfo.ctxtGenpermcity.Text
                    ctxtldguardianpin.Text = BRMF3.loUsrGenInfo.ctxtGenpermpin.Text
                End If
            Else
                ' Unchecking clears every guardian address field, including any the user edited by
                ' hand after the box was checked.
                ctxtldguardianaddr1.Text = ""
                ctxtldguardianaddr2.Text = ""
                ctxtldguardianaddr3.Text = ""
                ctxtldguardiancountry.Text = ""
                ctxtldguardiancity.Text = ""
                leldguardianstate.EditValue = ""
                leldguardianstate.Text = ""
                ctxtldguardianpin.Text = ""
            End If
        Catch ex As Exception
            ' Any exception raised while copying is reported through ShowErrorMessage instead of
            ' propagating.
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as the permanent-address handler, but it copies the correspondence address;
    ''' checking this box unchecks the permanent box first, for the same reason.
    ''' </summary>
    Private Sub chkldnmguardsameascorres_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkldnmguardsameascorres.CheckedChanged
        Try
            If chkldnmguardsameascorres.CheckState = CheckState.Checked Then
                If ctxtldguardianname.Text.Trim = "" Then
                    XtraMessageBox.Show("Guardian name is empty! Please enter Guardian name before selecting guardian details same as Permananent address", "Information")
                    Exit Sub
                Else
                    Me.chkldnmguardsameaspermanan.CheckState = CheckState.Unchecked
                    ctxtldguardianaddr1.Text = BRMF3.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtldguardianaddr2.Text = BRMF3.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtldguardianaddr3.Text = BRMF3.loUsrGenInfo.ctxtGencorreline3.Text

                    ctxtldguardiancountry.Text = BRMF3.loUsrGenInfo.ctxtGencorrecountry.Text
                    ldguardiancountry_TextChanged(sender, e)
                    leldguardianstate.EditValue = BRMF3.loUsrGenInfo.leGencorrestate.Text.Trim
                    leldguardianstate.Text = BRMF3.loUsrGenInfo.leGencorrestate.Text.Trim
                    ctxtldguardiancity.Text = BRMF3.loUsrGenInfo.ctxtGencorrecity.Text
                    ctxtldguardianpin.Text = BRMF3.loUsrGenInfo.ctxtGencorrepin.Text
                End If
            Else
                ctxtldguardianaddr1.Text = ""
                ctxtldguardianaddr2.Text = ""
                ctxtldguardianaddr3.Text = ""
                ctxtldguardiancountry.Text = ""
                ctxtldguardiancity.Text = ""
                leldguardianstate.EditValue = ""
                leldguardianstate.Text = ""
                ctxtldguardianpin.Text = ""
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the nominee address from the correspondence address once a nominee name is present,
    ''' unchecking chkldnmsameaspermanan before copying so that box's handler runs before the copy.
    ''' </summary>
    Private Sub chkldnmsameascorresp_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkldnmsameascorresp.CheckedChanged
        Try
            If chkldnmsameascorresp.CheckState = CheckState.Checked Then
                If ctxtldnomineename.Text.Trim = "" Then
                    Dim dresult As DialogResult
                    dresult = XtraMessageBox.Show("Nominee name is empty! Please enter Nominee name before selecting Nominee details same as Secondary address", "Information")
                    Exit Sub
                Else
                    Me.chkldnmsameaspermanan.CheckState = CheckState.Unchecked
                    ctxtldnomineeaddress1.Text = BRMF3.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtldnomineeaddress2.Text = BRMF3.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtldnomineeaddress3.Text = BRMF3.loUsrGenInfo.ctxtGencorreline3.Text
                    ctxtldnomineecountry.Text = BRMF3.loUsrGenInfo.ctxtGencorrecountry.Text
                    ' The nominee country handler runs before the state is set, in the same order
                    ' as in the guardian handlers.
                    ldnomineecountry_TextChanged(sender, e)
                    leldnomineestate.EditValue = BRMF3.loUsrGenInfo.leGencorrestate.Text.Trim
                    leldnomineestate.Text = BRMF3.loUsrGenInfo.leGencorrestate.Text.Trim
                    ' Only the city is trimmed here; the other nominee fields are copied as they
                    ' stand.
                    ctxtldnomineecity.Text = BRMF3.loUsrGenInfo.ctxtGencorrecity.Text.Trim
                    ctxtldnomineepin.Text = BRMF3.loUsrGenInfo.ctxtGencorrepin.Text
                End If

            Else
                ' Unchecking clears all nominee address fields and both the state's EditValue and
                ' Text.
                ctxtldnomineeaddress1.Text = ""
                ctxtldnomineeaddress2.Text = ""
                ctxtldnomineeaddress3.Text = ""
                ctxtldnomineecountry.Text = ""
                ctxtldnomineecity.Text = ""
                leldnomineestate.EditValue = ""
                leldnomineestate.Text = ""
                ctxtldnomineepin.Text = ""
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub
End Class
