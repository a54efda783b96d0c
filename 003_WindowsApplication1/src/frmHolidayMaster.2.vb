' Toolbar event handlers for a holiday master form, taking a record through add, browse, edit,
' duplicate, print, save-confirm and exit steps. The mode in nHolidayindex (1, 2 or 3) picks the
' translated list of mandatory controls checked before add, duplicate and edit, and the query and
' caption used for browsing. cFormStatus holds the current mode as translated text, set by add and
' duplicate and checked by the save-confirm handler. The form cancels every close attempt until
' the exit handler sets canClose, so that handler is the only way this code lets the form close.
' Option Compare Text makes every string comparison here case-insensitive, including the Tag and
' cFormStatus checks.
Option Compare Text

Partial Class frmHolidayMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private ctoolbarobj As LDToolBar
    ''' <summary>
    ''' Edit proceeds only when this table has at least one row; exit sets it to Nothing.
    ''' </summary>
    Private cdtHoliDayDetails As DataTable
    Private cComfunctions As LDcommonFunctions
    ''' <summary>
    ''' Starts False, so FormClosing cancels every close until the exit handler sets it True.
    ''' </summary>
    Private canClose As Boolean
    ''' <summary>
    ''' Holds a translated mode string; add sets the value that save-confirm treats as add mode, and
    ''' duplicate sets another before calling formsave.
    ''' </summary>
    Private cFormStatus As String
    ''' <summary>
    ''' Supplies the browse query through getHolidaymaster, with nHolidayindex as the mode argument.
    ''' </summary>
    Private cMasterother As TORVEDOR.clsMasterother
    ''' <summary>
    ''' These private events are handled by the matching handlers in this class.
    ''' </summary>
    Private Event nconcancelClick As nconcancelClickEventHandler
    Private Event nconprintClick As nconprintClickEventHandler
    Private Event nconsaveClick As nconsaveClickEventHandler


    ''' <summary>
    ''' Any close, including the window's close button, is cancelled while canClose is False.
    ''' </summary>
    Private Sub frmHolidayMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If canClose = False Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Returns the main-menu entry for this form, which the exit handler re-enables.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuLDHolidayMaster
        End Get
    End Property

    ''' <summary>
    ''' Validates the mode's mandatory controls, then resets the form for a new entry: controls
    ''' cleared and enabled, status set to add mode, toolbar switched, navigator and grid cleared.
    ''' Dates default to today, and financial year and operator come from globals as read-only
    ''' fields.
    ''' </summary>
    Private Sub frmHolidayMaster_nconAddClick() Handles Me.nconAddClick
        Dim cMandatoryField As String
        Dim cRestrictField As String
        Try
            ' A mode outside 1 to 3 skips validation and goes straight to the reset.
            If Me.nHolidayindex = 1 Then
                cMandatoryField = LD_LanguageTranslation(4971664)
                cRestrictField = ""
                If Not LD_CheckAllMandatoryControls(cMandatoryField, cRestrictField) Then
                    Exit Sub
                End If
            ElseIf Me.nHolidayindex = 2 Then
                cMandatoryField = LD_LanguageTranslation(4971701)
                cRestrictField = ""
                If Not LD_CheckAllMandatoryControls(cMandatoryField, cRestrictField) Then
                    Exit Sub
                End If
            ElseIf Me.nHolidayindex = 3 Then
                cMandatoryField = LD_LanguageTranslation(4971742)
                cRestrictField = ""
                If Not LD_CheckAllMandatoryControls(cMandatoryField, cRestrictField) Then
                    Exit Sub
                End If
            End If

            cComfunctions.LD_ClearControls(Me)
            cComfunctions.LD_EnableChange(Me, True)
            cFormStatus = LD_LanguageTranslation(135876)
            ctoolbarobj.LD_EnableDisableToolBar(Me.brMainMenu, LD_LanguageTranslation(1884))
            Dim mnuitems As Object
            For Each mnuitems In Me.brMainMenu.Items
                ' Or evaluates both Tag comparisons; any item whose Tag matches either translated
                ' string, ignoring case, is disabled while adding.
                If mnuitems.Tag = LD_LanguageTranslation(71298) Or mnuitems.Tag = LD_LanguageTranslation(71289) Then
                    mnuitems.Enabled = False
                End If
            Next

            grConFirmDetail.DataSource = Nothing
            dnFillDisplay.Enabled = False
            ccboFirmnumber.Visible = True

            ' Today has no time part, so after formatting and converting back both pickers hold
            ' today's date at midnight.
            ddpHolidayDate.DateTime = Format(Today, LD_LanguageTranslation(1238486))
            ddplastmodified.DateTime = Format(Today, LD_LanguageTranslation(1238486))

            ddplastmodified.Enabled = False
            ctxtfinyear.Text = GD_FinancialYear
            ctxtOperator.Text = GD_OperatorType
            ctxtOperator.Enabled = False
            ctxtfinyear.Enabled = False
            ccboFirmnumber.Focus()

        Catch ex As Exception
            LD_ErrorSet(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the common browse dialog with the query and caption for the current mode, then loads
    ''' the chosen record into the form and moves the navigator to the position the dialog reports.
    ''' </summary>
    Private Sub frmHolidayMaster_nconcancelClick() Handles Me.nconcancelClick
        Dim frmBrowse As FrmCommonBrowse
        Dim cSql As String
        Try
            frmBrowse = New FrmCommonBrowse
            If nHolidayindex = 1 Then
                cSql = cMasterother.getHolidaymaster(GD_CompanySelectedRow, 1, "", "", GD_FinYearCode)
                frmBrowse.pcBrowseInputString = LD_LanguageTranslation(4971783)
            ElseIf nHolidayindex = 2 Then
                cSql = cMasterother.getHolidaymaster(GD_CompanySelectedRow, 2, "", "", GD_FinYearCode)
                frmBrowse.pcBrowseInputString = LD_LanguageTranslation(4971832)
            ElseIf nHolidayindex = 3 Then
                cSql = cMasterother.getHolidaymaster(GD_CompanySelectedRow, 3, "", "", GD_FinYearCode)
                frmBrowse.pcBrowseInputString = LD_LanguageTranslation(4971869)
            End If

            With frmBrowse
                .pcBrowFormCap = Me.Text
                .Width = 400
                .grvwBrowse.OptionsView.ColumnAutoWidth = False
                .pcBrowQuery = cSql
                .grvwBrowse.OptionsView.ShowAutoFilterRow = True
                .StartPosition = FormStartPosition.Manual
                .Location = New Point(200, 200)
                .mbmultivalue = True
                ' The dialog result is not checked; an empty return string is what signals that
                ' nothing was picked.
                Dim dgs As DialogResult = .ShowDialog(Me)
                If .pcBrowRetString = String.Empty Then
                    Exit Sub
                End If
                ' The returned string is split on a translated separator, and its first two parts
                ' are passed to LD_SetDisplay.
                Dim cRetvalues() = Split(frmBrowse.pcBrowRetString, LD_LanguageTranslation(4386), , vbTextCompare)
                If cRetvalues.Count > 0 Then
                    LD_SetDisplay(cRetvalues(0), cRetvalues(1))
                End If
                ' Runs after LD_SetDisplay, so the navigator is positioned once the display has
                ' been filled.
                dnFillDisplay.Position = .pnNetPosition
            End With

        Catch ex As Exception
            LD_ErrorSet(ex, Me)
        Finally
            ' Finally disposes the dialog on every path, including the early Exit Sub when nothing
            ' was picked.
            If frmBrowse IsNot Nothing Then
                frmBrowse.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' After mandatory validation, saves a copy of the current record only when a holiday date is
    ''' present and the user answers Yes; a blank date only shows a message.
    ''' </summary>
    Private Sub frmHolidayMaster_nconduplicateClick() Handles Me.nconduplicateClick
        Try
            Dim cMandatoryfield As String
            Dim cRestrictfield As String

            If nHolidayindex = 1 Then
                cMandatoryfield = LD_LanguageTranslation(4971906)
                cRestrictfield = ""
                If Not LD_CheckAllMandatoryControls(cMandatoryfield, cRestrictfield) Then
                    Exit Sub
                End If
            ElseIf nHolidayindex = 2 Then
                cMandatoryfield = LD_LanguageTranslation(4971943)
                cRestrictfield = ""
                If Not LD_CheckAllMandatoryControls(cMandatoryfield, cRestrictfield) Then
                    Exit Sub
                End If
            ElseIf nHolidayindex = 3 Then
                cMandatoryfield = LD_LanguageTranslation(4971984)
                cRestrictfield = ""
                If Not LD_CheckAllMandatoryControls(cMandatoryfield, cRestrictfield) Then
                    Exit Sub
                End If
            End If

            If ddpHolidayDate.Text.Trim() <> "" Then
                If DevExpress.XtraEditors.XtraMessageBox.Show(LD_LanguageTranslation(1895483), LD_LanguageTranslation(1127371) & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ' Sets the status to the translated value that formsave is called under for
                    ' duplication.
                    cFormStatus = LD_LanguageTranslation(68899)
                    formsave()
                End If
            Else
                Dim DrX As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(LD_LanguageTranslation(1895526), LD_LanguageTranslation(1127371) & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            LD_ErrorSet(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Switches an existing record into edit mode once the mandatory controls pass and at least one
    ''' holiday row is loaded; otherwise a message is shown and nothing changes.
    ''' </summary>
    Private Sub frmHolidayMaster_nconEditClick() Handles Me.nconEditClick
        Dim cMandatoryField As String
        Dim cRestrictField As String
        Try
            If nHolidayindex = 1 Then
                cMandatoryField = LD_LanguageTranslation(4972025)
                cRestrictField = ""
                If Not LD_CheckAllMandatoryControls(cMandatoryField, cRestrictField) Then
                    Exit Sub
                End If
            ElseIf nHolidayindex = 2 Then
                cMandatoryField = LD_LanguageTranslation(4972064)
                cRestrictField = ""
                If Not LD_CheckAllMandatoryControls(cMandatoryField, cRestrictField) Then
                    Exit Sub
                End If
            ElseIf nHolidayindex = 3 Then
                cMandatoryField = LD_LanguageTranslation(4972107)
                cRestrictField = ""
                If Not LD_CheckAllMandatoryControls(cMandatoryField, cRestrictField) Then
                    Exit Sub
                End If
            End If

            If cdtHoliDayDetails.Rows.Count > 0 Then
                cFormStatus = LD_LanguageTranslation(149407)
                cComfunctions.LD_EnableChange(Me, True)
                ' The holiday date stays locked during edit, while other fields are enabled by
                ' LD_EnableChange.
                ddpHolidayDate.Enabled = False
                ctoolbarobj.LD_EnableDisableToolBar(Me.brMainMenu, LD_LanguageTranslation(71262))
                Dim mnuitems As Object
                For Each mnuitems In Me.brMainMenu.Items
                    If mnuitems.Tag = LD_LanguageTranslation(71298) Or mnuitems.Tag = LD_LanguageTranslation(71289) Then
                        mnuitems.Enabled = False
                    End If
                Next
                dnFillDisplay.Enabled = False
                ddplastmodified.Enabled = False
                ' Only in mode 1 does the firm number stay editable.
                If Not nHolidayindex = 1 Then
                    ccboFirmnumber.Enabled = False
                End If
                ctxtfinyear.Enabled = False
                ctxtDescription.Focus()
            Else
                Dim DrX As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(LD_LanguageTranslation(4972150), LD_LanguageTranslation(1391350) & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            LD_ErrorSet(ex, Me)
        End Try
    End Sub

    Private Sub frmHolidayMaster_nconprintClick() Handles Me.nconprintClick
        Try
            ' Print preview of the holiday grid, with errors routed to LD_ErrorSet.
            LD_GridPrintPreview(grvwHoliday, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            LD_ErrorSet(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' On a Yes answer, releases the form's helpers, re-enables seven main-menu entries, closes the
    ''' shared company connection and closes the form.
    ''' </summary>
    Private Sub frmHolidayMaster_nconExitClick() Handles Me.nconExitClick
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show(LD_LanguageTranslation(1800114), LD_LanguageTranslation(1127371) & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' Must be set before MyBase.Close, otherwise FormClosing would cancel the close.
                canClose = True
                cComfunctions = Nothing
                ctoolbarobj = Nothing
                cdtHoliDayDetails = Nothing
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuLDHolidayMaster.Enabled = True
                    .mnuCDSLHolidayMaster.Enabled = True
                    .mnuNSDLHolidayMaster.Enabled = True
                End With
                GC.Collect()
                GC.SuppressFinalize(Me)
                Me.Dispose(True)
                GD_CompanySelectedRow.gcConn.Close()
                MyBase.Close()
            End If
        Catch ex As Exception
            LD_ErrorSet(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' In add mode, requires a firm number and a holiday date before asking to save; then Yes
    ''' saves, No leaves the form as it is, and Cancel calls formcancel.
    ''' </summary>
    Private Sub frmHolidayMaster_nconSaveConfirmClick() Handles Me.nconSaveConfirmClick
        Try
            ' Edit mode skips these checks and goes straight to the save prompt.
            If cFormStatus = LD_LanguageTranslation(135876) Then
                ccboFirmnumber.Focus()
                If ccboFirmnumber.Text = String.Empty Then
                    Dim DrX As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(LD_LanguageTranslation(4972199), LD_LanguageTranslation(1127371) & Me.Text, MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub
                End If
                If ddpHolidayDate.Text.ToString.Trim = "" Then
                    Dim DrY As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(LD_LanguageTranslation(4972258), LD_LanguageTranslation(1127371) & Me.Text, MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub
                End If
            End If
            Dim cAnswer As String = DevExpress.XtraEditors.XtraMessageBox.Show(LD_LanguageTranslation(1896365), LD_LanguageTranslation(1127371) & Me.Text, MessageBoxButtons.YesNoCancel)
            ' cAnswer holds the DialogResult converted to text, and VB converts it back for these
            ' numeric checks: 6 is Yes, 7 is No and 2 is Cancel, so a Yes becomes "6" and calls
            ' formsave.
            If cAnswer = 6 Then
                formsave()
            ElseIf cAnswer = 7 Then
                Exit Sub
            ElseIf cAnswer = 2 Then
                formcancel()
            End If
        Catch ex As Exception
            LD_ErrorSet(ex, Me)
        End Try
    End Sub

#Region "Toolbar Click"

#End Region

End Class
