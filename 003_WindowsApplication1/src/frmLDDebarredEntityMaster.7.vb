' Loads one entity record into the form's editors and writes the edited values back to the
' database. FillRecordDetails gets a query string from moMasterDetailQueries, runs it through
' objCon and copies the first returned row into the controls, keeping the row's key in mcEntityKey
' for later saves. SaveEntityDetails reads the controls back into a list of prefixed field
' strings, hands it to objCon.SaveDetails and, on a success code, reloads the record through
' FillRecordDetails in the way mcEditMode selects before locking the form. Column names, field
' prefixes, messages and mode values all come from langSystem lookups, and Option Compare Text
' makes every string = comparison in this file case-insensitive.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Entity
Imports TORVEDOR


Partial Public Class frmLDDebarredEntityMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Variable and Object"

    ''' <summary>
    ''' Builds the lookup query string that FillRecordDetails runs.
    ''' </summary>
    Dim moMasterDetailQueries As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Used after a successful save to turn off editing on this form's controls.
    ''' </summary>
    Dim moEntityFunctions As LDcommonFunctions
    Dim moEntityToolBar As LDToolBar
#End Region

#Region "Controls"

#End Region

#Region "Other Methods"

#Region "frmLoad"

    ''' <summary>
    ''' Fills the editors from the first row returned for the given entity. With a Nothing or empty
    ''' name nothing is queried and the form keeps its current values, because in Visual Basic
    ''' Nothing = "" is True. A value that CDate cannot parse raises an exception that is reported
    ''' below, and every field after it keeps its old value.
    ''' </summary>
    Private Sub FillRecordDetails(Optional strEntityId As String = Nothing, Optional strFirmNumber As String = Nothing, Optional strEntityName As String = Nothing)

        Try
            If strEntityName = "" Then
            Else
                Dim strFlag As String = ""
                Dim result As String = ""
                ' The id, name and firm number are passed through unchanged; an empty id or firm
                ' number is sent as given.
                result = moMasterDetailQueries.getLDDebarredEntity(MenuId, 4, "", "", strEntityId, strEntityName, strFirmNumber, g_Version)
                Dim data1 As New DataTable

                data1 = objCon.Fill_DataTable(result, DBGlobal, g_Password, g_UserID(0), strFlag, g_Version)
                If data1 IsNot Nothing Then
                    ' Only row 0 is read; further rows are ignored.
                    If data1.Rows.Count <> 0 Then
                        ' Kept so that later saves outside langSystem(8) mode can send it back as
                        ' the record key.
                        mcEntityKey = data1.Rows(0).Item(langSystem(4)).ToString
                        cTxtEntityName.Text = ""
                        cTxtEntityName.Text = data1.Rows(0).Item(langSystem(3)).ToString.Trim
                        mcLoadedEntityName = data1.Rows(0).Item(langSystem(3)).ToString.Trim
                        mcFirmNumbers = data1.Rows(0).Item(langSystem(1)).ToString.Trim
                        cTxtAddress.Text = data1.Rows(0).Item(langSystem(554)).ToString.Trim
                        cTxtAddress2.Text = data1.Rows(0).Item(langSystem(555)).ToString.Trim
                        cTxtAddress3.Text = data1.Rows(0).Item(langSystem(556)).ToString.Trim
                        LeCity.EditValue = data1.Rows(0).Item(langSystem(14)).ToString.Trim
                        LeCity.Text = data1.Rows(0).Item(langSystem(14)).ToString.Trim
                        cTxtFirstName.Text = data1.Rows(0).Item(langSystem(5)).ToString.Trim
                        cTxtLastName.Text = data1.Rows(0).Item(langSystem(6)).ToString.Trim
                        cTxtMiddleName.Text = data1.Rows(0).Item(langSystem(7)).ToString.Trim
                        cTxtPan.Text = data1.Rows(0).Item(langSystem(5364)).ToString.Trim
                        cTxtPinCode.Text = data1.Rows(0).Item(langSystem(5365)).ToString.Trim
                        cTxtReason.Text = data1.Rows(0).Item(langSystem(9)).ToString.Trim
                        cTxtMobileNo.Text = data1.Rows(0).Item(langSystem(5366)).ToString.Trim
                        cTxtTelephoneNo2.Text = data1.Rows(0).Item(langSystem(10)).ToString.Trim
                        DtStartDate.DateTime = CDate(data1.Rows(0).Item(langSystem(947)).ToString.Trim())
                        DtEndDate.DateTime = CDate(data1.Rows(0).Item(langSystem(948)).ToString.Trim())
                        cmbDebActionBy.Text = data1.Rows(0).Item(langSystem(949)).ToString.Trim()
                        cTxtOtherActionBy.Text = data1.Rows(0).Item(langSystem(950)).ToString.Trim()
                        cTxtDebEntryBasis.Text = data1.Rows(0).Item(langSystem(951)).ToString.Trim()
                        cTxtOrderSource.Text = data1.Rows(0).Item(langSystem(952)).ToString.Trim()
                        cTxtOrderNo.Text = data1.Rows(0).Item(langSystem(953)).ToString.Trim()
                        DtOrderDate.Text = data1.Rows(0).Item(langSystem(954)).ToString.Trim()
                        cTxtPenalty.Text = data1.Rows(0).Item(langSystem(761)).ToString.Trim()
                        cTxtBankAcNo.Text = data1.Rows(0).Item(langSystem(955)).ToString.Trim()
                        ' A blank birth date is shown as langSystem(296); a non-blank one is shown
                        ' untrimmed.
                        DtDOB.Text = IIf(data1.Rows(0).Item(langSystem(956)).ToString.Trim() = "", langSystem(296), data1.Rows(0).Item(langSystem(956)).ToString)
                        cTxtRaisedBy.Text = data1.Rows(0).Item(langSystem(957)).ToString.Trim()
                        cTxtRemarks.Text = data1.Rows(0).Item(langSystem(431)).ToString.Trim()

                        cTxtClientcode.Text = data1.Rows(0).Item(langSystem(1020)).ToString.Trim()
                        cTxtRegistrationNo.Text = data1.Rows(0).Item(langSystem(958)).ToString.Trim()

                        cTxtApprovedBy.Text = data1.Rows(0).Item(langSystem(959)).ToString.Trim()
                        ' Filled from the same column as the entity name.
                        cTxtPanName.Text = data1.Rows(0).Item(langSystem(3)).ToString.Trim()
                    End If
                End If
            End If
        Catch ex As Exception
            ReportException(ex, Me)


        End Try
    End Sub

