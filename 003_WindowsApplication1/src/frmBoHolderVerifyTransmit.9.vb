' Part of a form that runs verification over a date range and lets the user pick reasons and users
' through F2 lookups. It loads scanned images into picture boxes, exports the verification table
' to Excel and hands the main menu back on exit. Every query built here goes through the same
' step: when ServiceCryptoStatus is "Y", CompanySearch and a fresh Rnd() value are appended, the
' text is logged, and it is replaced by its encrypted form before it reaches the data layer or the
' search dialog. Option Compare Text makes every string comparison below case-insensitive,
' including the Select Case on valueAssignType and the "Y" flag checks.
Option Compare Text
Imports clientlevel
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports TORVEDOR.clsCommonLib

Partial Public Class frmBoHolderVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set to True only after the user confirms exit, just before the form closes.
    ''' </summary>
    Dim IsExit As Boolean
    Dim dtBoInfo As DataTable
    Dim dtClientInto As DataTable
    Dim dtErrorInfo As DataTable
    ''' <summary>
    ''' Source table for the Excel export; unlike the other three tables it is not released on exit.
    ''' </summary>
    Dim dtVerifyAndReverify As DataTable

    ''' <summary>
    ''' Nothing happens unless the user answers Yes. A Yes re-enables the main menu items and the
    ''' toolbar Verify button, drops the form's table and helper references, and then closes the
    ''' form.
    ''' </summary>
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        If XtraMessageBox.Show(CommonConstants.Message1, CommonConstants.ProductName + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            IsExit = True
            Dim objMenu As clientlevel.frmMenu
            objMenu = AppControls.Instance.MainFormControl
            objMenu.mnucompparameter.Enabled = True
            objMenu.mnCompany.Enabled = True
            objMenu.mnumandatory.Enabled = True
            objMenu.mnuResetDisplay.Enabled = True
            objMenu.VerifyInfi.Enabled = True
            objMenu.clverifyforretransm.Enabled = True
            objMenu.mnuVerifyTransmit.Enabled = True
            objMenu.mnuReVerifyReTransmit.Enabled = True
            objMenu = Nothing
            AppControls.Instance.FunctionToolbar.BtnVerify.Enabled = True
            Me.dtBoInfo = Nothing
            Me.dtClientInto = Nothing
            Me.dtErrorInfo = Nothing
            Me.objCommonFunctions = Nothing
            Dim objMenu1 As clientlevel.frmMenu
            objMenu1 = AppControls.Instance.MainFormControl
            objMenu1 = Nothing
            MyBase.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads the newest stored image for iOrderNo into one picture box, picked by valueAssignType.
    ''' Only valueAssignType and, for "Cdslpoa", iPhotoType affect the result; "fdr" and any
    ''' unmatched value do nothing.
    ''' </summary>
    Private Sub FormatblockHoder(ByRef tempblockformat As String, ByVal iOrderNo As Integer, ByRef valueAssignType As String, Optional ByVal vBindPhoto As String = "1", Optional ByRef sQuery As String = "", Optional ByVal iPhotoType As Integer = 1, Optional ByVal sBlockFormat As String = "0000000")
        Dim VStackTrace As String = ""
        Dim sSqlstring As String = ""
        Dim dtTempdata As DataTable
        Select Case valueAssignType
            Case "Photo"
                ' Clearing first is required because WinForms throws if a second binding is added
                ' to the same Image property on a later call.
                picldsignature.DataBindings.Clear()
                sSqlstring = ""
                sSqlstring = sSqlstring & "select lsd_data_photo from lismst_scanception_doclist " & vbNewLine
                ' The order number is an Integer, so the filter is plain digits; iOrderNo 1045
                ' gives "where lsd_fltmfm_order_no = 1045 ".
                sSqlstring = sSqlstring & "where lsd_fltmfm_order_no = " & iOrderNo & " "
                ' Newest row first, and a binding to a DataTable shows its first row, so the
                ' picture is the latest scan for the order.
                sSqlstring = sSqlstring & " ORDER BY LSD_ID DESC "
                If CommonModuleObj.ServiceCryptoStatus = "Y" Then
                    ' Rnd() returns a Single from 0 up to 1, and it is stored on the shared module
                    ' object before the query is encrypted, so each query overwrites the previous
                    ' key.
                    CommonModuleObj.RandomKey = Rnd()
                    sSqlstring = sSqlstring & CommonConstants.CompanySearch & CommonModuleObj.RandomKey
                    CCMService.Common.Logger.WriteLog(5, "Encypting Command Text: " & sSqlstring)
                    sSqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(sSqlstring, "frmBoHolderVerifyTransmit.blockformat")
                    CCMService.Common.Logger.WriteLog(5, "Encypted Command Text: " & sSqlstring)
                End If
                dtTempdata = CommonDataLayer.funGetBindingControls(sSqlstring, CommonModuleObj.LIvDbTps, CommonModuleObj.LIvDttn, CommonModuleObj.ModuleConnectionstring(0), VStackTrace, CommonModuleObj.ServiceCryptoStatus)
                ' If the data layer returns Nothing, the old bindings are already cleared but the
                ' picture keeps whatever image it last showed; only an empty table blanks it.
                If Not dtTempdata Is Nothing Then
                    If dtTempdata.Rows.Count > 0 Then
                        picldsignature.DataBindings.Add(New Windows.Forms.Binding("Image", dtTempdata, "lsd_data_photo"))
                    Else
                        picldsignature.Image = Nothing
                    End If
                End If
                dtTempdata = Nothing
            Case "SignForBocdsl"
                ' With the CDSL flag off, the call returns without touching this picture or its
                ' existing binding.
                If CommonModuleObj.LG_BO_CDSL_ENABLE = "Y" Then
                    picBocdslSignature.DataBindings.Clear()
                    sSqlstring = ""
                    sSqlstring = sSqlstring & "select lsd_data_photo from lismst_scanception_doclist " & vbNewLine
                    sSqlstring = sSqlstring & "where lsd_fltmfm_order_no = " & iOrderNo & " "
                    sSqlstring = sSqlstring & " ORDER BY LSD_ID DESC "
                    If CommonModuleObj.ServiceCryptoStatus = "Y" Then
                        CommonModuleObj.RandomKey = Rnd()
                        sSqlstring = sSqlstring & CommonConstants.CompanySearch & CommonModuleObj.RandomKey
                        CCMService.Common.Logger.WriteLog(5, "Encypting Command Text: " & sSqlstring)
                        sSqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(sSqlstring, "frmBoHolderVerifyTransmit.blockformat")
                        CCMService.Common.Logger.WriteLog(5, "Encypted Command Text: " & sSqlstring)
                    End If
                    dtTempdata = CommonDataLayer.funGetBindingControls(sSqlstring, CommonModuleObj.LIvDbTps, CommonModuleObj.LIvDttn, CommonModuleObj.ModuleConnectionstring(0), VStackTrace, CommonModuleObj.ServiceCryptoStatus)
                    If Not dtTempdata Is Nothing Then
                        If dtTempdata.Rows.Count > 0 Then
                            picBocdslSignature.DataBindings.Add(New Windows.Forms.Binding("Image", dtTempdata, "lsd_data_photo"))
                        Else
                            picBocdslSignature.Image = Nothing
                        End If
                    End If

                End If
            Case "SignForBonsdl"
                ' Same as the CDSL case, gated by the NSDL flag and writing to the NSDL signature
                ' box.
                If CommonModuleObj.LG_BO_NSDL_ENABLE = "Y" Then
                    picBonsdlSignature.DataBindings.Clear()
                    sSqlstring = ""
                    sSqlstring = sSqlstring & "select lsd_data_photo from lismst_scanception_doclist " & vbNewLine
                    sSqlstring = sSqlstring & "where lsd_fltmfm_order_no = " & iOrderNo & " "
                    sSqlstring = sSqlstring & " ORDER BY LSD_ID DESC "
                    If CommonModuleObj.ServiceCryptoStatus = "Y" Then
                        CommonModuleObj.RandomKey = Rnd()
                        sSqlstring = sSqlstring & CommonConstants.CompanySearch & CommonModuleObj.RandomKey
                        CCMService.Common.Logger.WriteLog(5, "Encypting Command Text: " & sSqlstring)
                        sSqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(sSqlstring, "frmBoHolderVerifyTransmit.blockformat")
                        CCMService.Common.Logger.WriteLog(5, "Encypted Command Text: " & sSqlstring)
                    End If
                    dtTempdata = CommonDataLayer.funGetBindingControls(sSqlstring, CommonModuleObj.LIvDbTps, CommonModuleObj.LIvDttn, CommonModuleObj.ModuleConnectionstring(0), VStackTrace, CommonModuleObj.ServiceCryptoStatus)
                    If Not dtTempdata Is Nothing Then
                        If dtTempdata.Rows.Count > 0 Then
                            picBonsdlSignature.DataBindings.Add(New Windows.Forms.Binding("Image", dtTempdata, "lsd_data_photo"))
                        Else
                            picBonsdlSignature.Image = Nothing
                        End If
                    End If

                End If
            Case "Cdslpoa"
                picCDSLPOASignature.DataBindings.Clear()
                ' sSqlstring starts as "" in this method, so this query is always built from an
                ' empty string.
                If sSqlstring Is Nothing Then sSqlstring = ""
                ' Aliasing the column to lsd_data_photo lets the binding below use the same member
                ' name as the other cases.
                sSqlstring = sSqlstring & "select lcd_data_photo as lsd_data_photo from lismst_cdsl_documents" & vbNewLine
                sSqlstring = sSqlstring & "where lcd_pho_type = " & iPhotoType & " "
                sSqlstring = sSqlstring & "  And lcd_scan_order_no = " & iOrderNo
                ' Filters on both photo type and scan order number and puts the most recent
                ' document first, so the bound image is the latest of that type.
                sSqlstring = sSqlstring & " order by lcd_created_on desc"
                If CommonModuleObj.ServiceCryptoStatus = "Y" Then
                    CommonModuleObj.RandomKey = Rnd()
                    sSqlstring = sSqlstring & CommonConstants.CompanySearch & CommonModuleObj.RandomKey
                    CCMService.Common.Logger.WriteLog(5, "Encypting Command Text: " & sSqlstring)
                    sSqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(sSqlstring, "frmBoHolderVerifyTransmit.blockformat")
                    CCMService.Common.Logger.WriteLog(5, "Encypted Command Text: " & sSqlstring)
                End If
                dtTempdata = CommonDataLayer.funGetBindingControls(sSqlstring, CommonModuleObj.LIvDbTps, CommonModuleObj.LIvDttn, CommonModuleObj.ModuleConnectionstring(0), VStackTrace, CommonModuleObj.ServiceCryptoStatus)
                If Not dtTempdata Is Nothing Then
                    If dtTempdata.Rows.Count > 0 Then
                        picCDSLPOASignature.DataBindings.Add(New Windows.Forms.Binding("Image", dtTempdata, "lsd_data_photo"))
                    Else
                        picCDSLPOASignature.Image = Nothing
                    End If
                End If
            Case "fdr"
        End Select

    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' Exports whatever table dtVerifyAndReverify holds at the time of the click; any
            ' failure is passed to HandleException rather than raised.
            ExcelExport.ExportDataTable(dtVerifyAndReverify, Me, True, Nothing, Nothing, False, True, False)
        Catch ex As Exception
            CommonModuleObj.HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' After the to-date is validated, Refresh is the only one of these three buttons left enabled,
    ''' so Save and Exit stay off until something re-enables them.
    ''' </summary>
    Private Sub ddptodt_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddptodt.Validated
        cmdRefresh.Enabled = True
        cmdExit.Enabled = False
        cmdSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Handles only the reason column of the verification grid, and within it only F2. Other keys
    ''' and columns fall through unchanged, although the search form is still constructed for any
    ''' key in that column.
    ''' </summary>
    Private Sub repotxtreason_KeyDown(sender As Object, ByVal e As KeyEventArgs) Handles repotxtreason.KeyDown
        If Me.grVwVerifyClient.FocusedColumn.FieldName = CommonConstants.TransReason Then
            Dim objSearchForm As New frmCommonSearch
            Dim sSqlstring As String = ""
            If e.KeyCode = Keys.F2 Then
                ' glCusCode is cleared before each lookup so no value left from an earlier search
                ' carries into this one.
                glCusCode = ""
                sSqlstring = ""
                ' The reason query comes from QryRecGstbyReason; the sort order is supplied
                ' separately through OrderBy rather than being encrypted into the SQL.
                sSqlstring = sSqlstring & QryRecGstbyReason
                If CommonModuleObj.ServiceCryptoStatus = "Y" Then
                    CommonModuleObj.RandomKey = Rnd()
                    sSqlstring = sSqlstring & CommonConstants.CompanySearch & CommonModuleObj.RandomKey
                    CCMService.Common.Logger.WriteLog(5, "Encypting Command Text: " & sSqlstring)
                    sSqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(sSqlstring, "frmBoHolderVerifyTransmit.blockformat")
                    CCMService.Common.Logger.WriteLog(5, "Encypted Command Text: " & sSqlstring)
                End If
                With objSearchForm
                    .pcSearchFormCap = "Search by reason"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = sSqlstring
                    .SearchFiledsList = "TEXT|REASON   |200|reg_reason|T"
                    .OrderBy = " ORDER BY reg_reason "
                End With


                Dim rSearchform As DialogResult
                rSearchform = objSearchForm.ShowDialog(Me)
                ' An empty return string means nothing was chosen, and the row is left as it was.
                If objSearchForm.pcSearchRetString <> "" Then
                    ' The return string must hold at least two pipe-separated values: the first
                    ' goes to ReasonField and the second to TransReason on the focused row. There
                    ' is no Try block here, so a shorter string raises an index error to the
                    ' caller.
                    Dim gSearchArray() As String = Split(objSearchForm.pcSearchRetString, "|")
                    Me.grVwVerifyClient.SetRowCellValue(Me.grVwVerifyClient.FocusedRowHandle, CommonConstants.ReasonField, gSearchArray(0))
                    Me.grVwVerifyClient.SetRowCellValue(Me.grVwVerifyClient.FocusedRowHandle, CommonConstants.TransReason, gSearchArray(1))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' F2 opens a user lookup over TABUSERS and writes the first returned value, trimmed, into the
    ''' maker box. Errors are routed to HandleException.
    ''' </summary>
    Private Sub ctxtMaker_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtMaker.KeyDown
        Try

            If e.KeyCode = Keys.F2 Then
                Dim objSearchForm As New frmCommonSearch
                Dim sSqlstring As String = ""
                sSqlstring = ""
                ' Selects three columns, while the field list shows only MA_USERNAME and
                ' MA_USERTT.
                sSqlstring = sSqlstring & "Select MA_USERID,MA_USERNAME,MA_USERTT from TABUSERS"
                If CommonModuleObj.ServiceCryptoStatus = "Y" Then
                    CommonModuleObj.RandomKey = Rnd()
                    sSqlstring = sSqlstring & CommonConstants.CompanySearch & CommonModuleObj.RandomKey
                    CCMService.Common.Logger.WriteLog(5, "Encypting Command Text: " & sSqlstring)
                    sSqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(sSqlstring, "frmBoHolderVerifyTransmit.blockformat")
                    CCMService.Common.Logger.WriteLog(5, "Encypted Command Text: " & sSqlstring)
                End If
                glCusCode = ""
                With objSearchForm
                    .pcSearchFormCap = "Search by userid"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = sSqlstring
                    .SearchFiledsList = "TEXT|User ID   |90|MA_USERNAME|T|TEXT|BRANCH |120|MA_USERTT |T"
                    .OrderBy = " ORDER BY MA_USERNAME "
                End With
                ' Turns on the grid's auto-filter row so the user list can be narrowed by typing
                ' in the dialog.
                objSearchForm.grvwSearch.OptionsView.ShowAutoFilterRow = True
                Dim rSearchform As DialogResult
                rSearchform = objSearchForm.ShowDialog(Me)
                If objSearchForm.pcSearchRetString <> "" Then
                    Dim gSearchArray() As String = Split(objSearchForm.pcSearchRetString, "|")
                    ' Trim removes the padding that may surround the value in the pipe-delimited
                    ' return string.
                    Me.ctxtMaker.Text = gSearchArray(0).Trim()
                End If
            End If
        Catch ex As Exception
            CommonModuleObj.HandleException(ex, Me)
        End Try
    End Sub

End Class
