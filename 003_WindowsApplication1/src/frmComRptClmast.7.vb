' Builds a print preview of a settlement report and manages three editable grids on this form.
' generateReport binds dtClmast22 to RptComClmast, copies GrVwAllDetails' layout onto the report's
' view and fills its headers from systemDefaultsFill.activeCompany. In each of grVwLdBack,
' grVwCDSL and grVwNSDL, a CPAN column is the source and an NPAN column is written from it, either
' trimmed on Tab or shortened by CustomizeAddress. Option Compare Text makes the Select Case
' field-name matches below case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmComRptClmast
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Data source for generateReport, which reads its TableName, so it must be assigned before the
    ''' report is built; otherwise the Catch logs the exception.
    ''' </summary>
    Dim dtClmast22 As DataTable

    ''' <summary>
    ''' Shows a wait form and builds the report object, then opens a modal preview and disposes the
    ''' report once the preview closes. The Catch also clears the wait form, so it is cleared on
    ''' both the normal and the failure path.
    ''' </summary>
    Private Sub generateReport()
        Try


            WaitForm.Instance("generating report, Please wait...", Me) = True
            XtraFrmLDCMDI.PrintBar()
            Dim ReportHeader As String = "FINAL SETTLEMENT SHEET : ..."

            Dim rptObj As New RptComClmast
            rptObj.gcConClmast.DataSource = dtClmast22
            rptObj.DataMember = dtClmast22.TableName

            ' This option is set before Assign copies GrVwAllDetails onto the report's view, so
            ' the report uses it too.
            GrVwAllDetails.OptionsPrint.AutoWidth = False

            rptObj.grVWClmast.Assign(GrVwAllDetails, True)

            rptObj.logoReportHeader.ImageUrl = Application.StartupPath & "\REPORTS\Images\FENMETRA BSE Logo.png"
            rptObj.logoPageHeader.ImageUrl = Application.StartupPath & "\REPORTS\Images\FENMETRA BSE Logo.png"

            rptObj.ctxtReportCompanyName.Text = systemDefaultsFill.activeCompany.cmcomp
            rptObj.ctxtPageCompanyName.Text = systemDefaultsFill.activeCompany.cmcomp
            ' Each address part is trimmed and the parts are joined with single spaces, so an
            ' empty middle part leaves a double space: "A", "", "C" gives "A  C".
            rptObj.ctxtAddress123.Text = systemDefaultsFill.activeCompany.cmaddr1.Trim & " " & systemDefaultsFill.activeCompany.cmaddr2.Trim & " " & systemDefaultsFill.activeCompany.cmaddr3.Trim
            rptObj.ctxtCityPinCode.Text = systemDefaultsFill.activeCompany.cmcity.Trim & " " & systemDefaultsFill.activeCompany.cmpin.Trim
            rptObj.ctxtState.Text = systemDefaultsFill.activeCompany.cmstate.Trim

            rptObj.ctxtReportHeader.Text = ReportHeader
            rptObj.ctxtPageHeader.Text = ReportHeader

            ' Called only after the binding, layout and header texts above are in place.
            rptObj.FillDataSource()
            rptObj.ntxtReportRepNo.Text = 4
            rptObj.ntxtPageRepNo.Text = 4

            ' The preview is modal, so Dispose runs only after the user closes it.
            rptObj.ShowPreviewDialog()
            rptObj.Dispose()

            WaitForm.Instance("generating report, Please wait...", Nothing) = False

        Catch ex As Exception
            WaitForm.Instance("generating report, Please wait...", Nothing) = False
            ClsMain.WriteInErrorLogFile(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' On a row whose XL_NewRow converts to True, Tab copies the trimmed XL_CPAN text into XL_NPAN.
    ''' Convert.ToBoolean turns a null flag into False. XL_CPAN must not be null, because ToString
    ''' is called on it, and unlike the CDSL and NSDL handlers this one has no Try.
    ''' </summary>
    Private Sub grVwLdBack_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grVwLdBack.KeyDown
        Dim ln_NewRow As Boolean = Convert.ToBoolean(grVwLdBack.GetRowCellValue(grVwLdBack.FocusedRowHandle, "XL_NewRow"))
        If ln_NewRow Then
            If e.KeyCode = Keys.Tab Then
                Dim rHandle As Integer = grVwLdBack.FocusedRowHandle
                grVwLdBack.SetRowCellValue(rHandle, "XL_NPAN", grVwLdBack.GetRowCellValue(rHandle, "XL_CPAN").ToString.Trim)
            End If
        End If

    End Sub

    ''' <summary>
    ''' XL_CPAN is locked on every row, whatever the new-row flag; other columns open their editors
    ''' normally.
    ''' </summary>
    Private Sub grVwLdBack_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grVwLdBack.ShowingEditor
        Try

            Dim ln_NewRow As Boolean = Convert.ToBoolean(grVwLdBack.GetRowCellValue(grVwLdBack.FocusedRowHandle, "XL_NewRow"))
            Dim lcFocused As String = grVwLdBack.FocusedColumn.FieldName

            Select Case lcFocused
                Case "XL_CPAN"
                    e.Cancel = True
            End Select

        Catch ex As Exception
            ClsMain.WriteInErrorLogFile(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills each NPAN column from its CPAN column for every row of the three grids. A one-word
    ''' value is kept whole. With several words, each word is cut to its first three characters.
    ''' Every word is followed by a space, so "NEW DELHI ROAD" gives "NEW DEL ROA " and "MUMBAI"
    ''' gives "MUMBAI ".
    ''' </summary>
    Private Sub CustomizeAddress()
        Try

            Dim crmrow As Integer = grVwLdBack.RowCount - 1
            Dim posrow As Integer

            ' Row handles 0 to RowCount - 1 are the view's data rows; with no rows the loop does
            ' not run.
            For posrow = 0 To crmrow
                Dim posr12 As String = Convert.ToString(grVwLdBack.GetRowCellValue(posrow, "XL_CPAN"))
                ' A null cell becomes "" via Convert.ToString; splitting "" gives one empty word,
                ' so the result is a single space. Repeated spaces give empty words, and each adds
                ' only a space.
                Dim posr1 As String() = posr12.Split(" ")
                Dim rowaddress As String = String.Empty
                For Each addressrow1 As String In posr1
                    ' The word count is the same on every pass, so a one-word value always takes
                    ' this branch.
                    If posr1.Length = 1 Then
                        rowaddress = addressrow1
                    Else
                        If addressrow1.Length >= 3 Then
                            rowaddress += addressrow1.Substring(0, 3)
                        Else
                            rowaddress += addressrow1
                        End If
                    End If
                    rowaddress += " "
                Next
                grVwLdBack.SetRowCellValue(posrow, "XL_NPAN", rowaddress)
            Next

            ' Same abbreviation as above, reading XC_CPAN and writing XC_NPAN in grVwCDSL.
            Dim crmrowd As Integer = grVwCDSL.RowCount - 1
            Dim posrowd As Integer

            For posrowd = 0 To crmrowd
                Dim posr12d As String = Convert.ToString(grVwCDSL.GetRowCellValue(posrowd, "XC_CPAN"))
                Dim posr1d As String() = posr12d.Split(" ")
                Dim rowaddressd As String = String.Empty
                For Each addressrow1d As String In posr1d
                    If posr1d.Length = 1 Then
                        rowaddressd = addressrow1d
                    Else
                        If addressrow1d.Length >= 3 Then
                            rowaddressd += addressrow1d.Substring(0, 3)
                        Else
                            rowaddressd += addressrow1d
                        End If
                    End If
                    rowaddressd += " "
                Next
                grVwCDSL.SetRowCellValue(posrowd, "XC_NPAN", rowaddressd)
            Next

            ' Same abbreviation again for grVwNSDL, using XD_CPAN and XD_NPAN.
            Dim crmrownsdl As Integer = grVwNSDL.RowCount - 1
            For posrownsdl As Integer = 0 To crmrownsdl
                Dim posrw12n As String = Convert.ToString(grVwNSDL.GetRowCellValue(posrownsdl, "XD_CPAN"))
                Dim posrwn1 As String() = posrw12n.Split(" ")
                Dim rowaddressn As String = String.Empty
                For Each addressrow1n As String In posrwn1
                    If posrwn1.Length = 1 Then
                        rowaddressn = addressrow1n
                    Else
                        If addressrow1n.Length >= 3 Then
                            rowaddressn += addressrow1n.Substring(0, 3)
                        Else
                            rowaddressn += addressrow1n
                        End If
                    End If
                    rowaddressn += " "
                Next
                grVwNSDL.SetRowCellValue(posrownsdl, "XD_NPAN", rowaddressn)
            Next
        Catch ex As Exception
            ClsMain.WriteInErrorLogFile(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same Tab copy as grVwLdBack_KeyDown, using the XC_ columns; any exception is logged instead
    ''' of raised.
    ''' </summary>
    Private Sub grVwCDSL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grVwCDSL.KeyDown
        Try
            Dim ln_NewRow As Boolean = Convert.ToBoolean(grVwCDSL.GetRowCellValue(grVwCDSL.FocusedRowHandle, "XC_NewRow"))
            If ln_NewRow Then
                If e.KeyCode = Keys.Tab Then
                    Dim rHandle As Integer = grVwCDSL.FocusedRowHandle
                    grVwCDSL.SetRowCellValue(rHandle, "XC_NPAN", grVwCDSL.GetRowCellValue(rHandle, "XC_CPAN").ToString.Trim)
                End If
            End If
        Catch ex As Exception
            ClsMain.WriteInErrorLogFile(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Same Tab copy for grVwNSDL, using XD_NewRow, XD_CPAN and XD_NPAN.
    ''' </summary>
    Private Sub grVwNSDL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grVwNSDL.KeyDown
        Try
            Dim LN_NewRow As Boolean = Convert.ToBoolean(grVwNSDL.GetRowCellValue(grVwNSDL.FocusedRowHandle, "XD_NewRow"))
            If LN_NewRow Then
                If e.KeyCode = Keys.Tab Then
                    Dim rHandle As Integer = grVwNSDL.FocusedRowHandle
                    grVwNSDL.SetRowCellValue(rHandle, "XD_NPAN", grVwNSDL.GetRowCellValue(rHandle, "XD_CPAN").ToString.Trim)
                End If
            End If
        Catch ex As Exception
            ClsMain.WriteInErrorLogFile(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' XC_CPAN is locked on every row, as XL_CPAN is in grVwLdBack.
    ''' </summary>
    Private Sub grVwCDSL_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grVwCDSL.ShowingEditor
        Try
            Dim LN_NewRow As Boolean = Convert.ToBoolean(grVwCDSL.GetRowCellValue(grVwCDSL.FocusedRowHandle, "XC_NewRow"))
            Dim LCFocused As String = grVwCDSL.FocusedColumn.FieldName
            Select Case LCFocused
                Case "XC_CPAN"
                    e.Cancel = True
            End Select
        Catch ex As Exception
            ClsMain.WriteInErrorLogFile(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other two grids, XD_CPAN here stays editable on rows whose CM_NewRecord value
    ''' converts to True. That flag is read instead of XD_NewRow, and a null value converts to
    ''' False, which locks the column.
    ''' </summary>
    Private Sub grVwNSDL_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grVwNSDL.ShowingEditor
        Try
            Dim LN_NewRow As Boolean = Convert.ToBoolean(grVwNSDL.GetRowCellValue(grVwNSDL.FocusedRowHandle, "CM_NewRecord"))
            Dim LCFocused As String = grVwNSDL.FocusedColumn.FieldName
            Select Case LCFocused
                Case "XD_CPAN"
                    If Not LN_NewRow Then
                        e.Cancel = True
                    End If
            End Select
        Catch ex As Exception
            ClsMain.WriteInErrorLogFile(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When this form is maximized, the parent's logo and motto controls are pushed behind their
    ''' sibling controls in z-order. The Minimized and Normal states change nothing.
    ''' </summary>
    Private Sub frmComRptClmast_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            If Me.WindowState = FormWindowState.Maximized Then
                With XtraFrmLDCMDI

                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()

                End With
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then

            End If
        Catch ex As Exception
            ClsMain.WriteInErrorLogFile(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this exports GrVwAllDetails. When the view has no rows, it only shows a
    ''' message and exports nothing.
    ''' </summary>
    Private Sub ExportAllCDSL()
        If GrVwAllDetails.RowCount = 0 Then
            Dim result As DialogResult = XtraMessageBox.Show("There are no records to export",
                                                             "Message : " & Text)
        Else
            ExprtAndChangeFont(GrVwAllDetails, Me, True, Nothing, Nothing, False, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Exposes, through IMenuDetails, the parent window's menu item that corresponds to this form.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return XtraFrmLDCMDI.mnurptClmast
        End Get
    End Property
End Class
