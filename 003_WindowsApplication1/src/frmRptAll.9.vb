' Drives a report form. The filter button runs a query through the database service, with a WHERE
' clause chosen by pnMenuIndex. When rows come back, it hands the date range and report option to
' UsrRptComFilter1 to display. The date editors' Validating handlers hold focus while cffDateValid
' reports an error. sbPrintReport fetches image bytes from the database, sets them as a report
' watermark and opens the preview, while the grid's popup handler passes row or layout details to
' moShortCutMenu.
Option Compare Text

Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.ServiceModel
Imports CCMService.Service
Imports CCMService.Entity
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports System.IO
Imports CCMService.Common
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler.Native
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraReports.UI
Partial Public Class frmRptAll
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Passed as the result argument of sbFill_table in the filter query; sbPrintReport uses its
    ''' own local tcResult instead.
    ''' </summary>
    Private pcResultData As String

    Private Sub btnfilter_Click(ByVal sender As Object, e As EventArgs) Handles btnfilter.Click
        Dim tcSql As String = ""
        Dim ltData As New DataTable
        Try
            ' Single quotes in the editor text are doubled before being spliced into SQL string
            ' literals, so a text a'b becomes a''b and the literal closes at the intended quote.
            Dim lcFromText As String = ddpFromDate.Text.Replace("'", "''")
            Dim lcToText As String = ddpTodate.Text.Replace("'", "''")
            ' The base query always selects from dual; each branch below only appends text after
            ' it, so the final SQL is this line plus at most one clause.
            tcSql = gcLineSep + "SELECT appowner_db.GetRptImagePath as ""RptImagePath"" " + gcLineSep +
            "From dual" + gcLineSep
            ' Indexes 10 and 18 append an empty string, and any index with no Case here, such as
            ' 11, also leaves the base query unchanged.
            Select Case pnMenuIndex
                Case 1
                    tcSql += " Where (job_dt >= '" + lcFromText + "' And job_dt <= '" + lcToText + "')" + vbLf

                Case 2
                    tcSql += vbLf + vbLf + " Where (job_dt >= '" + lcFromText + "' And job_dt <= '" + lcToText + "')" + vbLf

                Case 3
                    tcSql += vbLf + vbLf + " Where (job_dt >= '" + lcFromText + "' And job_dt <= '" + lcToText + "')" + vbLf

                Case 4

                    tcSql += " Where (job_dt >= '" + lcFromText + "' And job_dt <= '" + lcToText + "')" + vbLf

                Case 5

                    tcSql += vbLf + vbLf + " Where (job_dt >= '" + lcFromText + "' And job_dt <= '" + lcToText + "')" + vbLf


                Case 6

                    tcSql += vbLf + vbLf + " Where (job_dt >= '" + lcFromText + "' And job_dt <= '" + lcToText + "')" + vbLf

                Case 7

                    tcSql += vbLf + vbLf + " Where (job_dt >= '" + lcFromText + "' And job_dt <= '" + lcToText + "')" + vbLf

                Case 8

                    tcSql += vbLf + vbLf + " Where (job_dt >= '" + lcFromText + "' And job_dt <= '" + lcToText + "')" + vbLf

                Case 9
                    tcSql += vbLf + vbLf + " Where (job_dt >= '" + lcFromText + "' And job_dt <= '" + lcToText + "')" + vbLf

                Case 10
                    tcSql += ""

                Case 15

                    tcSql += vbLf + "Where (J.job_dt >= '" + lcFromText + "' And J.job_dt <= '" + lcToText + "')" + vbLf +
                                 " " + vbLf

                Case 16

                    tcSql += vbLf + "Where (A.job_dt >= '" + lcFromText + "' And A.job_dt <= '" + lcToText + "')" + vbLf +
                                " " + vbLf

                Case 17

                    tcSql += vbLf + "Where (A.job_dt >= '" + lcFromText + "' And A.job_dt <= '" + lcToText + "')" + vbLf +
                                " " + vbLf

                Case 18

                    tcSql += ""

                Case 19

                    tcSql += vbLf + "Where (A.job_dt >= '" + lcFromText + "' And A.job_dt <= '" + lcToText + "')" + vbLf +
                              " " + vbLf

                Case 20

                    ' With Option Compare Text this match ignores case, so "statistics" also picks
                    ' the unqualified job_dt column; any other value uses the E alias.
                    If mcRdtext = "Statistics" Then
                        tcSql += vbLf + "Where (job_dt >= '" + lcFromText + "' And job_dt <= '" + lcToText + "')" + vbLf
                    Else
                        tcSql += vbLf + "Where (E.job_dt >= '" + lcFromText + "' And E.job_dt <= '" + lcToText + "')" + vbLf
                    End If

                Case 21

                    ' Here the two editors carry an identifier and a revision number rather than a
                    ' date range: the From text filters EFIH.EFFI_FIRE_TD_ID and the To text
                    ' filters EFIH.REVS_NO.
                    tcSql += vbCrLf + "WHERE EFIH.EFFI_FIRE_TD_ID = '" + lcFromText + "'"
                    tcSql += vbCrLf + "AND EFIH.REVS_NO = '" + lcToText + "'"



            End Select

            ' Only in this mode is the SQL changed before sending: a random number line is
            ' appended, the plain text is logged, the SQL is encrypted with gcWCFEncryptKey and
            ' the encrypted form is logged. The random line goes in before encryption because the
            ' encrypted string is what sbFill_table receives.
            If gcWCFEncrypt = MsgActWCFAuth Then
                'Execute sql command from the database thru webservice 
                gnEnqRandom = Rnd()
                tcSql += gcLineSep + gcEnqRandom + CStr(gnEnqRandom)

                Logger.WriteLog(DBLog, clsdbaccess.C_MACTION_BEFORE + tcSql)
                tcSql = CommonCryptoEngine.EncryptSql(tcSql, gcWCFEncryptKey)
                Logger.WriteLog(DBLog, clsdbaccess.C_MACTION_AFTER + tcSql)
            End If

            ltData = goDb.sbFill_table(tcSql, gcWCFUrl, gcClientCode, gcConnParams(0), pcResultData, gcWCFEncrypt)
            ' An empty result stops here with a message and puts focus back on the From date,
            ' leaving the filter control as it was.
            If ltData.Rows.Count = 0 Then
                XtraMessageBox.Show(Me, gcMsgNoRecords, gcMsgTitleError + Text, MessageBoxButtons.OK)
                ddpFromDate.Focus()
                Exit Sub
            End If
            ' On success the filter control is brought over the main grid container and receives
            ' the raw editor texts, the form caption as the report option and mcRdtext, all set
            ' before display_scr(-1) runs.
            UsrRptComFilter1.Visible = True
            UsrRptComFilter1.BringToFront()
            grConMain.SendToBack()

            UsrRptComFilter1.pcRptFromDate = ddpFromDate.Text
            UsrRptComFilter1.pcRptToDate = ddpTodate.Text
            UsrRptComFilter1.pcRptOption = Text
            UsrRptComFilter1.pcRdtext = mcRdtext
            UsrRptComFilter1.display_scr(-1)

        Catch ex As Exception
            sbDisplayError(ex, Me)
        End Try

    End Sub

    Private Sub ddpFromDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpFromDate.Validating
        Dim tccdate As String = ""
        Try
            ' cffDateValid returns an error message, and a blank result means the date passed.
            tccdate = cffDateValid(ddpFromDate, tccdate)
            If tccdate.Trim = "" Then
                e.Cancel = False
            Else
                ' On failure the message becomes the editor's error text, the filter control's
                ' pcResultData is cleared, and Cancel keeps focus in the editor until the date is
                ' corrected.
                ddpFromDate.ErrorIconAlignment = ErrorIconAlignment.BottomRight
                ddpFromDate.ErrorText = tccdate.Trim
                UsrRptComFilter1.pcResultData = ""
                e.Cancel = True
                ddpFromDate.Focus()
            End If
            If Not (IsDate(ddpFromDate.DateTime)) Then
                UsrRptComFilter1.pcResultData = ""
                e.Cancel = True
                ddpFromDate.Focus()
            End If

        Catch ex As Exception
            sbDisplayError(ex, Me)

        End Try
    End Sub

    Private Sub ddpTodate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpTodate.Validating
        Try
            Dim tccdate As String = ""

            ' The To date uses only the cffDateValid check, with the same error handling as the
            ' From date.
            tccdate = cffDateValid(ddpTodate, tccdate)
            If tccdate.Trim = "" Then
                e.Cancel = False
            Else
                ddpTodate.ErrorIconAlignment = ErrorIconAlignment.BottomRight
                ddpTodate.ErrorText = tccdate.Trim
                UsrRptComFilter1.pcResultData = ""
                e.Cancel = True
                ddpTodate.Focus()
            End If

        Catch ex As Exception
            sbDisplayError(ex, Me)
        End Try
    End Sub

    Private Sub dttDate_ValueChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub frmRptAll_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Copies from the grid to the clipboard leave out the column header row.
        grvwmain.OptionsBehavior.CopyToClipboardWithColumnHeaders = False

    End Sub

    Private Sub frmRptAll_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            ' When maximized, the MDI parent's logo and motto controls are sent behind other
            ' controls; the Minimized and Normal states do nothing.
            If Me.WindowState = FormWindowState.Maximized Then
                MDIMain.PicApexLogo.SendToBack()
                MDIMain.PnlCntrApexlogo.SendToBack()
                MDIMain.lblapexMoto.SendToBack()
                MDIMain.PnlApexMoto.SendToBack()

            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then

            End If
        Catch ex As Exception
            sbDisplayError(ex, Me)
        End Try
    End Sub

    Private Sub sbPrintReport(ByVal lpReport As XtraReport)
        Try
            Dim ltData As New DataTable
            Dim tcSql As String = ""
            Dim tcResult As String = ""

            ' Opening with FileMode.Create and closing at once leaves an empty DocLogo.png under
            ' gcApplPath, truncating any earlier file.
            Dim LogoImage1 = New FileStream(gcApplPath + ".\DocLogo.png", FileMode.Create, FileAccess.Write)
            LogoImage1.Close()

            tcSql = ""
            ' Same image query as the filter button, encrypted the same way when the WCF
            ' authentication mode is on.
            tcSql += gcLineSep + "SELECT appowner_db.GetRptImagePath as ""RptImagePath"" " + gcLineSep +
            "From dual" + gcLineSep

            If gcWCFEncrypt = MsgActWCFAuth Then
                'Execute sql command from the database thru webservice  for WCF .
                gnEnqRandom = Rnd()
                tcSql += gcLineSep + gcEnqRandom + CStr(gnEnqRandom)

                Logger.WriteLog(DBLog, clsdbaccess.C_MACTION_BEFORE + tcSql)
                tcSql = CommonCryptoEngine.EncryptSql(tcSql, gcWCFEncryptKey)
                Logger.WriteLog(DBLog, clsdbaccess.C_MACTION_AFTER + tcSql)
            End If

            ltData = goDb.sbFill_table(tcSql, gcWCFUrl, gcClientCode, gcConnParams(0), tcResult, gcWCFEncrypt)
            If ltData.Rows.Count > 0 Then
                ' The RptImagePath value is cast to a byte array and used as raw image bytes; a
                ' DBNull value or an empty table skips the watermark.
                If Not IsDBNull(ltData.Rows(0)("RptImagePath")) Then
                    Dim sdFile As Byte() = ltData.Rows(0)("RptImagePath")

                    ' The bytes are written to DocLogo.png, but the watermark is built from a
                    ' MemoryStream over the same array, so deleting the file right after does not
                    ' affect the image.
                    Dim LogoImage As FileStream = New FileStream(gcApplPath + ".\DocLogo.png", FileMode.OpenOrCreate, FileAccess.Write)
                    LogoImage.Write(sdFile, 0, sdFile.Length)
                    LogoImage.Close()

                    Dim lcfilename As String = gcApplPath + ".\DocLogo.png"
                    lpReport.Watermark.Image = System.Drawing.Image.FromStream(New MemoryStream(sdFile))
                    If IO.File.Exists(lcfilename) Then
                        Kill(lcfilename)
                    End If
                End If
            End If
            ' Preview opens whether or not a watermark was set; any exception above goes to
            ' sbDisplayError and skips the preview.
            lpReport.ShowPreview()
        Catch ex As Exception
            sbDisplayError(ex, Me)
        End Try
    End Sub


    Private Sub grvwmain_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles grvwmain.PopupMenuShowing
        Dim tcFilename As String = ""
        ' The caption without ampersands plus "Columns", so a caption "&Jobs" gives "JobsColumns".
        tcFilename = Text.Replace("&", "").Trim + "Columns"
        Try

            ' The column count check guards Columns(0) below; for a row menu the shortcut menu
            ' gets the MDI parent, the From date as report date and the clicked row's first-column
            ' value as client code.
            If grvwmain.Columns.Count > 0 Then
                If e.MenuType = GridMenuType.Row Then
                    moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                    moShortCutMenu.pdReportDateProperty = ddpFromDate.DateTime
                    moShortCutMenu.pcClientCodeProperty = grvwmain.GetRowCellValue(e.HitInfo.RowHandle, grvwmain.Columns(0).FieldName)
                End If
            End If

            If e.HitInfo.HitTest = GridHitTest.ColumnPanel Or e.HitInfo.HitTest = GridHitTest.Column Then
                ' The layout file name swaps "Columns" back for "&", so "JobsColumns" becomes
                ' "Jobs&" after gcShortCutMenuXmlFileNamePrefix. Replace changes every occurrence,
                ' so a caption that itself contains "Columns" changes too. The full layout is
                ' saved before the layout menu replaces e.Menu with report id 7.
                grvwmain.SaveLayoutToXml(gcApplPath + gcShortCutMenuXmlFileNamePrefix + tcFilename.Replace("Columns", "&"), DevExpress.Utils.OptionsLayoutBase.FullLayout)
                moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                moShortCutMenu.pnReportId = 7
                moShortCutMenu.pcXmlFileName = tcFilename
                moShortCutMenu.pcReportName = Me.Text
                moShortCutMenu.pccurrentgrid = Me.grvwmain
                e.Menu = moShortCutMenu.fnCreateLayoutMenu(grvwmain, e.Menu)

            End If
        Catch ex As Exception
                sbDisplayError(ex, Me)
        End Try
    End Sub


End Class
