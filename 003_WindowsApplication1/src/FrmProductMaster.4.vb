' A product master maintenance form that shows product rows from gtblFillProductMaster in a
' read-only grid and shows the chosen row in detail controls through ProductDisplay. The data
' navigator and the grid focus are kept on the same row. Toolbar events open a preview report
' built from a fresh query, or a search dialog whose returned key picks the record to show. The
' Leave handlers validate fields only while gcFunctionToCall is "insert" or "modify", and they are
' skipped when gbNoEventForcontrol is set. Option Compare Text makes the string comparisons and
' the Select Case here case-insensitive.
Option Compare Text

Partial Public Class FrmProductMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim lobjLDToolBar As LDToolBar

    ''' <summary>
    ''' Column 0 of each row is passed to ProductDisplay as the record key, and the navigator
    ''' position indexes rows of this table directly.
    ''' </summary>
    Dim gtblFillProductMaster As DataTable
    Dim gtblReportTable As DataTable
    Dim lobjLDcommonFunctions As LDcommonFunctions
    ''' <summary>
    ''' Mode string; "insert" or "modify" turns on field validation and stops grid clicks and focus
    ''' changes from redisplaying records.
    ''' </summary>
    Dim gcFunctionToCall As String
    ''' <summary>
    ''' When True, every Leave handler exits before validating.
    ''' </summary>
    Dim gbNoEventForcontrol As Boolean

    Private lomObj As TORVEDOR.clsMasterother

    'Show all records in a report window
    Private Sub PrintProductMaster() Handles Me.ReportRequested
        Dim cSQLSTR As String
        Dim lcErrorMsg As String = ""

        ' The query is built with an empty third argument, where the search passes "Product Code"
        ' and ProductCodeExist passes a code.
        cSQLSTR = lomObj.getProductMaster(glngSolutionId, 1, "", glngCompId)

        gtblReportTable = LDLib.csFill(cSQLSTR, lgstrConstr, gnCommandTimeout, gcDataProvider(0), lcErrorMsg, glngCompId)
        Dim ldrptProductMaster As New RptProductMaster
        ldrptProductMaster.DataSource = gtblReportTable

        With ldrptProductMaster
            ' Each data member must match a column caption returned by the report query.
            .ctxtProductCode.DataBindings.Add("Text", gtblReportTable, "Product Code")
            .ctxtProductName.DataBindings.Add("Text", gtblReportTable, "Product Name")
            .ctxtStartDate.DataBindings.Add("Text", gtblReportTable, "Start Date")
            .ctxtEndDate.DataBindings.Add("Text", gtblReportTable, "End Date")
            .ctxtApprovedBy.DataBindings.Add("Text", gtblReportTable, "Approved By")
            .ctxtRemarks.DataBindings.Add("Text", gtblReportTable, "Remarks")
            .ShowPreviewMarginLines = False
            .ShowPreview()
        End With

    End Sub

    'To search
    Private Sub SearchProductMaster() Handles Me.ToolbarSearchClicked
        Dim frmSearch As New frmCommonSearch
        Dim lcSelCols As String

        'Store in the SQL string for the searching
        lcSelCols = lomObj.getProductMaster(glngSolutionId, 1, "Product Code", glngCompId)

        gcSearchString = ""

        With frmSearch
            .pcColWidth = "1,1,1,1"
            .pcSearchFormCap = "Product Master"
            .Height = 348
            .SearchSQL = lcSelCols
            ' The captions in SearchFiledsList and the names in GridColumnNames are given in the
            ' same order, five of each.
            .SearchFiledsList = "Product Code, Product Name, Start Date" _
                    & ", " & "End Date, Approved By"
            .GridColumnNames = "PRODUCTCODE,PRODUCTNAME,STARTDATE" _
                    & "," & "ENDDATE,APPROVEDBY"
            .ShowDialog(Me)
        End With

        ' The returned string is split on gcDataDiv, and the first piece is taken as the product
        ' code.
        Dim tcRetVal As String() = Split(frmSearch.pcSearchRetString, gcDataDiv)
        'Set the key (which is the first piece)

        ProductDisplay(tcRetVal(0))

        ' A position of 0 means the row is located by key; LD_FindGrid returns Int32.MinValue when
        ' the code is not in the grid, and focus then stays where it was. Any other position moves
        ' the navigator and the grid focus directly.
        If frmSearch.pnNetPosition = 0 Then
            Dim i As Integer = LD_FindGrid(grVwProduct, "Product Code", tcRetVal(0))
            If i <> Int32.MinValue Then grVwProduct.FocusedRowHandle = i
        Else
            DNFillDisplay.Position = frmSearch.pnNetPosition
            grVwProduct.FocusedRowHandle = frmSearch.pnNetPosition

        End If

    End Sub

    ''' <summary>
    ''' Works out the target row from the navigator button and shows it only if the index is in
    ''' range.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        Try
            Dim lnPosition As Integer
            lnPosition = DNFillDisplay.Position

            ' Compares the button type's name as text, so the comparison is case-insensitive under
            ' Option Compare Text.
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lnPosition = 0
                Case "Last"
                    lnPosition = gtblFillProductMaster.Rows.Count - 1
                Case "Next"
                    lnPosition = lnPosition + 1
                Case "Prev"
                    lnPosition = lnPosition - 1
            End Select

            ' Out-of-range moves are ignored; with 10 rows at position 9, "Next" gives 10, which
            ' fails the test, so the display stays on the last row.
            If lnPosition >= 0 And lnPosition < gtblFillProductMaster.Rows.Count Then
                ProductDisplay(gtblFillProductMaster.Rows(lnPosition).Item(0).ToString)
                ' GetRowHandle turns the data-source index into the grid's row handle, so the
                ' right row is focused even when the grid is sorted.
                grVwProduct.FocusedRowHandle = grVwProduct.GetRowHandle(lnPosition)
            End If
            ' The navigate action is audited on every button click, even when the position did not
            ' change.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, ParamsAudit.Instance.Audit("mnuproductmast", lomObj.mcClassName, ""))

        Catch ex As Exception
            LD_reportError(ex, Me)
        End Try
    End Sub

    Private Sub ctxtProductName_Leave(sender As Object, e As EventArgs) Handles ctxtProductName.Leave
        ' The text box value is verified while INSERT or MODIFY 
        If gbNoEventForcontrol = True Then
            Exit Sub
        End If

        ' Under Option Compare Text, "Modify" or "INSERT" also match.
        If gcFunctionToCall = ("modify") Or gcFunctionToCall = ("insert") Then
            If ctxtProductName.Text.Trim = ("") Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Product Name  cannot be empty", "Action not completed" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtProductName.Focus()
            ElseIf IsNumeric(ctxtProductName.Text.Trim.Substring(0, 1)) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Product Name can not start with Number", "Action not completed" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtProductName.Focus()
            ElseIf LD_Validate_XSS(ctxtProductName.Text) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Product Name can not have XSS injection string", "Action not completed" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtProductName.Focus()
            End If
        End If
    End Sub

    Private Sub dtxtStartDate_Leave(sender As Object, e As EventArgs) Handles dtxtStartDate.Leave
        'The date edit value is verified while INSERT or MODIFY
        If gbNoEventForcontrol = True Then
            Exit Sub
        End If
        If gcFunctionToCall = ("modify") Or gcFunctionToCall = ("insert") Then
            If dtxtStartDate.Text.Trim = ("") Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Validate date", "Action not completed" & Text, MessageBoxButtons.OK)
                dtxtStartDate.Focus()
            End If
        End If
    End Sub

    Private Sub dtxtEndDate_Leave(sender As Object, e As EventArgs) Handles dtxtEndDate.Leave
        'The date edit value is verified while INSERT or MODIFY
        If gbNoEventForcontrol = True Then
            Exit Sub
        End If

        If gcFunctionToCall = ("modify") Or gcFunctionToCall = ("insert") Then
            If dtxtEndDate.Text.Trim = ("") Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Validate date", "Action not completed" & Text, MessageBoxButtons.OK)
                dtxtEndDate.Focus()
            Else
                ' The comparison runs only when a start date is present. The test is a strict
                ' less-than, so an end date equal to the start date passes and one a day earlier
                ' is rejected.
                If dtxtStartDate.Text.Trim <> ("") AndAlso CDate(dtxtEndDate.Text) < CDate(dtxtStartDate.Text) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Product End date  cannot be earlier than the Start date", "Action not completed" & Text, MessageBoxButtons.OK)
                    dtxtEndDate.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub ctxtProductcode_Leave(sender As Object, e As EventArgs) Handles ctxtProductcode.Leave
        ' The text box value is verified while INSERT or MODIFY 
        If gbNoEventForcontrol = True Then
            Exit Sub
        End If
        ' The code is checked only in insert mode; in modify mode leaving this box does nothing.
        If gcFunctionToCall = ("insert") Then
            If ctxtProductcode.Text.ToString.Trim = ("") Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Product Code  can not blank", "Action not completed" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtProductcode.Focus()
            ElseIf LD_Validate_XSS(ctxtProductcode.Text) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Product code can not have XSS injection string", "Action not completed" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtProductcode.Focus()
            Else
                ' A False result covers both an existing code and a failed query; ProductCodeExist
                ' has already shown its message, and focus returns here.
                If Not ProductCodeExist(ctxtProductcode.Text) Then
                    ctxtProductcode.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the lookup succeeds and finds no row with this code; otherwise it
    ''' shows an error and returns False.
    ''' </summary>
    Public Function ProductCodeExist(cProductCode As String) As Boolean
        Dim lcSQL As String
        Dim ltblFillProductMaster As DataTable
        Dim lcErrorMsg As String = ""

        ' Passes Nothing where the other queries in this form pass glngCompId.
        lcSQL = lomObj.getProductMaster(glngSolutionId, 1, cProductCode.Trim, Nothing)
        ltblFillProductMaster = LDLib.csFill(lcSQL, lgstrConstr, gnCommandTimeout, gcDataProvider(0), lcErrorMsg, Nothing)
        ' OrElse keeps Rows from being read on a Nothing table; a failure is reported with the
        ' provider's error text.
        If lcErrorMsg <> "" OrElse ltblFillProductMaster Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show(lcErrorMsg, "Action not completed" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        If ltblFillProductMaster.Rows.Count > 0 Then
            'Product code already exist
            DevExpress.XtraEditors.XtraMessageBox.Show("Product  already exists", "Action not completed" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtProductcode.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Binds the grid only when the table has rows; an empty or Nothing table leaves any earlier
    ''' DataSource in place.
    ''' </summary>
    Private Sub LoadProductMasterGrid()
        If Not (gtblFillProductMaster Is Nothing) Then
            If gtblFillProductMaster.Rows.Count > 0 Then
                ' Binding to DefaultView means sorting in the grid does not reorder the table, so
                ' the handlers below use data-source indexes, not row handles, to read it.
                grConProduct.DataSource = gtblFillProductMaster.DefaultView
                grVwProduct.OptionsBehavior.Editable = False
                LD_Setgridcolorstyle(grVwProduct)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Asks before opening the file with the shell "Open" verb; a failure to launch is shown as a
    ''' message instead of being passed to LD_reportError.
    ''' </summary>
    Private Sub RunReportProductMaster(ByVal pcReportPath As String)
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to view the document ?", "Information to user", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Try

                    ' Disposing the Process object releases only its handle; the launched viewer
                    ' keeps running.
                    Using Viewdoc As New System.Diagnostics.Process()
                    Viewdoc.StartInfo.FileName = pcReportPath
                    Viewdoc.StartInfo.Verb = "Open"
                    Viewdoc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                    Viewdoc.Start()
                    End Using
                Catch
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Could not open the file Please check the settings", Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If
        Catch ex As Exception
            LD_reportError(ex, Me)
        End Try
    End Sub

    Private Sub grConProduct_Click(sender As Object, e As EventArgs) Handles grConProduct.Click
        ' In edit modes the click is ignored, so the record being edited is not replaced.
        If gcFunctionToCall = ("modify") Or gcFunctionToCall = ("insert") Then

        Else    ' If this is not update these may seem to be a click event on the column header
            'To make the position of the display and the grid view same
            Dim lnPosition As Integer

            ' GetFocusedDataSourceRowIndex gives a table index that stays correct under sorting;
            ' it is negative when no data row is focused, and the row is then skipped.
            lnPosition = grVwProduct.GetFocusedDataSourceRowIndex

            If lnPosition >= 0 Then
                ProductDisplay(gtblFillProductMaster.Rows(lnPosition).Item(0).ToString)
                DNFillDisplay.Position = lnPosition
            End If
        End If
    End Sub

    Private Sub grVwProduct_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwProduct.FocusedRowChanged
        'To display the record as the user vertically scrolls through the grid
        If gcFunctionToCall = ("modify") Or gcFunctionToCall = ("insert") Then
            ' Leaves the handler so that focus changes during an edit do not call ProductDisplay.
            Exit Sub
        Else
            Dim lnPosition As Integer
            lnPosition = grVwProduct.GetFocusedDataSourceRowIndex
            If lnPosition >= 0 Then
                DNFillDisplay.Position = lnPosition
                ProductDisplay(gtblFillProductMaster.Rows(lnPosition).Item(0).ToString)
            End If
        End If
    End Sub

    Private Sub FrmProductMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form is loaded with shortcut keys for New, Edit, Delete, OK and Cancel
        lobjLDcommonFunctions.LD_DisableCloseButton(Me.Handle)
        ' to open popup date editor 
        Me.dtxtStartDate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.dtxtEndDate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        ' Puts the form at the top-left corner of its parent area.
        Me.Top = 0
        Me.Left = 0

        Try
            'to enable or disable
            Dim aryButtonList As New ArrayList
            With aryButtonList

                .Add("New")
                .Add("Edit")
                .Add("Delete")
                .Add("handover")
                .Add("OK")
                .Add("Print")
                .Add("Cancel")
                .Add("")

            End With

            ' The toolbar is built from these button names and attached to brMainMenu and Bar1.
            lobjLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, aryButtonList)
            setAlphaNumeric()
            grVwProduct.ColumnPanelRowHeight = 30
            ' gtblFillProductMaster must be filled before Load; if it is Nothing, reading Rows
            ' throws, and the error goes to LD_reportError, so the rest of the setup is skipped.
            If gtblFillProductMaster.Rows.Count > 0 Then
                ProductDisplay(gtblFillProductMaster.Rows(0).Item(0).ToString)
                LoadProductMasterGrid()
            End If

            lobjLDcommonFunctions.LD_EnableChange(Me, False)

            ' Enables every menu item except the one captioned "&End", which is matched
            ' case-insensitively.
            For Each lItem In brMainMenu.Items
                If lItem.Caption = "&End" Then
                    lItem.Enabled = False
                Else
                    lItem.Enabled = True
                End If
            Next
            ' Runs only when setup finished without an exception, since an error jumps to the
            ' Catch first.
            WaitForm.Instance("ShowWaitForm", Nothing) = False
        Catch ex As Exception
            LD_reportError(ex, Me)
        End Try
    End Sub

End Class
