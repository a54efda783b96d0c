' Runs a maintenance form for debarred entities. On load it hands its panels and navigator to a
' shared toolbar helper, shows the first row of dtShowResultDtl in the fields and lookup, and sets
' default dates. Toolbar clicks are mapped by item name to the LDBtn* events, and the navigator
' reloads whichever row of dtShowResultDtl it lands on. Validating handlers read stFlagMode to
' drop required-field checks in edit mode, and they cancel focus changes on bad input. PAN
' validation copies client details into the client fields through getLDDebarredEntity queries, and
' Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports TORVEDOR

Partial Public Class frmLDDebarredEntityMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Order matters here: the toolbar and editor standards are set up first, then the first result
    ''' row is loaded, then editing state is applied, and the dates are set last.
    ''' </summary>
    Private Sub frmLDDebarredEntityMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ComponentList As New ArrayList()

            Dim iCount As Integer = 0
            Me.Top = 0
            Me.Left = 0
            ' ArrayList.Add returns the index of the new item, so iCount ends at 7 after the eight
            ' adds; LD_ToolBar receives the components in this order.
            iCount = ComponentList.Add(grConDebbaredEntity)
            iCount = ComponentList.Add(PnDebarredEntityFields)
            iCount = ComponentList.Add(Panel1)
            iCount = ComponentList.Add(Panel2)
            iCount = ComponentList.Add(Panel3)
            iCount = ComponentList.Add(pnlCTRLControls)
            iCount = ComponentList.Add(pnlDownload)
            iCount = ComponentList.Add(dnFillDisplay)
            LD_ToolBar(Me, LDBarManager, Bar1, ComponentList)
            LDBtnAdd_Enable()
            LDSetComboBoxStandard()
            LDSetDateEditStandard()

            grConDebbaredEntity.Enabled = True

            ' With an empty result table nothing is loaded, and the fields keep their designer
            ' values.
            If dtShowResultDtl.Rows.Count > 0 Then
                FillDebbaredEntityFieldsAndGrid(dtShowResultDtl.Rows(0).Item(0).ToString(), dtShowResultDtl.Rows(0).Item(1), Nothing)
                LE_FillDebarredEntityLookUpEdit(dtShowResultDtl.Rows(0).Item("Entity Name"), Nothing, Nothing)
            End If

            LD_EnableChange(Me, False)
            LD_EnableDisableToolBar(LDBarManager, LD_BarButtonItem_Save)
            pSetErrorCollection()

            grConDebbaredEntity.Focus()
            WaitForm.Instance.bIsDialogVisible = False
            ' These assignments come after the row fill, so any value the fill put into these
            ' three editors is replaced by today, today and the year-9999 end date.
            DtStartDate.DateTime = Today.Date
            DtOrderDate.DateTime = Today.Date
            ' December 31 of year 9999 is the last calendar day a .NET Date can hold, and here it
            ' serves as an open-ended end date.
            DtEndDate.DateTime = New Date(9999, 12, 31)

        Catch ex As Exception
            Call pExceptionHandel(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' Each constant is tested on its own with no Else. A name that matches none of them raises
    ''' nothing, and two constants sharing a value would raise both events.
    ''' </summary>
    Private Sub LDBarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            If e.Item.Name = LD_ToolBar_Const_Add Then
                RaiseEvent LDBtnAdd_Click()

            End If
            If e.Item.Name = LD_ToolBar_Const_Find Then
                RaiseEvent LDBtnFind_Click()

            End If
            If e.Item.Name = LD_ToolBar_Const_Save Then
                RaiseEvent LDBtnSave_Click()

            End If
            If e.Item.Name = LD_ToolBar_Const_Refresh Then
                RaiseEvent LDBtnRefresh_Click()

            End If
            If e.Item.Name = LD_ToolBar_Const_Print Then
                RaiseEvent LDBtnPrint_Click()

            End If
            If e.Item.Name = LD_ToolBar_Const_Edit Then
                RaiseEvent LDBtnEdit_Click()

            End If
            If e.Item.Name = LD_ToolBar_Const_Delete Then
                RaiseEvent LDBtnDelete_Click()

            End If
            If e.Item.Name = LD_ToolBar_Const_Close Then
                RaiseEvent LDBtnClose_Click()

            End If

        Catch ex As Exception
            Call pExceptionHandel(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' The new row index starts from the navigator's current Position and is adjusted by button
    ''' type; other button types reload the current row. For example, Position 3 with Prev gives 2,
    ''' and row 2 is loaded.
    ''' </summary>
    Private Sub dnFillDisplay_NavButtonClick(sender As Object, e As NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            iNavigatorButtonPosition = dnFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    iNavigatorButtonPosition = 0

                Case "Prev"
                    ' At position 0, Prev gives -1. The Rows(-1) lookup then throws, and the error
                    ' is routed to pExceptionHandel; Last on an empty table does the same.
                    iNavigatorButtonPosition = iNavigatorButtonPosition - 1

                Case "Next"
                    iNavigatorButtonPosition = iNavigatorButtonPosition + 1

                Case "Last"
                    iNavigatorButtonPosition = dtShowResultDtl.Rows.Count - 1

            End Select

            ' Both fills get column 0, the "Entity Name" column and column 1 of the chosen row as
            ' strings.
            FillDebbaredEntityFieldsAndGrid(dtShowResultDtl.Rows(iNavigatorButtonPosition).Item(0).ToString, dtShowResultDtl.Rows(iNavigatorButtonPosition).Item("Entity Name").ToString, dtShowResultDtl.Rows(iNavigatorButtonPosition).Item(1).ToString)
            LE_FillDebarredEntityLookUpEdit(dtShowResultDtl.Rows(iNavigatorButtonPosition).Item(0).ToString, dtShowResultDtl.Rows(iNavigatorButtonPosition).Item("Entity Name").ToString, dtShowResultDtl.Rows(iNavigatorButtonPosition).Item(1).ToString)

        Catch ex As Exception
            Call pExceptionHandel(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' This handler has no Handles clause, so it runs only when attached with AddHandler.
    ''' </summary>
    Private Sub cTxtEntityName_Validating(sender As Object, e As CancelEventArgs)
        Try
            e.Cancel = False
            ' Outside edit mode, an empty name shows a tooltip and keeps focus in the box.
            If cTxtEntityName.Text = "" And stFlagMode <> ConstSaveModeEdit Then
                LDValidate.ShowToolTip(cTxtEntityName, "Enter the Entity Name", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            Else
                Dim strSQLQuery As String = ""
                ' This local hides the form's stFlagMode for the rest of the block, so the select
                ' call below receives an empty string rather than the form's mode.
                Dim stFlagMode As String = ""
                Dim dttemp As DataTable

                ' Query type 2 searches by the typed entity name, which is passed as the sixth
                ' argument.
                strSQLQuery = getLDDebarredEntity(ConstClientID, 2, "", "", "", cTxtEntityName.Text, "", "N")
                dttemp = LDDataAccessLayer.funExecuteSelectQuery(strSQLQuery, ConstCompanyID, ConstUserID, ConstDBConnections(0), stFlagMode, Nothing)
                ' Any returned row means the name is already recorded, so a message is shown and
                ' focus cannot leave the box.
                If CDbl(dttemp.Rows.Count.ToString) > 0 Then
                    Dim s As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Code is already exists ", "Client Message", MessageBoxButtons.OK)
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            Call pExceptionHandel(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' The required check and the range check are independent, so both tooltips can appear and both
    ''' set Cancel.
    ''' </summary>
    Private Sub DtStartDate_Validating(sender As Object, e As CancelEventArgs) Handles DtStartDate.Validating
        Try
            If DtStartDate.Text = "" And stFlagMode <> ConstSaveModeEdit Then
                LDValidate.ShowToolTip(DtStartDate, "Enter Start Date", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
            ' Dates are compared only when both editors have text; equal dates pass because the
            ' test is strictly greater-than.
            If DtStartDate.Text <> "" And DtEndDate.Text <> "" Then
                If DtStartDate.DateTime > DtEndDate.DateTime Then
                    LDValidate.ShowToolTip(DtStartDate, "End Date should be Greater than or Equal to StartDate", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            Call pExceptionHandel(ex, Me)

        End Try
    End Sub
    Private Sub DtEndDate_Validating(sender As Object, e As CancelEventArgs) Handles DtEndDate.Validating
        Try
            ' This mirrors the start-date rule from the end side. Entering an end one day before
            ' the start cancels here, while equal dates are accepted.
            If DtEndDate.Text = "" And stFlagMode <> ConstSaveModeEdit Then
                LDValidate.ShowToolTip(DtEndDate, "Enter End Date", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
            If DtStartDate.Text <> "" And DtEndDate.Text <> "" Then
                If DtEndDate.DateTime < DtStartDate.DateTime Then
                    LDValidate.ShowToolTip(DtEndDate, "End date shoud not be less than start date", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True

                End If
            End If
        Catch ex As Exception
            Call pExceptionHandel(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' One handler filters keystrokes for eight text boxes. Because sender is Object,
    ''' AccessibleName is resolved late-bound, and each box's value is passed to the validator
    ''' together with the rule name.
    ''' </summary>
    Private Sub cTxtFirstName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtTelephoneNo2.KeyPress, cTxtPinCode.KeyPress, cTxtMobileNo.KeyPress, cTxtLastName.KeyPress, cTxtMiddleName.KeyPress, cTxtFirstName.KeyPress, cTxtPanName.KeyPress _
        , cTxtBankAcNo.KeyPress
        Dim ValRule_Validate As New clsValidate.CustomValidationRule()
        Dim validate As Boolean = ValRule_Validate.Validate(sender, e.KeyChar, CType(sender.AccessibleName.ToString, String), "AlphaNumericOnlyWithOutSpace", True)
        If Not validate Then
            ' A rejected key is replaced with the null character, so the typed character does not
            ' reach the box.
            e.KeyChar = ChrW(0)
        End If
    End Sub
    Private Sub cTxtPan_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtPan.Validating
        Try
            ' PAN is required only when the form is not in edit mode and the action-by text is
            ' "Other". A missing PAN also clears the client fields filled from an earlier lookup.
            If cTxtPan.Text = "" And stFlagMode <> ConstSaveModeEdit And cmbDebActionBy.Text = "Other" Then
                LDValidate.ShowToolTip(cTxtPan, "Enter PAN Number", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
                Me.Fun_CleanClientDatafields()
            Else
                If cTxtPan.Text <> "" And stFlagMode <> ConstSaveModeEdit Then

                    ' The PAN is passed in the clientCode position and pan stays Nothing, so the
                    ' lookup does not overwrite cTxtPan.
                    Call Le_FillClientlookup(cTxtPan.Text.Trim)
                    Dim sSQLstring As String = ""
                    Dim dtPan As New DataTable
                    ' Query type 6 looks up the client by PAN. When no row comes back, the client
                    ' code and name keep their previous text.
                    sSQLstring = getLDDebarredEntity(ConstClientID, 6, "", cTxtPan.Text.Trim, "", "", "", ConstDBSource)
                    dtPan = funGetDataTable(sSQLstring, ConstDBSource)
                    If dtPan.Rows.Count > 0 Then
                        cTxtClientcode.Text = dtPan.Rows(0)("cli_client_code").ToString
                        cTxtPanName.Text = dtPan.Rows(0)("cli_name").ToString
                    End If
                End If
            End If

        Catch ex As Exception
            Call pExceptionHandel(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' Only the name, address, city, contact, client code and client name fields are cleared; PAN,
    ''' bank account and date of birth are left as they are.
    ''' </summary>
    Private Sub Fun_CleanClientDatafields()
        cTxtFirstName.Text = ""
        cTxtMiddleName.Text = ""
        cTxtLastName.Text = ""
        cTxtAddress.Text = ""
        cTxtAddress2.Text = ""
        cTxtAddress3.Text = ""
        LeCity.Text = ""
        LeCity.EditValue = ""
        cTxtPinCode.Text = ""
        cTxtMobileNo.Text = ""
        cTxtTelephoneNo2.Text = ""
        cTxtClientcode.Text = ""
        cTxtPanName.Text = ""
    End Sub
    Private Sub Le_FillClientlookup(Optional ByVal clientCode As String = Nothing, Optional ByVal pan As String = Nothing)
        Dim DebarredEntityselecrstr As String = ""
        Dim dtDebarredEntity As New DataTable
        If IsDBNull(clientCode) Then
            XtraMessageBox.Show("Error Plese contact support team")
        Else
            ' Query type 1 takes pan as the third argument and clientCode as the fourth, and only
            ' the first returned row is used.
            DebarredEntityselecrstr = getLDDebarredEntity(ConstClientID, 1, pan, clientCode, "", "", "", ConstDBSource)
            dtDebarredEntity = funGetDataTable(DebarredEntityselecrstr, ConstDBSource)
            If dtDebarredEntity.Rows.Count > 0 Then
                cTxtFirstName.Text = dtDebarredEntity.Rows(0)("cli_first_name").ToString
                cTxtMiddleName.Text = dtDebarredEntity.Rows(0)("cli_middle_name1").ToString
                cTxtLastName.Text = dtDebarredEntity.Rows(0)("cli_last_name").ToString
                cTxtAddress.Text = dtDebarredEntity.Rows(0)("cli_address_line1").ToString
                cTxtAddress2.Text = dtDebarredEntity.Rows(0)("cli_address_line2").ToString
                cTxtAddress3.Text = dtDebarredEntity.Rows(0)("cli_address_line3").ToString
                ' The city code goes into both Text and EditValue, so the lookup's displayed text
                ' and its selected value match.
                LeCity.Text = dtDebarredEntity.Rows(0)("cli_city_code").ToString
                LeCity.EditValue = dtDebarredEntity.Rows(0)("cli_city_code").ToString
                cTxtPinCode.Text = dtDebarredEntity.Rows(0)("cli_fat_pincode").ToString
                cTxtMobileNo.Text = dtDebarredEntity.Rows(0)("cli_mobile").ToString
                cTxtTelephoneNo2.Text = dtDebarredEntity.Rows(0)("cli_res_phone2").ToString
                ' VB treats a Nothing string as equal to "", so a caller that omits pan leaves the
                ' PAN box untouched.
                If pan <> "" Then
                    cTxtPan.Text = dtDebarredEntity.Rows(0)("cli_pan").ToString
                End If
                cTxtBankAcNo.Text = dtDebarredEntity.Rows(0)("cli_bank_ac_no").ToString
                DtDOB.Text = dtDebarredEntity.Rows(0)("DateOfBirth").ToString
            End If
        End If
    End Sub
    ''' <summary>
    ''' The body is empty, so leaving the PIN box is never blocked; its characters are still
    ''' filtered by the shared KeyPress handler.
    ''' </summary>
    Private Sub cTxtPinCode_Validating(sender As Object, e As CancelEventArgs) Handles cTxtPinCode.Validating

    End Sub
End Class
