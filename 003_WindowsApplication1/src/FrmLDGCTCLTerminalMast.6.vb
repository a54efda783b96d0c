' Runs a DevExpress form for terminal master records: toolbar clicks are raised as the form's menu
' events, and grid focus or navigator buttons load a record by passing its autokey to
' fill_Terminal and FillCompanyGrid. The firm-number grid copies a head into CmboFirmNumber, and
' the exchange lookup fills itself once with a query filtered by that firm and encrypted for
' Oracle. Validating handlers keep focus in empty or malformed text boxes. The shared vUserAction
' string decides whether records load on focus and whether validation runs. Option Compare Text
' makes every "=" and "<>" string test here case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports Renci.SshNet
Imports DevExpress.XtraEditors.Repository
Imports System.Security
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports CCMService.Common

Partial Public Class FrmLDGCTCLTerminalMast
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' dtCtclMstr is scanned in grVwFirmNumber_Click for CodeFirmNumber matches, while dtTerminal
    ''' is indexed by navigator position and each of its rows supplies an autokey.
    ''' </summary>
    Private dtCtclMstr As DataTable
    Private dtTerminal As DataTable

    Public Event AddClickMenuDetails As AddClickMenuDetailsEventHandler
    Public Event SaveClickMenuDetails As SaveClickMenuDetailsEventHandler
    Public Event UndoClickMenuDetails As UndoClickMenuDetailsEventHandler
    Public Event DeleteClickMenuDetails As DeleteClickMenuDetailsEventHandler
    Public Event RefreshClickMenuDetails As RefreshClickMenuDetailsEventHandler
    Public Event EditClickMenuDetails As EditClickMenuDetailsEventHandler
    Public Event FindClickMenuDetails As FindClickMenuDetailsEventHandler
    Public Event PrintForm As PrintFormEventHandler
    ''' <summary>
    ''' Mode string compared with Genral_Text.Edit, Add and View; it chooses the lookup's firm
    ''' filter, whether grid focus loads a record and whether validation fires.
    ''' </summary>
    Private vUserAction As String
    Private objValidation As CCMToolTipCtrl
    ''' <summary>
    ''' Firm value used for the exchange filter whenever the mode is not Edit; it must be set before
    ''' that handle is created, because ToString is called on it.
    ''' </summary>
    Private strNextNumber As String

    Private Sub leexchange_HandleCreated(sender As Object, e As EventArgs) Handles leexchange.HandleCreated
        Dim strexchange As String = ""
        Dim strexchangeQuery As String = ""
        Try
            ' The DataSource guard makes the query and column setup run only once, so a recreated
            ' handle neither re-queries nor adds a duplicate Firm_Name column.
            If leexchange.Properties.DataSource Is Nothing Then
                Dim strWhere As String = ""
                strexchange = strexchange & Genral_Text.Selectnexthead
                If CmboFirmNumber.Text <> "" Then
                    If vUserAction = Genral_Text.Edit Then
                        ' In Edit mode the selected firm's EditValue is used; every single_Code in
                        ' it is replaced with double_Code before being formatted into the
                        ' FirmNumber filter.
                        strWhere = String.Format(Genral_Text.FirmNumber, CmboFirmNumber.EditValue.ToString().Replace(Genral_Text.single_Code, Genral_Text.double_Code))
                    Else
                        strWhere = String.Format(Genral_Text.FirmNumber, strNextNumber.ToString().Replace(Genral_Text.single_Code, Genral_Text.double_Code))
                    End If
                    ' The WHERE clause is appended only when CmboFirmNumber has text; otherwise
                    ' the Selectnexthead query runs unfiltered.
                    strexchange = strexchange + " Where " & strWhere & "  "
                End If
                ' For Oracle, a random key from Rnd is stored in bnewkey and appended before
                ' encryption, so the key travels inside the ciphertext; the command is logged both
                ' before and after encryption.
                If LoginDetailsDTOProperty.strDBType = Genral_Text.Oracle Then
                    LoginDetailsDTOProperty.bnewkey = CStr(Rnd())
                    strexchange = strexchange + Genral_Text.KeyQueryParameter + LoginDetailsDTOProperty.bnewkey
                    Logger.WriteLog(LogCategory.EventLog, Genral_Text.exchangeQuery + strexchange)
                    strexchange = CommonCryptoEngine.EncryptSql(strexchange, LoginDetailsDTOProperty.strConnKey)
                    Logger.WriteLog(LogCategory.EventLog, Genral_Text.exchangeQuery + strexchange)
                End If
                With Me.leexchange.Properties
                    ' strexchangeQuery is still the empty string when passed here; DefaultView of
                    ' the returned table becomes the lookup source.
                    .DataSource = ClsSetUpMastDLLProperty.GetDataViewFromCommand(strexchange, LoginDetailsDTOProperty.strUserName, LoginDetailsDTOProperty.strKeyexchange, LoginDetailsDTOProperty.TripleDESKey(0), strexchangeQuery, LoginDetailsDTOProperty.strDBType).DefaultView
                    ' AutoComplete with ShowDropDown.Never lets the user type a firm name without
                    ' a popup, and Firm_Name serves as both display and value, so EditValue is the
                    ' name itself.
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .ShowPopupShadow = False
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Genral_Text.Firm_Name, 20, Genral_Text.Firm_Name))
                    .DisplayMember = Genral_Text.Firm_Name
                    .ValueMember = Genral_Text.Firm_Name
                End With
            End If
        Catch ex As Exception
            LoginDetailsDTOProperty.ShowException(ex, Me)
        End Try
    End Sub

    Private Sub LeProductProduction_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles LeProductProduction.ButtonClick
    End Sub

    ''' <summary>
    ''' Works out a target row index and loads that dtTerminal row. Example: Position 2 with Next
    ''' gives 3, and with only 3 rows 3 is not below Count, so nothing loads; buttons other than
    ''' First/Next/Prev/Last reload the current position.
    ''' </summary>
    Private Sub LdnFirstName_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            ' intI is a String, so the +1 and -1 arithmetic and the CInt below depend on implicit
            ' numeric conversion.
            Dim intI As String
            intI = dnFillDisplay.Position
            If e.Button.ButtonType = NavigatorButtonType.First Then
                intI = 0
            ElseIf e.Button.ButtonType = NavigatorButtonType.Next Then
                intI = intI + 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.Prev Then
                intI = intI - 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.Last Then
                intI = dtTerminal.Rows.Count - 1
            End If
            If intI >= 0 And intI < dtTerminal.Rows.Count Then
                ' Both calls get the same autokey; FillCompanyGrid receives Nothing as its second
                ' argument here, whereas the focus handler passes the autokey twice.
                Me.fill_Terminal(dtTerminal.Rows(CInt(intI))(Genral_Text.autokey).ToString)
                Me.FillCompanyGrid(dtTerminal.Rows(CInt(intI))(Genral_Text.autokey).ToString, Nothing)
            End If
        Catch ex As Exception
            LoginDetailsDTOProperty.ShowException(ex, Me)
        End Try

    End Sub
    Private Sub grVwCTCLMstr_FocusedRowChanged(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwCTCLTerminal.FocusedRowChanged
        Try
            ' During Add or Edit, moving focus in the terminal grid loads nothing.
            If vUserAction <> Genral_Text.Edit And vUserAction <> Genral_Text.Add Then

                ' Only handles of zero or above load a record. Negative handles are DevExpress special
                ' rows such as the new-item or group rows.
                If grVwCTCLTerminal.FocusedRowHandle >= 0 Then
                    fill_Terminal(grVwCTCLTerminal.GetRowCellValue(grVwCTCLTerminal.FocusedRowHandle, Genral_Text.autokey).ToString)
                    Me.FillCompanyGrid(grVwCTCLTerminal.GetRowCellValue(grVwCTCLTerminal.FocusedRowHandle, Genral_Text.autokey).ToString, grVwCTCLTerminal.GetRowCellValue(grVwCTCLTerminal.FocusedRowHandle, Genral_Text.autokey).ToString)
                End If
            End If
        Catch ex As Exception
            LoginDetailsDTOProperty.ShowException(ex, Me)
        End Try
    End Sub

    ' Toolbar/Menu-Strip Event
    Private Sub LDBarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            ' Item names are matched against the Genral_Text constants, and each match raises
            ' exactly one event for subscribers; a name that matches none does nothing.
            If e.Item.Name = Genral_Text.Ids_Add Then
                RaiseEvent AddClickMenuDetails()
            ElseIf e.Item.Name = Genral_Text.Ids_Save Then
                RaiseEvent SaveClickMenuDetails()
            ElseIf e.Item.Name = Genral_Text.Ids_Undo Then
                RaiseEvent UndoClickMenuDetails()
            ElseIf e.Item.Name = Genral_Text.Ids_Delete Then
                RaiseEvent DeleteClickMenuDetails()
            ElseIf e.Item.Name = Genral_Text.Ids_Refresh Then
                RaiseEvent RefreshClickMenuDetails()
            ElseIf e.Item.Name = Genral_Text.Ids_Edit Then
                RaiseEvent EditClickMenuDetails()
            ElseIf e.Item.Name = Genral_Text.Ids_Find Then
                RaiseEvent FindClickMenuDetails()
            ElseIf e.Item.Name = Genral_Text.Ids_PrintForm Then
                RaiseEvent PrintForm()
            End If
        Catch ex As Exception
            LoginDetailsDTOProperty.ShowException(ex, Me)
        End Try
    End Sub

    Private Sub grCTCLMstr_Load(sender As Object, e As System.EventArgs) Handles grConFirmNumber.Load
        ' Although this handles grConFirmNumber.Load, it selects row handle 0 of the terminal view
        ' and gives focus to the terminal grid.
        Me.grVwCTCLTerminal.SelectRow(0)
        Me.grConCTCLTerminal.Focus()
    End Sub

    Private Sub grVwFirmNumber_Click(sender As Object, e As EventArgs) Handles grVwFirmNumber.Click
        Try
            ' The LINQ query is deferred and runs at Count; it collects rows whose CodeFirmNumber
            ' field equals BCode.
            Dim rowCollection As EnumerableRowCollection(Of System.Data.DataRow) = dtCtclMstr.AsEnumerable()
            Dim CTCLrowsBook = From row In rowCollection
                               Where row.Field(Of String)(Genral_Text.CodeFirmNumber) = Genral_Text.BCode
                               Select row
            ' When the firm grid has rows but none match BCode, a tooltip marks FiCtcl_Col on the
            ' focused row, the column becomes editable, and the handler exits before the focus
            ' step.
            If Me.grVwFirmNumber.RowCount > 0 Then
                If CTCLrowsBook.Count = 0 Then
                    objValidation.ShowToolTip(ValidationErrorMes.Firm, grVwFirmNumber, grVwFirmNumber.FocusedRowHandle, grVwFirmNumber.Columns(Genral_Text.FiCtcl_Col), System.Drawing.SystemIcons.Exclamation.ToBitmap())
                    grVwFirmNumber.Columns(Genral_Text.FiCtcl_Col).OptionsColumn.AllowEdit = True
                    Exit Sub
                End If
            End If
            ' Compares CTCL_Head values rather than handles, so focus jumps to leexchange when the
            ' focused row's head equals the last row's, including a duplicate head on another row.
            If grVwFirmNumber.GetRowCellValue(grVwFirmNumber.FocusedRowHandle, Genral_Text.CTCL_Head) = grVwFirmNumber.GetRowCellValue(grVwFirmNumber.RowCount - 1, Genral_Text.CTCL_Head) Then
                Me.leexchange.Focus()
            End If
        Catch ex As Exception
            LoginDetailsDTOProperty.ShowException(ex, Me)
        End Try
    End Sub

    Private Sub grVwFirmNumber_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwFirmNumber.FocusedRowChanged
        Try
            If grVwFirmNumber.FocusedRowHandle >= 0 Then
                ' In Add or Edit any focused row copies its trimmed CTCL_Head into CmboFirmNumber;
                ' in other modes only a row whose FiCtcl_Col equals 1 does.
                If vUserAction = Genral_Text.Edit Or vUserAction = Genral_Text.Add Then
                    Me.CmboFirmNumber.Text = grVwFirmNumber.GetFocusedRowCellValue(Genral_Text.CTCL_Head).ToString.Trim
                Else
                    If grVwFirmNumber.GetRowCellValue(grVwFirmNumber.FocusedRowHandle, Genral_Text.FiCtcl_Col) = 1 Then
                        Me.CmboFirmNumber.Text = grVwFirmNumber.GetFocusedRowCellValue(Genral_Text.CTCL_Head).ToString.Trim
                    End If
                End If
            End If
        Catch ex As Exception
            LoginDetailsDTOProperty.ShowException(ex, Me)
        End Try
    End Sub

    Private Sub cTxtTerminal_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtTerminal.Validating
        Try
            ' Only a literally empty text fails, so whitespace passes; in View mode the check is
            ' skipped, and e.Cancel keeps focus in the box.
            If Me.cTxtTerminal.Text = "" And Me.vUserAction <> Genral_Text.View Then
                Me.objValidation.ShowToolTip(Me.cTxtTerminal, ValidationErrorMes.Terminal, System.Drawing.SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            LoginDetailsDTOProperty.ShowException(ex, Me)
        End Try
    End Sub
    Private Sub cTxtClientCodeBegning_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtClientCodeBegning.Validating
        Try
            If Me.cTxtClientCodeBegning.Text = "" And Me.vUserAction <> Genral_Text.View Then
                Me.objValidation.ShowToolTip(Me.cTxtClientCodeBegning, ValidationErrorMes.CodeBeg, System.Drawing.SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
                Exit Sub
            End If
            ' The suffix check runs in every mode, View included: the trimmed text must end with
            ' Genral_Text.CodeF, and EndsWith here is not affected by Option Compare Text.
            If Not Me.cTxtClientCodeBegning.Text.Trim.EndsWith(Genral_Text.CodeF) Then
                ' Unlike the empty-text case, this message uses the Information icon.
                Me.objValidation.ShowToolTip(Me.cTxtClientCodeBegning, ValidationErrorMes.CodeBeg2, System.Drawing.SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            LoginDetailsDTOProperty.ShowException(ex, Me)
        End Try
    End Sub
    Private Sub cTXtReplaceClientCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTXtReplaceClientCode.Validating
        Try
            ' The whole check is skipped in View mode, so viewing never blocks focus on this box.
            If Me.vUserAction <> Genral_Text.View Then
                If Me.cTXtReplaceClientCode.Text = "" Then
                    Me.objValidation.ShowToolTip(Me.cTXtReplaceClientCode, ValidationErrorMes.CodeReplace, System.Drawing.SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            LoginDetailsDTOProperty.ShowException(ex, Me)
        End Try
    End Sub

    Private Sub cTXtReplaceClientCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cTXtReplaceClientCode.KeyDown
        ' F2 in the replace box calls UserClickGridSetting; all other keys pass through unhandled.
        If e.KeyCode = Keys.F2 Then
            Me.UserClickGridSetting()
        End If
    End Sub

End Class
