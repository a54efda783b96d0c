' Saves a margin record for one security, exchange and date across a set of firms, after checking
' the margin value and, in "Ud" mode, whether another firm already holds the combination. Firm
' names come from the grid's ticked rows, or from the firm combo in "Ud" mode. Each value becomes
' an SQL filter fragment for the PrTrnBravaNixsMVMMargin procedure, quoted through SqlLiteral.
Option Compare Text
Imports TORVEDOR
Partial Public Class FrmBravaNixsMVMMarginMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Local Variable "
    Dim DLS As clsLdmasterdetails
    ''' <summary>
    ''' Only the value "Ud" is tested; it also goes to the procedure as the status value.
    ''' </summary>
    Dim UserMode As String
    Dim ctip As CCMToolTipCtrl
#End Region

    Private Sub CheckValidation()
        Try
            ' The text is converted to a number for the comparison, so "100" passes while "0" or
            ' "150" shows the tooltip; non-numeric text throws and ends in ErrorHandler.
            If (cTxtMargin.Text > 100) Or (cTxtMargin.Text <= 0) Then
                ctip.ShowToolTip(cTxtMargin, CCommon.Regional.ResourceManager.GetString("ReEnterValue"), Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Else

                Dim arrparam As New ArrayList
                ' Sets the focused row handle to one past the last data row before the ticked rows
                ' are read.
                grVwFirm.FocusedRowHandle = grVwFirm.RowCount

                Dim _applicableFirm As String = ""
                Dim _rowFirmAppl As Integer = 0
                For grRow As Integer = 0 To grVwFirm.RowCount - 1
                    If grVwFirm.GetRowCellValue(grRow, colSelect1) = 1 Then
                        ' Each ticked firm is followed by a comma, so ticking A and B gives
                        ' "A,B,".
                        _applicableFirm = _applicableFirm & CStr(grVwFirm.GetRowCellValue(grRow, colFirmname1)).ToString & ","
                    End If
                Next

                If UserMode = "Ud" Then
                    Dim _rtnDT As DataTable
                    ' Turning commas into "','" makes the list a set of quoted SQL values for the
                    ' NOT IN filter.
                    Dim _rtnString As String = String.Format("and firm_code not in ('{0}')", SqlLiteral(_applicableFirm).Replace(",", "','"))
                    _rtnDT = DLS.getBravaNixsMVMMarginMast(clsLdmasterdetails.GetDataType.SecurityWise, , , _rtnString)

                    Dim _dtNir As New DataTable
                    _dtNir = _rtnDT
                    ' Any returned row ends the save before the wait form or the procedure is
                    ' reached.
                    If _dtNir.Rows.Count > 0 Then
                        Dim _msg As DialogResult = CCommon.ShowMsg("SecurityCodeFirmCombinationAlreadyExist", , MessageBoxButtons.OK)

                        Exit Sub
                    End If

                End If

                WaitForm.Instance.ShowWaitForm = True
                With arrparam
                    ' The first element names the action; every later element is a filter
                    ' fragment.
                    .Add("GetInsertBravaNixsMVMMarginMaster")
                    If (UserMode = "Ud") Then
                        .Add("and firm_code in ('" & SqlLiteral(chkCmbFirm.EditValue.ToString).Replace(",", "','") & "')")
                    Else
                        ' Trimming the last comma turns "A,B," into "and firm_code in ('A','B')".
                        .Add("and firm_code in ('" & SqlLiteral(_applicableFirm.TrimEnd(","c)).Replace(",", "','") & "')")
                    End If

                    .Add("and exch_code='" & SqlLiteral(leexchange.Text) & "'")
                    .Add("and seccode='" & SqlLiteral(leSecurityCode.Text) & "'")
                    ' The month abbreviation uses the invariant culture.
                    .Add("and application_date='" & DtApplication.DateTime.ToString("dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture) & "'")
                    .Add("and Margin='" & SqlLiteral(cTxtMargin.Text) & "'")
                    .Add("and add_long='" & SqlLiteral(ctxtAddLong.Text) & "'")
                    .Add("and add_short='" & SqlLiteral(ctxtAddShort.Text) & "'")
                    .Add("and special_long='" & SqlLiteral(ctxtSpecialLong.Text) & "'")
                    .Add("and special_short='" & SqlLiteral(ctxtSpecialShort.Text) & "'")
                    .Add("and status='" & SqlLiteral(UserMode) & "'")
                    .Add("and asm_margin='" & SqlLiteral(nTxtASMMargin.Text) & "'")
                End With
                Dim ReturnString As String = ""
                WaitForm.Instance.ShowWaitForm = False
                ReturnString = CStrED(_ExecProcedure("PrTrnBravaNixsMVMMargin", arrparam))
                ' Success is a reply starting with "1|"; either way, the text from the fourth
                ' character on is shown.
                If ReturnString.Substring(0, 2) <> "1|" Then
                    Dim _Msg As DialogResult = CCommon.ShowMsg(ReturnString.Substring(3), , MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Dim _msg As DialogResult = CCommon.ShowMsg(ReturnString.Substring(3), , MessageBoxButtons.OK)
                End If
                ' The form closes only after a successful save.
                exitform()
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Doubling single quotes keeps a value inside its quoted literal, so O'Neil becomes O''Neil;
    ''' Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function
    Private Sub LoadAllData()
        Try
            ShowData(grVwAllData, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try

    End Sub

End Class
