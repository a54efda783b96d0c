' Lists eKYC login records for a chosen entity in a grid, optionally limited to a date range, and
' shows a pending count beside it; Option Compare Text makes every = and Select Case string test
' here case-insensitive, so "org" would also match "ORG". On load the form builds a two-button
' toolbar, opens a connection and sets both dates to today with the whole-range box ticked, while
' the entity lookup fills itself once its window handle exists. Every data fetch in the view
' routine sits between checkconnection calls that open the shared connection object before the
' query and close it after, inside Try/Finally. Double-clicking a row opens a verification child
' form whose title ends in " :: ", and the close routine later uses that suffix to find and close
' those forms. The grid's header popup and the shortcut menu's NewcolumnName event let the user
' add computed columns, which are saved through a stored procedure and a layout XML file.
Option Compare Text

Imports newekyc
Imports clientlevel
Imports CCMService.Common
Imports ZENSATROClientlevel.FormPosition
Imports ZENSATROClientlevel

Public Class frmEKYCView

#Region "Global Variables"
    ''' <summary>
    ''' Shared connection holder: checkconnection opens or closes its gcConn, and the same object is
    ''' passed into every getEkycloginDetails call.
    ''' </summary>
    Dim lo_Clioledmain As New Cliole
    Dim lo_Clioledmainforoperation As New Cliole
    ''' <summary>
    ''' Data-access object whose getEkycloginDetails returns both the grid rows and the pending
    ''' count, depending on the second and third arguments.
    ''' </summary>
    Dim lo_dtEkyc As New newekycdata
    Dim lstrconnection As String = ""
    ''' <summary>
    ''' Replaced by a new instance on each row double-click, so it only ever refers to the most
    ''' recently opened verification form.
    ''' </summary>
    Dim LoEkycentry As New frmEKYCVerification
    ''' <summary>
    ''' Set to True only after the user confirms closing in Save_Documents.
    ''' </summary>
    Dim mbcreateclicked As Boolean

#End Region


#Region "Form Load Properties"
    'Focus the cursor in the control in the form load itself
    Private Sub frmrptFLMdet_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            ' The order of the two entries in larrbutton decides the order of the buttons that
            ' LD_ToolBar builds on Bar1.
            Dim loToolbar As New LDToolBar
            Dim larrbutton As New ArrayList
            larrbutton.Add(Common.ToolBar.New_)
            larrbutton.Add(Common.ToolBar.NewKYCUploadExcel)

            loToolbar.LD_ToolBar(Me, Me.BarManagerRptAll, Me.Bar1, larrbutton)
            ' Opens the shared connection once at load; later queries reopen it through
            ' checkconnection if it has been closed.
            lstrconnection = lo_Clioledmain.CCMInitconnection(Currentuserdb(0), Appserver, Currentfirmcode)
            Me.DtpFromDate.DateTime = Date.Now.Date
            Me.DtpToDate.DateTime = Date.Now.Date
            ' If the box was unchecked, setting it here raises CheckedChanged, which disables both
            ' date pickers until the user unticks it.
            chkEditEntireDt.Checked = True
            ' Pins the form to the top-left corner of its parent area.
            Me.Top = 0
            Me.Left = 0
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the pending-count query text from lo_cliKycDetail and shows the first cell of the first
    ''' row. An empty result raises an index error, which goes to HandleError and leaves the text
    ''' box unchanged. Declared without a return type and with no Return, it yields Nothing.
    ''' </summary>
    Private Function getpendingcount()
        Try
            Dim lcquerystring As String = String.Empty
            lcquerystring = lo_cliKycDetail.getpendingcount(Currentoperationmode)
            Dim ldtgettablecreation As New DataTable

            Dim loconnection_str As String = String.Empty
            ldtgettablecreation = New DataTable
            ldtgettablecreation = CCEngine.GetSqlDataTableDirect(lcquerystring, Appserver, Currentfirmcode, Currentuserdb(0), loconnection_str, Currentoperationmode)

            Me.ctxtTotalPendingCount.Text = ldtgettablecreation.Rows(0)(0).ToString
            Me.ctxtTotalPendingCount.Enabled = False
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Only the "CHECK" option does anything. True reinitialises the connection when gcConn is
    ''' missing or closed, and False closes it when it is open. Any other option, or a connection
    ''' already in the wanted state, is left alone. No Return is executed, so callers that store the
    ''' result always get Nothing.
    ''' </summary>
    Public Function checkconnection(ByVal lbconnopen As Boolean, ByVal stroption As String)
        Try
            If stroption = "CHECK" Then
                If lbconnopen Then

                    If Not lo_Clioledmain.gcConn Is Nothing Then
                        If lo_Clioledmain.gcConn.State = ConnectionState.Closed Then
                            Dim DataSource As String = lo_Clioledmain.CCMInitconnection(Currentuserdb(0), Appserver, Currentfirmcode)
                        End If
                    Else
                        lo_Clioledmain.CCMInitconnection(Currentuserdb(0), Appserver, Currentfirmcode)
                    End If
                End If
                If Not lbconnopen Then
                    If Not lo_Clioledmain.gcConn Is Nothing Then
                        If lo_Clioledmain.gcConn.State = ConnectionState.Open Then
                            lo_Clioledmain.gcConn.Close()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            HandleError(ex, Me)
        End Try

    End Function
