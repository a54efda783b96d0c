' These BeforePrint handlers decide, row by row, whether a letter's table row prints, and if it
' does, they prefix its cell text and set a companion label. The name row also fills the detail
' sections: it reads the record keys from three labels, takes terminal fields from the first
' matching row of table 0 in moDataset, then filters tables 1 to 22 by the same keys and passes
' each result to fillDetails. fillDetails binds and positions one card-view grid, or hides it,
' using mGridTop so that repeated positioning does not drift. Address rows are cancelled when
' their cell is blank or when a given index of moAdd_1 holds a certain flag value. Option Compare
' Text makes the string comparisons in this file case-insensitive, so a SettingFlags(16) value of
' "y" also matches "Y".
Option Compare Text

Imports System.Collections.Generic
Imports System.Drawing.Printing
Imports CCMService.Entity
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraReports.UI

Partial Public Class RptDalvezoPCRLetter
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Each grid control is mapped to the Y position it had when it was first filled with rows. The
    ''' map lives as long as this report instance, so every later request measures its offset from
    ''' that original value.
    ''' </summary>
    Private mGridTop As New Dictionary(Of Object, Integer)

    ''' <summary>
    ''' One handler serves both listed rows. It works on the text the cell holds when the event
    ''' fires.
    ''' </summary>
    Private Sub XrTableRow1_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow1.BeforePrint, XrTableRow43.BeforePrint
        Try
            ' The refilling of the status sections happens only in the Else branch. A row
            ' cancelled for an empty name unbinds and hides the sections.
            If XrTableCellName.Text.ToString.Trim = String.Empty Then
                e.Cancel = True
                For Each gv As CardView In New CardView() {grvwstatus1, grvwstatus2, grvwstatus3, grvwstatus4, grvwstatus5, grvwstatus6, grvwstatus7, grvwstatus8, grvwstatus9, grvwstatus10, grvwstatus11, grvwstatus12, grvwstatus13, grvwstatus14, grvwstatus15, grvwstatus16, grvwstatus17, grvwstatus18, grvwstatus19, grvwstatus20, grvwstatus21, grvwstatus22}
                    gv.GridControl.DataSource = Nothing
                    gv.GridControl.Visible = False
                Next
            Else
                ' Trim(":") removes colons only at the two ends, and the next line trims spaces.
                ' For example, ": Name :" becomes " Name " and then "AH1Name".
                XrTableCellName.Text = XrTableCellName.Text.ToString.Trim(":")
                XrTableCellName.Text = "AH1" + XrTableCellName.Text.ToString.Trim
                label1.Text = "AK1"
                Dim dtdetail As New DataTable
                Dim dtdetailstatus As New DataTable
                Dim gv_dthostName As New DataTable
                ' The key values are placed unquoted into the Select and RowFilter expressions, so
                ' they must parse as filter literals, such as numbers. Text that cannot be parsed
                ' throws, and the Catch below logs the error.
                Dim pcclno As String = xrlblcomclno.Text
                Dim reqno As String = xrlblrequestno.Text
                Dim status As String = xrlblstatus.Text
                Dim Terminal As String = mTerminal
                dtdetail = moDataset.Tables(0)
                Dim drdetail = dtdetail.Select("PC_CL_NO = " + pcclno + " AND REQ_NO = " + reqno + " AND DSDS_STATUS = " + status + "")
                Dim i As Integer = 0
                ' With no matching row, mTerminalName and mTerminalCode keep the values they
                ' already had.
                If drdetail.Length > 0 Then
                    mTerminalName = mTerminalCode = ""
                    mTerminalName = drdetail(0)("DSDD_DESCRIPTION").ToString.Trim
                    mTerminalCode = drdetail(0)("DSHD_Terminal").ToString.Trim
                End If
                Dim TerminalCode As String = lblTerminalCode.Text

                Dim dtrptstatus As New DataTable
                dtrptstatus.Rows.Clear()
                ' All grids are unbound before the refill. fillDetails only hides a grid whose
                ' table is empty and does not unbind it, so without this step a hidden grid would
                ' keep the previous request's rows.
                grconstatus1.DataSource = Nothing
                grconstatus2.DataSource = Nothing
                grconstatus3.DataSource = Nothing
                grconstatus4.DataSource = Nothing
                grconstatus5.DataSource = Nothing
                grconstatus6.DataSource = Nothing
                grconstatus7.DataSource = Nothing
                grconstatus8.DataSource = Nothing
                grconstatus9.DataSource = Nothing
                grConstatus10.DataSource = Nothing
                grConstatus11.DataSource = Nothing
                grconstatus12.DataSource = Nothing
                grConstatus13.DataSource = Nothing
                grConstatus14.DataSource = Nothing
                grConstatus15.DataSource = Nothing
                grconstatus16.DataSource = Nothing
                grconstatus17.DataSource = Nothing
                grconstatus18.DataSource = Nothing
                grconstatus19.DataSource = Nothing
                grconstatus20.DataSource = Nothing
                grconstatus21.DataSource = Nothing
                grconstatus22.DataSource = Nothing
                grconstatus2.Visible = False

                dtrptstatus.Rows.Clear()
                ' Table j feeds grid j, so moDataset needs at least 23 tables. If a table lacks
                ' DSDSS_DESC or PC_RECPT_NO, Columns.Remove throws and the loop stops, which
                ' leaves the remaining grids unbound. This filter omits the status term that the
                ' table 0 lookup uses.
                For j As Integer = 1 To 22
                    ' The filter is set on the table's shared DefaultView and stays there until
                    ' the next row replaces it. ToTable copies only the filtered rows into a new
                    ' table.
                    Dim dv As DataView = moDataset.Tables(j).DefaultView
                    dv.RowFilter = "PC_CL_NO = " + pcclno + " AND REQ_NO = " + reqno
                    dtrptstatus = dv.ToTable
                    dtrptstatus.Columns.Remove("DSDSS_DESC")
                    dtrptstatus.Columns.Remove("PC_RECPT_NO")
                    Select Case j
                        Case 1
                            fillDetails(grvwstatus1, dtrptstatus, "Status 1")
                        Case 2
                            fillDetails(grvwstatus2, dtrptstatus, "Status 2")
                        Case 3
                            fillDetails(grvwstatus3, dtrptstatus, "Status 3")
                        Case 4
                            fillDetails(grvwstatus4, dtrptstatus, "Status 4")
                        Case 5
                            fillDetails(grvwstatus5, dtrptstatus, "Status 5")
                        Case 6
                            fillDetails(grvwstatus6, dtrptstatus, "Status 6")
                        Case 7
                            fillDetails(grvwstatus7, dtrptstatus, "Status 7")
                        Case 8
                            fillDetails(grvwstatus8, dtrptstatus, "Status 8")
                        Case 9
                            fillDetails(grvwstatus9, dtrptstatus, "Status 9")
                        Case 10
                            fillDetails(grvwstatus10, dtrptstatus, "Status 10")
                        Case 11
                            fillDetails(grvwstatus11, dtrptstatus, "Status 11")
                        Case 12
                            fillDetails(grvwstatus12, dtrptstatus, "Status 12")
                        Case 13
                            fillDetails(grvwstatus13, dtrptstatus, "Status 13")
                        Case 14
                            fillDetails(grvwstatus14, dtrptstatus, "Status 14")
                        Case 15
                            fillDetails(grvwstatus15, dtrptstatus, "Status 15")
                        Case 16
                            fillDetails(grvwstatus16, dtrptstatus, "Status 16")
                        Case 17
                            fillDetails(grvwstatus17, dtrptstatus, "Status 17")
                        Case 18
                            fillDetails(grvwstatus18, dtrptstatus, "Status 18")
                        Case 19
                            fillDetails(grvwstatus19, dtrptstatus, "Status 19")
                        Case 20
                            fillDetails(grvwstatus20, dtrptstatus, "Status 20")
                        Case 21
                            fillDetails(grvwstatus21, dtrptstatus, "Status 21")
                        Case 22
                            fillDetails(grvwstatus22, dtrptstatus, "Status 22")

                    End Select
                Next
            End If
            ' This runs after either branch succeeds. An exception skips it and goes to the log.
            Utility.ClearMemory()
        Catch ex As Exception
            ' Errors are logged and swallowed. Anything already set, including e.Cancel, stays in
            ' effect.
            Utility.SaveErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Gives one card view the rows for one status section, or hides the view when there are none.
    ''' </summary>
    Private Sub fillDetails(ByVal cv As CardView, ByVal _dt As DataTable, ByVal lblName As String)
        Try
            If _dt.Rows.Count > 0 Then
                ' The shift is relative to the grid's first recorded position, so each request
                ' that has rows places this grid 10 units below it. For example, a grid at Y = 100
                ' stays at Y = 110 after any number of such requests.
                If Not mGridTop.ContainsKey(cv.GridControl) Then mGridTop(cv.GridControl) = cv.GridControl.Location.Y
                cv.GridControl.Location = New Point(cv.GridControl.Location.X, mGridTop(cv.GridControl) + 10)


                ' Binding happens after the move, and the view is made visible only once it has
                ' rows.
                cv.GridControl.DataSource = _dt
                cv.GridControl.Visible = True
                ' The caption text is assigned, but both caption switches are off, so it does not
                ' show in the view.
                cv.OptionsView.ShowViewCaption = False

                cv.ViewCaption = lblName
                ' With AutoHorzWidth off, printing uses the fixed CardWidth of 600 rather than
                ' stretching cards to the page width.
                cv.OptionsPrint.AutoHorzWidth = False
                cv.OptionsView.ShowCardCaption = False
                cv.CardWidth = 600
                cv.CardCaptionFormat = lblName


                cv.AppearancePrint.Card.Font = New Font("Times New Roman", 7.8)

            Else
                ' The data source is left as it is here. The caller clears it before refilling.
                cv.GridControl.Visible = False
                cv.OptionsView.ShowViewCaption = False

            End If

        Catch ex As Exception
            Utility.SaveErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub XrTableRow3_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow3.BeforePrint, XrTableRow25.BeforePrint
        ' VB's Or evaluates both sides, so moAdd_1 must have indices 10 to 12 even when the cell
        ' is blank. The row is cancelled only when all three are 1. For example, 1, 1, 0 still
        ' prints.
        If XrTableCellAdd2.Text.ToString.Trim = String.Empty Or (moAdd_1(10) = 1 And moAdd_1(11) = 1 And moAdd_1(12) = 1) Then
            e.Cancel = True
            Return
        Else
            XrTableCellAdd2.Text = "AH1" + XrTableCellAdd2.Text.ToString.Trim
            label3.Text = "AK1"
        End If

    End Sub


    Private Sub XrTableRow4_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow4.BeforePrint, XrTableRow26.BeforePrint
        ' Same rule as the second address row, applied to the third address cell.
        If XrTableCellAdd3.Text.ToString.Trim = String.Empty Or (moAdd_1(10) = 1 And moAdd_1(11) = 1 And moAdd_1(12) = 1) Then
            e.Cancel = True
            Return
        Else
            XrTableCellAdd3.Text = "AH1" + XrTableCellAdd3.Text.ToString.Trim
            label4.Text = "AK1"
        End If

    End Sub


    Private Sub XrTableRow5_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow5.BeforePrint, XrTableRow27.BeforePrint
        ' The row is hidden when moAdd_1(8) is 0. Otherwise the label literal depends on
        ' SettingFlags(16).
        If XrTableCellCity.Text.ToString.Trim = String.Empty Or moAdd_1(8) = 0 Then
            e.Cancel = True
            Return
        Else
            XrTableCellCity.Text = "AH1" + XrTableCellCity.Text.ToString.Trim
            If Utility.SettingFlags(16) = "Y" Then
                label5.Text = "AK2"
            Else
                label5.Text = "AK1"
            End If
        End If
    End Sub
    ''' <summary>
    ''' This row is always cancelled, so it never prints.
    ''' </summary>
    Private Sub XrTableRow6_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow6.BeforePrint
        e.Cancel = True
        Return
    End Sub
    Private Sub XrTableRow7_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow7.BeforePrint, XrTableRow28.BeforePrint
        ' The row prints only when the state text is present and moAdd_1(7) is non-zero.
        If XrTableCellState.Text.ToString.Trim = String.Empty Or moAdd_1(7) = 0 Then
            e.Cancel = True
            Return
        Else
            ' String.Contains is an ordinal, case-sensitive check that Option Compare Text does
            ' not change. The second value is appended only when it is absent, so "X" with "Y"
            ' becomes "AH1X, Y". If XrTableCell6 is blank, Contains("") is true, and the text is
            ' left unprefixed.
            If Not XrTableCellState.Text.Contains(XrTableCell6.Text.ToString.Trim) Then
                XrTableCellState.Text = "AH1" + XrTableCellState.Text.ToString.Trim + ", " + XrTableCell6.Text.ToString.Trim
            End If
            If Utility.SettingFlags(16) = "Y" Then
                label7.Text = "AK3"
            Else
                label7.Text = "AK1"
            End If
        End If

    End Sub


    Private Sub XrTableRow8_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow8.BeforePrint, XrTableRow29.BeforePrint
        ' Hidden when the country cell is blank or moAdd_1(6) is 0.
        If XrTableCellCountry.Text.ToString.Trim = String.Empty Or moAdd_1(6) = 0 Then
            e.Cancel = True
            Return
        Else
            XrTableCellCountry.Text = "AH1" + XrTableCellCountry.Text.ToString.Trim
            If Utility.SettingFlags(16) = "Y" Then
                label8.Text = "AK4"
            Else
                label8.Text = "AK1"
            End If
        End If
    End Sub
    Private Sub XrTableRow9_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow9.BeforePrint, XrTableRow30.BeforePrint
        ' Indices 10 to 12 are the same flags that the second and third address rows test. Each of
        ' the three rows here prints when its own flag is non-zero, while those two rows are
        ' cancelled when all three flags equal 1.
        If XrTableCellCorAdd1.Text.ToString.Trim = String.Empty Or moAdd_1(10) = 0 Then
            e.Cancel = True
            Return
        Else
            ' Leading and trailing colons are removed before the prefix is added, as on the name
            ' row. This label gets a different literal from the other rows.
            XrTableCellCorAdd1.Text = XrTableCellCorAdd1.Text.ToString.Trim(":")
            XrTableCellCorAdd1.Text = "AH1" + XrTableCellCorAdd1.Text.ToString.Trim
            label9.Text = "8629"
        End If
    End Sub

    Private Sub XrTableRow10_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow10.BeforePrint, XrTableRow31.BeforePrint
        ' Prints when the cell has text and moAdd_1(11) is non-zero.
        If XrTableCellCorAdd2.Text.ToString.Trim = String.Empty Or moAdd_1(11) = 0 Then
            e.Cancel = True
            Return
        Else
            XrTableCellCorAdd2.Text = "AH1" + XrTableCellCorAdd2.Text.ToString.Trim
            label10.Text = "AK1"
        End If
    End Sub


    Private Sub XrTableRow11_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow11.BeforePrint, XrTableRow32.BeforePrint
        ' Prints when the cell has text and moAdd_1(12) is non-zero.
        If XrTableCorAdd3.Text.ToString.Trim = String.Empty Or moAdd_1(12) = 0 Then
            e.Cancel = True
            Return
        Else
            XrTableCorAdd3.Text = "AH1" + XrTableCorAdd3.Text.ToString.Trim
            label11.Text = "AK1"
        End If
    End Sub

    Private Sub XrTableRow12_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow12.BeforePrint, XrTableRow33.BeforePrint
        ' This row uses index 15, which no other row in this file checks.
        If XrTableCellCorCity.Text.ToString.Trim = String.Empty Or moAdd_1(15) = 0 Then
            e.Cancel = True
            Return
        Else
            XrTableCellCorCity.Text = "AH1" + XrTableCellCorCity.Text.ToString.Trim
            label12.Text = "AK1"
        End If
    End Sub


End Class
