' Shows and browses SMS provider settings, one row of table t00019 per provider. LoadState reads
' one row by SS_id into the text editors and records that id in int_SMSSetID. Grid key presses,
' grid cell clicks and navigator buttons each pick a row and call LoadState, but only while
' str_Mode is neither "EDIT" nor "ADD". After loading, they set the grid focus or the navigator
' position to the same index. ClearControls returns the form to browse mode, refreshes the list
' and reloads the last provider. Option Compare Text makes every string comparison below ignore
' case, so "edit" matches "EDIT".
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.DataNavigator
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Templates
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports DevExpress.XtraRichEdit
Imports LdSchil
Imports System.DateTime
Imports System.Math
Imports System.DirectoryServices
Imports System.Data.Common
Imports System.Drawing.Printing
Imports TORVEDOR
Imports System.IO.Compression
Partial Public Class frmSMSSetting
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Declaration"
    ''' <summary>
    ''' Rows behind the navigator, indexed by navigator position; the first column of each row is
    ''' passed to LoadState as the provider id.
    ''' </summary>
    Private dt_display As DataTable
    ''' <summary>
    ''' Helper object used to clear the form's editors and to switch their editing on or off.
    ''' </summary>
    Private obj As LDcommonFunctions
    ''' <summary>
    ''' Only "", "ADD" and "EDIT" are compared against; the empty string means browse mode, where
    ''' row selection loads data and the flash validation is skipped.
    ''' </summary>
    Dim str_Mode As String
    ''' <summary>
    ''' Id of the provider last loaded by LoadState; ClearControls reloads this one after
    ''' refreshing.
    ''' </summary>
    Dim int_SMSSetID As Integer

#End Region

#Region "LoadForm"
    'Function to load the settings of the selected SMS provider
    Private Sub LoadState(ByVal str_ID As String)
        Try
            Dim sql_str As String = ""
            Dim str_err As String = ""
            Dim dt_LoadData As DataTable
            ' A string compared to Nothing with = also matches "", so both an empty id and a null
            ' id return without querying.
            If str_ID = Nothing Then
                Exit Sub
            Else
                sql_str = ""
                sql_str = sql_str & "Select SS_id,  "
                sql_str = sql_str & "SS_providerAPI, "
                sql_str = sql_str & "ss_userCaption, "
                sql_str = sql_str & "ss_userId, "
                sql_str = sql_str & "ss_pwdCaption, "
                sql_str = sql_str & "ss_Password, "
                sql_str = sql_str & "ss_RecPhoneCaption, "
                sql_str = sql_str & "ss_TextMsgCaption, "
                sql_str = sql_str & "ss_flashCaption, "
                sql_str = sql_str & "ss_flash_TextMsg, "
                sql_str = sql_str & "ss_TextMsgSender "
                sql_str = sql_str & "From t00019 "
                ' Single quotes in the id are doubled so the value stays inside one SQL string
                ' literal.
                sql_str = sql_str & "Where SS_id = '" & str_ID.Replace("'", "''") & "'"
                If sSqlEncryption = "Y" Then
                    ' The random number is appended after "--", so the database ignores it while
                    ' the text to encrypt differs on each call.
                    sSqlNonce = CStr(Rnd())
                    sql_str = sql_str & " --" & sSqlNonce
                    Logger.WriteLog(LogCategory.DEBUG, "SQL before encryption: " & sql_str)
                    sql_str = CommonCryptoEngine.EncryptSql(sql_str, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                    Logger.WriteLog(LogCategory.DEBUG, "SQL after encryption: " & sql_str)
                End If

                ' CustomSQL receives the same sSqlEncryption flag that decided whether the
                ' statement was encrypted above.
                dt_LoadData = CustomSQL(sql_str, sConstr, oConType, sDbProvider(0), str_err, sSqlEncryption)

                ' When no row matches, the editors and int_SMSSetID keep their previous values.
                If dt_LoadData.Rows.Count = 0 Then
                    Exit Sub
                End If
                ' SS_id is converted implicitly to Integer when stored.
                int_SMSSetID = dt_LoadData.Rows(0)("SS_id")
                ctxtProviderLink.Text = Trim(dt_LoadData.Rows(0)("SS_providerAPI").ToString)
                ctxtUserCaption.Text = Trim(dt_LoadData.Rows(0)("ss_userCaption").ToString)
                ctxtUserID.Text = Trim(dt_LoadData.Rows(0)("ss_userId").ToString)
                ctxtPasswdCaption.Text = Trim(dt_LoadData.Rows(0)("ss_pwdCaption").ToString)
                ctxtPassword.Text = Trim(dt_LoadData.Rows(0)("ss_Password").ToString)
                ctxtPhoneCaption.Text = Trim(dt_LoadData.Rows(0)("ss_RecPhoneCaption").ToString)
                ctxtMsgCaption.Text = Trim(dt_LoadData.Rows(0)("ss_TextMsgCaption").ToString)
                ctxtFlashCaption.Text = Trim(dt_LoadData.Rows(0)("ss_flashCaption").ToString)
                ctxtFlashMsg.Text = Trim(dt_LoadData.Rows(0)("ss_flash_TextMsg").ToString)
                ctxtMsgSender.Text = Trim(dt_LoadData.Rows(0)("ss_TextMsgSender").ToString)
            End If
        Catch ex As Exception
            ' Any failure, including a bad query or a missing column, is handed to
            ' ApplicationError together with this form.
            ApplicationError(ex, Me)
        End Try
    End Sub
#End Region

#Region "Controls"
    Private Sub ClearControls()
        Try
            str_Mode = ""
            ' Clearing and locking the editors comes before the menu loop, so the form is
            ' read-only again before browsing resumes.
            obj.LD_ClearControls(Me)
            obj.LD_EnableChange(Me, False)
            ' Items are read late-bound as Object. Only the item named "ToolBar" is disabled and
            ' every other item is enabled.
            For Each itm As Object In BrMainMenu.Items

                If itm.Name = "ToolBar" Then
                    itm.Enabled = False
                Else
                    itm.Enabled = True
                End If

            Next

            Call DisplayData()
            Call SetGridProperties()
            dnFillDisplay.Enabled = True
            ' The Integer converts to text, so an id of 0 becomes "0" and still runs the query
            ' rather than taking the early exit.
            Call LoadState(int_SMSSetID)
        Catch ex As Exception
            ApplicationError(ex, Me)
        End Try
    End Sub
#End Region

#Region "FormEvents"
    Private Sub frmSMSSetting_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
            ' Maximizing pushes the logo and motto controls of frmMenu to the back; Normal and
            ' Minimized reach an empty block and change nothing.
            If Me.WindowState = FormWindowState.Maximized Then
                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                With frmMenu
                End With
            End If
        Catch ex As Exception
            ApplicationError(ex, Me)
        End Try
    End Sub

#End Region

    Private Sub grvwSMSProvider_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwSMSProvider.KeyDown
        Try
            ' While adding or editing, key presses do not switch the displayed provider.
            If str_Mode <> "EDIT" And str_Mode <> "ADD" Then
                Dim intFocuedRowHandle As Integer
                intFocuedRowHandle = grvwSMSProvider.FocusedRowHandle
                ' A negative handle does not point at a data row, so nothing is loaded.
                If intFocuedRowHandle < 0 Then
                    Exit Sub
                End If
                If grvwSMSProvider.GetRowCellValue(intFocuedRowHandle, "SS_id").ToString.Trim <> "" Then
                    Call LoadState(grvwSMSProvider.GetRowCellValue(intFocuedRowHandle, "SS_id"))
                    ' The navigator position is set to the grid row handle, so later navigator
                    ' moves start from the row just shown.
                    dnFillDisplay.Position = intFocuedRowHandle
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ApplicationError(ex, Me)
        End Try
    End Sub

    Private Sub grvwSMSProvider_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwSMSProvider.RowCellClick
        Try
            ' Clicks are ignored in add and edit mode so that unsaved entries are not overwritten
            ' by another provider's values.
            If str_Mode <> "EDIT" And str_Mode <> "ADD" Then
                Dim intFocuedRowHandle As Integer
                intFocuedRowHandle = grvwSMSProvider.FocusedRowHandle
                If grvwSMSProvider.GetRowCellValue(intFocuedRowHandle, "SS_id").ToString.Trim <> "" Then
                    Call LoadState(grvwSMSProvider.GetRowCellValue(intFocuedRowHandle, "SS_id"))
                    dnFillDisplay.Position = intFocuedRowHandle
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ApplicationError(ex, Me)
        End Try
    End Sub

    Private Sub dnFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            If str_Mode <> "EDIT" And str_Mode <> "ADD" Then
                Dim int_CheckHandle As Integer
                int_CheckHandle = dnFillDisplay.Position
                ' Button types are matched by their names. Any other button leaves the index
                ' unchanged, so the current row is reloaded.
                Select Case e.Button.ButtonType.ToString
                    Case "First"
                        int_CheckHandle = 0
                    Case "Last"
                        int_CheckHandle = dt_display.Rows.Count - 1
                    Case "Next"
                        ' Example: if the position is 3 and the table has 4 rows, Next gives 4,
                        ' which fails the range check below, so nothing loads.
                        int_CheckHandle = int_CheckHandle + 1
                    Case "Prev"
                        int_CheckHandle = int_CheckHandle - 1
                End Select
                ' Both ends are checked, so Prev at row 0 yields -1 and is skipped.
                If int_CheckHandle >= 0 And int_CheckHandle <= dt_display.Rows.Count - 1 Then
                    Call LoadState(dt_display.Rows(int_CheckHandle).Item(0).ToString)
                    grvwSMSProvider.FocusedRowHandle = int_CheckHandle
                End If
            End If

        Catch ex As Exception
            ApplicationError(ex, Me)
        End Try
    End Sub



    Private Sub ctxtFlashMsg_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtFlashMsg.Validating
        Try
            ' In browse mode the flash message is not checked, so leaving the editor never raises
            ' a prompt.
            If str_Mode = "" Then
                Exit Sub
            End If
            ' The placeholder texts "<<New>>" and "<<Add>>" count as empty; in those cases, and
            ' when the editor is blank, a warning is shown and focus returns to the editor.
            If ctxtFlashMsg.Text <> "<<New>>" And ctxtFlashMsg.Text <> "<<Add>>" And ctxtFlashMsg.Text <> "" Then

            Else
                XtraMessageBox.Show("Enter Flash Message to Proceed!!", "MISSING FLASH MESSAGE INFO" + Me.Text, MessageBoxButtons.OK)
                ctxtFlashMsg.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            ApplicationError(ex, Me)
        End Try
    End Sub


End Class