#End Region
    ''' <summary>
    ''' Saves the form in the mode held in mcEditMode. On success it reloads
    ''' the record, locks editing and sets the mode to langSystem(65). On failure the form stays as
    ''' it is.
    ''' </summary>
    Private Sub SaveEntityDetails()
        Try
            If mcEditMode = langSystem(8) Then

                WaitForm.Instance(langSystem(5367), Me) = True
            Else
                WaitForm.Instance(langSystem(5368), Me) = True
            End If

            Dim Addfield As New ArrayList
            Dim Addvalue As String = ""
            Addfield.Clear()
            Addfield.Add("I18")

            ' Sets the focused row handle to RowCount, one past the last data row, before the
            ' cells are read.
            grVwFirmNumber.FocusedRowHandle = grVwFirmNumber.RowCount

            Dim clientsetteled As String = ""

            ' Collects the firm number of each grid row whose CA1 cell is 1, each followed by a
            ' comma. For example, rows with firms 11, 12 and 13 and CA1 values 1, 0, 1 give
            ' "11,13,"; with no marked rows the list is empty.
            For selectrow = 0 To grVwFirmNumber.RowCount - 1
                If grVwFirmNumber.GetRowCellValue(selectrow, "CA1") = 1 Then
                    clientsetteled = clientsetteled & grVwFirmNumber.GetRowCellValue(selectrow, "FIRM_NUMBER").ToString() & ","
                End If

            Next

            If mcEditMode = langSystem(8) Then
                ' In langSystem(8) mode the firms come from the combo instead of the grid, with
                ' langSystem(419) separators turned into commas and a comma added at the end, so
                ' both branches send a list that ends with a comma.
                Addfield.Add(langSystem(1961) & CmbFirmNumber.EditValue.ToString.Replace(langSystem(419), ",") & ",")
            Else
                Addfield.Add(langSystem(1961) & clientsetteled)
            End If

            ' In langSystem(8) mode no key is sent. In every other mode the key loaded into
            ' mcEntityKey is sent.
            If mcEditMode = langSystem(8) Then
                Addfield.Add(langSystem(5262))
            Else
                Addfield.Add(langSystem(5262) & mcEntityKey.Trim)
            End If

            Addfield.Add(langSystem(5370) & cTxtEntityName.Text.Trim)

            Addfield.Add(langSystem(5371) & cTxtAddress.Text.Trim)
            Addfield.Add(langSystem(5372) & cTxtAddress2.Text.Trim)
            Addfield.Add(langSystem(5373) & cTxtAddress3.Text.Trim)
            Addfield.Add(langSystem(5374) & LeCity.Text.Trim)
            Addfield.Add(langSystem(5375) & cTxtPinCode.Text.Trim)
            Addfield.Add(langSystem(5376) & cTxtMobileNo.Text.Trim)
            Addfield.Add(langSystem(5377) & cTxtTelephoneNo2.Text.Trim)

            Addfield.Add(langSystem(5378) & DtStartDate.DateTime.ToString(langSystem(51)).Trim)
            Addfield.Add(langSystem(5379) & DtEndDate.DateTime.ToString(langSystem(51)).Trim)

            ' A blank PAN is sent as langSystem(296) rather than empty; the other action-by and
            ' order number fields below follow the same rule, while most other text fields go as
            ' typed, untrimmed.
            Addfield.Add(langSystem(191) & IIf(cTxtPan.Text.Trim = "", langSystem(296), cTxtPan.Text))

            Addfield.Add(langSystem(5380) & cTxtFirstName.Text.Trim)
            Addfield.Add(langSystem(5381) & cTxtMiddleName.Text.Trim)
            Addfield.Add(langSystem(5382) & cTxtLastName.Text.Trim)


            Addfield.Add(langSystem(5383) & cTxtReason.Text.Trim)

            Addfield.Add(langSystem(54) & mcEditMode)
            Addfield.Add(langSystem(5384) & cmbDebActionBy.Text)
            Addfield.Add(langSystem(5385) & IIf(cTxtOtherActionBy.Text = "", langSystem(296), cTxtOtherActionBy.Text))
            Addfield.Add(langSystem(5386) & cTxtDebEntryBasis.Text)
            Addfield.Add(langSystem(5387) & cTxtOrderSource.Text)
            Addfield.Add(langSystem(5388) & IIf(cTxtOrderNo.Text = "", langSystem(296), cTxtOrderNo.Text))
            ' All dates, including this one and the birth date, are written in the langSystem(51)
            ' format.
            Addfield.Add(langSystem(3905) & DtOrderDate.DateTime.ToString(langSystem(51)).Trim)
            Addfield.Add(langSystem(3906) & cTxtPenalty.Text)

            Addfield.Add(langSystem(4281) & cTxtClientcode.Text)
            Addfield.Add(langSystem(5389) & cTxtBankAcNo.Text)
            Addfield.Add(langSystem(5390) & cTxtRegistrationNo.Text)
            Addfield.Add(langSystem(5391) & DtDOB.DateTime.ToString(langSystem(51)).Trim)
            Addfield.Add(langSystem(5392) & cTxtRaisedBy.Text)
            Addfield.Add(langSystem(5393) & cTxtApprovedBy.Text)
            Addfield.Add(langSystem(5394) & cTxtRemarks.Text)
            ' Closes the wait form before the save call, so no wait message is shown while
            ' SaveDetails runs.
            WaitForm.Instance(langSystem(5369), Nothing) = False
            Dim result As String = ""
            result = objCon.SaveDetails(langSystem(5360), Addfield, DBGlobal, g_Password, g_UserID(0), 1)
            ' The first two characters of the result are a status code and the text from index 3
            ' on is the message shown in both branches. A result shorter than two characters makes
            ' Substring throw, which is reported below.
            If result.Substring(0, 2) = langSystem(88) Then

                DevExpress.XtraEditors.XtraMessageBox.Show(result.Substring(3), langSystem(5363), MessageBoxButtons.OK)
            Else

                DevExpress.XtraEditors.XtraMessageBox.Show(result.Substring(3), langSystem(5363), MessageBoxButtons.OK)
                ' On any other code the form stays in edit mode with the user's values.
                Exit Sub
            End If

            ' How the record is reloaded depends on the mode, and FillRecordDetails loads nothing
            ' unless the name it gets is non-empty.
            If mcEditMode = langSystem(5395) Then
                ' Reloads from the current list row, passing its id, firm number and name columns
                ' in that order.
                FillRecordDetails(mdtRecordList.Rows(mnCurrentRow).Item(langSystem(5396)), mdtRecordList.Rows(mnCurrentRow).Item(langSystem(5397)), mdtRecordList.Rows(mnCurrentRow).Item(langSystem(5398)))
            ElseIf mcEditMode = langSystem(32) Then

                FillRecordDetails("", "", cTxtEntityName.Text)
                ' Puts the navigator back on the row that was being edited.
                dnFillDisplay.Position = mnCurrentRow

            ElseIf mcEditMode = langSystem(8) Then

                FillRecordDetails("", "", cTxtEntityName.Text)

                ' Resets the firm combo to the first firm in mdtEntityFirms,
                ' replacing the firms chosen for the add.
                CmbFirmNumber.Text = mdtEntityFirms.Rows(0).Item(langSystem(473)).ToString
            End If
            c09097c862befa29518a22b6e7e7ae176()
            cb5f72532deb19c35308addcda809afeb()
            ' Sets the toolbar to its langSystem(39) state and, on the next line, turns off
            ' editing of the form's controls.
            moEntityToolBar.LD_EnableDisableToolBar(LDBarManager, langSystem(39))
            moEntityFunctions.LD_EnableChange(Me, False)
            dnFillDisplay.Enabled = True
            mcEditMode = langSystem(65)

            ' Called with the entity name the save just reloaded.
            c796320dfed467ba2eb5ecd44cc33c4ff(Nothing, cTxtEntityName.Text, Nothing)

            ' Makes the firm grid read-only again, so its CA1 marks cannot change until editing is
            ' re-enabled.
            grVwFirmNumber.OptionsBehavior.Editable = False

        Catch ex As Exception
            ReportException(ex, Me)
        End Try
    End Sub

#End Region


#Region "Properties"

    ''' <summary>
    ''' Row list that mnCurrentRow indexes; after a save in langSystem(5395) mode the record is
    ''' reloaded from its id, firm number and name columns.
    ''' </summary>
    Dim mdtRecordList As DataTable
    ''' <summary>
    ''' Row 0 is read after an add, so the table needs at least one row at that point.
    ''' </summary>
    Dim mdtEntityFirms As DataTable
    ''' <summary>
    ''' Holds a langSystem mode value; it picks the wait message, the firm source, whether a key is
    ''' sent and how the record is reloaded.
    ''' </summary>
    Dim mcEditMode As String
    ''' <summary>
    ''' Set from the first loaded row by FillRecordDetails; trimmed before it is sent.
    ''' </summary>
    Dim mcEntityKey As String
    ''' <summary>
    ''' Current row index, used both as a row in mdtRecordList and as the
    ''' navigator position.
    ''' </summary>
    Dim mnCurrentRow As Integer
    ''' <summary>
    ''' Set from the loaded row by FillRecordDetails.
    ''' </summary>
    Dim mcFirmNumbers As String
    ''' <summary>
    ''' Set by FillRecordDetails to the trimmed name of the loaded row.
    ''' </summary>
    Dim mcLoadedEntityName As String


#End Region




End Class
