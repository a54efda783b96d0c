' Builds a stock-modification report whose rows hide or show according to footer flags and data,
' with string comparisons case-insensitive because of Option Compare Text.
' funcGetRptFooternoteDefault fills the shared list glstrfooter with 21 flags read from a footer
' text file, plus two footer lists read through the data layer. The address-row BeforePrint
' handlers read glstrfooter entries 10 to 12, so that list must be filled before printing. The
' name-cell handler filters tables 1 to 9 of moDataset by firm and request number and passes each
' result to funcbinddata, which shows or hides one grid.
Option Compare Text

Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO


Imports System.Linq

Partial Public Class RptStockModifyLet
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' First location seen for each grid control, kept so funcbinddata can place a grid relative to
    ''' that base and not to wherever the last bind left it.
    ''' </summary>
    Private ReadOnly moGridBaseLocation As New System.Collections.Generic.Dictionary(Of DevExpress.XtraGrid.GridControl, Point)


    ''' <summary>
    ''' Looks for a footer file for the firm in xrlblfirmno, falling back to Default_Default.txt.
    ''' Each line of that file sets the flag at the same position, then two queries fill the footer
    ''' value and comment lists.
    ''' </summary>
    Private Sub funcGetRptFooternoteDefault()
        Try
            Dim oTypeadd As String
            Dim odtFrNot As New DataTable, oReturnMsg As String = ""
            Dim oColumn As Integer = 0
            Dim oFooterNoteInst As String
            Dim oReadline As String

            Dim oFooterLine As String

            oFooterLine = xrlblfirmno.Text.ToString.Trim
            glstrfooter.Clear()

            ' 0 To 20 is inclusive, giving 21 zero entries (indexes 0 to 20), so indexes 10 to 12
            ' exist even when no footer file is found.
            For oColumn = 0 To 20
                glstrfooter.Add(0)
            Next

            ' For firm number "A1" this gives CNTSTRAST41\Default_A1.txt.
            oFooterNoteInst = modGlobal.CNTSTRAST41 & "\" & "Default" & "_" & oFooterLine & ".txt"
            If Not File.Exists(oFooterNoteInst) Then
                oFooterNoteInst = modGlobal.CNTSTRAST41 & "\" & "Default" & "_" & "Default" & ".txt"
            End If

            If File.Exists(oFooterNoteInst) Then
                oColumn = 0
                Using oReader As StreamReader = File.OpenText(oFooterNoteInst)
                    Do
                        oReadline = oReader.ReadLine
                        If oReadline Is Nothing Then
                            Exit Do
                        End If

                        ' A line starting with the CNTSTRST1 marker ends reading, so flags after
                        ' it keep their default 0; the match ignores case.
                        If oReadline.Length > 0 AndAlso oReadline.Substring(0, 1) = modStrConstants.CNTSTRST1 Then
                            Exit Do
                        End If

                        If oReadline <> String.Empty Then
                            ' Only 0 or 1 replaces the default; any other number leaves 0. A
                            ' non-numeric line makes CDbl throw, which jumps to the Catch and
                            ' skips both queries below.
                            If CDbl(oReadline) = 0 Or CDbl(oReadline) = 1 Then
                                glstrfooter(oColumn) = CStr(oReadline)
                            End If
                        End If

                        ' The counter also advances on blank lines, so line n of the file always
                        ' maps to index n; for example, a third line of "1" sets glstrfooter(2) to
                        ' 1.
                        oColumn = oColumn + 1
                    Loop Until oReadline Is Nothing
                End Using

            End If

            oTypeadd = ""

            oTypeadd = modConstants.CNTSTRSELESTOCKDETAIL
            odtFrNot = modDataAccess.funGetdatatable(oTypeadd, modGlobal.CNCAPTTRN, modGlobal.CNGetdatatable, modGlobal.CNALLPARAM(0), oReturnMsg, Nothing)
            gloSelectFooterTable.Clear()
            ' The leading 0 shifts the query rows so that row i lands at index i + 1.
            gloSelectFooterTable.Add(0)
            For i = 0 To odtFrNot.Rows.Count - 1
                gloSelectFooterTable.Add(odtFrNot.Rows(i).Item(modConstants.CNTCOLPARAM))
            Next
            oTypeadd = ""
            odtFrNot = Nothing
            oTypeadd = modConstants.CNTSTRSELECTFOOTER
            odtFrNot = modDataAccess.funGetdatatable(oTypeadd, modGlobal.CNCAPTTRN, modGlobal.CNGetdatatable, modGlobal.CNALLPARAM(0), oReturnMsg, Nothing)
            gloSelectFooterdiacmt.Clear()
            ' The empty placeholder shifts footer comments to start at index 1, matching
            ' gloSelectFooterTable.
            gloSelectFooterdiacmt.Add("")
            For i = 0 To odtFrNot.Rows.Count - 1
                gloSelectFooterdiacmt.Add(odtFrNot.Rows(i).Item(modConstants.CNTCOLFOOTER))
            Next
        Catch oex As Exception
            funcExceptionHandler(oex, Me)
        End Try


    End Sub
    Private Sub XrTableCellAdd1_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow24.BeforePrint, XrTableRow2.BeforePrint
        ' Cancelling hides both rows this handler serves, either when the cell is blank or when
        ' flags 10, 11 and 12 are all 1.
        If XrTableCellAdd1.Text.ToString.Trim = String.Empty Or (glstrfooter(10) = 1 And glstrfooter(11) = 1 And glstrfooter(12) = 1) Then
            e.Cancel = True
        Else
            ' The text is space-trimmed before colons are cut from both ends, so " :Main St: "
            ' becomes "Main St".
            XrTableCellAdd1.Text = XrTableCellAdd1.Text.ToString.Trim(":"c)
            XrTableCellAdd1.Text = modConstants.CNTSTRSTSTAX1 & XrTableCellAdd1.Text.Trim
            label2.Text = modConstants.CNTSTR15
        End If
    End Sub

    ''' <summary>
    ''' When the name cell has text, prefixes it, looks up the order for the firm, request and
    ''' status, then rebinds all nine status grids from the dataset. A blank cell is hidden and no
    ''' grid is rebound.
    ''' </summary>
    Private Sub XrTableCellName_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs)

        Try


            If XrTableCellName.Text.ToString.Trim = String.Empty Then
                e.Cancel = True
            Else
                XrTableCellName.Text = XrTableCellName.Text.ToString.Trim(":"c)
                XrTableCellName.Text = modConstants.CNTSTRSTSTAX1 & XrTableCellName.Text.ToString.Trim
                label1.Text = modConstants.CNTSTR3
                Dim oDtComapny As New DataTable, oDtSamllLtrns As New DataTable, oDtTerminal As New DataTable

                Dim oCompanyCode As String = xrlblcomclno.Text
                Dim oRequestNo As String = xrlblrequestno.Text
                Dim oStatus As String = xrlblstatus.Text
                Dim opath As String = gloDatsetPath

                oDtComapny = moDataset.Tables(0)
                ' The status value is wrapped in quotes closed by the trailing "'"; only the first
                ' matching row is read.
                Dim odrStckModifyLtr As DataRow() = oDtComapny.Select(modConstants.CNTSTRSELECTFIRMNO & oCompanyCode & modConstants.CNTSTRAND & CNTSTRREQUESTNO & oRequestNo & modConstants.CNTSTRAND & modConstants.CNTSTRSELECTCONFIRMENDST & oStatus & "'")
                Dim _rowIndexSmallLtrtrns As Integer = 0
                If odrStckModifyLtr.Length > 0 Then
                    gloSmallldtr = gloOrderNumber = ""
                    gloSmallldtr = odrStckModifyLtr(0).Item(modConstants.CNTCOLSMALLLTR).ToString.Trim
                    gloOrderNumber = odrStckModifyLtr(0).Item(modConstants.CNTCOLORDERNO).ToString.Trim
                End If
                Dim oTerminalCode As String = lblTerminalCode.Text


                ' All grids are detached first so a grid whose table has no rows shows nothing
                ' from an earlier record.
                grconstatus1.DataSource = Nothing
                grconstatus2.DataSource = Nothing
                grconstatus3.DataSource = Nothing
                grconstatus4.DataSource = Nothing
                grconstatus5.DataSource = Nothing
                grconstatus6.DataSource = Nothing
                grconstatus7.DataSource = Nothing
                grconstatus8.DataSource = Nothing
                grconstatus9.DataSource = Nothing

                ' funcbinddata can make grid 2 visible again when its table has rows.
                grconstatus2.Visible = False
                ' Table index n of moDataset feeds grid n with its own caption, so the dataset
                ' must hold at least ten tables. Unlike the lookup above, this filter does not
                ' include status.
                For ioTah_Index = 1 To 9

                    Dim oDtgridtrnTah As New DataTable, odvtrnssmltTah As DataView
                    odvtrnssmltTah = moDataset.Tables(ioTah_Index).DefaultView

                    odvtrnssmltTah.RowFilter = modConstants.CNTSTRSELECTFIRMNO & oCompanyCode & modConstants.CNTSTRAND & CNTSTRREQUESTNO & oRequestNo

                    ' ToTable makes a separate table, so the column removals below leave moDataset
                    ' unchanged.
                    oDtgridtrnTah = odvtrnssmltTah.ToTable

                    oDtgridtrnTah.Columns.Remove(modConstants.CNRTRNNUMBER)
                    oDtgridtrnTah.Columns.Remove(modConstants.CNTSTRBRCODE)

                    Select Case ioTah_Index
                        Case 1
                            funcbinddata(grvwstatus1, oDtgridtrnTah, modConstants.CNSTRSTRADD1)
                        Case 2
                            funcbinddata(grvwstatus2, oDtgridtrnTah, modConstants.CNSTR33)
                        Case 3
                            funcbinddata(grvwstatus3, oDtgridtrnTah, modConstants.CNSTR10)
                        Case 4
                            funcbinddata(grvwstatus4, oDtgridtrnTah, modConstants.CNSTR2)
                        Case 5
                            funcbinddata(grvwstatus5, oDtgridtrnTah, modConstants.CNSTR36)
                        Case 6
                            funcbinddata(grvwstatus6, oDtgridtrnTah, modConstants.CNSTR1000)
                        Case 7
                            funcbinddata(grvwstatus7, oDtgridtrnTah, modConstants.CNSTRSTRADD11)
                        Case 8
                            funcbinddata(grvwstatus8, oDtgridtrnTah, modConstants.CNSTRSTRADD12)
                        Case 9
                            funcbinddata(grvwstatus9, oDtgridtrnTah, modConstants.CNSTR100000)
                    End Select
                Next


            End If
            ' Runs whether or not the name cell was blank.
            funcReleaseMemory()

        Catch ex As Exception
            funcExceptionHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a grid with a caption and printed header when the table has rows. Otherwise it hides
    ''' the grid and clears its data and columns.
    ''' </summary>
    Private Sub funcbinddata(ByVal pogridview As GridView, ByVal pdtcontent As DataTable, ByVal poTab As String)
        Try

            If pdtcontent.Rows.Count > 0 Then
                ' The grid sits 10 units below its first recorded position, so repeated binds do not
                ' add up the offset.
                If Not moGridBaseLocation.ContainsKey(pogridview.GridControl) Then
                    moGridBaseLocation.Add(pogridview.GridControl, pogridview.GridControl.Location)
                End If
                ' With a base of (100, 50), every bind places the grid at (100, 60).
                pogridview.GridControl.Location = New Point(moGridBaseLocation(pogridview.GridControl).X, moGridBaseLocation(pogridview.GridControl).Y + 10)
                pogridview.GridControl.DataSource = pdtcontent

                pogridview.GridControl.Visible = True
                pogridview.OptionsView.ShowViewCaption = True
                pogridview.ViewCaption = poTab

                pogridview.OptionsPrint.AutoWidth = False
                pogridview.OptionsPrint.PrintHeader = True
            Else
                pogridview.GridControl.Visible = False
                pogridview.OptionsView.ShowViewCaption = False

                pogridview.OptionsPrint.PrintHeader = False

                pogridview.GridControl.DataSource = Nothing
                ' Clearing columns stops columns from an earlier table from being printed when
                ' this grid is reused.
                pogridview.Columns().Clear()
            End If
        Catch oEx As Exception
            funcExceptionHandler(oEx, Nothing)
        End Try

    End Sub




    Private Sub XrTableCellAdd2_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow25.BeforePrint, XrTableRow3.BeforePrint
        ' Uses the same hide rule as the first address row, but keeps colons and uses the
        ' CNTSTRSTSTAX3 prefix.
        If XrTableCellAdd2.Text.ToString.Trim = String.Empty Or (glstrfooter(10) = 1 And glstrfooter(11) = 1 And glstrfooter(12) = 1) Then
            e.Cancel = True
        Else

            XrTableCellAdd2.Text = modConstants.CNTSTRSTSTAX3 & XrTableCellAdd2.Text.ToString.Trim

            label3.Text = modConstants.CNTSTR48
        End If
    End Sub

    Private Sub XrTableCellAdd3_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow26.BeforePrint, XrTableRow4.BeforePrint
        ' Uses the same hide rule for the third address cell, with the same prefix and label text
        ' as the second.
        If XrTableCellAdd3.Text.ToString.Trim = String.Empty Or (glstrfooter(10) = 1 And glstrfooter(11) = 1 And glstrfooter(12) = 1) Then
            e.Cancel = True
        Else

            XrTableCellAdd3.Text = modConstants.CNTSTRSTSTAX3 & XrTableCellAdd3.Text.ToString.Trim

            label4.Text = modConstants.CNTSTR48
        End If
    End Sub

End Class
