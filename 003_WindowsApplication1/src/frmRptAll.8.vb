' Exports the main report grid (grvwmain) to CSV or Excel, builds an HTML title block sized to the
' grid's columns, records a chosen style format in RPT_FORMAT, and toggles the date-range pickers.
' report_csv is the export entry point: nChk_Report and the grid's row count choose between a
' hand-written CSV, CCMUTL.ExportExcel to a file picked through Savefilename, or a DataTable
' handed to frmExcelsheet. ExportToXlsx takes a separate route, printing grConMain through a
' DevExpress composite link. Option Compare Text makes the file's = string comparisons
' case-insensitive, so "stamp" and "STAMP" both match "Stamp".
Option Compare Text

Imports System.IO
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmRptAll
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Report selector read by report_csv: 55, 59 and 71/72 each get their own branch, and any
    ''' other value takes Case Else.
    ''' </summary>
    Private nChk_Report As Integer
    ''' <summary>
    ''' Passed to Savefilename as its file_sep argument.
    ''' </summary>
    Private msave_filename As String

    ''' <summary>
    ''' Fills a late-bound editor through its Properties.DataFill. Only the "Stamp" type adds the
    ''' extra "STAMP" argument; "Style" and every other value make the same three-argument call. It
    ''' returns Nothing both on success and after an error has been reported.
    ''' </summary>
    Function datafill(ByRef data_name As Object, ByVal data_text As String, ByVal field_name As String, ByVal moreport As Object, ByVal moData As DataTable, Optional motype As String = " ")
        Try
            If motype = "Stamp" Then
                data_name.Properties.DataFill(data_text, moData, field_name, "STAMP")
            ElseIf motype = "Style" Then
                data_name.Properties.DataFill(data_text, moData, field_name)
            Else
                data_name.Properties.DataFill(data_text, moData, field_name)
            End If
            Return Nothing
        Catch ex As Exception
            ProcMsgErr(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Shows a save dialog restricted to CSV and preset to ReportWeekly.csv, returning the chosen
    ''' path or an empty string if the user does not press OK.
    ''' </summary>
    Private Function Savefilename(ByVal file_sep As String) As String
        Dim filterlist, filename As String
        Dim SaveDialog As New SaveFileDialog()
        filterlist = "CSV Files (*.csv)|*.csv"
        filename = "ReportWeekly.csv"
        SaveDialog.Filter = filterlist
        SaveDialog.FileName = filename
        If SaveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Return SaveDialog.FileName
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Quotes a value only if it holds a comma, quote, CR or LF, doubling any inner quotes. For
    ''' example, a"b,c becomes "a""b,c", while abc comes back unchanged.
    ''' </summary>
    Private Function CsvField(ByVal value As String) As String
        If value.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
            Return """" & value.Replace("""", """""") & """"
        End If
        Return value
    End Function
    ''' <summary>
    ''' In the Equipment Report branch, rows are written by hand. Every other export crosses the
    ''' same 60000-row threshold: above it the grid goes straight to a file through
    ''' CCMUTL.ExportExcel, and at or below it a DataTable copy is shown through frmExcelsheet.
    ''' </summary>
    Private Sub report_csv()
        Dim line As String
        Dim Myfile As String
        Dim csvFile As StreamWriter
        Dim x, y, z As Integer
        Try
            Select Case nChk_Report
                Case 55
                    If CboReport.Text = "Equipment Report" Then
                        Myfile = Me.Savefilename(msave_filename)
                        ' The writer overwrites, so picking an existing file replaces its
                        ' current content. If
                        ' the dialog is cancelled the path is empty, the constructor throws and
                        ' the Catch below reports the error.
                        csvFile = New StreamWriter(Myfile, False)
                        ' The header uses field names, not captions, and is not passed through
                        ' CsvField. Each line ends with a trailing comma, so columns A and B give
                        ' "A,B,".
                        line = String.Empty
                        line = ""
                        For x = 0 To grvwmain.Columns.Count - 1
                            line += grvwmain.Columns(x).FieldName.ToString.Trim & ","
                        Next
                        csvFile.WriteLine(line)
                        ' Rows are read by visible row index, so the file follows the grid's
                        ' current sorting and filtering.
                        For y = 0 To grvwmain.RowCount - 1
                            line = ""
                            For z = 0 To grvwmain.Columns.Count - 1
                                line += CsvField(grvwmain.GetRowCellValue(y, grvwmain.Columns(z)).ToString.Trim) & ","
                            Next
                            csvFile.WriteLine(line)
                        Next
                        csvFile.Close()
                        Dim Result = XtraMessageBox.Show(Me, "Saved File", "Report Information : " & Me.Text, MessageBoxButtons.OK)

                    Else
                        ' For example, 70000 rows triggers a save dialog and a direct export,
                        ' while 500 rows opens the DataTable view instead.
                        If Me.grvwmain.RowCount > 60000 Then
                            Dim msfilename As String = Me.Savefilename(msave_filename)
                            Dim ret = CCMUTL.ExportExcel(grvwmain, msfilename)
                            Dim ResultG = XtraMessageBox.Show(Me, "Saved File", "Report Information : " & Me.Text, MessageBoxButtons.OK)
                        Else
                            Dim mdt1 As DataTable = CCMUTL.GetGridDataTable(grvwmain)
                            frmExcelsheet(mdt1, Me, True, Nothing, Nothing, False, True, False)
                        End If
                    End If
                Case 59
                    If Me.grvwmain.RowCount > 60000 Then
                        Dim msfilename As String = Me.Savefilename(msave_filename)
                        ' Unlike the other ExportExcel calls, this one passes "," as a third
                        ' argument.
                        Dim reasext = CCMUTL.ExportExcel(grvwmain, msfilename, ",")
                        XtraMessageBox.Show(Me, "Saved File", "Report Information : " & Me.Text, MessageBoxButtons.OK)
                    Else
                        Dim mdt1 As DataTable = CCMUTL.GetGridDataTable(grvwmain)
                        frmExcelsheet(mdt1, Me, True, Nothing, Nothing, False, True, False)

                    End If

                ' These two values never check the row count and always take the DataTable path.
                Case 71, 72
                    Dim mdt1 As DataTable = CCMUTL.GetGridDataTable(grvwmain)
                    frmExcelsheet(mdt1, Me, True, Nothing, Nothing, False, True, False)
                Case Else
                    If Me.grvwmain.RowCount > 60000 Then
                        Dim msfilename As String = Me.Savefilename(msave_filename)
                        CCMUTL.ExportExcel(grvwmain, msfilename)
                        Dim ResultG = XtraMessageBox.Show(Me, "Saved File", "Report Information : " & Me.Text, MessageBoxButtons.OK)
                    Else
                        Dim mdt1 As DataTable = CCMUTL.GetGridDataTable(grvwmain)
                        frmExcelsheet(mdt1, Me, True, Nothing, Nothing, False, True, False)
                    End If
            End Select
        Catch ex As Exception
            ' Only the Equipment Report branch assigns csvFile, so a half-written file is closed
            ' before the error is shown.
            If csvFile IsNot Nothing Then csvFile.Close()
            ProcMsgErr(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The title row and each header cell span the full column count. With 5 grid columns, every
    ''' colspan is '5'. On an exception the function falls through and returns Nothing.
    ''' </summary>
    Public Function GetExcelCode() As String
        Try
            Dim GRIDHTML As String = ""
            GRIDHTML = ""
            GRIDHTML += "<table  border='2px' cellpadding='0' cellspacing='0' >"
            ' The title cell spans the grid's column count. Each
            ' header cell after it spans the grid's column count.
            GRIDHTML += "<tr style='height:30px'><td align=""center"" colspan='" & (Me.grvwmain.Columns.Count) & "' style='background-color:Yellow;color: black; font-size:20px;' ><b>E-STATEMENT SHEET</b></td></tr>"
            GRIDHTML += "<th colspan='" & (Me.grvwmain.Columns.Count) & "' style='background-color:#FF3399;color: #FFFF66;'>Zone</th>"
            GRIDHTML += "<th colspan='" & (Me.grvwmain.Columns.Count) & "' style='background-color:#FF3399;color: #FFFF66;'>Station : </th>"
            GRIDHTML += "<th colspan='" & (Me.grvwmain.Columns.Count) & "' style='background-color:#FF3399;color: #FFFF66;'>Description : </th>"
            GRIDHTML += "</tr>"
            GRIDHTML += "</table>"

            Return GRIDHTML
        Catch ex As Exception
            ProcMsgErr(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' CreateDocument must run before ExportToXlsx, because the export reads the pages the
    ''' composite link has built. CCMUTL.KillProcessXcopy is called both before the build and after
    ''' a successful export.
    ''' </summary>
    Private Sub ExportToXlsx(ByVal fileName As String)
        CCMUTL.KillProcessXcopy()
        Dim compositeLink As New DevExpress.XtraPrintingLinks.CompositeLink(New PrintingSystem())
        Dim pageHeaderFooter As PageHeaderFooter = TryCast(compositeLink.PageHeaderFooter, PageHeaderFooter)
        ' Sets the footer's left, centre and right parts to empty and aligns the footer to the far
        ' edge.
        pageHeaderFooter.Footer.Content.AddRange(New String() {"", "", ""})
        pageHeaderFooter.Footer.LineAlignment = BrickAlignment.Far

        Dim options As New DevExpress.XtraPrinting.XlsxExportOptions()
        Dim button3Link As PrintableComponentLink
        Try
            button3Link = New PrintableComponentLink(compositeLink.PrintingSystem)
            ' The component link wraps grConMain and is added to the composite, so the grid is
            ' what gets printed and exported.
            button3Link.Component = Me.grConMain
            Dim link1Index As Integer = compositeLink.Links.Add(button3Link)
            ' SingleFile writes all pages into one workbook.
            options.ExportMode = XlsxExportMode.SingleFile
            compositeLink.CreateDocument()
            compositeLink.PrintingSystem.ExportToXlsx(fileName, options)
            CCMUTL.KillProcessXcopy()
        Catch ex As Exception
            ProcMsgErr(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Inserts a page break at offset 0 of the area being created.
    ''' </summary>
    Private Sub CompositeLink_CreateAreaEvent(ByVal sender As Object, ByVal e As CreateAreaEventArgs)
        e.Graph.PrintingSystem.InsertPageBreak(0)
    End Sub
#Region "WordOleFind"
    ''' <summary>
    ''' Runs a first query through oall.GetDataTable and inserts the style row only if that query
    ''' returns rows. Otherwise the method returns early. The Finally block disposes whichever
    ''' connection connS holds at that point.
    ''' </summary>
    Private Sub Insert_Report_Style_format()

        Dim connS As New OracleConnection()
        Try
            Dim sqlupdate = ""
            Dim oradb As String
            ' Builds the connection string from the global data source, user and the first gPwd
            ' entry.
            oradb = "Data Source=" & gconn & ";User Id=" & gUser & ";Password=" & gPwd(0) & ";"
            connS = New OracleConnection(oradb)
            connS.Open()
            Dim cmdS As OracleCommand
            Dim rid As Integer = 0
            Dim tmpdt As New DataTable
            Dim tmpStr As String = ""
            sqlupdate = ""
            sqlupdate = sqlupdate & "INSERT INTO RPT_FORMAT
                                                                    (CHANNEL,USERNAME) 
                                                                    VALUES "
            ' In Encrypt mode, gREPORT_FILE_NAME is set from Rnd and appended to the statement.
            ' The statement is then passed through EncryptSql, and its text is logged before and
            ' after.
            If gprogrammode = "Encrypt" Then
                gREPORT_FILE_NAME = Rnd()
                sqlupdate = sqlupdate & "('" & gREPORT_FILE_NAME
                Logger.WriteLog(LogCategory.Warning, "Encrypt : " & sqlupdate)
                sqlupdate = CommonCryptoEngine.EncryptSql(sqlupdate, "<ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Warning, "Encrypt : " & sqlupdate)
            End If

            tmpdt = oall.GetDataTable(sqlupdate, gconn, gUser, gPwd(0), tmpStr, gprogrammode)
            If tmpdt.Rows.Count > 0 Then

                sqlupdate = ""
                sqlupdate = sqlupdate & "INSERT INTO RPT_FORMAT
                                                                    (CHANNEL,USERNAME) 
                                                                    VALUES 
                                                                        (:styleFormat, :userName)"

                ' OracleCommand binds parameters by position by default. The two parameters are
                ' therefore added in the same order as :styleFormat and :userName appear in the
                ' SQL.
                cmdS = New OracleCommand(sqlupdate, connS)
                cmdS.Parameters.Add(New OracleParameter("styleFormat", cboStyleFormats.Text.ToString.Trim))
                cmdS.Parameters.Add(New OracleParameter("userName", gUser))
                ' rid receives the number of affected rows and is not read afterwards.
                rid = cmdS.ExecuteNonQuery()
            Else
                Return
            End If

        Catch ex As Exception
            ProcMsgErr(ex, Me)
        Finally
            connS.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' For the listed menu indexes the handler changes nothing. For all other indexes, checking
    ''' chkDate disables both date pickers and unchecking it enables them again.
    ''' </summary>
    Private Sub chkDate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDate.CheckedChanged
        Try
            If pnMenuIndex <> mcAddThreadDict And
               pnMenuIndex <> 40 And
               pnMenuIndex <> mcAddClientleveProps And
               pnMenuIndex <> mcProgramClientLevelFiles And
               pnMenuIndex <> mcDisplayClientLevelFiles And
               pnMenuIndex <> mcIconText And
               pnMenuIndex <> mcTestGlyphuse Then
                Dim mRtn As String = "False"
                If chkDate.Checked = False Then
                    ddpFromDate.Enabled = True
                    ddpTodate.Enabled = True
                Else
                    ddpFromDate.Enabled = False
                    ddpTodate.Enabled = False

                End If
            End If
        Catch ex As Exception
            ProcMsgErr(ex, Me)
        End Try
    End Sub
#End Region


End Class
