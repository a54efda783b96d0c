' Turns the invoice rows ticked in the client grid into one PDF letter each and logs every letter
' to the file the user picks. export_all collects the checked rows and asks for a save path. For
' each checked row with a file number, it fetches the letter template, fills in the row's values
' and passes the text to exporttoPdf. Option Compare Text makes the "CONVEYANCE" check
' case-insensitive, so "Conveyance" takes the same branch.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports System.IO
Imports iTextSharp
Imports System.Math
Imports iTextSharp.text.pdf
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraSpreadsheet.Model
Imports System.Object
Imports DevExpress.Utils.Display
Imports DevExpress.XtraGrid.Views.Layout.ViewInfo
Imports DevExpress.XtraEditors.Mask.FixedMaskManager
Imports DevExpress.XtraGrid.Columns.ColumnGroup
Imports DevExpress.Utils.Filtering
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Utils.Layout
Imports DevExpress.DXperience.Demos
Imports System.Data.OleDb
Imports System.IO.File
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports TORVEDOR.clsClientMaster
Imports System.Linq.Expressions
Imports CCMService.Entity
Imports System.Linq

Partial Public Class FrmClientIntimation
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the most recently filled letter text, overwritten on every exported row.
    ''' </summary>
    Dim stroldclientadd As String
    ''' <summary>
    ''' Supplies the letter template through getClientintimation; it must be assigned before
    ''' export_all reaches its loop.
    ''' </summary>
    Dim objclientmaster As TORVEDOR.clsClientMaster

    Private Sub export_all()
        Try
            Dim dt As New DataTable
            Dim dts As New DataTable
            Dim strfilename As String = String.Empty
            Dim strfilepath As String = String.Empty
            Dim filecontent As String = String.Empty
            Dim output As String = String.Empty
            Dim outputdir As String = String.Empty
            Dim contractlable As String = String.Empty
            ' Starts as an empty array so the Length test below still works when no row is ticked.
            Dim ConditionLabel As Object = New Object() {}
            Dim ds As DataTable = New DataTable
            Dim dt1 As DataTable = New DataTable
            Dim num As Integer = 0
            Dim xcondition As String
            dts = grconclient.DataSource
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "datasourceclientintimation" & dts.Rows.Count)
            For k As Integer = 0 To grvwclient.RowCount - 1
                If grvwclient.GetRowCellValue(k, "ischeck") = 1 Then
                    ds = TryCast(grvwclient.DataSource, DataView).ToTable()
                    ' Rebuilt each time a checked row is found, but each pass gives the same
                    ' result: the partid of every ticked row in the grid's current view.
                    ConditionLabel = (From dataRow In ds.Rows Where dataRow("ischeck") = 1 Select dataRow("partid")).ToArray
                End If
            Next
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "ex_clienyrowcount" & ConditionLabel.Length)
            If ConditionLabel.Length = 0 Then
                ShowMessage("Please Select Atleast One Invoice Number ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                grvwclient.Focus()
                Exit Sub
            End If

            ' At least one row is ticked once execution gets here, so CopyToDataTable always
            ' receives a non-empty array.
            Dim row() As DataRow = ds.Select("ischeck=1")
            If ds.Rows.Count > 0 Then
                dt = row.CopyToDataTable()
            End If
            Loadingfrm = dt.Rows.Count

            ' Proposed file name, for example "CONVEYANCE_dd-MMM-yyyy.pdf" with today's date,
            ' placed in the application's startup folder.
            output = Me.leoption.Text.Trim & "_" & Now.ToString("dd-MMM-yyyy") & ".pdf"
            With frmMenu.Cmdlg
                .Title = "SAVE LDP CCM CONTRACT"
                .InitialDirectory = Application.StartupPath
                .FileName = output
                .CheckFileExists = False
                .CheckPathExists = True
                If .ShowDialog() <> DialogResult.OK Then Exit Sub
            End With
            If frmMenu.Cmdlg.FileName = "" Then
                Exit Sub
            Else
                outputdir = frmMenu.Cmdlg.FileName
                ' Removes the chosen file name from the end of the path, and uses the rest
                ' as the folder prefix for every letter.
                strfilepath = Mid(outputdir, 1, Len(outputdir) - Len(System.IO.Path.GetFileName(outputdir)))
                ' Deleting first matters because the writer below opens in append mode; without
                ' it, a re-used name would keep earlier log lines.
                If File.Exists(outputdir) Then File.Delete(outputdir)
                ' The chosen file receives plain text log lines, one per letter; the letters
                ' themselves go to separate files in the same folder.
                Using objstreamwriter As New StreamWriter(outputdir, True)
                Dim document As iTextSharp.text.Document = New iTextSharp.text.Document()
                ' This temp.pdf document never receives content; only its page flag is set before
                ' it is closed.
                Dim PdfWrite As PdfWriter = PdfWriter.GetInstance(document, New FileStream(strfilepath & "\temp.pdf", FileMode.Create))
                document.Open()

                ' Rows whose file_no is blank are skipped entirely: they get no letter and no log
                ' line.
                For i As Integer = 0 To dt.Rows.Count - 1
                    If leoption.Text = "CONVEYANCE" Then
                        If dt.Rows(i)("file_no").ToString.Trim <> "" Then
                            strfilename &= dt.Rows(i)("file_no").ToString.Trim & "; "
                            ' The value returned by CreateTxtFile is used as a file name relative
                            ' to the chosen folder.
                            filecontent = CreateTxtFile(leoption.EditValue, dt.Rows(i)("partid").ToString.Trim & "_" & lefirm.Text & "_" & Now.ToString("dd-MMM-yyyy"))
                            Dim row1() As DataRow = dt.Select("partid='" & dt.Rows(i)("partid") & "'")
                            Dim ptype As String = dt.Rows(i)("partid").ToString.Trim
                            Dim pcode As String = dt.Rows(i)("file_no").ToString.Trim
                            ' The template is fetched again for every row with identical
                            ' arguments, so every letter of a run starts from the same text.
                            contractlable = objclientmaster.getClientintimation(usertypeid, 2, leoption.Text.Trim, "", "", "", "", "", userunder)
                            Dim dtjoin = getthrudataset(contractlable, userunder)
                            ' Placeholders are filled per row. For partid "P1" and file_no "F9",
                            ' "Reference Number:" becomes "P1", "#####" becomes "F9", and "@@@@"
                            ' is dropped.
                            stroldclientadd = dtjoin.AsEnumerable()(0).Item("clientcontract").ToString().Replace("Reference Number:", ptype.ToString().Trim()).ToString().Replace("#####", pcode.ToString().Trim).Replace("@@@@", "")
                            stroldclientadd = stroldclientadd.Replace("Conveyance Deed #####", "")
                            exporttoPdf(strfilepath & filecontent, stroldclientadd)
                            output = "CLIENT INTIMATION BY " & loginuser & " | " & machinename & " | " & dt.Rows(i)("partid").ToString.Trim & " | " & dt.Rows(i)("firmname").ToString.Trim & " | " & leoption.EditValue & " | " & Now.ToString("MM/dd/yyyy hh:mm") & " SAVED AT<" & (strfilepath & filecontent) & "> FILE NO -> " & dt.Rows(i)("file_no").ToString.Trim & " FIRM -> " & dt.Rows(i)("ldp_name").ToString.Trim & " | " & dt.Rows(i)("branch_name").ToString.Trim & ">"
                            objstreamwriter.WriteLine(output)
                        End If
                    Else
                        If dt.Rows(i)("file_no").ToString.Trim <> "" Then
                            strfilename &= dt.Rows(i)("file_no").ToString.Trim & "; "
                            filecontent = CreateTxtFile(leoption.EditValue, dt.Rows(i)("partid").ToString.Trim & "_" & lefirm.Text & "_" & Now.ToString("dd-MMM-yyyy"))
                            Dim row1() As DataRow = dt.Select("partid='" & dt.Rows(i)("partid") & "'")
                            Dim ptype As String = dt.Rows(i)("partid").ToString.Trim
                            contractlable = objclientmaster.getClientintimation(usertypeid, 2, leoption.Text.Trim, "", "", "", "", "", userunder)
                            Dim dtjoin = getthrudataset(contractlable, userunder)
                            ' Unlike the conveyance branch, "#####" is left in place here, so the
                            ' next line removes the whole "Conveyance Deed #####" phrase.
                            stroldclientadd = dtjoin.AsEnumerable()(0).Item("clientcontract").ToString().Replace("Reference Number:", ptype.ToString().Trim()).ToString().Replace("@@@@", "")
                            stroldclientadd = stroldclientadd.Replace("Conveyance Deed #####", "")
                            exporttoPdf(strfilepath & filecontent, stroldclientadd)
                            ' This log line names the broker and branch, where the conveyance line
                            ' names the firm, LDP and branch.
                            output = "CLIENT INTIMATION BY " & loginuser & " | " & machinename & " | " & dt.Rows(i)("partid").ToString.Trim & " | " & dt.Rows(i)("brokername").ToString.Trim & " | " & leoption.EditValue & " | " & Now.ToString("MM/dd/yyyy hh:mm") & " SAVED AT<" & (strfilepath & filecontent) & "> FILE NO -> " & dt.Rows(i)("file_no").ToString.Trim & " FIRM -> " & dt.Rows(i)("branch_name").ToString.Trim & ">"
                            objstreamwriter.WriteLine(output)
                        End If
                    End If
                Next
                ' iTextSharp refuses to close a document that has no pages; marking the page
                ' non-empty lets the unused temp.pdf close without an error.
                PdfWrite.PageEmpty = False
                document.Close()
                objstreamwriter.Close()
                End Using


            End If
        Catch ex As Exception
            ' Any failure, including a cancelled template lookup or a file error, ends the export
            ' here; letters already written stay on disk.
            SuccessError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the text as a single paragraph into a new PDF; FileMode.Create replaces any existing
    ''' file at filePath.
    ''' </summary>
    Public Sub exporttoPdf(ByVal filePath As String, ByVal content As String)
        Dim document As iTextSharp.text.Document = New iTextSharp.text.Document()
        Dim writer As PdfWriter = PdfWriter.GetInstance(document, New FileStream(filePath, FileMode.Create))
        document.Open()
        document.Add(New iTextSharp.text.Paragraph(content))
        ' Closing the document finishes the PDF and releases the file stream opened above.
        document.Close()
    End Sub

End Class
