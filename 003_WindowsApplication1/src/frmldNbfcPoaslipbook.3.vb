' Maintains slip-book records for clients, one record per client code, firm number and book
' number, through a form with a toolbar, a record navigator, a search dialog and a detail grid.
' Load builds the toolbar, fills the lookups and the navigator's record list, then shows the
' record at the navigator position. Find and the navigator both end in ShowRecord, which fills the
' editors and the detail grid. Save checks each selected firm, asks for confirmation and sends the
' record to a stored procedure through the service. After saving it locks the editors again. The
' mode in pcNewEditMode decides which checks and keys apply.
Option Compare Text

Imports DevExpress.XtraPrinting.Native.LayoutAdjuster
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports CCMService.Entity
Imports System.Net.Mail
Imports System.Text.Json
Imports System.Runtime.Serialization.Json

Partial Public Class frmldNbfcPoaslipbook
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private obToolBar As LDToolBar

    ''' <summary>
    ''' Records that the navigator steps through; columns 0, 1 and 2 hold client code, firm number
    ''' and book number, matching ShowRecord's parameter order.
    ''' </summary>
    Private dtFindDisplay As DataTable
    Private obCommonFunctions As LDcommonFunctions
    ''' <summary>
    ''' When False, ShowRecord also reloads the detail grid; ShowRecord sets it back to False every
    ''' time it runs.
    ''' </summary>
    Private pbFormLoadComplete As Boolean
    ''' <summary>
    ''' Edit mode, compared against string-table values to pick the validation, the wait text,
    ''' Escape handling and whether navigator keys work.
    ''' </summary>
    Private pcNewEditMode As String
    Private pcIsButtonClick As String
    Private pcCurrentSelectedFirmType As String
    Private objldmasterdetails As TORVEDOR.clsLdmasterdetails

    Private Sub OnSaveClick() Handles Me.SaveClicked
        Try
            ' Firm and client are required only in the mode tested here; other modes go straight
            ' to the per-firm check.
            If pcNewEditMode = StringTable.GetString(135876) Then
                If ccboFirmnumber.Text = String.Empty Then
                    XtraMessageBox.Show(StringTable.GetString(4972199), StringTable.GetString(1127371) & Text, MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub
                End If
                If ctxtClientCode.Text.ToString().Trim() = "" Then
                    XtraMessageBox.Show(StringTable.GetString(5409489), StringTable.GetString(1127371) & Text, MessageBoxButtons.OK)
                    ctxtClientCode.Focus()
                    Exit Sub
                End If
            End If
            Dim lcSql As String = ""
            Dim lcRecord As String = ""
            Dim obValidate As New clsValidate
            ' The firm box can hold several firms joined by a separator, and each one is checked.
            ' For example, two firms give two lookups, and the first one that fails stops the
            ' save.
            Dim laFirms() As String = Split(ccboFirmnumber.Text, StringTable.GetString(4386))
            Dim lcAnswer As String
            For lnIndex As Integer = 0 To laFirms.Count - 1
                lcRecord = ""
                lcSql = objldmasterdetails.getldNbfcPoaslipbook(gcCompanyCode, 2, ctxtClientCode.Text.Trim(), "", laFirms(lnIndex).Trim(), gcDatabaseType)
                lcRecord = obValidate.GetRecord(lcSql, CInt(gcDatabaseType))
                ' A lookup result equal to this marker means the client cannot be saved for this
                ' firm, so the message names the firm and nothing is written.
                If lcRecord = StringTable.GetString(5403) Then
                    XtraMessageBox.Show(StringTable.GetString(5409556) & laFirms(lnIndex), Text)
                    Exit Sub
                End If
            Next
            ' XtraMessageBox returns a DialogResult, whose values are Yes = 6, No = 7 and Cancel =
            ' 2. No leaves the form in edit mode, and Cancel abandons the edit.
            lcAnswer = CStr(XtraMessageBox.Show(StringTable.GetString(1896365), StringTable.GetString(1127371) & Text, MessageBoxButtons.YesNoCancel))
            If lcAnswer = 6 Then
                SaveRecord()
            ElseIf lcAnswer = 7 Then
                Exit Sub
            ElseIf lcAnswer = 2 Then
                CancelEditMode()
            End If
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a parameter list of prefixed name/value strings and runs the save procedure through
    ''' the service. On success it restores the read-only state of the form.
    ''' </summary>
    Private Sub SaveRecord()
        Dim alParams As ArrayList
        Dim lcResult As String
        Try
            If pcNewEditMode = StringTable.GetString(135876) Then
                WaitForm.Instance(StringTable.GetString(1256281), Me) = True
            Else
                WaitForm.Instance(StringTable.GetString(1332259), Me) = True
            End If
            alParams = New ArrayList
            With alParams
                .Add(StringTable.GetString(1891))
                .Add(StringTable.GetString(752147) & ccboFirmnumber.Text.ToString().Trim())
                ' Only the first four characters of the financial year are sent.
                .Add(StringTable.GetString(5159888) & gcFinancialYear.Substring(0, 4))
                .Add(StringTable.GetString(1930278) & ctxtClientCode.Text.ToString().Trim())
                .Add(StringTable.GetString(5260318) & leDepository.Text.ToString().Trim())
                ' Val turns blank or non-numeric text into 0, so the numeric fields are never
                ' empty strings.
                .Add(StringTable.GetString(5409619) & Val(ctxtBookNo.Text.ToString().Trim()))
                .Add(StringTable.GetString(5409654) & Val(ctxtStartCheque.Text.ToString().Trim()))
                .Add(StringTable.GetString(5409697) & Val(ctxtEndCheque.Text.ToString().Trim()))
                .Add(StringTable.GetString(5409736) & Val(ctxtEntriesAllowed.Text.ToString().Trim()))
                ' The cheque count is inclusive: start 101 and end 150 give 150 + 1 - 101 = 50.
                .Add(StringTable.GetString(5409779) & (Val(ctxtEndCheque.Text.ToString().Trim()) + 1 - Val(ctxtStartCheque.Text.ToString().Trim())))
                .Add(StringTable.GetString(748119) & pcNewEditMode)
            End With
            WaitForm.Instance(StringTable.GetString(1213146), Nothing) = False
            lcResult = CStr(ExecuteProcedure(StringTable.GetString(5409814), alParams, gcServiceUrl, gcServiceUser, gaConnectionNames(0), 1))
            ' The result starts with a two-character status. If it does not match the success
            ' code, the text from position 7 onward is shown and the form stays in edit mode.
            ' Otherwise the text after the status is shown.
            If lcResult.Substring(0, 2) <> StringTable.GetString(2104) Then
                XtraMessageBox.Show(lcResult.Substring(7), StringTable.GetString(1127371) & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            XtraMessageBox.Show(lcResult.Substring(2), StringTable.GetString(1127371) & Text, MessageBoxButtons.OK)
            pcIsButtonClick = ""
            ' Outside the mode tested here, the saved client code and book number are kept in
            ' these fields for use after the edit ends.
            If pcNewEditMode <> StringTable.GetString(68899) Then
                pcIsButtonClick = ctxtClientCode.Text.ToString().Trim()
                pcCurrentSelectedFirmType = ctxtBookNo.Text.ToString().Trim()
            End If
            obCommonFunctions.LD_EnableChange(Me, False)
            ' Reads one property of each menu item by late binding. Items whose value matches get
            ' a second property set to False, and all others get True. Load applies the same
            ' toggle.
            For Each loItem As Object In brMainMenu.Items
                If CallByName(loItem, StringTable.GetString(71271), CallType.Get) = StringTable.GetString(71280) Then
                    CallByName(loItem, StringTable.GetString(67266), CallType.Let, False)
                Else
                    CallByName(loItem, StringTable.GetString(67266), CallType.Let, True)
                End If
            Next
            ' Runs after the editors are locked, so the close button is disabled again once the
            ' save finishes.
            obCommonFunctions.LD_DisableCloseButton(Me.Handle)
            CancelEditMode()
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    Private Sub OnFindClick() Handles Me.FindClicked
        Try
            Dim frmSearch As New frmCommonSearch
            Dim lcSql As String = ""
            ' The query with selector 3 feeds the search grid. The blank client, book and firm
            ' arguments leave it unrestricted.
            lcSql = objldmasterdetails.getldNbfcPoaslipbook(gcCompanyCode, 3, "", "", "", gcDatabaseType)
            gcSearchCondition = ""
            Dim laSql() As String
            ' For this database type the SQL comes back encrypted. It is decrypted with the given
            ' key, and only the part before the separator is used.
            If gcDatabaseType = StringTable.GetString(38015) Then
                lcSql = CCMService.Common.CommonCryptoEngine.DecryptSql(lcSql, StringTable.GetString(69177))
                laSql = Split(lcSql, StringTable.GetString(38018))
                lcSql = laSql(0)
            End If
            With frmSearch
                .pcSearchFormCap = StringTable.GetString(758387) & Text
                .StartPosition = FormStartPosition.CenterParent
                .GridColumnNames = StringTable.GetString(5409865)
                .SearchSQL = lcSql
                .OrderBy = StringTable.GetString(2739676)
                .SearchFiledsList = StringTable.GetString(5409928)
            End With
            frmSearch.grvwSearch.OptionsView.ShowAutoFilterRow = True
            frmSearch.ShowDialog(Me)
            ' An empty return string means the dialog closed without a selection. Otherwise the
            ' string splits into client, firm and book, in ShowRecord's order, and the navigator
            ' moves to the chosen row.
            If frmSearch.pcSearchRetString <> "" Then
                Dim laResult() As String = Split(frmSearch.pcSearchRetString, StringTable.GetString(5304))
                ShowRecord(laResult(0).Trim(), laResult(1).Trim(), laResult(2).Trim())
                dnFillDisplay.Position = frmSearch.pnNetPosition
            End If
            frmSearch.Dispose()
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' KeyPreview, set in Load, routes keys here before the focused control sees them. Escape asks
    ''' for confirmation only in the two edit modes, and P and N move the navigator only outside
    ''' them.
    ''' </summary>
    Private Sub frmldNbfcPoaslipbook_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If pcNewEditMode = StringTable.GetString(135876) Or pcNewEditMode = StringTable.GetString(149407) Then
                    If XtraMessageBox.Show(StringTable.GetString(1814868), StringTable.GetString(1391350) & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        CancelEditMode()
                    End If
                End If
            End If
            If pcNewEditMode <> StringTable.GetString(135876) And pcNewEditMode <> StringTable.GetString(149407) Then
                If e.KeyCode = Keys.P Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar has to exist before the menu items are toggled, and the lookups and record list
    ''' have to be filled before ShowRecord reads dtFindDisplay at the navigator position.
    ''' </summary>
    Private Sub frmldNbfcPoaslipbook_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Dim alToolBar As New ArrayList
        Me.KeyPreview = True
        Try
            With alToolBar
                .Add(StringTable.GetString(1331368))
                .Add(StringTable.GetString(1331381))
                .Add(StringTable.GetString(1331417))
                .Add(StringTable.GetString(1331436))
                .Add(StringTable.GetString(1331396))
                .Add(StringTable.GetString(1897656))
                .Add(StringTable.GetString(1897673))
                .Add(StringTable.GetString(1897688))
                .Add(StringTable.GetString(1897707))
            End With
            obToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, alToolBar)
            FillDepository()
            FillFirmnumber()
            FillFindDisplay()
            ' With no records, the editors stay empty but are still locked below.
            If dtFindDisplay.Rows.Count > 0 Then
                ShowRecord(dtFindDisplay.Rows(dnFillDisplay.Position)(0).ToString(), dtFindDisplay.Rows(dnFillDisplay.Position)(1).ToString(), dtFindDisplay.Rows(dnFillDisplay.Position)(2).ToString())
            End If
            obCommonFunctions.LD_EnableChange(Me, False)
            For Each loItem As Object In brMainMenu.Items
                If CallByName(loItem, StringTable.GetString(71271), CallType.Get) = StringTable.GetString(71280) Then
                    CallByName(loItem, StringTable.GetString(67266), CallType.Let, False)
                Else
                    CallByName(loItem, StringTable.GetString(67266), CallType.Let, True)
                End If
            Next
            obCommonFunctions.LD_DisableCloseButton(Me.Handle)
            WaitForm.Instance(StringTable.GetString(1213146), Nothing) = False
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The query with selector 1 fills the editors from the first row of the result. If the result
    ''' is empty or Nothing, the previous values stay in place.
    ''' </summary>
    Private Sub ShowRecord(ByVal pcClientCode As String, ByVal pcFirmNumber As String, ByVal pcBookNo As String)
        Try
            Dim lcSql As String = ""
            Dim dtRecord As DataTable
            Dim lcError As String = ""
            lcSql = objldmasterdetails.getldNbfcPoaslipbook(gcCompanyCode, 1, pcClientCode, pcBookNo, pcFirmNumber, gcDatabaseType)
            dtRecord = GetDataTable(lcSql, gcDatabaseType)
            If dtRecord IsNot Nothing Then
                If dtRecord.Rows.Count > 0 Then
                    ccboFirmnumber.Text = dtRecord.Rows(0)(StringTable.GetString(1726761)).ToString().Trim()
                    ctxtClientCode.Text = dtRecord.Rows(0)(StringTable.GetString(1963194)).ToString().Trim()
                    ctxtClientName.Text = dtRecord.Rows(0)(StringTable.GetString(1374365)).ToString().Trim()
                    ctxtBookNo.Text = dtRecord.Rows(0)(StringTable.GetString(5410178)).ToString().Trim()
                    ' Both EditValue and Text are set, so the lookup shows the value even when it
                    ' is not among the lookup's items.
                    leDepository.EditValue = dtRecord.Rows(0)(StringTable.GetString(4625901)).ToString().Trim()
                    leDepository.Text = dtRecord.Rows(0)(StringTable.GetString(4625901)).ToString().Trim()
                    ctxtStartCheque.Text = dtRecord.Rows(0)(StringTable.GetString(5410199)).ToString().Trim()
                    ctxtEndCheque.Text = dtRecord.Rows(0)(StringTable.GetString(5410228)).ToString().Trim()
                    ctxtEntriesAllowed.Text = dtRecord.Rows(0)(StringTable.GetString(5410253)).ToString().Trim()
                End If
            End If
            dtRecord = Nothing
            If Not pbFormLoadComplete Then
                ' The grid is cleared first, so a client with no detail rows shows an empty grid
                ' rather than the previous client's rows.
                grConFirmDetail.DataSource = dtRecord
                lcSql = objldmasterdetails.getldNbfcPoaslipbook(gcCompanyCode, 4, pcClientCode, pcBookNo, "", gcDatabaseType)
                ' The detail rows come through the service with selector 4 and no firm filter.
                ' They are bound read-only only when at least one row returns.
                dtRecord = GetServiceDataTable(lcSql, gcServiceUrl, gcServiceUser, gaConnectionNames(0), lcError, gcDatabaseType)
                If dtRecord IsNot Nothing Then
                    If dtRecord.Rows.Count > 0 Then
                        grConFirmDetail.DataSource = dtRecord
                        grvwFirmDetail.OptionsBehavior.Editable = False
                    End If
                End If
            End If
            pbFormLoadComplete = False
            dtRecord = Nothing
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub
End Class
