' Loads a client's saved field-mapping setup into this form and shows it. DisplayRecord takes the
' client code from the chosen row of the form's list table and queries all master rows for that
' client. It picks the row for the requested firm, or the first row, and fills the header fields,
' the firm grid, the selection-criteria grid and the default-value tab. SetDefaultValueField runs
' a second query keyed by client, firm, segment and format number, then copies its first row into
' the default-value controls. Option Compare Text makes string comparisons here ignore case,
' including the firm number matches.
Option Compare Text
#Region "----------------------FrmLdFiiIcXlsFieldMaster Methods-------------------------"
Imports WindowsApplication1.LDGlobal
Imports DevExpress.XtraEditors.Repository
Imports WindowsApplication1.ClientMapping
Imports CCMFileTransfer


Partial Public Class FrmLdFiiIcXlsFieldMaster
    Inherits WindowsApplication1.FrmLdBase
    Implements IZensatroOperation, IOperationRole


#Region " Class Interface Implementation "

#Region "Public Methods "

    ''' <summary>
    ''' Displays records for various database elements.
    ''' </summary>
    ''' <param name="Lnstr">The index of the record to display.</param>
    ''' <param name="pFirmNo">The firm number, or null if not specified.</param>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        Dim strQuery As String
        ' Lnstr must be a valid row index of moDataTable; an empty list leaves the form untouched.
        If moDataTable.Rows.Count = 0 Then Exit Sub
        strQuery = GetDisplayQuery()
        Dim lstrClientCode As String
        Dim lFirmno As String
        If moDataTable.Rows.Count > 0 Then
            lstrClientCode = moDataTable.Rows(Lnstr).Item(gc_strClientCode)
            ' Query mode 2 filters by client code only, with blank firm and segment and format 0,
            ' so it can return several rows per client.
            strQuery = clsldfiiicxlsfieldmaster.getLdFiiIcXlsFieldMaster(DBACCESS, 2, lstrClientCode, gc_strBlank, gc_strBlank, 0, MODB2K)
        End If
        Dim strTable As DataTable = LD_DBOpenTable(strQuery, MODB2K)

        If strTable.Rows.Count = 0 Then Exit Sub
        Try

            Call ClearCheckedListBox(chkCboEditFirmNo)
            ' Row 0 is the fallback; when pFirmNo is given, the first row with that firm is used
            ' instead, and no match keeps row 0. For example, with firms A, B, B and pFirmNo "b",
            ' the index becomes 1.
            Dim lintFoundRow As Integer = 0
            If pFirmNo IsNot Nothing Then
                Dim lstFirmno = (From dtRow As DataRow In strTable.Rows Where dtRow(gc_strFirmNo) = pFirmNo Select dtRow).ToList()
                If lstFirmno.Count > 0 Then
                    lintFoundRow = strTable.Rows.IndexOf(lstFirmno(0))
                End If
            End If

            ' Only in the new state are all controls cleared and the client code and name refilled
            ' from the row.
            If mnewstate = True Then
                mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)

                ctxtClientCode.Text = LDGlobal.LD_GetRS(Of String)(strTable.Rows(lintFoundRow).Item(gc_strClientCode))
                ctxtClientName.Text = LDGlobal.LD_GetRS(Of String)(strTable.Rows(lintFoundRow).Item(gc_strClientName))
            End If
            cboEditSegment.Text = LD_GetRS(Of String)(strTable.Rows(lintFoundRow).Item(gc_strSegment))
            seFormatNo.Value = LD_GetRS(Of Integer)(strTable.Rows(lintFoundRow).Item(gc_strFormatNo))

            ' This trimmed firm number drives the firm details, the criteria-grid filter and the
            ' default-value query.
            lFirmno = strTable.Rows(lintFoundRow).Item(gc_strFirmNo).ToString.Trim()
            Call FillAndSetFirmDetails(lFirmno)

            Call SetSelect(strTable, grVwFirmDetails)
            Call SetSelectionCriteriaGridView(strTable, lFirmno)

            lstrClientCode = String.Empty
            ' The default-value query uses the typed client code in the new state. Otherwise it
            ' uses the family profile code if one is entered, else the profile client code.
            If mnewstate = True Then
                lstrClientCode = ctxtClientCode.Text
            ElseIf mnewstate = False And txtFamilyProfileCode.Text <> "" Then
                lstrClientCode = txtFamilyProfileCode.Text
            Else
                lstrClientCode = ctxtProfileClientCode.Text
            End If

            Call SetDefaultValueField(lFirmno, lstrClientCode, cboEditSegment.Text, strTable.Rows(lintFoundRow).Item(gc_strFormatNo))

            If pFirmNo IsNot Nothing Then FocusProperRow(pFirmNo, grVwFirmDetails)
            FocusProperRow_GrvAlldata(gc_strClientCode, ctxtClientCode.Text, pFirmNo, Nothing, Nothing)

            ' The navigator position is moved last so that it matches the list row that was shown.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            ErrorMsg(ex, Me)
        Finally
            ' The query table is disposed whether the fill succeeded or raised an error; errors
            ' are reported through ErrorMsg and not rethrown.
            strTable.Dispose()
            strTable = Nothing

        End Try
    End Sub
#End Region
#Region "Private Methods "
    ''' <summary>
    ''' The menu parent and controls are set up before the navigation display is filled, and the
    ''' firm grid selection is cleared afterwards.
    ''' </summary>
    Private Sub InitializeLdFiiIcXlsFieldMaster()
        mnuBarAutomate.mnuParentFrm = My.Forms.FrmMain.mnuLdFiiIcXlsFieldMaster
        InitializeControls()
        FillDNFillDisplay()
        ClearGridSelection(grVwFirmDetails)
    End Sub
    Private Sub InitializeControls()

        ' TxtCode and RepChkEdit are assigned first so that the later setup steps can use them.
        Call SetControlsValue()

        Call SetstructValue()
        LayCtrlSubGroup.StyleController = StyleController
        ctFileTransfer = New CCMFileTransfer()

        Call FillFirmDetails(Nothing, Nothing)
        Call DisableGridViewControl()

        Call ComboPopulate(Of LDFIICIXLSFieldMaster)(Me)
    End Sub

    Private Sub DisableGridViewControl()

        ClearGridSelection(grVwSelectionCriteria)
        ClearGridSelection(grVwDefaultValue_Exch)
        ClearGridSelection(grVwHeaderFooter)
    End Sub

    Private Sub SetControlsValue()
        TxtCode = ctxtClientCode
        RepChkEdit = RepChkSelect
    End Sub

    Private Sub SetstructValue()
        ' Sets the client code column of the field master table as the code-existence lookup.
        moCodeExistStruct.CodeColumnName = gc_strClientCode
        moCodeExistStruct.TableName = gc_strLDFII_ICXlS_FIELDMASTER
        moCodeExistStruct.NameShown = gc_strClientCode
    End Sub

    Private Sub SetFieldsValue()
        grVwFirmDetails.OptionsBehavior.Editable = False
        SetControlsEditable_New(False)
        IntlzStateAfterSaving()
    End Sub

    Private Sub SetSelectionCriteriaGridView(dtSource As DataTable, firmNo As String)

        ' CopyToDataTable throws on an empty sequence, so firmNo must match at least one row of
        ' dtSource.
        Dim dtrSetSelectionCriteria = _
                From dtRow As DataRow In dtSource _
                Where dtRow(LDGlobal.gc_strFirmNo) = firmNo _
                Select dtRow

        ' Clearing DataSource before assigning makes the grid drop its previous binding.
        grConSelectionCriteria.DataSource = Nothing
        grConSelectionCriteria.DataSource = dtrSetSelectionCriteria.CopyToDataTable().AsDataView

    End Sub


    Private Sub SetDefaultValueField(firmNo As String, clientCode As String, segment As String, formatNo As String)

        Dim strQuery As String
        ' Query mode 3 passes the client code trimmed and upper-cased, together with firm, segment
        ' and format number.
        strQuery = clsldfiiicxlsfieldmaster.getLdFiiIcXlsFieldMaster(DBACCESS, 3, clientCode.Trim().ToUpper(), firmNo, segment, formatNo, MODB2K)

        Dim objdata As DataTable = LD_DBOpenTable(strQuery, MODB2K)

        ' The tab is cleared before the empty checks, so a missing or empty result leaves the
        ' default-value fields blank.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(tabpgDefaultValue)
        If objdata Is Nothing Then
            Exit Sub
        End If
        If objdata.Rows.Count = 0 Then
            Exit Sub
        End If

        ctxtDefaultBuy.Text = LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strBuy))
        ctxtDefaultSell.Text = LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strSell))

        ' The file name and its fixed text are passed together to ShowFileNaming.
        Call ShowFileNaming(LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strFileName)), LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strFileNameFixedText)))

        ctxtDefaultSqOffBuy.Text = LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strSqOffBuy))
        ctxtDefaultSqOffSell.Text = LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strSqOffSell))
        cboFileType.Text = LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strFileFormat))
        ctxtFileNaming.Text = LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strFileNaming))
        ceTradeWiseDetails.EditValue = LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strDisplaySeparateInvoiceForEachTrade))
        ceShowGrpByDetail.EditValue = LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strShowGroupByDetail))
        ceVerticalContract.EditValue = LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strVerticalContract))
        imgCboBuySellSepSheet.EditValue = LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strBuySellSepSheet))
        cboExchFileOutput.EditValue = LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strExchFileOutput))
        ctxtFileSeparator.Text = LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strFileSeparator))
        imgCboShowHeadInOp.EditValue = LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strShowHeaderInOutFile))
        ctxtEmailId.Text = LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strEmailID))
        ctxtMailSubject.Text = LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strMailSubject))

        meMailBody.Text = LD_GetRS(Of String)(objdata.Rows(0).Item(gc_strMailBody))

        ' Runs after every field is filled, receiving the same result table.
        Call SetupControlsforEditState(objdata)

    End Sub

#End Region

#End Region

End Class
#End Region
