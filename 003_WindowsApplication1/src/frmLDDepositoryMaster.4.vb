' Loads depository master records into the form by asking LDClsLdmasterdetails.getLDDepositoryMast
' for a query string with a mode number, running it through LD_ExecuteQueries and binding the
' result. Mode 1 with blank keys fills the grid, mode 1 with a code and name fills the editors,
' mode 2 fills the navigator table and mode 3 yields a new internal code. LD_LoadIDGrid must run
' before LD_ChangetoEditformForDeleteYes, which reads that table's first row. Option Compare Text
' makes every string comparison here case-insensitive, so "add" also matches "Add".
Option Compare Text

Imports TORVEDOR
Imports DevExpress.LookAndFeel

Partial Public Class frmLDDepositoryMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim LDClsLdmasterdetails As clsLdmasterdetails
    Dim LDToolBar As LDToolBar
    Dim LDCommon As LDcommonFunctions
    ''' <summary>
    ''' Navigator table filled by LD_LoadIDGrid; VB names are case-insensitive, so LD_dt_dpGridFill
    ''' refers to this same field.
    ''' </summary>
    Dim LD_Dt_dpGridFill As DataTable
    ''' <summary>
    ''' Form mode such as "add" or "Edit", compared without regard to case.
    ''' </summary>
    Dim LD_Str_saveFlag As String
    Dim LD_Dt_Type As String
    ''' <summary>
    ''' Read without a Nothing check in LD_FetchGridDataedit, so it must hold a table before that
    ''' runs or the read raises an exception that the Catch reports.
    ''' </summary>
    Dim LD_Dt_FirmName As DataTable
    Dim LD_Str_Dp_Code As String

    Private Sub fillGrid()
        Try
            Dim LD_ANY_STR As String = ""
            Dim LD_Str_Query As String = ""
            ' Blank code and name make mode 1 return the full list rather than one record.
            LD_Str_Query = LDClsLdmasterdetails.getLDDepositoryMast(CStr(LD_NAVIGATIONLOC), 1, "", "", "", LD_V_Global_VariantDivCode)
            Dim LD_dt_GridDisplay As New DataTable
            LD_dt_GridDisplay = LD_ExecuteQueries(LD_Str_Query, LD_DATABASE_LOCATION, LD_TABLECONNECTION, LD_DATABASE_USERID(0), LD_ANY_STR, LD_V_Global_VariantDivCode)
            grConDepository.DataSource = LD_ExecuteQueries(LD_Str_Query, LD_DATABASE_LOCATION, LD_TABLECONNECTION, LD_DATABASE_USERID(0), LD_ANY_STR, LD_V_Global_VariantDivCode)
            ' Styling and BestFitColumns come after binding so column widths fit the loaded rows.
            LD_DevExGridStyle(grVwDepositoryDetail)
            grVwDepositoryDetail.BestFitColumns()
        Catch ex As Exception
            LD_TransmitErrorMessage(ex, Me)
        End Try
    End Sub
    Private Sub LD_FetchGridDataedit(LD_Str_Code As String, LD_Str_Name As String)
        Try
            Dim LD_ANY_STR As String = ""
            Dim LD_Str_Query As String = ""
            ' Both code and name must be non-empty; otherwise the editors keep their current
            ' values.
            If LD_Str_Code <> "" And LD_Str_Name <> "" Then
                LD_Str_Query = LDClsLdmasterdetails.getLDDepositoryMast(CStr(LD_NAVIGATIONLOC), 1, LD_Str_Code, LD_Str_Name, "", LD_V_Global_VariantDivCode)
                Dim LD_dt_GridDisplay As New DataTable
                LD_dt_GridDisplay = LD_ExecuteQueries(LD_Str_Query, LD_DATABASE_LOCATION, LD_TABLECONNECTION, LD_DATABASE_USERID(0), LD_ANY_STR, LD_V_Global_VariantDivCode)
                If IsNothing(LD_dt_GridDisplay) = False Then
                    ' Only the first returned row is used.
                    If LD_dt_GridDisplay.Rows.Count > 0 Then
                        ' ToString turns a DBNull into an empty string, so a null field is shown
                        ' empty.
                        LD_Dt_Type = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_bankint).ToString().Trim()
                        cCtxtDpName.Text = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_DpName).ToString.Trim
                        cTxtDpCode.Text = ""
                        cTxtDpCode.Text = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_Customer).ToString.Trim
                        cCboDepository.Text = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_Depository).ToString.Trim
                        cTxtContactPerson1.Text = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_Vat).ToString.Trim
                        cTxtContactPerson2.Text = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_CST).ToString.Trim
                        cTxtAddress1.Text = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_Penalty).ToString.Trim
                        cTxtAddress2.Text = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_Bank).ToString.Trim
                        ctxtAddress3.Text = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_TrFees).ToString.Trim
                        LeCity.Text = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_Discount).ToString.Trim
                        ' Unlike its neighbours this value is not passed through ToString, so a
                        ' DBNull here fails conversion and the Catch skips the rest of the block.
                        cTxtPinCode.Text = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_AST)
                        LeState.Text = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_Commission).ToString.Trim
                        cTxtTelephoneNo1.Text = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_PIN).ToString.Trim
                        cTxtTelPhoneNo2.Text = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_Pan).ToString.Trim
                        cTxtTelPhoneNo3.Text = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_TeleNo1).ToString.Trim
                        cTxtFAX.Text = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_TeleNo2).ToString.Trim
                        cTxtMobileNo.Text = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_Fax).ToString.Trim
                        cTxtPagerNo.Text = LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_EmaiID).ToString.Trim
                        ' CStr also raises an exception on DBNull; the firm name below is then not
                        ' loaded.
                        LD_Str_Dp_Code = CStr(LD_dt_GridDisplay.Rows(0)(LDGLOBALCOL.LD_CustomerType))
                    End If
                End If
                ' The firm name always comes from the first row, whatever record is shown.
                If LD_Dt_FirmName.Rows.Count <> 0 Then
                    CmbFirmName.Text = LD_Dt_FirmName.Rows(0)(LDGLOBALCOL.Firename).ToString
                End If
            End If
        Catch ex As Exception
            LD_TransmitErrorMessage(ex, Me)
        End Try
    End Sub
    Private Sub LD_LoadIDGrid()
        Try
            Dim LD_ANY_STR As String = ""
            Dim LD_Str_Query As String = ""
            LD_Str_Query = LDClsLdmasterdetails.getLDDepositoryMast(CStr(LD_NAVIGATIONLOC), 2, "", "", "", LD_V_Global_VariantDivCode)
            LD_dt_dpGridFill = LD_ExecuteQueries(LD_Str_Query, LD_DATABASE_LOCATION, LD_TABLECONNECTION, LD_DATABASE_USERID(0), LD_ANY_STR, LD_V_Global_VariantDivCode)
            ' The navigator is bound to the same table that the edit step later reads row 0 from.
            dnFillDisplay.DataSource = LD_dt_dpGridFill
        Catch ex As Exception
            LD_TransmitErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub LD_GenerateCode()
        Try
            Dim LD_ANY_STR As String = ""
            Dim LD_Dt_GenCode As New DataTable
            Dim LD_Str_Query As String = ""
            LD_Str_Query = LDClsLdmasterdetails.getLDDepositoryMast(CStr(LD_NAVIGATIONLOC), 3, "", "", "", LD_V_Global_VariantDivCode)
            LD_Dt_GenCode = LD_ExecuteQueries(LD_Str_Query, LD_DATABASE_LOCATION, LD_TABLECONNECTION, LD_DATABASE_USERID(0), LD_ANY_STR, LD_V_Global_VariantDivCode)
            ' An empty result makes Rows(0) raise an exception, which is reported and leaves the
            ' field unchanged.
            ctxtInternalCode.Text = LD_Dt_GenCode.Rows(0)(LDGLOBALCOL.LD_BankCode)
        Catch ex As Exception
            LD_TransmitErrorMessage(ex, Me)
        End Try
    End Sub
    Private Sub LD_CmbboxDepo()
        Try
            ' "Y" is added first at index 0, so SelectedIndex 0 selects "Y"; a second call would
            ' append the items again.
            Dim LD_Str_dept As Integer = cCboDepository.Properties.Items.Add("Y")
            cCboDepository.Properties.Items.Add("N")
            cCboDepository.SelectedIndex = 0
        Catch ex As Exception
            ' Unlike the other handlers, the form is not passed with the error.
            LD_TransmitErrorMessage(ex)
        End Try
    End Sub


    Private Sub LD_ChangetoEditformForDeleteYes()
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Are You Sure You Want To Edit The Record ", "ccm Confirmation", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' With Option Compare Text, a flag of "Add" or "ADD" also makes the firm-name grid
                ' read-only.
                Select Case LD_Str_saveFlag
                    Case "add"
                        grVwFirmName.OptionsBehavior.Editable = False
                End Select

                ' The flag is switched only after the check above, so that check sees the previous
                ' mode.
                LD_Str_saveFlag = "Edit"
                LDToolBar.LD_EnableDisableToolBar(LDBarManager, "YES")
                LDCommon.LD_EnableChange(Me, False)
                dnFillDisplay.Enabled = True
                grConDepository.Enabled = True
                ' Needs LD_LoadIDGrid to have filled at least one row; with none, Rows(0) raises
                ' an exception reported below and the navigator position is not reset.
                LD_FetchGridDataedit(LD_dt_dpGridFill.Rows(0)(LDGLOBALCOL.LD_BankCode), LD_dt_dpGridFill.Rows(0)(LDGLOBALCOL.LD_BankNAme))
                LD_FetchGridDataedit2(LD_dt_dpGridFill.Rows(0)(LDGLOBALCOL.LD_BankCode), LD_dt_dpGridFill.Rows(0)(LDGLOBALCOL.LD_BankNAme))
                ' Moves the navigator to row 0 so it points at the record just loaded into the
                ' editors.
                dnFillDisplay.Position = 0
            End If
        Catch ex As Exception
            LD_TransmitErrorMessage(ex, Me)
        End Try
    End Sub

End Class
