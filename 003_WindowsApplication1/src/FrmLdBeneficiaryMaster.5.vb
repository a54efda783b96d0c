' Option Compare Text makes every string "=" here case-insensitive, including the strformMode
' checks. The form saves a beneficiary record, fills two lookups and resets the screen on Cancel.
' fnFillDisplay gathers the ticked accounts from grVwFirmNumber and checks them with the server in
' modify mode. It then sends the entered values through CCMServiceProcess, records the saved key
' and switches to display mode. fnFILL and fnLookUpLoad fill the product category and margin
' exchange lookups from getLDBeneficiary requests. Shared state is strformMode: Cancel sets it to
' range, and a successful save sets it to display.
Option Compare Text
Imports CCMService.Entity
Imports CCMService.Authentication
Imports TORVEDOR
Imports DevExpress.XtraEditors


Partial Public Class FrmLdBeneficiaryMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Builds the XML requests passed to fnFetchDetails; the numeric flag given to getLDBeneficiary
    ''' selects the query (4, 5 or 6 here).
    ''' </summary>
    Private objclsModels As TORVEDOR.clsLdmasterdetails
    ''Added to Genearte Toolbar 
    Private blnformClosing As Boolean
    ''' <summary>
    ''' Supplies the beneficiary ID, code and category key after an add or modify save.
    ''' </summary>
    Private dtbFetch As DataTable
    Dim objLDcommonFunctions As LDcommonFunctions
    ''' <summary>
    ''' Decides which account list, wait form and key source fnFillDisplay uses.
    ''' </summary>
    Private strformMode As String

