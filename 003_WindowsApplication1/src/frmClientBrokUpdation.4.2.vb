' Writes the product table and four brokerage grids (jobbing, delivery, turnover, extra) to
' separate timestamped files in the local output folder, and sets up or resets the form's toolbar
' and controls. GenerateFile drives the export and calls CheckExchcount before each grid's file is
' opened. CheckExchcount uses VisibleRowCount to size its outer loop. refreshForm and the Load
' handler apply the same toolbar rule: every item is enabled except Save. Option Compare Text
' makes all string comparisons in this file ignore case, including the toolbar name checks and the
' date-string tests.
Option Compare Text
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports System.Text
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports DevExpress.XtraReports.UI
Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Constants"
#End Region

#Region "Generate file"
    ''' <summary>
    ''' Exports the product table as comma-separated lines, then each grid as pipe-separated lines,
    ''' one file per source, all sharing one timestamp suffix. Each grid is checked by
    ''' CheckExchcount first. A failed check ends the export, so files already written stay on disk
    ''' and the remaining ones are never created. Every file ends with a fixed trailer line of empty
    ''' fields.
    ''' </summary>
    Private Sub GenerateFile()
        ' The writers are declared outside the Try so the Finally block can close whichever ones
        ' were opened when an exception or early exit occurs.
        Dim objProduct As StreamWriter = Nothing
        Dim objJob As StreamWriter = Nothing
        Dim objDelivery As StreamWriter = Nothing
        Dim objTurnover As StreamWriter = Nothing
        Dim objExtrabrokerage As StreamWriter = Nothing
        Try
            Dim lcStatusFileDel As String = ""
            Dim lcStatusFileTurn As String = ""
            Dim lcStatusFileJob As String = ""
            Dim lcStatusFileExtra As String = ""
            Dim lcStatusFilePro As String = ""
            ' The suffix is a two-digit day, month and year followed by hours, minutes and
            ' seconds, so all five files from one run share it. Two runs in the same second get
            ' the same names, and since the writers open with append False the later run
            ' overwrites the earlier files.
            ltmstring = Now.ToString("ddMMyyHHmmss") & ".csv"
            lcStatusFilePro = "\product" & ltmstring
            ' The bare file name, without the folder, is kept in a form field. The jobbing,
            ' delivery, turnover and extra names follow the same pattern.
            mFileProduct = "product" & ltmstring
            objProduct = New StreamWriter(gcLocalOutPutFolder & "\" & lcStatusFilePro, False, Encoding.Default)
            With moproducttable
                For ltmrow = 0 To moproducttable.Rows.Count - 1
                    ' The first row with a blank description ends the export, so rows after it are
                    ' never written even if they are filled.
                    If moproducttable.Rows(ltmrow)("CPRODUCTDESCRIPTION").ToString.Trim = "" Then Exit For
                    lcgeneratefile = ""
                    lcgeneratefile = lcgeneratefile & moproducttable.Rows(ltmrow)("CPRODUCTDESCRIPTION").ToString.Trim & ","
                    lcgeneratefile = lcgeneratefile & moproducttable.Rows(ltmrow)("CFLAG").ToString.Trim & ","
                    lcgeneratefile = lcgeneratefile & moproducttable.Rows(ltmrow)("CSTATUSQUO").ToString.Trim & ","
                    lcgeneratefile = lcgeneratefile & moproducttable.Rows(ltmrow)("NPRODUCTCODE").ToString.Trim & ","
                    lcgeneratefile = lcgeneratefile & moproducttable.Rows(ltmrow)("NDEBIT").ToString.Trim & ","
                    lcgeneratefile = lcgeneratefile & moproducttable.Rows(ltmrow)("NCREDIT").ToString.Trim & ","
                    ' Every product line ends with the firm selected in leFirm, so the firm is
                    ' repeated on each row.
                    lcgeneratefile = lcgeneratefile & leFirm.EditValue.ToString.Trim
                    objProduct.WriteLine(lcgeneratefile)
                Next
            End With
            objProduct.WriteLine(",,,,,,")
            objProduct.Close()
            lcStatusFileJob = "\jobbing" & ltmstring
            mfilejob = "jobbing" & ltmstring
            ' If the jobbing grid has a dated row without a matching default-date row, the export
            ' stops here. Exit Sub still runs the Finally block, and the product file already
            ' written remains.
            If CheckExchcount(grvwldjobbingbrokerage) = False Then
                Exit Sub
            End If
            objJob = New StreamWriter(gcLocalOutPutFolder & lcStatusFileJob, False, Encoding.Default)
            ' CloseEditor and ValidateEditor commit any value still being edited into the grid
            ' row, so the exported cells match what the user sees.
            grvwldjobbingbrokerage.CloseEditor()
            grvwldjobbingbrokerage.ValidateEditor()
            With grvwldjobbingbrokerage
                For ltmrow = 0 To .RowCount - 1
                    If .GetRowCellValue(ltmrow, "CEXCHCODE").ToString.Trim = "" Then Exit For
                    lcgeneratefile = ""
                    ' In VB, + binds tighter than &, so each cell value is joined to its pipe
                    ' before being appended to the line.
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CEXCHCODE") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CBOOKTYPE") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CJOBBINGBROKCODE") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "DVALIDUPTO") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CPRODUCTDESCRIPTION") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CGROUPCODE") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "NPROUCTCODE").ToString & "|"
                    lcgeneratefile = lcgeneratefile & leFirm.EditValue.ToString.Trim & "|"
                    ' CROWID is the last field and has no trailing pipe, giving nine fields per
                    ' line. The trailer written after the loop has only four pipes.
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CROWID").ToString
                    objJob.WriteLine(lcgeneratefile)
                Next
            End With
            objJob.WriteLine("||||")
            objJob.Close()
            lcStatusFileDel = "\delivery" & ltmstring
            mfiledel = "delivery" & ltmstring
            If CheckExchcount(grvwlddeliverybrokerage) = False Then
                Exit Sub
            End If
            objDelivery = New StreamWriter(gcLocalOutPutFolder & lcStatusFileDel, False, Encoding.Default)
            grvwlddeliverybrokerage.CloseEditor()
            grvwlddeliverybrokerage.ValidateEditor()
            With grvwlddeliverybrokerage
                For ltmrow = 0 To .RowCount - 1
                    ' Unlike the jobbing loop, a row whose exchange cell is Nothing is skipped and
                    ' the scan continues, while a blank exchange still ends it.
                    If .GetRowCellValue(ltmrow, "CEXCHCODE") Is Nothing Then Continue For
                    If .GetRowCellValue(ltmrow, "CEXCHCODE").ToString.Trim = "" Then Exit For
                    lcgeneratefile = ""
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CEXCHCODE") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CBOOKTYPE") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CDELIVERYBROKCODE") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "DVALIDUPTO") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CPRODUCTDESCRIPTION") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CGROUPCODE") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "NPROUCTCODE").ToString & "|"
                    lcgeneratefile = lcgeneratefile & leFirm.EditValue.ToString.Trim & "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CROWID").ToString
                    objDelivery.WriteLine(lcgeneratefile)
                Next
            End With
            objDelivery.WriteLine("||||")
            objDelivery.Close()
            lcStatusFileTurn = "\turnover" & ltmstring
            mfileturn = "turnover" & ltmstring
            If CheckExchcount(grvwldturnoverbrokerage) = False Then
                Exit Sub
            End If
            objTurnover = New StreamWriter(gcLocalOutPutFolder & lcStatusFileTurn, False, Encoding.Default)
            grvwldturnoverbrokerage.CloseEditor()
            grvwldturnoverbrokerage.ValidateEditor()
            With grvwldturnoverbrokerage
                For ltmrow = 0 To .RowCount - 1
                    If .GetRowCellValue(ltmrow, "CEXCHCODE").ToString.Trim = "" Then Exit For
                    lcgeneratefile = ""
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CEXCHCODE") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CBOOKTYPE") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CTURNOVERBROKCODE") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "DVALIDUPTO") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CPRODUCTDESCRIPTION") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CGROUPCODE") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "NPROUCTCODE").ToString & "|"
                    lcgeneratefile = lcgeneratefile & leFirm.EditValue.ToString.Trim & "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CROWID").ToString
                    objTurnover.WriteLine(lcgeneratefile)
                Next
            End With
            objTurnover.WriteLine("||||")
            objTurnover.Close()
            lcStatusFileExtra = "\extra" & ltmstring
            mfileextra = "extra" & ltmstring
            If CheckExchcount(grvwextrabrokerage) = False Then
                Exit Sub
            End If

            objExtrabrokerage = New StreamWriter(gcLocalOutPutFolder & lcStatusFileExtra, False, Encoding.Default)
            grvwextrabrokerage.CloseEditor()
            grvwextrabrokerage.ValidateEditor()
            With grvwextrabrokerage
                For ltmrow = 0 To .RowCount - 1
                    ' Here a Nothing exchange cell ends the scan rather than skipping the row.
                    If .GetRowCellValue(ltmrow, "CEXCHCODE") Is Nothing Then Exit For
                    If .GetRowCellValue(ltmrow, "CEXCHCODE").ToString.Trim = "" Then Exit For
                    lcgeneratefile = ""
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CEXCHCODE") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CBOOKTYPE") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CEXTRACHARGESCODE") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "DVALIDUPTO") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CPRODUCTDESCRIPTION") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CGROUPCODE") + "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "NPROUCTCODE").ToString & "|"
                    lcgeneratefile = lcgeneratefile & leFirm.EditValue.ToString.Trim & "|"
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(ltmrow, "CROWID").ToString
                    objExtrabrokerage.WriteLine(lcgeneratefile)
                Next
            End With
            objExtrabrokerage.WriteLine("||||")
            objExtrabrokerage.Close()
        Catch ex As System.Exception
            ' Errors go to CatchOperations with the form. Any file opened before the failure is
            ' then closed by the Finally block.
            CatchOperations(ex, Me)
        Finally
            ' These writers may already have been closed in the Try. A second Close on a
            ' StreamWriter does nothing, so this block only matters for a writer left open by an
            ' exception or early exit.
            If objProduct IsNot Nothing Then objProduct.Close()
            If objJob IsNot Nothing Then objJob.Close()
            If objDelivery IsNot Nothing Then objDelivery.Close()
            If objTurnover IsNot Nothing Then objTurnover.Close()
            If objExtrabrokerage IsNot Nothing Then objExtrabrokerage.Close()
        End Try
    End Sub
#End Region

#Region "Check default date"
    ''' <summary>
    ''' Counts the rows of the grid's DataView data source, via a table copy of the view, rather
    ''' than the grid's own RowCount. With no data source it returns 0.
    ''' </summary>
    Private Function VisibleRowCount(ByRef logrid As GridView) As Integer
        Dim lnCount As Integer
        If logrid.DataSource IsNot Nothing Then
            lnCount = TryCast(logrid.DataSource, DataView).ToTable.Rows.Count
        End If
        Return lnCount
    End Function

    ''' <summary>
    ''' Returns False as soon as it finds a row whose DVALIDUPTO is not the default-date literal and
    ''' no other row with the same exchange, book type and product code carries the default date. It
    ''' then shows a message naming that row's exchange, book type and grid. Example: row 0 is
    ''' exchange X, book A, product 1 with a real date, and row 1 has the same key with the default
    ''' date. Row 0 finds row 1, the count becomes 1 and the result stays True. If row 1 had product
    ''' 2 instead, row 0 reaches the last row with a count of 0 and the result is False.
    ''' </summary>
    Private Function CheckExchcount(ByRef logrid As GridView) As Boolean
        Dim lbResult As Boolean
        Try
            Dim lcExchCode As String = ""
            Dim lcBookType As String = ""
            Dim lnDefaultCount As Integer = 0
            Dim lnProductCode As Integer = 0
            lbResult = True
            ' The outer bound comes from VisibleRowCount, while the inner loop runs over the
            ' grid's RowCount.
            For lnRow As Integer = 0 To VisibleRowCount(logrid) - 1
                ' The cell is formatted as dd/MM/yyyy before comparison so that a date value can
                ' be matched against the default-date text. Rows already holding the default date
                ' are not checked.
                If Format(logrid.GetRowCellValue(lnRow, "DVALIDUPTO"), "dd/MM/yyyy") <> "31/12/2999" Then
                    lnDefaultCount = 0
                    lcExchCode = CStr(logrid.GetRowCellValue(lnRow, "CEXCHCODE"))
                    lcBookType = CStr(logrid.GetRowCellValue(lnRow, "CBOOKTYPE"))
                    lnProductCode = CInt(logrid.GetRowCellValue(lnRow, "NPROUCTCODE"))
                    For lnOther As Integer = 0 To logrid.RowCount - 1
                        If lnOther <> lnRow Then
                            If logrid.GetRowCellValue(lnOther, "CEXCHCODE") = lcExchCode And logrid.GetRowCellValue(lnOther, "CBOOKTYPE") = lcBookType And logrid.GetRowCellValue(lnOther, "NPROUCTCODE") = lnProductCode Then
                                ' One matching default-date row is enough: it is counted and the
                                ' inner scan stops.
                                If logrid.GetRowCellValue(lnOther, "DVALIDUPTO") = "31/12/2999" Then
                                    lbResult = True
                                    ' lnDefaultCount is reset for each outer row, so it shows
                                    ' whether this row has a default row.
                                    lnDefaultCount = lnDefaultCount + 1
                                    Exit For
                                End If
                                ' A matching row with a real date clears the result, but a later
                                ' matching default-date row sets it back to True.
                                lbResult = False
                            Else
                                ' Reaching the last row with no default counted fails the check.
                                ' If the last row itself matches with a real date, the count test
                                ' after the loop catches it instead.
                                If lnOther = logrid.RowCount - 1 And lnDefaultCount = 0 Then
                                    lbResult = False
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                    ' Any dated row that found no default ends the whole check, so only the first
                    ' failing exchange and book type are reported.
                    If lnDefaultCount = 0 Then
                        lbResult = False
                        Exit For
                    End If
                End If
            Next
            ' The message uses the exchange and book type of the row that failed. When every row
            ' passes, lbResult is True and nothing is shown.
            If Not lbResult And lnDefaultCount = 0 Then
                XtraMessageBox.Show("Default Date is not set for Exchange " & lcExchCode & " and Book Type " & lcBookType & " in " & logrid.Name, "ZENSATRO - LD Brokerage Default Date")
            End If
        Catch ex As System.Exception
            ' A cell that cannot be converted, such as a non-numeric product code passed to CInt,
            ' lands here. No default-date message is shown and the check fails.
            CatchOperations(ex, Nothing)
            lbResult = False
        End Try
        Return lbResult
    End Function
#End Region

#Region "Refresh"
    ''' <summary>
    ''' Returns the form to browse mode. It clears the action flag and the controls, runs
    ''' LD_EnableChange with False, enables every toolbar item except Save, reloads the navigator
    ''' and shows the client held in mcclientcode again.
    ''' </summary>
    Private Sub refreshForm()
        Try
            mcUact = ""
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each lItem As Object In brMainMenu.Items
                If lItem.name = "Save" Then
                    lItem.enabled = False
                Else
                    lItem.enabled = True
                End If
            Next
            ' The navigator position is saved before FillDNFillDisplay and restored after it, so
            ' the same position is current after the reload.
            mnrecpos = DNFillDisplay.Position
            FillDNFillDisplay()
            DNFillDisplay.Position = mnrecpos
            showClientDetails(mcclientcode)
            DNFillDisplay.Enabled = True
            ' Transmit is enabled here, while the Load handler leaves it disabled.
            btnTransmitInLD.Enabled = True
        Catch ex As System.Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "Load Form"

    ''' <summary>
    ''' Sets up the form in browse mode. It places the form at the top-left, builds the toolbar,
    ''' runs LD_EnableChange with False except for the client code box, fills the navigator and
    ''' hides the wait form. Save, Refresh and Transmit start disabled, and the grids are passed
    ''' False through EnableDisablegrids.
    ''' </summary>
    Private Sub frmClientBrokUpdation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This call runs before the Try, so a failure here is not routed to CatchOperations.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Dim lcBasePer As String
        lcBasePer = ""
        Me.Top = 0
        Me.Left = 0

        Try
            ' KeyPreview lets the form receive key presses before the focused control does.
            Me.KeyPreview = True
            brMainMenu.Images = ImgBankMaster
            Dim loButtonArrayList As ArrayList
            loButtonArrayList = New ArrayList
            Dim lcRole As String
            lcRole = ""
            With loButtonArrayList
                ' The entries go to LD_ToolBar in this order. The loops here and in refreshForm
                ' find the Save item by its name.
                .Add("&Edit$0")
                .Add("&Save$1")
                .Add("&Refresh$2")
                .Add("&Browse$3")
                .Add("&Find$4")
                .Add("E&xit$5")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar2, loButtonArrayList)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' The client code box is re-enabled right after LD_EnableChange(Me, False), so a
            ' client can still be entered while the form is in browse mode.
            ctxtclientcode.Enabled = True
            For Each lItem In brMainMenu.Items
                If lItem.name = "Save" Then
                    lItem.enabled = False
                Else
                    lItem.enabled = True
                End If
                lItem.hint = lItem.name
            Next
            ' A single space as NullText makes lookup cells with no value show blank instead of
            ' the editor's default null text.
            repoleldjobbbrok.NullText = " "
            repoleldturnbrok.NullText = " "
            repoleldextrabrok.NullText = " "
            repolelddelbrok.NullText = " "
            BtnRefresh.Enabled = False
            btnTransmitInLD.Enabled = False

            FillDNFillDisplay()
            EnableDisablegrids(False)
            ' Turns off the loading wait form once setup is done.
            WaitForm.Instance("Loading...", Nothing) = False
            SetWorkingSet()
        Catch ex As System.Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
#End Region


End Class
