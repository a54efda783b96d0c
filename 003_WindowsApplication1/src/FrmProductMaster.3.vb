' Handles the product master form's toolbar events: browse, delete, edit, exit, cancel and save.
' Save and Delete each build an ArrayList of strings, where each entry is a field constant
' followed directly by its value, and pass it to DataModule.saveProductMaster. The result string
' starts with a two-character status code that is compared with E_SUCCESS, and the rest of the
' string is the message shown to the user. The shared pcAction field links the handlers: Edit,
' Delete and Cancel set it, and Save sends it to the server. After a successful call, the form
' reloads its data through getProductdetails and refreshProductGrid and returns the toolbar to
' navigate mode.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Authentication
Imports DevExpress.XtraBars


Partial Public Class FrmProductMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Switches the toolbar between navigate and save modes through LD_EnableDisableToolBar.
    ''' </summary>
    Private oToolbar As LDToolBar
    ''' <summary>
    ''' Product rows behind the form. The handlers check Rows.Count and pass the first column of a
    ''' row to getProductdetails as the product key.
    ''' </summary>
    Private dtProductMaster As DataTable
    Private oCommonFunctions As LDcommonFunctions


    ''' <summary>
    ''' Current action code. Edit sets LD_EDIT, Delete sets LD_DEL and Cancel sets LD_CANCEL. Save
    ''' sends the value under the mnAction prefix. Because of Option Compare Text, comparisons
    ''' against it ignore case.
    ''' </summary>
    Private pcAction As String
    ''' <summary>
    ''' Set to True only when the user confirms Exit, just before the form is disposed and closed.
    ''' </summary>
    Private pbFormClosing As Boolean
    Private CCMCont As TORVEDOR.clsMasterother

    ''' <summary>
    ''' Opens FrmCommonBrowse modally with the query from getProductMaster. An empty return string
    ''' means nothing was chosen. Otherwise the chosen key is loaded, and both the navigator and the
    ''' grid move to the returned pnNetPosition so they show the same row.
    ''' </summary>
    Private Sub cmdselect_Click() Handles Me.BrowseClick
        Dim lcbProductbrowse As New FrmCommonBrowse
        Dim lcQuery As String

        ' lcQuery starts as Nothing, and &= treats Nothing as an empty string, so lcQuery ends up
        ' equal to the returned query.
        lcQuery &= CCMCont.getProductMaster(StartUp.pcUser, 1, "", StartUp.pcCompanyCode)
        StartUp.pcBrowseCondition = ""
        lcbProductbrowse.pcBrowFormCap = "Sub Tender Number Browse"
        ' Four comma-separated column widths. Only the first column gets a visible width; the
        ' other three are zero.
        lcbProductbrowse.pcColWidth = "500,0,0,0"
        lcbProductbrowse.pcBrowQuery = lcQuery
        lcbProductbrowse.pcBrowseInputString = "Sub Tender Number"
        lcbProductbrowse.pcBrowseoption = "PRODUCTBROWSE"
        Dim dlgvalue As DialogResult
        dlgvalue = lcbProductbrowse.ShowDialog(Me)
        If lcbProductbrowse.pcBrowRetString = String.Empty Then
            Exit Sub
        Else
            getProductdetails(lcbProductbrowse.pcBrowRetString)
            Me.DNFillDisplay.Position = lcbProductbrowse.pnNetPosition
            Me.grVwProduct.FocusedRowHandle = lcbProductbrowse.pnNetPosition
        End If

    End Sub

    Private Sub cmdDelete_Click() Handles Me.DeleteClick

        Dim lcDuplicate As String
        Dim lcWherecond As String
        ' Builds an equality condition on the product name and doubles any single quotes so the
        ' value stays one SQL literal. For example, O'Neil becomes 'O''Neil'.
        lcWherecond = TORVEDOR.clsMasterList.cMasterfld.msProductName & "='" & Me.ctxtProductName.Text.Trim().Replace("'", "''") & "'"
        lcDuplicate = TORVEDOR.clsMasterList.DUPLICATEMASTER

        ' If checkForDuplicate returns False, the delete stops before any confirmation is shown.
        If Not StartUp.checkForDuplicate(lcWherecond, lcDuplicate) Then
            Exit Sub
        End If
        If dtProductMaster.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No records are available to delete", "LD Software Solutions - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim dlgvalue As DialogResult
        dlgvalue = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Delete?", "LD Software Solutions - " & Me.Text, MessageBoxButtons.YesNo)
        If dlgvalue = Windows.Forms.DialogResult.Yes Then
            ' The wait form stays up until saveProductMaster returns.
            WaitForm.Instance("Please wait...", Me) = True

            pcAction = LD_DEL
            Dim lnIndex As Integer
            Dim lcStringresult As String
            Dim larrTxtBoxes() As String
            Dim llProductMasterList As ArrayList = New ArrayList

            ' Entries go in this order: class marker, action, code, name, start date, end date,
            ' approver, remarks. Save uses the same order. Unlike Save, the dates here are sent as
            ' the editor text exactly as displayed.
            With llProductMasterList
                lnIndex = .Add(TORVEDOR.clsMasterList.CLS_MASTER)
                .Add(TORVEDOR.clsMasterList.cMasterfld.mnAction & pcAction)
                llProductMasterList.Add(TORVEDOR.clsMasterList.cMasterfld.msProductCode & Me.ctxtProductcode.Text.Trim())
                lnIndex = .Add(TORVEDOR.clsMasterList.cMasterfld.msProductName & Me.ctxtProductName.Text.Trim())
                lnIndex = .Add(TORVEDOR.clsMasterList.cMasterfld.mtGrakeyValStartDate & Me.dtxtStartDate.Text.Trim())
                lnIndex = .Add(TORVEDOR.clsMasterList.cMasterfld.mtGrakeyValEndDate & Me.dtxtEndDate.Text.Trim())
                llProductMasterList.Add(TORVEDOR.clsMasterList.cMasterfld.msGrakeyValPUser & Me.ctxtApprovedBy.Text.Trim())
                lnIndex = .Add(TORVEDOR.clsMasterList.cMasterfld.msRemarks & Me.ctxtRemarks.Text.Trim())
            End With


            ' The delete goes through the same insert/update routine as Save. The LD_DEL action in
            ' the list is what marks it as a delete.
            lcStringresult = DataModule.saveProductMaster(TORVEDOR.clsMasterList.CLS_MASTERFNINSERTUPD, llProductMasterList, StartUp.gcAuthor, StartUp.gcCreatedate, StartUp.gcCreatetime(0), 1)
            WaitForm.Instance("Please wait...") = False

            ' Splits the result on carriage returns. On failure, the first line with its
            ' two-character status removed is the error message.
            larrTxtBoxes = Split(lcStringresult, Chr(13), -1, CompareMethod.Text)

            ' Substring(0, 2) requires the result to be at least two characters long. For a result
            ' made of the status code followed by "Deleted", the user sees "Deleted".
            If lcStringresult.Substring(0, 2) <> TORVEDOR.clsMasterList.E_SUCCESS Then
                Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(larrTxtBoxes(0).Substring(2), "LD Software Solutions - " & Me.Text, MessageBoxButtons.OK)
                Return
            End If

            llProductMasterList.Clear()
            refreshProductGrid()
            getProductdetails()
            If pcAction = LD_DEL Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lcStringresult.Substring(2), "LD Software Solutions - " & Me.Text, MessageBoxButtons.OK)
            End If
            oToolbar.LD_EnableDisableToolBar(brMainMenu, TORVEDOR.clsMasterList.lccNavigate)

            ' Clears and locks the controls. If rows remain, the first row is shown; otherwise the
            ' grid is unbound.
            oCommonFunctions.LD_ClearControls(Me)
            oCommonFunctions.LD_EnableChange(Me, False)
            If dtProductMaster.Rows.Count <> 0 Then
                getProductdetails(dtProductMaster.Rows(0).Item(0).ToString)
                refreshProductGrid()
                Me.DNFillDisplay.Enabled = True
            Else
                Me.grConProduct.DataSource = Nothing
            End If

        End If

    End Sub

    ''' <summary>
    ''' Puts the form into edit mode. Controls are unlocked, the toolbar switches to save mode, and
    ''' the items captioned New and Delete are disabled. The product code and the navigator are
    ''' locked, so the record being edited cannot change under the user.
    ''' </summary>
    Private Sub cmdEdit_Click() Handles Me.EditClick
        Dim lcDuplicate As String
        Dim lcWherecond As String
        ' Unlike Delete, an empty condition is passed to checkForDuplicate here.
        lcWherecond = ""
        lcDuplicate = TORVEDOR.clsMasterList.DUPLICATEMASTER

        If Not StartUp.checkForDuplicate(lcWherecond, lcDuplicate) Then
            Exit Sub
        End If
        If dtProductMaster.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No records are available to delete", "LD Software Solutions - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        pcAction = LD_EDIT

        oCommonFunctions.LD_EnableChange(Me, True)
        oToolbar.LD_EnableDisableToolBar(brMainMenu, TORVEDOR.clsMasterList.lccSave)

        For Each oitem In Me.brMainMenu.Items
            ' Because of Option Compare Text, these caption matches ignore case.
            If (oitem.Caption = "New" Or oitem.Caption = "Delete") Then oitem.Enabled = False

        Next
        Me.ctxtProductcode.Enabled = False
        Me.DNFillDisplay.Enabled = False
        Me.ctxtProductName.Focus()

    End Sub

    Private Sub cmdExit_Click() Handles Me.ExitClick
        Dim dlgvalue = DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure to Exit?", "LD Software Solutions - " & Me.Text, MessageBoxButtons.YesNo)
        If dlgvalue = Windows.Forms.DialogResult.Yes Then
            pbFormClosing = True
            ' Re-enables the main menu entries on frmMenu before this form goes away.
            With My.Forms.frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuproductmast.Enabled = True


            End With

            ' Detaches the grid from its data before the form is disposed and closed.
            Me.grConProduct.DataSource = Nothing
            System.GC.Collect()
            GC.SuppressFinalize(Me)
            Me.Dispose(True)
            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' When the user answers Yes, the controls are cleared and locked. Every toolbar item except
    ''' Save is enabled, the data is reloaded, and the first row is displayed if there is one.
    ''' </summary>
    Private Sub cmdCancel_Click() Handles Me.CancelClick
        Dim dlgvalue = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Save?", "LD Software Solutions - " & Me.Text, MessageBoxButtons.YesNo)
        If dlgvalue = Windows.Forms.DialogResult.Yes Then
            pcAction = LD_CANCEL
            oCommonFunctions.LD_ClearControls(Me)
            oCommonFunctions.LD_EnableChange(Me, False)
            For Each oitem In Me.brMainMenu.Items
                If oitem.Caption = "Save" Then
                    oitem.Enabled = False
                Else
                    oitem.Enabled = True
                End If
            Next
            getProductdetails()
            ' With this single-line If, both statements after Then run only when there is at least
            ' one row.
            If dtProductMaster.Rows.Count > 0 Then Me.DNFillDisplay.Enabled = True : getProductdetails(dtProductMaster.Rows(0).Item(0).ToString)

        End If
    End Sub

    ''' <summary>
    ''' DialogResult values: 6 is Yes (validate and save), 7 is No (keep editing) and 2 is Cancel
    ''' (discard changes and return to navigation).
    ''' </summary>
    Private Sub cmdSave_Click() Handles Me.SaveClick
        Dim dlgvalue = DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure to Exit?", "LD Software Solutions - " & Me.Text, MessageBoxButtons.YesNoCancel)

        If dlgvalue = 6 Then
            ' Checks run in this order: the code must not be empty, the name must not start with a
            ' digit, and the name must not be empty.
            If StartUp.isEmptyString(Me.ctxtProductcode.Text) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Product Code can not be empty.", "LD Software Solutions - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                ctxtProductcode.Focus()
                Exit Sub
            End If
            ' The name is checked for content first so that Substring(0, 1) never runs on an empty
            ' string. After trimming, "1Widget" is rejected and " Widget" is accepted.
            If Me.ctxtProductName.Text.Trim() <> Nothing Then
                If IsNumeric(Me.ctxtProductName.Text.Trim().Substring(0, 1)) = True Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Product Name can not start with Number.", "LD Software Solutions - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    ctxtProductName.Focus()
                    Exit Sub
                End If

            End If
            If StartUp.isEmptyString(Me.ctxtProductName.Text) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Product Name  can not be empty.", "LD Software Solutions - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                ctxtProductName.Focus()
                Exit Sub
            End If

            WaitForm.Instance("Please wait...", Me) = True

            Dim larrTxtBoxes() As String
            Dim lcStringresult As String
            Dim llProductMasterList As ArrayList

            llProductMasterList = New ArrayList

            With llProductMasterList
                Dim lnIndex As Integer

                lnIndex = .Add(TORVEDOR.clsMasterList.CLS_MASTER)
                lnIndex = .Add(TORVEDOR.clsMasterList.cMasterfld.mnAction & pcAction)

                lnIndex = .Add(TORVEDOR.clsMasterList.cMasterfld.msProductCode & Me.ctxtProductcode.Text.Trim())
                lnIndex = .Add(TORVEDOR.clsMasterList.cMasterfld.msProductName & Me.ctxtProductName.Text.Trim())
                ' An empty date editor sends the field constant with no value. Otherwise the date
                ' is formatted as a four-digit year, the month abbreviation for the current
                ' culture and a two-digit day.
                If Me.dtxtStartDate.Text = "" Or IsDBNull(Me.dtxtStartDate.Text) Then
                    lnIndex = .Add(TORVEDOR.clsMasterList.cMasterfld.mtGrakeyValStartDate)

                Else
                    lnIndex = .Add(TORVEDOR.clsMasterList.cMasterfld.mtGrakeyValStartDate & Me.dtxtStartDate.DateTime.ToString("yyyyMMMdd"))
                End If
                If Me.dtxtEndDate.Text = "" Or IsDBNull(Me.dtxtEndDate.Text) Then
                    lnIndex = .Add(TORVEDOR.clsMasterList.cMasterfld.mtGrakeyValEndDate)
                Else
                    lnIndex = .Add(TORVEDOR.clsMasterList.cMasterfld.mtGrakeyValEndDate & Me.dtxtEndDate.DateTime.ToString("yyyyMMMdd"))
                End If
                lnIndex = .Add(TORVEDOR.clsMasterList.cMasterfld.msGrakeyValPUser & Me.ctxtApprovedBy.Text.Trim())
                lnIndex = .Add(TORVEDOR.clsMasterList.cMasterfld.msRemarks & Me.ctxtRemarks.Text.Trim())
            End With

            lcStringresult = DataModule.saveProductMaster(TORVEDOR.clsMasterList.CLS_MASTERFNINSERTUPD, llProductMasterList, StartUp.gcAuthor, StartUp.gcCreatedate, StartUp.gcCreatetime(0), 1)
            llProductMasterList.Clear()
            WaitForm.Instance("Please wait...") = False

            larrTxtBoxes = Split(lcStringresult, Chr(13), -1, CompareMethod.Text)

            ' Same status check as Delete. A failure shows the first line of the result and leaves
            ' the form in edit mode.
            If lcStringresult.Substring(0, 2) <> TORVEDOR.clsMasterList.E_SUCCESS Then
                Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(larrTxtBoxes(0).Substring(2), "LD Software Solutions - " & Me.Text, MessageBoxButtons.OK)
                Return
            End If

            DevExpress.XtraEditors.XtraMessageBox.Show(lcStringresult.Substring(2), "LD Software Solutions - " & Me.Text, MessageBoxButtons.OK)

            ' Reloads the data, then displays the record that was just saved, selected by its
            ' product code.
            getProductdetails()
            getProductdetails(Me.ctxtProductcode.Text)
            refreshProductGrid()
            oToolbar.LD_EnableDisableToolBar(brMainMenu, TORVEDOR.clsMasterList.lccNavigate)

            oCommonFunctions.LD_EnableChange(Me, False)
            Me.DNFillDisplay.Enabled = True
        ElseIf dlgvalue = 7 Then
            oCommonFunctions.LD_EnableChange(Me, True)
            Me.ctxtProductcode.Enabled = IIf(pcAction = LD_ADD, True, False)
            pcAction = LD_EDIT

        ElseIf dlgvalue = 2 Then
            pcAction = LD_EDIT

            oCommonFunctions.LD_ClearControls(Me)
            oCommonFunctions.LD_EnableChange(Me, False)
            For Each oitem In Me.brMainMenu.Items
                If oitem.Caption = "Save" Then
                    oitem.Enabled = False
                Else
                    oitem.Enabled = True
                End If
            Next
            getProductdetails()
            If dtProductMaster.Rows.Count > 0 Then
                ' A negative index means no grid row has focus, so the navigator falls back to
                ' position 0 and the first row.
                Dim inxPro As Integer = Me.grVwProduct.GetFocusedDataSourceRowIndex
                If inxPro >= 0 Then
                    Me.DNFillDisplay.Position = Me.grVwProduct.GetFocusedDataSourceRowIndex
                    getProductdetails(dtProductMaster.Rows(inxPro).Item(0).ToString)
                Else
                    Me.DNFillDisplay.Position = 0
                    getProductdetails(dtProductMaster.Rows(0).Item(0).ToString)
                End If
                refreshProductGrid()
            End If
            Me.DNFillDisplay.Enabled = True
        End If
    End Sub


End Class