#Region "Fill Display"
    Private Sub fnFillDisplay()
        Dim strmessage As String = ""
        Try

            Dim strDescription As String = ""
            Dim StrAccNumber As String = ""


            ''Fill Based on Accounts
            ''If Display within range is selected then every time it should set the focus to Last Records 
            grVwFirmNumber.FocusedRowHandle = grVwFirmNumber.RowCount
            ''To get all Acc Numbers Separated by Commas
            For itemp As Integer = 0 To grVwFirmNumber.RowCount - 1
                ' A selection cell equal to 1 marks a ticked account. Each ticked account is
                ' appended with a trailing comma, so two ticks give "A1,A2,".
                If grVwFirmNumber.GetRowCellValue(itemp, conFirmChildSelection) = 1 Then
                    StrAccNumber = StrAccNumber & grVwFirmNumber.GetRowCellValue(itemp, conFirmNumber).ToString & StrComma
                End If
            Next
            If strformMode = StrModify Then
                Dim strxml As String = ""
                Dim StrAcc As String = ""
                Dim strResult As String
                ''Based on Account Number Data Should be Fetched
                strResult = String.Format("<VC2Type>{0}</VC2Type>", StrAccNumber.Substring(0, StrAccNumber.Length - 1).Replace(ChrComma, StrSeparator))
                ' strResult drops that trailing comma and swaps commas for StrSeparator inside
                ' VC2Type tags. For example, "A1,A2," becomes A1, StrSeparator, A2 between the
                ' tags, which is sent with flag 6.
                strxml = objclsModels.getLDBeneficiary(StrExchange, 6, "", "", strResult, StrSchemaName)
                Dim dtFecth As New DataTable
                dtFecth = fnFetchDetails(strxml, StrServerUrl, StrSessionToken, ArrConnection(0), StrAcc, StrSchemaName)
                ' In modify mode, if the server returns no rows for the ticked accounts, nothing
                ' is saved and the method stops.
                If dtFecth.Rows.Count = 0 Then
                    Dim DiagRes As DialogResult = XtraMessageBox.Show(NoDetailsFound)
                    Exit Sub
                End If
            End If
            ' Range mode shows the plain wait form; other modes show the progress variant.
            If strformMode = StrRange Then
                WaitForm.Instance(StrEnableWaitForm, Me) = True
            Else
                WaitForm.Instance(StrEnableWaitProgress, Me) = True
            End If
            Dim arlParameters As New ArrayList
            arlParameters.Clear()
            'FILLDISPLAY is Catg
            arlParameters.Add(StrCatgFillDisplay)
            arlParameters.Add("frmMode=" & strformMode)

            Dim intCBfield As Integer
            If strformMode = StrRange Then
                ' ArrayList.Add returns the new item's index, here 2. Range mode sends the firm
                ' combo value with a comma added, while other modes send the ticked list, which
                ' already ends in one.
                intCBfield = arlParameters.Add("<VC2Type>" & CmbFirmName.EditValue & StrComma)
            Else
                intCBfield = arlParameters.Add("<VC2Type>" & StrAccNumber)
            End If

            arlParameters.Add("XmlDocUser=" & StrUserXml)
            arlParameters.Add("Product=" & cTxtBenCode.EditValue)
            arlParameters.Add("Beneficiary ID" & cTxtBeneficiaryId.Text)
            arlParameters.Add("Account Description=" & cTxtAccDescription.Text)
            ' The margin flag maps to StrY/StrN, whereas NBFC, pledge and CM map to StrYes/StrNo.
            arlParameters.Add("Mar=" & IIf(ChkMarginAcc.EditValue = True, StrY, StrN))
            arlParameters.Add("Segment=" & CmbSegmentSelection.Text)
            arlParameters.Add("Product Category=" & LeProductCategory.EditValue.ToString())
            arlParameters.Add("NBFC=" & IIf(ChkNBFCApproved.EditValue = True, StrYes, StrNo))
            arlParameters.Add("Margin Exchange=" & LeMarginExchange.Text)
            arlParameters.Add("Pldge=" & IIf(ChkPledgeAccount.EditValue = True, StrYes, StrNo))
            arlParameters.Add("cm=" & IIf(chkCMaccount.EditValue = True, StrYes, StrNo))
            ' The wait form is closed before the service call. The Catch below also closes it when
            ' an earlier step throws.
            WaitForm.Instance(StrCloseWaitForm, Nothing) = False
            strmessage = CCMServiceProcess(Procedures.LDBeneficiaryMaster, arlParameters, StrServerUrl, StrSessionToken, ArrConnection(0), 1L)
            ' The first two characters of the reply are a status code compared with StrProData.
            ' The text from position 3 onward is shown to the user either way.
            If strmessage.Substring(0, 2) <> StrProData Then
                Dim DiagRes As DialogResult = XtraMessageBox.Show(strmessage.Substring(3), StringValue, MessageBoxButtons.OK)

                Exit Sub
            End If
            Dim DiaRes As DialogResult = XtraMessageBox.Show(strmessage.Substring(3), StringValue, MessageBoxButtons.OK)
            ' Both the form's own and the shared clear routines run before the key is recorded.
            ClearControls()
            LD_ClearControls()
            ''Add data directly to the particular row based on the primary key
            If strformMode = StrAdd Then
                ' Add takes the key from the first fetched row, and modify takes it from the row
                ' at the navigator's position. Range builds it from the firm combo and the code
                ' and ID text boxes.
                fnAddUserDefinedDataInPrimaryKey(dtbFetch.Rows(0)(StrfldBenID), dtbFetch.Rows(0)(StrfldBenCode), dtbFetch.Rows(0)(StrfldProCategoryCode))
            ElseIf strformMode = StrModify Then
                fnAddUserDefinedDataInPrimaryKey(dtbFetch.Rows(dnFillDisplay.Position)(StrfldBenID), dtbFetch.Rows(dnFillDisplay.Position)(StrfldBenCode), dtbFetch.Rows(dnFillDisplay.Position)(StrfldProCategoryCode))
            ElseIf strformMode = StrRange Then
                fnAddUserDefinedDataInPrimaryKey(CmbFirmName.EditValue, cTxtBenCode.Text, cTxtBenefID.Text)
            End If
            ' Puts the toolbar in display state, locks the inputs and enables the navigator for
            ' browsing.
            objLDToolBar.LD_EnableDisableToolBar(LDBarManager, StrToolBarDisplay)
            objLDcommonFunctions.LD_EnableChange(Me, False)
            dnFillDisplay.Enabled = True
            ''Set Current Mode as Fill Display
            strformMode = StrDisplay
            ' Locks the tick column so the displayed account selection cannot change.
            grVwFirmNumber.Columns.Item(conFirmChildSelection).OptionsColumn.AllowEdit = False
            UserlogEntries(cTxtBenCode.Text, CmbFirmName.EditValue)
        Catch ex As Exception
            WaitForm.Instance(StrCloseWaitForm, Nothing) = False
            ExceptionMessage(ex, Me)
        End Try
    End Sub
