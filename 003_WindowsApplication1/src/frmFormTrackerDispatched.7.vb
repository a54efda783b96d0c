' Runs the dispatch-entry form's interactive side: it starts a new entry, validates the courier
' pick and reference code in add ("A") or edit ("E") mode, loads a date from the date grid in
' other modes, and opens a browse dialog on F2. Add-new sets mcScreenMode to "A", binds the
' selected-courier grid and works out the next sequence number. Courier validation then builds a
' reference code in mcCourierRefNo and shows it in ctxtrefcode. In "E" mode both validators copy
' the new values into the rows of grvwSelectedCourier. Queries come from
' moMasterOther.getFormTrackerDispatched with selector 16, 17 or 18 and run through
' A.DatabaseCalls.QueryDataTable. Option Compare Text makes every string "=" and "<>" here
' case-insensitive, so a mode of "a" matches "A".
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmFormTrackerDispatched
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Form Level Declarations"
    ''' <summary>
    ''' Set to True by cmdAddnew_Click just before RefreshDispatchEntry runs.
    ''' </summary>
    Private mbDataSourceBound As Boolean 'Datasource Binding Indication
    ''' <summary>
    ''' Read from the focused row of grvwcourierDetails when an entry is started, then passed as
    ''' text to query selector 17.
    ''' </summary>
    Private mnCourierDetailRefNo As Integer 'courier Detail Master Entry Omnum Reference
    ''' <summary>
    ''' Trimmed courier column value from lecourieredit; in edit mode it is written into every
    ''' selected-courier row whose courier cell is filled.
    ''' </summary>
    Private mcSelectedCourierName As String 'global Selected Courier Name
    ''' <summary>
    ''' Reset to 0 each time a new entry is started.
    ''' </summary>
    Private mnScrollValue As Integer 'global scroll value
    ''' <summary>
    ''' One of two looked-up prefixes followed by the next number padded to at least five digits; it
    ''' is shown in ctxtrefcode.
    ''' </summary>
    Private mcCourierRefNo As String 'global Courier Ref No

    Private Delegate Sub c846304bc9960bc45407ffca9e53595b9()
    Private Delegate Sub c961abfb116b31f017064380f2ff8fe5c()
    Private Delegate Sub c9fb49aafcdbe8b6ead2b5075bc9ea4a7()
    Private Delegate Sub cabd843eb48482f621f92eb0c64c31a1d()
    Private Delegate Sub cd613f2186755eb0a1732ba4046ea2f7c()
    Private Delegate Sub cde61369c6471cb3ce6d1b991e3741843()
    Private Delegate Sub cde8ddee033d254a806516140ca1c9280()
    Private Delegate Sub cfa580b4b5a26ec91ae43f9f06b5585c5()
    Private Delegate Sub cfc94b386b90df2eb973c8dc8a1c1f9e8()

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Acts only in "A" or "E" mode. An empty courier shows a message and refocuses the lookup.
    ''' Otherwise it derives the next reference code from the last one stored for that courier.
    ''' </summary>
    Private Sub lecourieredit_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lecourieredit.Validating
        Try
            If mcScreenMode = "A" Or mcScreenMode = "E" Then
                Select Case True
                    Case lecourieredit.Text = ""
                        Dim msg = XtraMessageBox.Show(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4966752), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4965855), MessageBoxButtons.OK)
                        lecourieredit.Focus()
                    Case Else
                        mcSelectedCourierName = lecourieredit.GetColumnValue(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1501324)).ToString.Trim
                        Dim ldtRefNo As New DataTable
                        Dim lcNextNo As String = ""
                        Dim lcQuery As String = ""
                        Dim lcTemp As String = ""
                        Dim lcError As String = ""
                        ' Selector 16 is keyed on the chosen courier's column value; only the
                        ' first row of the result is read.
                        lcQuery = moMasterOther.getFormTrackerDispatched(A.c7f04194d4a9fa2e68032f4981205acf0.gSessionConnection, 16, lecourieredit.GetColumnValue(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1501324)).ToString.Trim, "", "", "", A.c7f04194d4a9fa2e68032f4981205acf0.ce4dc038864d223403afc3866e268177f)
                        ldtRefNo = A.DatabaseCalls.QueryDataTable(lcQuery, A.c7f04194d4a9fa2e68032f4981205acf0.mcLoginUserName, A.c7f04194d4a9fa2e68032f4981205acf0.mcLoginPassword, A.c7f04194d4a9fa2e68032f4981205acf0.mcDataStrings(0), lcError, A.c7f04194d4a9fa2e68032f4981205acf0.ce4dc038864d223403afc3866e268177f)
                        If ldtRefNo.Rows.Count > 0 Then
                            ' Worked example: a stored value "XY00041" loses its first two
                            ' characters to "00041", CDbl gives 41, and 41 + 1 leaves the string
                            ' "42". An empty value or an empty result falls back to "1". A value
                            ' shorter than two characters, or a non-numeric remainder, throws, and
                            ' the Catch below reports it.
                            lcNextNo = ldtRefNo.Rows(0)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4966811)).ToString.Trim()
                            If lcNextNo = "" Then
                                lcNextNo = 1
                            Else
                                lcNextNo = lcNextNo.Substring(2)
                                lcNextNo = CDbl(lcNextNo) + 1
                            End If
                        Else
                            lcNextNo = 1
                        End If

                        ' Picks which of two prefixes is used, by comparing the courier column
                        ' with a looked-up string. For example "42".PadLeft(5, "0") gives "00042".
                        ' A number above 99999 is not cut, so the code simply gets longer.
                        If lecourieredit.GetColumnValue(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1501324)).ToString.Trim = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) Then
                            mcCourierRefNo = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4966832) + lcNextNo.PadLeft(5, "0")
                        Else
                            mcCourierRefNo = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2527415) + lcNextNo.PadLeft(5, "0")
                        End If
                        ctxtrefcode.Text = mcCourierRefNo
                        ' The box is disabled once it is filled automatically, so the derived code
                        ' is not typed over.
                        ctxtrefcode.Enabled = False
                        dtRecgivDate.Focus()
                End Select

                ' Edit mode copies the courier name, the lookup text and the current reference
                ' code into the rows whose matching cells are already filled. It then returns
                ' focus to ctxtrefcode and exits before the add-mode controls are enabled.
                If mcScreenMode = "E" Then
                    mcSelectedCourierName = lecourieredit.GetColumnValue(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1501324)).ToString.Trim
                    For rowIndex As Integer = 0 To grvwSelectedCourier.RowCount - 1 Step 1
                        ' Rows whose courier cell is empty are left untouched.
                        If grvwSelectedCourier.GetRowCellValue(rowIndex, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2236144)) <> "" Then
                            grvwSelectedCourier.SetRowCellValue(rowIndex, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4964240), mcSelectedCourierName)
                            grvwSelectedCourier.SetRowCellValue(rowIndex, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2236144), lecourieredit.Text)
                        End If

                        If grvwSelectedCourier.GetRowCellValue(rowIndex, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4964159)) <> "" Then
                            grvwSelectedCourier.SetRowCellValue(rowIndex, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4964159), ctxtrefcode.Text.ToString.Trim)
                        End If
                    Next
                    ctxtrefcode.Focus()
                    Exit Sub
                Else
                    dtRecgivDate.Enabled = True
                    cmdAccept.Enabled = True
                    cmdrefresh.Enabled = True
                    dtRecgivDate.Focus()
                End If
            End If
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The same empty check as the courier lookup, but for the reference code. A filled code
    ''' enables the received-date field and moves focus to it.
    ''' </summary>
    Private Sub ctxttrefcode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtrefcode.Validating
        Try
            If mcScreenMode = "A" Or mcScreenMode = "E" Then
                Select Case True
                    Case ctxtrefcode.Text = ""
                        XtraMessageBox.Show(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4966837), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4965855), MessageBoxButtons.OK)
                        ctxtrefcode.Focus()
                    Case Else
                        dtRecgivDate.Enabled = True
                        dtRecgivDate.Focus()
                End Select
            End If

            ' This runs even after the empty check fails, so an empty box blanks the reference
            ' cells. Later passes then skip those rows, because their cell is empty.
            If mcScreenMode = "E" Then
                For rowIndex As Integer = 0 To grvwSelectedCourier.RowCount - 1 Step 1
                    If grvwSelectedCourier.GetRowCellValue(rowIndex, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4964159)) <> "" Then
                        grvwSelectedCourier.SetRowCellValue(rowIndex, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4964159), ctxtrefcode.Text.ToString.Trim)
                    End If
                Next
            End If
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the dispatch entry through RefreshDispatchEntry.
    ''' </summary>
    Private Sub cmdrefresh_Click(sender As Object, e As EventArgs) Handles cmdrefresh.Click
        RefreshDispatchEntry()
    End Sub
    ''' <summary>
    ''' A branch must be present first. The steps then set the mode to "A", reconfigure the toolbar,
    ''' hide the two menu items with matching captions, fill the default fields and read the focused
    ''' courier-detail row. After that the form refreshes, binds the selected-courier grid and
    ''' computes the next sequence number.
    ''' </summary>
    Private Sub cmdAddnew_Click(sender As Object, e As EventArgs) Handles cmdAddnew.Click
        Try
            If ctxtBranch.Text = "" Then
                Dim msg = XtraMessageBox.Show(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4966910), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4965855), MessageBoxButtons.OK)
                Exit Sub
            Else
                mcScreenMode = "A"

                moLdFormToolBar.LD_EnableDisableToolBar(brmainmenu, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1884))
                For Each litem In brmainmenu.Items
                    If litem.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71298) Or litem.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71289) Then
                        litem.Visible = False
                    End If
                Next
                ctxtDocType.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4965209)
                ctxtOperator.Text = A.c7f04194d4a9fa2e68032f4981205acf0.mcLoginUserName
                dtRecgivDate.DateTime = Now.Date
                cmdAccept.Visible = True
                cmdrefresh.Visible = True
                cmdAccept.Enabled = True
                cmdrefresh.Enabled = True
                Dim iFocusRowHandle As Integer = grvwcourierDetails.FocusedRowHandle()

                ' If the focused row's cell is not numeric, CInt throws and the Catch below
                ' reports it. In that case mode "A" is already set.
                mnCourierDetailRefNo = CInt(grvwcourierDetails.GetRowCellValue(iFocusRowHandle, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4964170)))
                mbDataSourceBound = True
                ' RefreshDispatchEntry runs before grConSelectedCourier is bound to
                ' moSelectedCourierTable.DefaultView, so the binding sees whatever state the
                ' refresh leaves.
                RefreshDispatchEntry()
                grConSelectedCourier.DataSource = moSelectedCourierTable.DefaultView
                grvwSelectedCourier.OptionsBehavior.Editable = True
                mnScrollValue = 0
                Dim ldtRefNo As New DataTable
                Dim lcQuery As String = ""
                Dim lcTemp As String = ""
                Dim lcError As String = ""
                lcQuery = moMasterOther.getFormTrackerDispatched(A.c7f04194d4a9fa2e68032f4981205acf0.gSessionConnection, 17, CStr(mnCourierDetailRefNo), "", "", "", A.c7f04194d4a9fa2e68032f4981205acf0.ce4dc038864d223403afc3866e268177f)
                ldtRefNo = A.DatabaseCalls.QueryDataTable(lcQuery, A.c7f04194d4a9fa2e68032f4981205acf0.mcLoginUserName, A.c7f04194d4a9fa2e68032f4981205acf0.mcLoginPassword, A.c7f04194d4a9fa2e68032f4981205acf0.mcDataStrings(0), lcError, A.c7f04194d4a9fa2e68032f4981205acf0.ce4dc038864d223403afc3866e268177f)
                If ldtRefNo.Rows.Count > 0 Then
                    ' Next sequence number: a stored 7 becomes 8. A stored 0, or no row at all,
                    ' gives 1, which is the same as adding one to 0.
                    c7d7f901dd4ef5c50316f033e5144d928 = CInt(ldtRefNo.Rows(0)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4965686)).ToString.Trim)
                    If c7d7f901dd4ef5c50316f033e5144d928 = 0 Then
                        c7d7f901dd4ef5c50316f033e5144d928 = 1
                    Else
                        c7d7f901dd4ef5c50316f033e5144d928 = c7d7f901dd4ef5c50316f033e5144d928 + 1
                    End If
                Else
                    c7d7f901dd4ef5c50316f033e5144d928 = 1
                End If

                ' Add-new stays disabled so a second click cannot restart an entry that is under
                ' way.
                cmdAddnew.Enabled = False
            End If
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the frmcomrpt default instance as an MDI child of frmMenu with menu index 22. Setting
    ''' the local to Nothing clears only the local; the default instance lives on.
    ''' </summary>
    Private Sub FormTrackerDispatchedMasterEntry() Handles Me.ReportRequested
        Dim frmFTDDM As frmcomrpt = frmcomrpt
        frmFTDDM.MdiParent = frmMenu
        frmFTDDM.pnMenuIndex = 22
        frmFTDDM.Show()
        frmFTDDM = Nothing
    End Sub
    ''' <summary>
    ''' Tab always moves focus to the courier-details grid, because the Select has only a Case Else.
    ''' Outside "A"/"E" mode, any other key loads the focused row's date.
    ''' </summary>
    Private Sub grvwDate_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwDate.KeyDown
        Try
            If e.KeyCode = Keys.Tab Then
                Select Case True
                    Case Else
                        grvwcourierDetails.Focus()
                End Select
            ElseIf mcScreenMode <> "A" And mcScreenMode <> "E" Then
                Dim lnQryRow1 As Integer = grvwDate.FocusedRowHandle
                ' A negative handle, such as no focused data row, stops here before any cell is
                ' read.
                If lnQryRow1 < 0 Then
                    Exit Sub
                End If

                ' The flag is cleared before the date is handed on, even when the cell later
                ' proves empty.
                c6617bb48a9fa9efd5f1d9825c6839f43 = False
                If grvwDate.GetRowCellValue(lnQryRow1, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4965378)).ToString.Trim <> "" Then
                    Dim lcDate As String = grvwDate.GetRowCellValue(lnQryRow1, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4965378))
                    ' CDate parses the cell using the current culture; a value it cannot parse
                    ' throws and is reported below.
                    cb5f72532deb19c35308addcda809afeb(CDate(grvwDate.GetRowCellValue(lnQryRow1, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4965378))))
                    mnudate.Text = lcDate
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Mouse counterpart of the KeyDown path. It has no negative-handle check, so it relies on the
    ''' click having focused a real row.
    ''' </summary>
    Private Sub grvwDate_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwDate.RowCellClick
        Try
            If mcScreenMode <> "A" And mcScreenMode <> "E" Then
                Dim lnQryRow1 As Integer = grvwDate.FocusedRowHandle()
                c6617bb48a9fa9efd5f1d9825c6839f43 = False
                If grvwDate.GetRowCellValue(lnQryRow1, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4965378)).ToString.Trim <> "" Then
                    Dim lcDate As String = Me.grvwDate.GetRowCellValue(lnQryRow1, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4965378))
                    cb5f72532deb19c35308addcda809afeb(CDate(Me.grvwDate.GetRowCellValue(lnQryRow1, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4965378))))
                    mnudate.Text = lcDate
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Each scroll event grows the form by one pixel in width and height.
    ''' </summary>
    Private Sub frmFormTrackerDispatched_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles Me.Scroll
        Me.Width += 1
        Me.Height += 1
    End Sub
    ''' <summary>
    ''' When the form is maximized, four frmMenu controls are sent to the back. The minimized and
    ''' normal branch does nothing.
    ''' </summary>
    Private Sub frmFormTrackerDispatched_SizeChanged(sender As System.Object, e As System.EventArgs) Handles Me.SizeChanged
        Try
            If Me.WindowState = FormWindowState.Maximized Then
                Select Case True
                    Case Else
                        With frmMenu
                            .PicApexLogo.SendToBack()
                            .PnlCntrApexlogo.SendToBack()
                            .lblapexMoto.SendToBack()
                            .PnlApexMoto.SendToBack()
                        End With
                End Select
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                With frmMenu

                End With
            End If
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the status-bar help text that was set for this field.
    ''' </summary>
    Private Sub ctxtBranch_LostFocus(sender As Object, e As System.EventArgs) Handles ctxtBranch.LostFocus
        stbarHelp.Text = ""
    End Sub
    Private Sub courierDetailsBrowser(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Repository.KeyDown
        ' F2 opens the shared browse window with multi-value selection enabled. A non-empty returned
        ' string is written into the focused row of the courier-details grid.
        If e.KeyCode = Keys.F2 Then
            Dim csort = ""
            ' Selector 18 with empty arguments supplies the browse query.
            csort = moMasterOther.getFormTrackerDispatched(A.c7f04194d4a9fa2e68032f4981205acf0.gSessionConnection, 18, "", "", "", "", A.c7f04194d4a9fa2e68032f4981205acf0.ce4dc038864d223403afc3866e268177f)

            Dim lobjBrowFrm As New FrmCommonBrowse
            With lobjBrowFrm
                .pcBrowFormCap = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4965855)
                .pcBrowQuery = csort
                .mbmultivalue = True
            End With

            ' Only pcBrowRetString decides whether the grid is updated, whatever button closed the
            ' dialog.
            Dim ctmpdlgResult = lobjBrowFrm.ShowDialog()
            If lobjBrowFrm.pcBrowRetString <> String.Empty Then
                grvwcourierDetails.SetRowCellValue(grvwcourierDetails.FocusedRowHandle, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1587427), lobjBrowFrm.pcBrowRetString)
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' explicitly.
            lobjBrowFrm.Dispose()
        End If
    End Sub
#End Region

End Class
