' Decides, row by row, whether each contact field in the report prints and how its text reads.
' Each handler runs on BeforePrint for one or two table rows. It cancels the row when its cell is
' blank after trimming or when a numbered ds value fails its test. Otherwise it rewrites the cell
' text and sets the caption in the row's label. Handlers ignore sender, so both rows wired to one
' handler change the same cell and label, and Option Compare Text makes the string equality tests
' here, including the "DES" check, case-insensitive.
Option Compare Text

Partial Public Class RptElmevexWelcome
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private Sub XrTableRow3_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow3.BeforePrint, XrTableRow25.BeforePrint

        ' VB's Or does not short-circuit, so the ds values are read even when the cell is blank.
        ' Whitespace-only text counts as blank. This row is hidden only when all three of ds(10),
        ' ds(11) and ds(12) equal exactly 1, so a value of 2 in any of them still lets it print.
        If XrTableCellAdd2.Text.ToString.Trim = String.Empty Or (ds(10) = 1 And ds(11) = 1 And ds(12) = 1) Then
            e.Cancel = True
        Else
            ' The prefix is applied to the trimmed text, so "  Block B " becomes "Address: Block
            ' B".
            XrTableCellAdd2.Text = "Address: " & XrTableCellAdd2.Text.ToString.Trim
            label3.Text = ":"
        End If
    End Sub

    Private Sub XrTableRow4_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow4.BeforePrint, XrTableRow26.BeforePrint

        ' This uses the same three-way test as the handler above, so the second and third address
        ' lines are hidden together under the same ds condition.
        If XrTableCellAdd3.Text.ToString.Trim = String.Empty Or (ds(10) = 1 And ds(11) = 1 And ds(12) = 1) Then
            e.Cancel = True
        Else
            XrTableCellAdd3.Text = "Address: " & XrTableCellAdd3.Text.ToString.Trim
            label4.Text = ":"
        End If
    End Sub

    Private Sub XrTableRow5_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow5.BeforePrint, XrTableRow27.BeforePrint
        ' A zero in ds(8) hides the row even when the cell holds text; any nonzero value passes.
        If XrTableCellCity.Text.ToString.Trim = String.Empty Or ds(8) = 0 Then
            e.Cancel = True
        Else
            XrTableCellCity.Text = "Address: " & XrTableCellCity.Text.ToString.Trim
            ' Because of Option Compare Text, a setting of "des" or "Des" also selects the longer
            ' caption.
            If blProd.Settings(16) = "DES" Then
                label5.Text = "Residence:"
            Else
                label5.Text = ":"
            End If

        End If
    End Sub

    ''' <summary>
    ''' This row is cancelled unconditionally, so it never prints whatever its cell holds.
    ''' </summary>
    Private Sub XrTableRow6_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow6.BeforePrint
        e.Cancel = True
    End Sub

    Private Sub XrTableRow7_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow7.BeforePrint, XrTableRow28.BeforePrint
        ' Only the state cell is checked for blank. The text from XrTableCell6 is appended without
        ' its own check.
        If XrTableCellState.Text.ToString.Trim = String.Empty Or ds(7) = 0 Then
            e.Cancel = True
        Else
            ' The two values are joined with one space, so "Kerala" and "682001" give "Address:
            ' Kerala 682001". An empty second cell leaves a trailing space.
            XrTableCellState.Text = "Address: " & XrTableCellState.Text.ToString.Trim & " " & XrTableCell6.Text.ToString.Trim
            If blProd.Settings(16) = "DES" Then
                label7.Text = "Residence: Pin:  "
            Else
                label7.Text = ":"
            End If

        End If
    End Sub

    Private Sub XrTableRow8_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow8.BeforePrint, XrTableRow29.BeforePrint
        If XrTableCellCountry.Text.ToString.Trim = String.Empty Or ds(6) = 0 Then
            e.Cancel = True
        Else
            XrTableCellCountry.Text = "Address: " & XrTableCellCountry.Text.ToString.Trim
            If blProd.Settings(16) = "DES" Then
                label8.Text = "Residence Country:"
            Else
                label8.Text = ":"
            End If

        End If
    End Sub

    Private Sub XrTableRow9_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow9.BeforePrint, XrTableRow30.BeforePrint
        ' Unlike the first address block, each of these rows depends on its own single ds entry
        ' being nonzero rather than on a combined test.
        If XrTableCellCorAdd1.Text.ToString.Trim = String.Empty Or ds(10) = 0 Then
            e.Cancel = True

        Else
            ' Trim(":"c) strips only colons at the very ends, and whitespace is removed
            ' afterwards. So ": 12 Main St" becomes "12 Main St", but " : 12" keeps its colon
            ' because the first character is a space.
            XrTableCellCorAdd1.Text = XrTableCellCorAdd1.Text.ToString.Trim(":"c)
            XrTableCellCorAdd1.Text = "Address: " & XrTableCellCorAdd1.Text.ToString.Trim
            ' This label gets a single space rather than the ":" used by the other address rows.
            label9.Text = " "
        End If
    End Sub

    Private Sub XrTableRow10_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow10.BeforePrint, XrTableRow31.BeforePrint
        If XrTableCellCorAdd2.Text.ToString.Trim = String.Empty Or ds(11) = 0 Then
            e.Cancel = True
        Else
            XrTableCellCorAdd2.Text = "Address: " & XrTableCellCorAdd2.Text.ToString.Trim
            label10.Text = ":"


        End If
    End Sub

    Private Sub XrTableRow11_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow11.BeforePrint, XrTableRow32.BeforePrint
        If XrTableCorAdd3.Text.ToString.Trim = String.Empty Or ds(12) = 0 Then
            e.Cancel = True
        Else
            XrTableCorAdd3.Text = "Address: " & XrTableCorAdd3.Text.ToString.Trim
            label11.Text = ":"


        End If
    End Sub

    Private Sub XrTableRow12_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow12.BeforePrint, XrTableRow33.BeforePrint
        ' Here the visibility test reads ds(15), while the state and country rows below read
        ' ds(14) and ds(13).
        If XrTableCellCorCity.Text.ToString.Trim = String.Empty Or ds(15) = 0 Then
            e.Cancel = True
        Else
            XrTableCellCorCity.Text = "Address: " & XrTableCellCorCity.Text.ToString.Trim
            label12.Text = ":"


        End If
    End Sub

    Private Sub XrTableRow13_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow13.BeforePrint, XrTableRow34.BeforePrint
        ' This handler serves two rows and cancels both every time.
        e.Cancel = True
    End Sub

    Private Sub XrTableRow14_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow14.BeforePrint, XrTableRow35.BeforePrint
        If XrTableCellCorState.Text.ToString.Trim = String.Empty Or ds(14) = 0 Then
            e.Cancel = True
        Else
            ' The pin cell is appended the same way as in the residence state row, with no blank
            ' check of its own.
            XrTableCellCorState.Text = "Address: " & XrTableCellCorState.Text.ToString.Trim & " " & XrTableCellCorPin.Text.ToString.Trim
            label14.Text = ":"
        End If
    End Sub

    Private Sub XrTableRow15_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow15.BeforePrint, XrTableRow36.BeforePrint
        If XrTableCellCorCountry.Text.ToString.Trim = String.Empty Or ds(13) = 0 Then
            e.Cancel = True
        Else
            XrTableCellCorCountry.Text = "Address: " & XrTableCellCorCountry.Text.ToString.Trim
            label15.Text = ":"
        End If
    End Sub

    Private Sub XrTableRow16_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow16.BeforePrint, XrTableRow37.BeforePrint
        ' The row prints only when the number is non-blank and ds(17) is nonzero. The cell is just
        ' trimmed, with no prefix added.
        If XrTableCellResno.Text.ToString.Trim = String.Empty Or ds(17) = 0 Then
            e.Cancel = True
        Else
            XrTableCellResno.Text = XrTableCellResno.Text.ToString.Trim
            label16.Text = "Residence Number:"
        End If
    End Sub

    Private Sub XrTableRow17_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow17.BeforePrint, XrTableRow38.BeforePrint
        If XrTableCellPAN.Text.ToString.Trim = String.Empty Or ds(4) = 0 Then
            e.Cancel = True
        Else
            ' Leading and trailing colons are stripped before whitespace is trimmed, following the
            ' same order and edge case as the correspondence address line.
            XrTableCellPAN.Text = XrTableCellPAN.Text.ToString.Trim(":"c)
            XrTableCellPAN.Text = XrTableCellPAN.Text.ToString.Trim
            label17.Text = "GSTIN / UIN:"
        End If
    End Sub

    Private Sub XrTableRow18_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow18.BeforePrint, XrTableRow39.BeforePrint
        ' The office, fax and mobile rows each follow the same pattern: the row is hidden on blank
        ' text or a zero in its ds slot, and the caption is fixed.
        If XrTableCellOffice.Text.ToString.Trim = String.Empty Or ds(2) = 0 Then
            e.Cancel = True
        Else
            XrTableCellOffice.Text = XrTableCellOffice.Text.ToString.Trim
            label18.Text = "Office Number:"
        End If
    End Sub

    Private Sub XrTableRow19_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow19.BeforePrint, XrTableRow40.BeforePrint
        If XrTableCellFax.Text.ToString.Trim = String.Empty Or ds(3) = 0 Then
            e.Cancel = True
        Else
            XrTableCellFax.Text = XrTableCellFax.Text.ToString.Trim
            label19.Text = "FAX Number:"
        End If
    End Sub

    Private Sub XrTableRow20_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow20.BeforePrint, XrTableRow41.BeforePrint
        If XrTableCellMobile.Text.ToString.Trim = String.Empty Or ds(1) = 0 Then
            e.Cancel = True
        Else
            ' Removing colons first means a value such as ":9876543210" prints as "9876543210"
            ' under the "Mobile:" caption.
            XrTableCellMobile.Text = XrTableCellMobile.Text.ToString.Trim(":"c)
            XrTableCellMobile.Text = XrTableCellMobile.Text.ToString.Trim
            label20.Text = "Mobile:"
        End If
    End Sub

    Private Sub XrTableRow21_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow21.BeforePrint, XrTableRow45.BeforePrint
        ' The e-mail rows consult no ds value, so they are hidden only when the cell is blank
        ' after trimming.
        If XrTableCellEmail.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCellEmail.Text = XrTableCellEmail.Text.ToString.Trim(":"c)
            XrTableCellEmail.Text = XrTableCellEmail.Text.ToString.Trim
            label21.Text = "E-Mail:"
        End If
    End Sub

    Private Sub XrTableRow22_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow22.BeforePrint, XrTableRow46.BeforePrint
        ' The row is hidden when ds(5) is zero, even if a date is present.
        If XrTableCellDOB.Text.ToString.Trim = String.Empty Or ds(5) = 0 Then
            e.Cancel = True
        Else
            XrTableCellDOB.Text = XrTableCellDOB.Text.ToString.Trim(":"c)
            ' Only the first 10 characters are kept, and a shorter value after trimming is kept
            ' whole. For example, "15/08/1990 00:00:00" keeps only "15/08/1990".
            XrTableCellDOB.Text = XrTableCellDOB.Text.ToString.Trim.Substring(0, Math.Min(10, XrTableCellDOB.Text.ToString.Trim.Length))
            label22.Text = "DOB:"
        End If
    End Sub

End Class