#End Region
#Region "Fill"
    Private Sub fnFILL()
        Try
            ''To get all Acc Numbers Separated by Commas
            Dim StrAccNumber As String = ""
            Dim intCount As Integer = 0
            ' The firm combo value can hold several comma-separated accounts.
            StrAccNumber = CmbFirmName.EditValue
            ''In sTATIC pARAM WE ARE FETCHING All the Respective Beneifciary want only a billing product Category so passing Flag 4 to Fetch the Details from tbllds Beneficiary
            Dim dtFecth As New DataTable
            Dim strxml As String = ""
            Dim strResult As String = ""
            If strformMode = StrRange Or strformMode = StrModify Then
                ''If the mode is Fill Range We Get the Beneficiary Details Based on Account Number
                Dim StrAccNo As String = String.Format("<VC2Type>{0}</VC2Type>", StrAccNumber.TrimEnd(StrComma.ToCharArray()).Replace(StrComma, StrSeparator))
                ' Flag 4 requests product categories; in other modes the empty filter asks for the
                ' full list.
                strxml &= objclsModels.getLDBeneficiary(StrExchange, 4, "", "", StrAccNo, StrSchemaName)
            Else
                strxml &= objclsModels.getLDBeneficiary(StrExchange, 4, "", "", "", StrSchemaName)
            End If
            dtFecth = fnFetchDetails(strxml, StrServerUrl, StrSessionToken, ArrConnection(0), strResult, StrSchemaName)
            With LeProductCategory
                ' The data source is replaced only when rows come back; an empty result leaves the
                ' previous list in place.
                If dtFecth.Rows.Count > 0 Then
                    .Properties.DataSource = dtFecth
                    .Properties.DisplayMember = StrfldProductCatDesc
                    .Properties.ValueMember = StrfldProductCatCode
                End If
            End With
        Catch ex As Exception
            ExceptionMessage(ex, Me)
        End Try
    End Sub
#End Region
#Region "Lookup Load"
    Private Sub fnLookUpLoad()
        Try
            With LeMarginExchange
                Dim strXml As String = ""
                Dim strError As String = ""
                'Fill For margin Exchange Look up Values
                If .Properties.DataSource Is Nothing Then
                    strXml = objclsModels.getLDBeneficiary(StrExchange, 5, "", "", "", StrSchemaName)
                    If .Properties.DataSource Is Nothing Then
                        .Properties.DataSource = fnFetchDetails(strXml, StrServerUrl, StrSessionToken, ArrConnection(0), strError, StrSchemaName)
                        ' The exchange code serves as both the shown text and the stored value.
                        .Properties.DisplayMember = StrColExchangeCode
                        .Properties.ValueMember = StrColExchangeCode
                        .SelectedText = CStr(1)
                    End If
                End If
            End With
        Catch ex As Exception
            ExceptionMessage(ex, Me)
        End Try
    End Sub
#End Region
    ''Added for Close Button On 22Sep2008
    Private Sub LDCustodialMarginEntry_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try

            ' Any close attempt is refused unless blnformClosing has been set to True.
            If blnformClosing = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            ExceptionMessage(ex, Me)
        End Try
    End Sub
#Region "Cancel Click"
    Private Sub btnCancel_Click() Handles Me.CancelClicked
        Try
            Dim StrFormName As String = StrBeneficiaryFormName
            Dim StrMenuName As String = LDMarginreportingEntry
            ' The reset runs only when CheckFormOpen returns True for this form and menu name.
            If CheckFormOpen(StrFormName, StrMenuName) Then
                grVwBenefiaryAcc.OptionsBehavior.Editable = True
                objLDcommonFunctions.LD_ClearControls(Me)
                objLDcommonFunctions.LD_EnableChange(Me, True)
                objLDToolBar.LD_EnableDisableToolBar(LDBarManager, StrToolBarCancel)
                ' Save is disabled explicitly after the toolbar is put into its cancel state.
                For Each i In LDBarManager.Items
                    If i.Name = StrSave Then
                        i.Enabled = False
                    End If
                Next
                dnFillDisplay.Enabled = False
                ' Returns to range mode, clears the account grid and reloads its lookup table, and
                ' re-enables ticking for a fresh selection.
                strformMode = StrRange
                grConFirmNumber.DataSource = Nothing
                LoadAccNumberLookupTable()
                ''Focus Should be Set on Cmbx Firm Name
                Dim blnFocus As Boolean = CmbFirmName.Focus()
                grVwFirmNumber.Columns(conFirmChildSelection).OptionsColumn.AllowEdit = True
                grVwFirmNumber.OptionsBehavior.Editable = True

                Dim blnOpen As Boolean = CmbFirmName.IsPopupOpen.Equals(True)
                Dim blnClose As Boolean = CmbFirmName.IsPopupOpen.Equals(False)
                ' Clears the firm choice and unticks the four flag checkboxes that fnFillDisplay
                ' sends.
                CmbFirmName.Text = ""
                CmbFirmName.EditValue = ""
                ChkMarginAcc.CheckState = CheckState.Unchecked
                ChkNBFCApproved.CheckState = CheckState.Unchecked
                ChkPledgeAccount.CheckState = CheckState.Unchecked
                chkCMaccount.CheckState = CheckState.Unchecked
            End If
        Catch ex As Exception
            ExceptionMessage(ex, Me)
        End Try
    End Sub
#End Region
End Class
