' Manages a margin master record on a DevExpress form: it validates fields, opens popups by key,
' runs the browse and search dialogs, and switches between Add and Edit modes. VWAddMode and
' VWEditMode set the _pctag mode string that chkCmbFirm_Validating reads. They also enable the
' fields whose Validating handlers report problems through the shared tooltip control. LDBrowse
' and LDAdvancedBrowse get a query from _objLdmastdetails over gcConn, show a picker dialog, split
' its delimited result and pass the keys to FillDisplay and LDAdvancedBrowse_FirmGrid. Option
' Compare Text makes every string comparison here ignore case.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils

Imports CCMService.Entity

Partial Public Class FrmBravaNixsMVMMarginMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Supplies the query text for both browse dialogs, chosen by the mode number passed in (6 for
    ''' browse, 7 for search).
    ''' </summary>
    Private _objLdmastdetails As TORVEDOR.clsLdmasterdetails
    Private _objToolbar As LDToolBar
    Private _objCommonFunc As LDcommonFunctions
    ''' <summary>
    ''' Holds the current mode, "Add" or "Edit", set by VWAddMode and VWEditMode and read by the
    ''' firm validator.
    ''' </summary>
    Private _pctag As String
    ''' <summary>
    ''' Set to True in allDelete just before the form is disposed and closed.
    ''' </summary>
    Private _blnFromEditClk As Boolean

    ' Define Customized Error Handling Tooltip Control...
    Private objToolTipCtl As CCMToolTipCtrl

    ''' <summary>
    ''' Covers both bounds in one handler, so any text outside the range shows a tooltip and keeps
    ''' focus in the margin box.
    ''' </summary>
    Private Sub cTxtMargin_Validating(sender As System.Object, e As CancelEventArgs) Handles cTxtMargin.Validating
        Try
            ' CDbl throws on empty or non-numeric text. The Catch handles it and sets
            ' e.Cancel, so such text holds focus here. Accepted range is above 0 up to 100
            ' inclusive: 100 passes, while 0 and 100.5 are rejected.
            If CDbl(cTxtMargin.Text) > 100 Then
                objToolTipCtl.ShowToolTip(cTxtMargin, Suggestion.sug5013, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
            If CDbl(cTxtMargin.Text) <= 0 Then
                objToolTipCtl.ShowToolTip(cTxtMargin, Suggestion.sug5090, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        Catch ex As System.Exception
            HandleException(ex, Me)
            e.Cancel = True
        End Try
    End Sub
    ''' <summary>
    ''' The exchange lookup gets focus when the firm combo is left, so CheckFirmByExchange runs each
    ''' time the user moves on from choosing firms.
    ''' </summary>
    Private Sub leexchange_GotFocus(sender As System.Object, e As System.EventArgs) Handles leexchange.GotFocus
        CheckFirmByExchange()

    End Sub
    'This event is used to enable popup of checkedlistbox when user is filtering from list by typing 
    Private Sub chkCmbFirm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles chkCmbFirm.KeyDown
        Try
            If e.KeyCode = Keys.Space Then
                chkCmbFirm.ShowPopup()
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' An empty combo in either mode shows the sug5096 tooltip and keeps focus until a firm is
    ''' chosen.
    ''' </summary>
    Private Sub chkCmbFirm_Validating(sender As System.Object, e As CancelEventArgs) Handles chkCmbFirm.Validating
        Try
            ' Under Option Compare Text these mode checks ignore case. The empty-firm check runs
            ' only when the form is in Add or Edit mode.
            If _pctag = "Add" Or _pctag = "Edit" Then
                If chkCmbFirm.Text = "" Then
                    objToolTipCtl.ShowToolTip(chkCmbFirm, Suggestion.sug5096, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Moving focus here triggers leexchange_GotFocus, which links the firm choice to the exchange
    ''' check.
    ''' </summary>
    Private Sub chkCmbFirm_Leave(sender As System.Object, e As System.EventArgs) Handles chkCmbFirm.Leave
        leexchange.Focus()
    End Sub
    Private Sub grVwFirm_FocusedRowChanged(sender As System.Object, e As FocusedRowChangedEventArgs) Handles grVwFirm.FocusedRowChanged
        Try
            ' A negative focused handle is never copied into the combo text. That includes
            ' negative handles such as group rows.
            If grVwFirm.FocusedRowHandle >= 0 Then
                ' Only a row whose FE_CHOICE cell equals 1 writes its FE_FIRM_NO into the combo,
                ' so moving onto an unchecked row leaves the combo text as it was.
                If grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, "FE_CHOICE") = 1 Then
                    chkCmbFirm.Text = CStr(grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, "FE_FIRM_NO"))
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    Private Sub grConAllData_Load(sender As System.Object, e As System.EventArgs) Handles grConAllData.Load
        grConAllData.Focus()
    End Sub
    Private Sub leexchange_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles leexchange.KeyDown
        Try
            If e.KeyCode = Keys.Space Then
                leexchange.ShowPopup()
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    Private Sub dtapplication_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DtApplication.KeyDown
        If e.KeyCode = Keys.Space Then
            DtApplication.ShowPopup()
        End If
    End Sub
    ''' <summary>
    ''' Shows only a tooltip and never sets e.Cancel, so focus can leave even when the check fails.
    ''' </summary>
    Private Sub dtapplication_Validating(sender As System.Object, e As CancelEventArgs) Handles DtApplication.Validating
        Try
            If DtApplication.Text <> "" Then
                ' Compares text, not numbers. The part of the date text from index 6 onward is
                ' compared with the first four characters of gdtCurDate and with its part from
                ' index 5 onward. For text 01/04/2024 the compared part is 2024.
                If (DtApplication.Text.Substring(6) < gdtCurDate.Substring(0, 4)) Or (DtApplication.Text.Substring(6) > gdtCurDate.Substring(5)) Then
                    objToolTipCtl.ShowToolTip(DtApplication, Suggestion.sug5009 & gdtCurDate & " ] ", Nothing, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    Private Sub leSecurityCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles leSecurityCode.KeyDown
        Try
            If e.KeyCode = Keys.Space Then
                leSecurityCode.ShowPopup()
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    Private Sub leSecurityCode_GotFocus(sender As System.Object, e As System.EventArgs) Handles leSecurityCode.GotFocus
        Try
            GFocusgrid()

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' After the user confirms, re-enables the menu entries, then disposes the form, closes the
    ''' shared gcConn connection and closes the form. Answering No leaves everything unchanged.
    ''' </summary>
    Private Sub allDelete()
        Try
            If XtraMessageBox.Show(Suggestion.sug3001, Info.info3004, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then


                _blnFromEditClk = True

                With frmMenu

                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuDerivativesMVMMargin.Enabled = True
                End With
                GC.Collect()
                GC.SuppressFinalize(Me)
                Me.Dispose(True)
                gcConn.Close()
                MyBase.Close()


            End If
        Catch ex As System.Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub LDBrowse()
        Try
            Dim StrHeader As String = ""
            Dim objCommon As FrmCommonBrowse = New FrmCommonBrowse


            ' Mode 6 with empty filter arguments gets the full browse query, in the form set by
            ' p_QueryType.
            StrHeader = _objLdmastdetails.getBravaNixsMVMMarginMast(gcConn, 6, "", "", "", p_QueryType)

            With objCommon
                .pcBrowFormCap = Caption.case5307
                .pcBrowQuery = StrHeader
                ' Multi-value mode makes the dialog return several keys joined by p_Delimeter. Key
                ' 0 and key 1 are used, and the firm number is read from the dialog's focused grid
                ' row.
                .mbmultivalue = True
                .ShowDialog()
            End With


            ' Split runs before the check, but array elements are read only when the dialog
            ' returned a non-empty string, for example after a choice rather than a cancel.
            Dim ArrKey() As String = Split(objCommon.pcBrowRetString, p_Delimeter)
            If objCommon.pcBrowRetString <> "" Then
                FillDisplay(ArrKey(0), ArrKey(1), CStr(objCommon.grvwBrowse.GetRowCellValue(objCommon.grvwBrowse.FocusedRowHandle, "FE_FIrm_No")))
                ' The keys go to the firm grid in a different order than to FillDisplay: key 1
                ' first, then the firm number, then key 0.
                LDAdvancedBrowse_FirmGrid(ArrKey(1), CStr(objCommon.grvwBrowse.GetRowCellValue(objCommon.grvwBrowse.FocusedRowHandle, "FE_FIrm_No")), ArrKey(0))

            End If

        Catch ex As System.Exception
            HandleException(ex, Me)
        End Try
    End Sub
    Private Sub LDAdvancedBrowse()
        Try

            Dim strHeader As String = ""
            Dim objCommon As frmCommonSearch = New frmCommonSearch
            strHeader = _objLdmastdetails.getBravaNixsMVMMarginMast(gcConn, 7, "", "", "", p_QueryType)
            '*** Add for Decrypt SQL String ****
            Dim arrstr() As String

            ' With the "txt" query type the stored SQL is encrypted. After decrypting it, only the
            ' text before the first "|*|" separator is used as the search SQL.
            If p_QueryType = "txt" Then
                strHeader = CommonCryptoEngine.DecryptSql(strHeader, "<SQL_DECRYPTION_KEY>")
                arrstr = Split(strHeader, "|*|")
                strHeader = arrstr(0)


            End If


            With objCommon
                .pcSearchFormCap = Caption.case5324
                .SearchSQL = strHeader
                .SearchFiledsList = p_SearchList
                .ShowDialog()
            End With
            ' The search dialog returns three delimited keys. Key 2 stands in for the firm number
            ' that LDBrowse reads from its grid.
            Dim ArrKey() As String = Split(objCommon.pcSearchRetString, p_Delimeter)
            If objCommon.pcSearchRetString <> "" Then
                FillDisplay(ArrKey(0), ArrKey(1), ArrKey(2))
                LDAdvancedBrowse_FirmGrid(ArrKey(1), ArrKey(2), ArrKey(0))
            End If
        Catch ex As System.Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub VWAddMode()
        Try
            ' Activate  AddMode
            If LDChkToolsActiveOrNot(Me.Name, Msg.Msg002) Then
                _pctag = "Add"

                ' The form is cleared and enabled before the toolbar switches to ADD, so the new
                ' record starts from empty controls.
                _objCommonFunc.LD_ClearControls(Me)
                _objCommonFunc.LD_EnableChange(Me, True)
                _objToolbar.LD_EnableDisableToolBar(LDBarManager, "ADD")
                dnFillDisplay.Enabled = False
                ' Every toolbar item tagged "View_Itm" is disabled while adding, so view actions
                ' cannot run in the middle of an entry.
                For Each element As Object In LDBarManager.Items
                    If element.Tag = "View_Itm" Then
                        element.Enabled = False
                    End If
                Next
                DtApplication.Text = Date.Now
                ' The old data source is dropped first so LD_ConFirm reloads the firm list into an
                ' empty grid.
                grConFirm.DataSource = Nothing
                Call LD_ConFirm()
                ' Focus starts on the firm combo, so its Validating handler checks for a firm as
                ' soon as the user tabs away.
                chkCmbFirm.Focus()

            End If


        Catch ex As System.Exception
            HandleException(ex, Me)
        End Try

    End Sub


    Private Sub VWEditMode()
        Try
            If LDChkToolsActiveOrNot(Me.Name, Msg.Msg002) Then
                ' Only Edit mode makes the FE_CHOICE checkbox column editable, so firm choices can
                ' change on an existing record.
                grVwFirm.Columns("FE_CHOICE").OptionsColumn.AllowEdit = True
                _pctag = "Edit"
                cTxtMargin.Enabled = True
                ' Focus goes to the margin box, so its Validating handler checks the above-0,
                ' up-to-100 range before the user can leave it.
                cTxtMargin.Focus()
                ctxtAddLong.Enabled = True
                ctxtAddShort.Enabled = True
                ctxtSpecialLong.Enabled = True
                ctxtSpecialShort.Enabled = True
                nTxtASMMargin.Enabled = True

                _objToolbar.LD_EnableDisableToolBar(LDBarManager, "EDIT")
                grVwFirm.OptionsBehavior.Editable = True
                dnFillDisplay.Enabled = False
                For Each element As Object In LDBarManager.Items
                    If element.Tag = "View_Itm" Then
                        element.Enabled = False
                    End If
                Next
            End If

        Catch ex As System.Exception
            HandleException(ex, Me)

        End Try
    End Sub

End Class