#End Region

#Region "EKYC View Functions"


    ''' <summary>
    ''' Needs an entity from the lookup. It fetches the rows, with or without dates, captions and
    ''' arranges the grid, then refreshes the pending count with a second query. Each fetch closes
    ''' the connection in a Finally block, so a failing query still closes it before the outer Catch
    ''' reports the error.
    ''' </summary>
    Private Sub View_EntryData()
        Try
            If leldfirmname.EditValue Is Nothing OrElse leldfirmname.EditValue.ToString = "" Then
                ShowMessageBox("Please Select any entity..", "ZENSATRO", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                Exit Sub
            End If
            Dim ldtEkyc As New DataTable
            Dim startdate As String = ""
            Dim enddate As String = ""

            ' When the box is unchecked the date range applies. The editors' display text is
            ' passed as strings together with the "ENTRY" argument, so the date format follows the
            ' editors' display format. When the box is ticked, the dates and that argument are
            ' passed empty.
            If chkEditEntireDt.Checked = False Then
                startdate = DtpFromDate.Text.ToString
                enddate = DtpToDate.Text.ToString
                checkconnection(True, "CHECK")
                Try
                    ldtEkyc = lo_dtEkyc.getEkycloginDetails(lo_Clioledmain, 2, 1, "", "ekyclogin", "", startdate, enddate, "ENTRY", "", leldfirmname.EditValue.ToString, "")
                Finally
                    checkconnection(False, "CHECK")
                End Try
            Else
                Dim lbstatus As Object = checkconnection(True, "CHECK")
                Try
                    ldtEkyc = lo_dtEkyc.getEkycloginDetails(lo_Clioledmain, 2, 1, "", "ekyclogin", "", "", "", "", "", leldfirmname.EditValue.ToString, "")
                Finally
                    Dim lbstatus1 As Object = checkconnection(False, "CHECK")
                End Try
            End If
            If ldtEkyc IsNot Nothing Then
                ' When no rows come back, the grid keeps whatever it showed before, but the
                ' pending count below is still refreshed.
                If ldtEkyc.Rows.Count > 0 Then
                    'bind the ekyc details
                    ldtEkyc.Columns("ekyc_client_number").Caption = "Client Number"

                    ' Every column named here must exist in the returned table; Columns(name)
                    ' gives Nothing for a missing name, and setting Caption then throws, which
                    ' skips the rest of the binding.
                    ldtEkyc.Columns("ekyc_client_name").Caption = "Client Name"
                    ldtEkyc.Columns("ekyc_pan_number").Caption = "PAN Number"
                    ldtEkyc.Columns("ekyc_phone_number").Caption = "Phone Number"
                    ldtEkyc.Columns("ekyc_pan_file_location").Caption = "PAN File Path"

                    ldtEkyc.Columns("ekyc_uid_number").Caption = "UID Number"
                    ldtEkyc.Columns("ekyc_uid_file_location").Caption = "UID File Path"
                    ldtEkyc.Columns("ekyc_image_file_location").Caption = "Photo Path"
                    ldtEkyc.Columns("ekyc_id_proof_file_location").Caption = "Signature Path "
                    ldtEkyc.Columns("ekyc_approve_status").Caption = "Status"
                    ldtEkyc.Columns("ekyc_user_comments").Caption = "User Comments"
                    ldtEkyc.Columns("ekyc_client_mob_1").Caption = "Mobile"
                    ldtEkyc.Columns("ekyc_client_email_id").Caption = "Email ID"


                    ldtEkyc.Columns("ekyc_client_dob").Caption = "Client DOB"
                    ldtEkyc.Columns("ekyc_registered_flag").Caption = "Registered Flag"
                    ldtEkyc.Columns("ekyc_registered_status").Caption = "Registered Status"
                    ldtEkyc.Columns("ekyc_view_report").Caption = " :: "
                    ' Binding the table makes the view build its columns from it, so the GrVwMain
                    ' column settings below only work after this assignment.
                    Me.GrConMain.DataSource = ldtEkyc
                    ' Hides and locks every column first, so any extra column the query returns
                    ' stays hidden; only the nine columns switched on below appear.
                    For I = 0 To Me.GrVwMain.Columns.Count - 1
                        Me.GrVwMain.Columns.Item(I).OptionsColumn.ReadOnly = True
                        Me.GrVwMain.Columns.Item(I).Visible = False
                    Next

                    ' VisibleIndex 1 to 9 fixes the left-to-right order: client number, name, PAN,
                    ' phone, PAN file, UID, UID file, photo, then the view button.
                    Me.GrVwMain.Columns("ekyc_client_number").Visible = True
                    Me.GrVwMain.Columns("ekyc_client_number").Width = 120
                    Me.GrVwMain.Columns("ekyc_client_number").VisibleIndex = 1


                    Me.GrVwMain.Columns("ekyc_client_name").Visible = True
                    Me.GrVwMain.Columns("ekyc_client_name").Width = 120
                    Me.GrVwMain.Columns("ekyc_client_name").VisibleIndex = 2
                    Me.GrVwMain.Columns("ekyc_pan_number").Visible = True
                    Me.GrVwMain.Columns("ekyc_pan_number").Width = 120
                    Me.GrVwMain.Columns("ekyc_pan_number").VisibleIndex = 3
                    Me.GrVwMain.Columns("ekyc_phone_number").Visible = True
                    Me.GrVwMain.Columns("ekyc_phone_number").Width = 120
                    Me.GrVwMain.Columns("ekyc_phone_number").VisibleIndex = 4
                    Me.GrVwMain.Columns("ekyc_pan_file_location").Visible = True
                    Me.GrVwMain.Columns("ekyc_pan_file_location").Width = 120
                    Me.GrVwMain.Columns("ekyc_pan_file_location").VisibleIndex = 5
                    Me.GrVwMain.Columns("ekyc_uid_number").Visible = True
                    Me.GrVwMain.Columns("ekyc_uid_number").Width = 100
                    Me.GrVwMain.Columns("ekyc_uid_number").VisibleIndex = 6
                    Me.GrVwMain.Columns("ekyc_uid_file_location").Visible = True
                    Me.GrVwMain.Columns("ekyc_uid_file_location").Width = 100
                    Me.GrVwMain.Columns("ekyc_uid_file_location").VisibleIndex = 7

                    Me.GrVwMain.Columns("ekyc_image_file_location").Visible = True
                    Me.GrVwMain.Columns("ekyc_image_file_location").Width = 100
                    Me.GrVwMain.Columns("ekyc_image_file_location").VisibleIndex = 8

                    Me.GrVwMain.Columns("ekyc_view_report").Visible = True
                    Me.GrVwMain.Columns("ekyc_view_report").Width = 120
                    Me.GrVwMain.Columns("ekyc_view_report").VisibleIndex = 9

                    Me.GrVwMain.Columns("ekyc_id_proof_file_location").Visible = False
                    Me.GrVwMain.Columns("ekyc_approve_status").Visible = False
                    Me.GrVwMain.Columns("ekyc_user_comments").Visible = False
                    Me.GrVwMain.Columns("ekyc_client_mob_1").Visible = False
                    Me.GrVwMain.Columns("ekyc_client_email_id").Visible = False
                    Me.GrVwMain.Columns("ekyc_client_dob").Visible = False
                    Me.GrVwMain.Columns("ekyc_registered_flag").Visible = False
                    Me.GrVwMain.Columns("ekyc_registered_status").Visible = False

                    ' Turns the view_report cells into a glyph button with text editing disabled,
                    ' so the cell acts only as a button. The image is taken from position 2 of
                    ' ImageCollectionNew.
                    loRepositoryItemButtonEdit.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
                    loRepositoryItemButtonEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                    loRepositoryItemButtonEdit.Buttons.Item(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph
                    loRepositoryItemButtonEdit.Buttons.Item(0).Width = 100
                    loRepositoryItemButtonEdit.Buttons.Item(0).Visible = True
                    GrVwMain.Columns("ekyc_view_report").ColumnEdit = loRepositoryItemButtonEdit
                    loRepositoryItemButtonEdit.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
                    loRepositoryItemButtonEdit.Buttons.Item(0).Image = ImageCollectionNew.Images.Item(2)
                    loRepositoryItemButtonEdit.Buttons.Item(0).ToolTip = "View the Entity Report"

                    ' Applies the shared grid layout only after captions, widths and visibility
                    ' are set, so the layout is applied on top of them.
                    To_do_Set_Gridlayout_XtraGrid(GrVwMain)

                    ' Adds a count footer to the first column in collection order. With one row,
                    ' the footer appears only if that row's second column is not blank; for
                    ' example, 2 rows always show "2 Folder". A DBNull cell converts to "", so it
                    ' counts as blank.
                    If Me.GrVwMain.Columns.Count > 0 Then
                        If GrVwMain.RowCount = 1 Then
                            If (GrVwMain.GetRowCellValue(0, GrVwMain.Columns.Item(1))).ToString.Trim <> "" Then

                                GrVwMain.Columns.Item(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "{0} Folder")
                            End If
                        ElseIf GrVwMain.RowCount > 1 Then
                            GrVwMain.Columns.Item(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "{0} Folder")
                        End If
                    End If
                    Me.BringToFront()
                    ' Lets pending messages run so the grid repaints before the count query
                    ' starts.
                    DoEvents()
                End If
            End If
            Dim ldtkyccount As New DataTable
            Dim lbstatuscount As Object = checkconnection(True, "CHECK")
            Try
                ' This count call passes no entity and no dates, so neither the entity choice nor
                ' the date filter changes its arguments.
                ldtkyccount = lo_dtEkyc.getEkycloginDetails(lo_Clioledmain, 2, 2, "", "ekyclogin", "", "", "", "ENTRY", "", "", "")
            Finally
                Dim lbstatuscount1 As Object = checkconnection(False, "CHECK")
            End Try
            ' Reset first, so an empty or missing result shows 0 instead of the previous count.
            Me.ctxtTotalPendingCount.Text = "0"
            If ldtkyccount IsNot Nothing Then
                If ldtkyccount.Rows.Count > 0 Then
                    Me.ctxtTotalPendingCount.Text = ldtkyccount.Rows(0)(0).ToString.Trim
                End If
            End If
            ' Disabled so the count is shown but cannot be edited.
            Me.ctxtTotalPendingCount.Enabled = False
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub
#End Region

#Region "General Functions"
    ''' <summary>
    ''' Only real data rows react; group and other non-data rows exit early. A new verification form
    ''' opens as a child of MainMenu, titled with the client name plus " :: ", and repeated
    ''' double-clicks open more forms.
    ''' </summary>
    Private Sub GrVwMain_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrVwMain.DoubleClick
        Dim lirowhandle As Integer = GrVwMain.FocusedRowHandle
        If Not GrVwMain.IsDataRow(lirowhandle) Then Exit Sub
        WaitForm.Instance.DisplayWaitForm = True
        Dim ldclientname As String = (GrVwMain.GetRowCellValue(lirowhandle, "ekyc_client_name")).ToString.Trim
        LoEkycentry = New frmEKYCVerification()
        LoEkycentry.MdiParent = MainMenu
        ' The " :: " suffix is the marker Save_Documents uses to find and close these verification
        ' forms.
        LoEkycentry.Text = ldclientname & " :: "
        LoEkycentry.Show()
        WaitForm.Instance.DisplayWaitForm = False

    End Sub

    ''' <summary>
    ''' Ticking the box disables the date range. Unticking it enables both pickers and resets them
    ''' to today, so a range chosen earlier is lost.
    ''' </summary>
    Private Sub chkEditEntireDt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEditEntireDt.CheckedChanged

        If chkEditEntireDt.Checked = True Then
            DtpFromDate.Enabled = False
            DtpToDate.Enabled = False
        Else
            DtpFromDate.Enabled = True
            DtpToDate.Enabled = True
            DtpFromDate.DateTime = Date.Now.Date
            DtpToDate.DateTime = Date.Now.Date
        End If
    End Sub




#End Region

#Region "Bar Menu Click"

    Private Sub BarManagerRptAll_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerRptAll.ItemClick
        ' Toolbar items are told apart by image index: 0 loads the grid, 1 runs the close routine,
        ' and any other index does nothing.
        Select Case e.Item.ImageIndex
            Case 0

                View_EntryData()
            Case 1

                Save_Documents()
        End Select


    End Sub
    ''' <summary>
    ''' Asks for confirmation, then re-enables the two MainMenu eKYC items, closes this form, and
    ''' closes every child form of MainMenu that is a verification form with a title ending in " ::
    ''' ". Answering No leaves everything open.
    ''' </summary>
    Private Sub Save_Documents()
        Try

            If MessageBox.Show("Do you want to close " & Me.Text & "?", "ZENSATRO", MessageBoxButtons.YesNo) = DialogResult.Yes Then

                mbcreateclicked = True
                MainMenu.mnuEkycView.Enabled = True
                MainMenu.mnuEkyc.Enabled = True
                System.GC.Collect()
                System.GC.SuppressFinalize(Me)
                MyBase.Dispose(True)
                MyBase.Close()

                'Dispose the Opened EKYC NEW.CS Form
                For Each childform As Form In MainMenu.MdiChildren
                    ' Both the type and the title suffix must match, so verification forms opened
                    ' some other way without the suffix stay open.
                    If TypeOf childform Is frmEKYCVerification AndAlso childform.Text.EndsWith(" :: ") Then
                        System.GC.Collect()
                        System.GC.SuppressFinalize(Me)
                        MyBase.Dispose(True)
                        childform.Close()
                    End If
                Next
            End If
        Catch ex As Exception
            HandleError(ex, Me)

        End Try
    End Sub
#End Region

#Region "Controls"
    ''' <summary>
    ''' Takes a packed column spec from the shortcut menu and splits it into five parts: field name,
    ''' caption, width, summary and type. It adds or reuses the grid column, fetches any stored
    ''' expression, opens the expression editor, saves the result through a stored procedure, and
    ''' stores the layout. Returned strings use their first two characters as a status code and the
    ''' rest as the message.
    ''' </summary>
    Private Sub moShortCutMenu_NewcolumnName(ByVal lcnewcolumn As String) Handles moShortCutMenu.NewcolumnName
        Dim lcfieldname As String = ""
        Dim lccaption As String = ""
        Dim liwidth As Integer
        Dim lcsummary As String = ""
        Dim lctype As String = ""
        Dim lcquerystring As String = ""
        Try
            If lcnewcolumn.ToString.Trim <> "" Then
                Dim larrcolumn() As String = Split(lcnewcolumn, "", -1, CompareMethod.Text)
                lcfieldname = larrcolumn(0).Trim
                lccaption = larrcolumn(1).Trim
                ' A width that is not numeric, or fewer than five parts, throws here and goes to
                ' HandleError, so no column is added.
                liwidth = CInt(larrcolumn(2).Trim)
                lcsummary = larrcolumn(3).Trim
                lctype = larrcolumn(4).Trim
                ' ColumnByFieldName gives Nothing for an unknown field, so the TypeOf test fails
                ' and the field is added; an existing column with that field name is reused.
                If Not TypeOf GrVwMain.Columns.ColumnByFieldName(lcfieldname) Is DevExpress.XtraGrid.Columns.GridColumn Then
                    Dim locolumn As DevExpress.XtraGrid.Columns.GridColumn = GrVwMain.Columns.AddField(lcfieldname)
                End If
                ' A high visible index places the new column after the nine fixed visible columns.
                GrVwMain.Columns(lcfieldname).VisibleIndex = 50
                Select Case lctype
                    Case ""
                        GrVwMain.Columns(lcfieldname).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        GrVwMain.Columns(lcfieldname).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        GrVwMain.Columns(lcfieldname).DisplayFormat.FormatString = ""
                    Case ""
                        GrVwMain.Columns(lcfieldname).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        GrVwMain.Columns(lcfieldname).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        GrVwMain.Columns(lcfieldname).DisplayFormat.FormatString = ""
                    Case ""
                        GrVwMain.Columns(lcfieldname).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                    Case ""
                        GrVwMain.Columns(lcfieldname).UnboundType = DevExpress.Data.UnboundColumnType.String
                End Select
                GrVwMain.Columns(lcfieldname).Caption = lccaption
                GrVwMain.Columns(lcfieldname).Width = liwidth
                GrVwMain.Columns(lcfieldname).Name = lcfieldname
                If lcsummary = "" Then
                    If lctype = "" Or lctype = "" Then
                        GrVwMain.Columns(lcfieldname).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        If lctype = "" Then
                            GrVwMain.Columns(lcfieldname).SummaryItem.DisplayFormat = ""
                        Else
                            GrVwMain.Columns(lcfieldname).SummaryItem.DisplayFormat = ""
                        End If
                    End If
                End If
                lcquerystring = ""
                lcquerystring += ""
                lcquerystring += ""
                lcquerystring += ""
                lcquerystring += ""
                lcquerystring = lcquerystring & "" & lcfieldname.ToUpper() & ""
                lcquerystring += ""
                lcquerystring = lcquerystring & "" & Appserver.ToUpper() & ""
                If Currentoperationmode = "ORG" Then
                    ' Rnd returns a value from 0 up to but not including 1. It overwrites the
                    ' global random key and is appended after a quote. The whole text is then
                    ' encrypted, with trace log entries written before and after encryption.
                    Currentrandomkey = Rnd()
                    lcquerystring = lcquerystring & "'" & Currentrandomkey
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Trace, "frmEKYCView-leldfirmname_HandleCreated-Before Encryption------------------" & lcquerystring)
                    lcquerystring = CCMService.Common.CommonCryptoEngine.EncryptSql(lcquerystring, "SELECTQUERY")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Trace, "frmEKYCView-leldfirmname_HandleCreated-Before Encryption-leldfirmname_HandleCreated_LOG--------------------" & lcquerystring)
                End If
                Dim lcconnection_str As String = String.Empty
                Dim ldtexpression As DataTable = CCEngine.GetSqlDataTable(lcquerystring, Appserver, Currentfirmcode, Currentuserdb(0), lcconnection_str, Currentoperationmode)
                ' The status is read from lcconnection_str after the call. If it is shorter than
                ' two characters, Substring throws and HandleError takes over.
                If lcconnection_str.Substring(0, 2) <> "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcconnection_str.Substring(2), "" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' Preloads the stored expression, if one exists, so the editor opens with it.
                If ldtexpression.Rows.Count > 0 Then GrVwMain.Columns(lcfieldname).UnboundExpression = ldtexpression.Rows(0)("")
                GrVwMain.ShowUnboundExpressionEditor(GrVwMain.Columns(lcfieldname))
                Dim larrparams As New ArrayList
                ' Reads back whatever expression the column holds after the editor, which is the
                ' value saved below.
                Dim lcexpression As String = GrVwMain.Columns(lcfieldname).UnboundExpression
                If lcexpression.Trim = Nothing Then lcexpression = ""
                ' The procedure takes these eleven parameters by position, so their order must
                ' stay exactly as added.
                larrparams.Add("")
                larrparams.Add("")
                larrparams.Add("")
                larrparams.Add("" & Appserver.ToUpper())
                larrparams.Add("" & lcfieldname.ToUpper())
                larrparams.Add("" & GrVwMain.Columns(lcfieldname).Caption)
                larrparams.Add("" & lcexpression)
                larrparams.Add("" & lctype)
                larrparams.Add("" & moShortCutMenu.LayoutName)
                larrparams.Add("" & GrVwMain.Columns(lcfieldname).Width)
                ' The last parameter comes from the fetched row, or is empty when the expression
                ' query returned no rows.
                larrparams.Add(If(ldtexpression.Rows.Count > 0, "" & ldtexpression.Rows(0)(""), ""))
                Dim lcresult As String = CCEngine.ExecuteProcedure("", larrparams, Appserver, Currentfirmcode, Currentuserdb(0), 1)
                If lcresult.Substring(0, 2) <> "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcresult.Substring(2), "" & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                ' The success message is shown too. The layout is then written to an XML file
                ' named after the form title without " :: ", and recorded under report id 7 with
                ' the layout name and default flag.
                DevExpress.XtraEditors.XtraMessageBox.Show(lcresult.Substring(2), "" & Me.Text, MessageBoxButtons.OK)
                GrVwMain.SaveLayoutToXml(XmlLayoutLocation & "\" & Me.Text.Replace(" :: ", "").Trim() & ".xml", DevExpress.Utils.OptionsLayoutBase.FullLayout)
                CCEngine.SaveLayoutDetails(7, Me.Text & "", moShortCutMenu.LayoutName, moShortCutMenu.IsDefaultLayout)
            End If
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' A row popup passes the MDI parent and the clicked row's first-column value to the shortcut
    ''' menu. A header or column-button popup saves the current layout to XML first, then replaces
    ''' the grid's menu with the shortcut menu's layout menu, set up for report 7 and the same XML
    ''' file name.
    ''' </summary>
    Private Sub GrVwMain_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles GrVwMain.PopupMenuShowing

        Dim lccaptiontext As String = ""
        lccaptiontext = Me.Text.Replace(" :: ", "").Trim() & ".xml"
        Try
            If GrVwMain.Columns.Count > 0 Then
                If (e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row) Then

                    moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                    ' Uses the clicked row's handle from the hit info, which need not be the
                    ' focused row.
                    moShortCutMenu.pcClientCodeProperty = GrVwMain.GetRowCellValue(e.HitInfo.RowHandle, GrVwMain.Columns(0).FieldName)

                End If
            End If
            ' Saving before building the menu means the menu's layout actions start from the grid
            ' as it looks right now.
            If e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.Column Or e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.ColumnButton Then
                GrVwMain.SaveLayoutToXml(XmlLayoutLocation & "\" & lccaptiontext.Replace(" :: ", ""), DevExpress.Utils.OptionsLayoutBase.FullLayout)
                moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                moShortCutMenu.pnReportId = 7
                moShortCutMenu.pcXmlFileName = lccaptiontext
                moShortCutMenu.pcReportName = Me.Text

                moShortCutMenu.pccurrentgrid = GrVwMain
                e.Menu = moShortCutMenu.fnCreateLayoutMenu(GrVwMain, e.Menu)

            End If
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub
#End Region

#Region "Properties"

    ''' <summary>
    ''' One repository item shared by the view_report column and set up again on each successful
    ''' load in View_EntryData.
    ''' </summary>
    Friend WithEvents loRepositoryItemButtonEdit As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Public mncommonclientnumber As Integer
    ''' <summary>
    ''' Supplies the pending-count query text that getpendingcount runs.
    ''' </summary>
    Dim lo_cliKycDetail As New TORVEDOR.clsEkycdetails

    ''' <summary>
    ''' Declared WithEvents so its NewcolumnName event reaches moShortCutMenu_NewcolumnName.
    ''' </summary>
    Private WithEvents moShortCutMenu As New clsShortCutMenu

#End Region

#Region "ComboBox"
    ''' <summary>
    ''' Runs when the lookup's window is created. The DataSource check binds the entity list only
    ''' once, even if the handle is created again. In ORG mode the query text gets a quote and a
    ''' random key appended and is encrypted before it is sent.
    ''' </summary>
    Private Sub leldfirmname_HandleCreated(ByVal Sender As Object, ByVal e As EventArgs) Handles leldfirmname.HandleCreated
        'bind the root client data
        Dim lcquerystring As String = ""
        Dim loconnection_str As String = String.Empty
        Try
            With Me.leldfirmname
                If .Properties.DataSource Is Nothing Then
                    lcquerystring = "Select acmaca_aggr_code aggr_code,acmaca_short_name short_name from  "
                    lcquerystring += "acmaca_aggrdtls "
                    If Currentoperationmode = "ORG" Then
                        Currentrandomkey = Rnd()
                        lcquerystring = lcquerystring & "'" & Currentrandomkey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Trace, "frmEKYCView-leldfirmname_HandleCreated-Before Encryption------------------" & lcquerystring)
                        lcquerystring = CCMService.Common.CommonCryptoEngine.EncryptSql(lcquerystring, "SELECTQUERY")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Trace, "frmEKYCView-leldfirmname_HandleCreated-Before Encryption-leldfirmname_HandleCreated_LOG--------------------" & lcquerystring)
                    End If

                    ' The lookup is bound to the table's default view. AutoComplete with the
                    ' drop-down set to Never completes typed text without opening the list on its
                    ' own.
                    .Properties.DataSource = CCEngine.GetSqlDataTable(lcquerystring, Appserver, Currentfirmcode, Currentuserdb(0), loconnection_str, Currentoperationmode).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SHORT_NAME", 20, "Entity"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AGGR_CODE", 10, "AGGR_CODE"))
                    .Properties.DisplayMember = "SHORT_NAME"
                    ' AGGR_CODE is the value member, so EditValue holds the code that
                    ' View_EntryData passes to getEkycloginDetails, while users see SHORT_NAME.
                    .Properties.ValueMember = "AGGR_CODE"
                    .Properties.Columns("AGGR_CODE").Visible = False
                    ' Preselects the first entity, so View_EntryData's "select an entity" check
                    ' passes unless the list came back empty.
                    .ItemIndex = 0

                End If
            End With
        Catch exp As Exception
            HandleError(exp, Nothing)
        End Try
    End Sub
#End Region
End Class
