' Tidies report values just before each control is rendered, using DevExpress BeforePrint handlers
' bound through Handles clauses. Old and new cells come in pairs and are trimmed. A new cell whose
' value is blank takes the trimmed value of its old cell, so an unchanged field prints the same on
' both sides. A second group of handlers is each bound to two table rows: each hides its rows when
' its value cell is blank, and otherwise puts mstrSpace before the value and sets the matching
' label to ":". Option Compare Text makes the = string tests case-insensitive, which does not
' change the blank checks.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports TORVEDOR.Ldccmbl

Partial Public Class rptMofificationLet
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' The old city is the only old-value cell that is hidden when blank: setting e.Cancel
    ''' suppresses the cell instead of printing empty text.
    ''' </summary>
    Private Sub tblcellOldCity_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellOldCity.BeforePrint

        If tblcellOldCity.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            tblcellOldCity.Text = tblcellOldCity.Text.ToString.Trim
        End If

    End Sub

    ''' <summary>
    ''' The fallback trims tblcellOldCity.Text itself, so the result does not depend on whether the
    ''' old cell's handler has already run; if the old city is blank too, this cell gets an empty
    ''' string.
    ''' </summary>
    Private Sub tblcellNewCity_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellNewCity.BeforePrint

        If tblcellNewCity.Text.ToString.Trim = String.Empty Then
            tblcellNewCity.Text = tblcellOldCity.Text.ToString.Trim
        Else
            tblcellNewCity.Text = tblcellNewCity.Text.ToString.Trim
        End If

    End Sub

    ''' <summary>
    ''' Old-value cells only lose leading and trailing whitespace, so " ABC " prints as "ABC" and a
    ''' blank value prints empty.
    ''' </summary>
    Private Sub tblcellOldAdd3_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellOldAdd3.BeforePrint

        tblcellOldAdd3.Text = tblcellOldAdd3.Text.ToString.Trim

    End Sub

    ''' <summary>
    ''' A new value of "   " counts as blank and is replaced by the trimmed old third address line;
    ''' any other value is printed trimmed.
    ''' </summary>
    Private Sub tblcellNewAdd3_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellNewAdd3.BeforePrint

        If tblcellNewAdd3.Text.ToString.Trim = String.Empty Then
            tblcellNewAdd3.Text = tblcellOldAdd3.Text.ToString.Trim
        Else
            tblcellNewAdd3.Text = tblcellNewAdd3.Text.ToString.Trim
        End If

    End Sub

    Private Sub tblcellOldAdd2_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellOldAdd2.BeforePrint
        tblcellOldAdd2.Text = tblcellOldAdd2.Text.ToString.Trim
    End Sub

    Private Sub tblcellNewAdd2_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellNewAdd2.BeforePrint

        If tblcellNewAdd2.Text.ToString.Trim = String.Empty Then
            tblcellNewAdd2.Text = tblcellOldAdd2.Text.ToString.Trim
        Else
            tblcellNewAdd2.Text = tblcellNewAdd2.Text.ToString.Trim
        End If

    End Sub

    Private Sub tblcellOldAdd1_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellOldAdd1.BeforePrint

        tblcellOldAdd1.Text = tblcellOldAdd1.Text.ToString.Trim

    End Sub

    ''' <summary>
    ''' Same rule for the first address line: an entered value wins, and a blank falls back to the
    ''' old line.
    ''' </summary>
    Private Sub tblcellNewAdd1_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellNewAdd1.BeforePrint

        If tblcellNewAdd1.Text.ToString.Trim = String.Empty Then
            tblcellNewAdd1.Text = tblcellOldAdd1.Text.ToString.Trim
        Else
            tblcellNewAdd1.Text = tblcellNewAdd1.Text.ToString.Trim
        End If

    End Sub

    Private Sub tblcellOldIFSC_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellOldIFSC.BeforePrint

        tblcellOldIFSC.Text = tblcellOldIFSC.Text.ToString.Trim

    End Sub

    ''' <summary>
    ''' A blank new IFSC repeats the old IFSC, so an unchanged code appears in both columns.
    ''' </summary>
    Private Sub tblcellNewIFSC_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellNewIFSC.BeforePrint

        If tblcellNewIFSC.Text.ToString.Trim = String.Empty Then
            tblcellNewIFSC.Text = tblcellOldIFSC.Text.ToString.Trim
        Else
            tblcellNewIFSC.Text = tblcellNewIFSC.Text.ToString.Trim
        End If

    End Sub

    ''' <summary>
    ''' This handler comes before the old MICR handler in the file, which has no effect: the old
    ''' text is trimmed here either way.
    ''' </summary>
    Private Sub tblcellNewMICR_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellNewMICR.BeforePrint

        If tblcellNewMICR.Text.ToString.Trim = String.Empty Then
            tblcellNewMICR.Text = tblcellOldMICR.Text.ToString.Trim
        Else
            tblcellNewMICR.Text = tblcellNewMICR.Text.ToString.Trim
        End If

    End Sub

    Private Sub tblcellOldMICR_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellOldMICR.BeforePrint

        tblcellOldMICR.Text = tblcellOldMICR.Text.ToString.Trim

    End Sub

    Private Sub tblcellOldACtype_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellOldACtype.BeforePrint

        tblcellOldACtype.Text = tblcellOldACtype.Text.ToString.Trim

    End Sub

    ''' <summary>
    ''' A blank new account type prints the old type.
    ''' </summary>
    Private Sub tblcellNewACtype_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellNewACtype.BeforePrint

        If tblcellNewACtype.Text.ToString.Trim = String.Empty Then
            tblcellNewACtype.Text = tblcellOldACtype.Text.ToString.Trim
        Else
            tblcellNewACtype.Text = tblcellNewACtype.Text.ToString.Trim
        End If

    End Sub

    Private Sub tblcellOldAC_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellOldAC.BeforePrint

        tblcellOldAC.Text = tblcellOldAC.Text.ToString.Trim

    End Sub

    ''' <summary>
    ''' A blank new account value prints the old one, trimmed.
    ''' </summary>
    Private Sub tblcellNewAC_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellNewAC.BeforePrint

        If tblcellNewAC.Text.ToString.Trim = String.Empty Then
            tblcellNewAC.Text = tblcellOldAC.Text.ToString.Trim
        Else
            tblcellNewAC.Text = tblcellNewAC.Text.ToString.Trim
        End If
    End Sub

    Private Sub tblcellOldName_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellOldName.BeforePrint

        tblcellOldName.Text = tblcellOldName.Text.ToString.Trim

    End Sub

    ''' <summary>
    ''' A blank new name falls back to the trimmed old name; a given name is only trimmed, never
    ''' merged with the old one.
    ''' </summary>
    Private Sub tblcellNewName_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblcellNewName.BeforePrint

        If tblcellNewName.Text.ToString.Trim = String.Empty Then
            tblcellNewName.Text = tblcellOldName.Text.ToString.Trim
        Else
            tblcellNewName.Text = tblcellNewName.Text.ToString.Trim
        End If

    End Sub

    ''' <summary>
    ''' One handler serves both XrTableRow1 and XrTableRow43, so e.Cancel hides whichever of the two
    ''' is printing. XrTableRow43 also fires XrTableCell11_BeforePrint, so both checks run for that
    ''' row.
    ''' </summary>
    Private Sub XrTableCell1_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow1.BeforePrint, XrTableRow43.BeforePrint
        ' The blank test trims, but the value written below is not trimmed.
        If XrTableCell1.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' This row removes "~" characters instead of trimming, so "A~B " becomes mstrSpace &
            ' "AB ".
            XrTableCell1.Text = mstrSpace & XrTableCell1.Text.ToString.Replace("~", "")

            ' The label gets ":" only when the row is shown, so a hidden row leaves its label
            ' unchanged.
            Me.label1.Text = ":"
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the first row handler, except the value is trimmed before mstrSpace is put
    ''' in front.
    ''' </summary>
    Private Sub XrTableCell2_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow34.BeforePrint, XrTableRow2.BeforePrint
        If XrTableCell2.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell2.Text = mstrSpace & XrTableCell2.Text.ToString.Trim

            Me.label2.Text = ":"
        End If
    End Sub

    Private Sub XrTableCel3_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow36.BeforePrint, XrTableRow3.BeforePrint
        If XrTableCell3.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell3.Text = mstrSpace & XrTableCell3.Text.ToString.Trim

            Me.label3.Text = ":"
        End If
    End Sub

    Private Sub XrTableCell4_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow37.BeforePrint, XrTableRow4.BeforePrint
        If XrTableCell4.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell4.Text = mstrSpace & XrTableCell4.Text.ToString.Trim

            Me.label4.Text = ":"
        End If
    End Sub

    Private Sub XrTableCell5_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow38.BeforePrint, XrTableRow5.BeforePrint
        If XrTableCell5.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell5.Text = mstrSpace & XrTableCell5.Text.ToString.Trim

            Me.label5.Text = ":"
        End If
    End Sub

    ''' <summary>
    ''' Rows 7 and 39 show two values joined by " / ", with cell 7 first and cell 6 second.
    ''' </summary>
    Private Sub XrTableCell7_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow39.BeforePrint, XrTableRow7.BeforePrint
        If XrTableCell7.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Only cell 7 decides whether the row shows. Cell 7 " 12 " with cell 6 "AB" gives
            ' mstrSpace & "12 / AB". A blank cell 6 gives mstrSpace & "12 / ", with nothing after
            ' the separator.
            XrTableCell7.Text = mstrSpace & XrTableCell7.Text.ToString.Trim & " / " & XrTableCell6.Text.ToString.Trim


            Me.label7.Text = ":"
        End If
    End Sub

    ''' <summary>
    ''' The handler's name does not set its behaviour: this one tests XrTableCell8 and serves rows
    ''' 40 and 8.
    ''' </summary>
    Private Sub XrTableRow40_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow40.BeforePrint, XrTableRow8.BeforePrint
        If XrTableCell8.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell8.Text = mstrSpace & XrTableCell8.Text.ToString.Trim

            Me.label8.Text = ":"
        End If
    End Sub

    ''' <summary>
    ''' Although it is named for row 16, this handler is bound to rows 41 and 9 and checks cell 9.
    ''' Row 16 is handled by XrTableCell16_BeforePrint.
    ''' </summary>
    Private Sub XrTableRow16_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow41.BeforePrint, XrTableRow9.BeforePrint
        If XrTableCell9.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell9.Text = mstrSpace & XrTableCell9.Text.ToString.Trim
            Me.label9.Text = ":"
        End If
    End Sub

    Private Sub XrTableCell10_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow42.BeforePrint, XrTableRow10.BeforePrint
        If XrTableCell10.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell10.Text = mstrSpace & XrTableCell10.Text.ToString.Trim

            Me.label10.Text = ":"
        End If
    End Sub

    ''' <summary>
    ''' XrTableRow43 also fires XrTableCell1_BeforePrint. Neither handler resets e.Cancel to False,
    ''' so the row is hidden if either cell is blank, and each handler rewrites only its own cell
    ''' and label.
    ''' </summary>
    Private Sub XrTableCell11_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow43.BeforePrint, XrTableRow11.BeforePrint
        If XrTableCell11.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell11.Text = mstrSpace & XrTableCell11.Text.ToString.Trim

            Me.label11.Text = ":"
        End If
    End Sub

    Private Sub XrTableCell12_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow44.BeforePrint, XrTableRow12.BeforePrint
        If XrTableCell12.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell12.Text = mstrSpace & XrTableCell12.Text.ToString.Trim

            Me.label12.Text = ":"
        End If
    End Sub

    ''' <summary>
    ''' Rows 13 and 45 are cancelled every time, so they never print, whatever their cells hold.
    ''' </summary>
    Private Sub XrTableCell6_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow45.BeforePrint, XrTableRow13.BeforePrint
        e.Cancel = True
    End Sub

    Private Sub XrTableCell14_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow46.BeforePrint, XrTableRow14.BeforePrint
        If XrTableCell14.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Like rows 7 and 39, cell 14 comes first and cell 13 follows after " / "; only a
            ' blank cell 14 hides the row, and a blank cell 13 leaves a trailing separator.
            XrTableCell14.Text = mstrSpace & XrTableCell14.Text.ToString.Trim & " / " & XrTableCell13.Text.ToString.Trim

            Me.label14.Text = ":"
        End If
    End Sub

    Private Sub XrTableCell15_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow47.BeforePrint, XrTableRow15.BeforePrint
        If XrTableCell15.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell15.Text = mstrSpace & XrTableCell15.Text.ToString.Trim

            Me.label15.Text = ":"
        End If
    End Sub

    ''' <summary>
    ''' When the row shows, the value is trimmed, mstrSpace is put in front and label16 is set to
    ''' ":".
    ''' </summary>
    Private Sub XrTableCell16_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow48.BeforePrint, XrTableRow16.BeforePrint
        If XrTableCell16.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell16.Text = mstrSpace & XrTableCell16.Text.ToString.Trim

            Me.label16.Text = ":"
        End If
    End Sub

    Private Sub XrTableCell17_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow49.BeforePrint, XrTableRow17.BeforePrint
        If XrTableCell17.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell17.Text = mstrSpace & XrTableCell17.Text.ToString.Trim

            Me.label17.Text = ":"
        End If
    End Sub

    ''' <summary>
    ''' The last pair, rows 50 and 18, follows the same rule with cell 18 and label18.
    ''' </summary>
    Private Sub XrTableCell18_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow50.BeforePrint, XrTableRow18.BeforePrint
        If XrTableCell18.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell18.Text = mstrSpace & XrTableCell18.Text.ToString.Trim

            Me.label18.Text = ":"
        End If
    End Sub

End Class
