' Decides, just before each row of the stock report's address and contact tables prints, whether
' that row shows and how it reads. Each row handler is wired to two table rows. It cancels the row
' when its data cell is blank or when its switch in aryTempPPSettings is zero. Otherwise it
' prefixes the cell text with "Address : " and sets the row's caption label, padded with spaces.
' The label handlers at the end hide empty labels. Option Compare Text makes the = comparisons
' here case-insensitive, but it does not affect String.Contains.
Option Compare Text
Imports DevExpress.XtraReports.UI
Partial Public Class RptStockModifyLet
    Inherits XtraReport

    ''' <summary>
    ''' Hides the row when the city cell trims to empty or when setting index 8 is zero. Because Or
    ''' does not short-circuit, aryTempPPSettings(8) is read even when the cell is blank, so the
    ''' array must hold that index.
    ''' </summary>
    Private Sub XrTableRow27_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow27.BeforePrint, XrTableRow5.BeforePrint
        If XrTableCellCity.Text.ToString.Trim = String.Empty Or aryTempPPSettings(8) = 0 Then
            e.Cancel = True
        Else
            Me.XrTableCellCity.Text = ("Address : ") + Me.XrTableCellCity.Text.ToString.Trim
            ' The caption depends on FMain.aryTempValuations(16). It is "City : " when that value
            ' matches ComboBoxPrintTypeAddress, and "Village : " after eight spaces otherwise.
            If FMain.aryTempValuations(16) = ComboBoxPrintTypeAddress Then
                label5.Text = "City : "
            Else
                label5.Text = Space(8) & "Village : "
            End If
        End If
    End Sub
    ''' <summary>
    ''' Cancels unconditionally, so any row attached to this handler never prints.
    ''' </summary>
    Private Sub XrTableRow2_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs)
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Checked against setting index 7. The pin from XrTableCell6 is appended only when the state
    ''' text does not already contain it.
    ''' </summary>
    Private Sub XrTableRow28_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow28.BeforePrint, XrTableRow7.BeforePrint
        If XrTableCellState.Text.ToString.Trim = String.Empty Or aryTempPPSettings(7) = 0 Then
            e.Cancel = True
        Else
            ' Once the pin has been appended, the text contains it. A later pass for the second
            ' wired row then skips both the prefix and the append. Contains is case-sensitive,
            ' whatever Option Compare says.
            If Not XrTableCellState.Text.Contains(XrTableCell6.Text.ToString.Trim) Then
                Me.XrTableCellState.Text = ("Address : ") + Me.XrTableCellState.Text.ToString.Trim + ", Pin No. : " + Me.XrTableCell6.Text.ToString.Trim
            End If

            If FMain.aryTempValuations(16) = ComboBoxPrintTypeAddress Then
                label7.Text = "State : "
            Else
                label7.Text = Space(8) & "Village : "
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checked against setting index 6. The caption is "Country : " or the padded "Village : ",
    ''' chosen the same way as for the city row.
    ''' </summary>
    Private Sub XrTableRow29_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow29.BeforePrint, XrTableRow8.BeforePrint
        If XrTableCellCountry.Text.ToString.Trim = String.Empty Or aryTempPPSettings(6) = 0 Then
            e.Cancel = True
        Else
            Me.XrTableCellCountry.Text = ("Address : ") + Me.XrTableCellCountry.Text.ToString.Trim
            If FMain.aryTempValuations(16) = ComboBoxPrintTypeAddress Then
                label8.Text = "Country : "
            Else
                label8.Text = Space(8) & "Village : "
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checked against setting index 10. This caption does not depend on the print type.
    ''' </summary>
    Private Sub XrTableRow30_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow30.BeforePrint, XrTableRow9.BeforePrint
        If XrTableCellCorAdd1.Text.ToString.Trim = String.Empty Or aryTempPPSettings(10) = 0 Then
            e.Cancel = True
        Else
            ' Trim(":") strips only leading and trailing colons, and the following Trim removes
            ' the spaces they leave. For example, ": 12 Main :" becomes " 12 Main " and then "12
            ' Main".
            Me.XrTableCellCorAdd1.Text = Me.XrTableCellCorAdd1.Text.ToString.Trim(":")
            Me.XrTableCellCorAdd1.Text = ("Address : ") + Me.XrTableCellCorAdd1.Text.ToString.Trim
            Me.label9.Text = "Address1 : "
        End If
    End Sub
    ''' <summary>
    ''' Checked against setting index 11. The text is only trimmed of whitespace, not colons, and
    ''' the caption is always the padded "Village : ".
    ''' </summary>
    Private Sub XrTableRow31_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow31.BeforePrint, XrTableRow10.BeforePrint
        If XrTableCellCorAdd2.Text.ToString.Trim = String.Empty Or aryTempPPSettings(11) = 0 Then
            e.Cancel = True
        Else
            Me.XrTableCellCorAdd2.Text = ("Address : ") + Me.XrTableCellCorAdd2.Text.ToString.Trim
            Me.label10.Text = Space(8) & "Village : "
        End If
    End Sub
    ''' <summary>
    ''' Checked against setting index 12. It follows the same pattern as the second correspondence
    ''' line.
    ''' </summary>
    Private Sub XrTableRow32_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow32.BeforePrint, XrTableRow11.BeforePrint
        If XrTableCorAdd3.Text.ToString.Trim = String.Empty Or aryTempPPSettings(12) = 0 Then
            e.Cancel = True
        Else
            Me.XrTableCorAdd3.Text = ("Address : ") + Me.XrTableCorAdd3.Text.ToString.Trim
            Me.label11.Text = Space(8) & "Village : "
        End If
    End Sub
    ''' <summary>
    ''' Checked against setting index 15 for the correspondence city.
    ''' </summary>
    Private Sub XrTableRow33_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow33.BeforePrint, XrTableRow12.BeforePrint
        If XrTableCellCorCity.Text.ToString.Trim = String.Empty Or aryTempPPSettings(15) = 0 Then
            e.Cancel = True
        Else
            Me.XrTableCellCorCity.Text = ("Address : ") + Me.XrTableCellCorCity.Text.ToString.Trim
            Me.label12.Text = Space(8) & "Village : "
        End If
    End Sub
    ''' <summary>
    ''' Always cancels, so rows 34 and 13 never print.
    ''' </summary>
    Private Sub XrTableRow34_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow34.BeforePrint, XrTableRow13.BeforePrint
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Checked against setting index 14. The correspondence pin is appended only if the state text
    ''' lacks it, mirroring the permanent-address state row.
    ''' </summary>
    Private Sub XrTableRow35_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow35.BeforePrint, XrTableRow14.BeforePrint
        If XrTableCellCorState.Text.ToString.Trim = String.Empty Or aryTempPPSettings(14) = 0 Then
            e.Cancel = True
        Else
            If Not XrTableCellCorState.Text.Contains(XrTableCellCorPin.Text.ToString.Trim) Then
                Me.XrTableCellCorState.Text = ("Address : ") + Me.XrTableCellCorState.Text.ToString.Trim + ", Pin No. : " + Me.XrTableCellCorPin.Text.ToString.Trim
            End If
            Me.label14.Text = Space(8) & "Village : "
        End If
    End Sub
    ''' <summary>
    ''' Checked against setting index 13 for the correspondence country.
    ''' </summary>
    Private Sub XrTableRow36_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow36.BeforePrint, XrTableRow15.BeforePrint
        If XrTableCellCorCountry.Text.ToString.Trim = String.Empty Or aryTempPPSettings(13) = 0 Then
            e.Cancel = True
        Else
            Me.XrTableCellCorCountry.Text = ("Address : ") + Me.XrTableCellCorCountry.Text.ToString.Trim
            Me.label15.Text = Space(8) & "Village : "
        End If
    End Sub
    ''' <summary>
    ''' Checked against setting index 17. Colons are stripped before the prefix is added. The
    ''' caption is padded with five spaces so that its longer word lines up with the others.
    ''' </summary>
    Private Sub XrTableRow37_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow37.BeforePrint, XrTableRow16.BeforePrint
        If XrTableCellResno.Text.ToString.Trim = String.Empty Or aryTempPPSettings(17) = 0 Then
            e.Cancel = True
        Else
            Me.XrTableCellResno.Text = Me.XrTableCellResno.Text.ToString.Trim(":")
            Me.XrTableCellResno.Text = ("Address : ") + Me.XrTableCellResno.Text.ToString.Trim
            Me.label16.Text = Space(5) & "ResidencePhone : "
        End If
    End Sub
    ''' <summary>
    ''' Checked against setting index 1. Each contact row uses its own pad width (8, 9, 12, 14
    ''' spaces) so that the captions end at a similar column.
    ''' </summary>
    Private Sub XrTableRow38_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow38.BeforePrint, XrTableRow17.BeforePrint
        If Me.XrTableCellMobile.Text.ToString.Trim = String.Empty Or aryTempPPSettings(1) = 0 Then
            e.Cancel = True
        Else
            Me.XrTableCellMobile.Text = Me.XrTableCellMobile.Text.ToString.Trim(":")
            Me.XrTableCellMobile.Text = ("Address : ") + Me.XrTableCellMobile.Text.ToString.Trim
            Me.label17.Text = Space(8) & "Mobile : "
        End If
    End Sub
    ''' <summary>
    ''' Checked against setting index 2. Colons are stripped, the prefix is added, and the caption
    ''' is padded with nine spaces.
    ''' </summary>
    Private Sub XrTableRow39_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow39.BeforePrint, XrTableRow18.BeforePrint
        If Me.XrTableCellOffice.Text.ToString.Trim = String.Empty Or aryTempPPSettings(2) = 0 Then
            e.Cancel = True
        Else
            Me.XrTableCellOffice.Text = Me.XrTableCellOffice.Text.ToString.Trim(":")
            Me.XrTableCellOffice.Text = ("Address : ") + Me.XrTableCellOffice.Text.ToString.Trim
            Me.label18.Text = Space(9) & "Office : "
        End If
    End Sub
    ''' <summary>
    ''' Checked against setting index 3. It uses the same colon strip and prefix, with twelve spaces
    ''' before "Fax : ".
    ''' </summary>
    Private Sub XrTableRow40_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow40.BeforePrint, XrTableRow19.BeforePrint
        If Me.XrTableCellFax.Text.ToString.Trim = String.Empty Or aryTempPPSettings(3) = 0 Then
            e.Cancel = True
        Else
            Me.XrTableCellFax.Text = Me.XrTableCellFax.Text.ToString.Trim(":")
            Me.XrTableCellFax.Text = ("Address : ") + Me.XrTableCellFax.Text.ToString.Trim
            Me.label19.Text = Space(12) & "Fax : "
        End If
    End Sub
    ''' <summary>
    ''' Checked against setting index 4. The caption is padded with fourteen spaces.
    ''' </summary>
    Private Sub XrTableRow41_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow41.BeforePrint, XrTableRow20.BeforePrint
        If Me.XrTableCellPAN.Text.ToString.Trim = String.Empty Or aryTempPPSettings(4) = 0 Then
            e.Cancel = True
        Else
            Me.XrTableCellPAN.Text = Me.XrTableCellPAN.Text.ToString.Trim(":")
            Me.XrTableCellPAN.Text = ("Address : ") + Me.XrTableCellPAN.Text.ToString.Trim
            Me.label20.Text = Space(14) & "Pan No : "
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other rows, this one has no aryTempPPSettings switch, so the email row is hidden
    ''' only when its cell is blank.
    ''' </summary>
    Private Sub XrTableRow45_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow45.BeforePrint
        If Me.XrTableCellEmail.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            Me.XrTableCellEmail.Text = Me.XrTableCellEmail.Text.ToString.Trim(":")
            Me.XrTableCellEmail.Text = ("Address : ") + Me.XrTableCellEmail.Text.ToString.Trim
            Me.label21.Text = Space(13) & "Email : "
        End If
    End Sub
    ''' <summary>
    ''' Checked against setting index 5. This handler is wired to XrTableRow22 alone.
    ''' </summary>
    Private Sub XrTableRow22_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow22.BeforePrint
        If XrTableCellDOB.Text.ToString.Trim = String.Empty Or aryTempPPSettings(5) = 0 Then
            e.Cancel = True
        Else
            Me.XrTableCellDOB.Text = Me.XrTableCellDOB.Text.ToString.Trim(":")
            Dim dobText As String = Me.XrTableCellDOB.Text.ToString.Trim
            ' Keeps at most the first 10 characters after trimming. A 19-character value, such as
            ' a date followed by a time, is cut to its first 10, while shorter values pass
            ' unchanged.
            If dobText.Length > 10 Then dobText = dobText.Substring(0, 10)
            Me.XrTableCellDOB.Text = ("Address : ") + dobText
            Me.label22.Text = Space(8) & "DOB : "
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler serves XrTableRow42 as well as XrTableRow23. It is checked
    ''' against setting index 0.
    ''' </summary>
    Private Sub XrTableRow23_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow42.BeforePrint, XrTableRow23.BeforePrint
        If XrTableCellSTDISD.Text.ToString.Trim = String.Empty Or aryTempPPSettings(0) = 0 Then
            e.Cancel = True
        Else
            Me.XrTableCellSTDISD.Text = Me.XrTableCellSTDISD.Text.ToString.Trim(":")
            Me.XrTableCellSTDISD.Text = ("Address : ") + Me.XrTableCellSTDISD.Text.ToString.Trim
            Me.label23.Text = Space(15) & "STD/ISD: "
        End If
    End Sub

    ''' <summary>
    ''' Hides label1 when its text is empty. No Handles clause is attached to this handler.
    ''' </summary>
    Private Sub StockStatementssignpdc_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs)
        If Me.label1.Text = "" Then e.Cancel = True
    End Sub
    ''' <summary>
    ''' Handles label2: the label is suppressed whenever its text compares equal to "".
    ''' </summary>
    Private Sub StockStatementssignphysical_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles label2.BeforePrint
        If Me.label2.Text = "" Then e.Cancel = True
    End Sub
    ''' <summary>
    ''' Same empty-text rule, applied to label3.
    ''' </summary>
    Private Sub label3_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles label3.BeforePrint
        If Me.label3.Text = "" Then e.Cancel = True
    End Sub

End Class
