' Manages the grids used to pick which scanned signatory or image column a client row is marked
' for, and fills relation details for the second signatory. Option Compare Text makes every =
' comparison of strings in this file ignore case, including the caption checks and the
' string-table comparisons. The check-box handler resets and then fills the shared gVal_ fields
' from the focused client row. For signatory 2 it also loads rows into grConNSDlAuthSign. The
' focus handler of that second grid later reads those fields to fill
' Captured_Client_RelationName1. The record-type radio group enables leActype, leActype's
' validation locks it and enables Refresh, and RefreshGrid reverses that after a Yes answer.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports System.ComponentModel
Imports CCMService.Common

Partial Public Class frmScanSignature
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Caption of the client grid column that was focused when the check state changed; it is
    ''' matched against the three captions below, line break included.
    ''' </summary>
    Dim strColSelectedForUpload As String
    ''' <summary>
    ''' Signatory code from the focused client row, 0 when nothing is selected; the relation lookup
    ''' appends it to its query text.
    ''' </summary>
    Dim gVal_ScannedAuthorizedSignatoryCode As Integer
    ''' <summary>
    ''' Signatory name from the focused client row, emptied whenever the selection is cleared or
    ''' changed.
    ''' </summary>
    Dim gVal_ScannedAuthorizedSignatoryName As String
    ''' <summary>
    ''' Compared with a string-table entry before any relation name is filled; RefreshGrid empties
    ''' it.
    ''' </summary>
    Dim gVal_Client_IDNo As String
    ''' <summary>
    ''' Set only on the signatory 2 path and copied into Captured_Client_RelationName1 for one
    ''' relation value.
    ''' </summary>
    Dim gVal_Client_FullName As String
    ''' <summary>
    ''' Image path chosen by the record-type radio group.
    ''' </summary>
    Dim gVal_Client_ImgPath As String

    ''' <summary>
    ''' Every call first clears the captured values, so a failing or unmatched branch leaves nothing
    ''' from an earlier row. It proceeds only when the editor's ValueChecked setting equals 1. Each
    ''' branch toggles its flag column: 0 becomes 1 and captures name and code, anything else
    ''' becomes 0 and clears them. Example: a Signatory 1 cell on a row whose ScannedAuthSignatory1
    ''' is 0 sets it to 1, stores the name and code, and unchecks and disables chkScanAuth.
    ''' </summary>
    Private Sub repCheckSelection_CheckStateChanged(sender As Object, e As EventArgs) Handles repCheckSelection.CheckStateChanged
        Try
            gVal_ScannedAuthorizedSignatoryName = ""
            gVal_ScannedAuthorizedSignatoryCode = 0
            gVal_Client_FullName = ""
            strColSelectedForUpload = ""
            Dim drPar As New DataTable
            Dim strSQL As String = ""
            If repCheckSelection.ValueChecked = 1 Then
                ' The branch is chosen by the displayed caption, not the field name, so renaming a
                ' caption changes which branch runs.
                strColSelectedForUpload = grViewClient.FocusedColumn.Caption
                If strColSelectedForUpload = CStr("Scanned Authorized" & vbCrLf & "Signatory 1") Then
                    If grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "ScannedAuthSignatory1") = 0 Then
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "ScannedAuthSignatory1", 1)
                        gVal_ScannedAuthorizedSignatoryName = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CStr(StringTable.GetString(1374311))).ToString.Trim()
                        ' CInt throws on non-numeric text; the flag was already set to 1 on the
                        ' line above, and the Catch only reports the error.
                        gVal_ScannedAuthorizedSignatoryCode = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CStr(StringTable.GetString(1374463))).ToString.Trim())
                        chkScanAuth.Checked = False
                        chkScanAuth.Enabled = False
                    Else
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "ScannedAuthSignatory1", 0)
                        gVal_ScannedAuthorizedSignatoryName = ""
                        gVal_ScannedAuthorizedSignatoryCode = 0
                        gVal_Client_FullName = ""
                    End If
                ElseIf strColSelectedForUpload = CStr("Scanned Authorized" & vbCrLf & "Signatory 2") Then
                    If grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "ScannedAuthSignatory2") = 0 Then
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "ScannedAuthSignatory2", 1)
                        gVal_ScannedAuthorizedSignatoryName = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CStr(StringTable.GetString(1374311))).ToString.Trim()
                        gVal_ScannedAuthorizedSignatoryCode = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CStr(StringTable.GetString(1374463))).ToString.Trim())
                        ' Only this path records the full name that the relation handler later
                        ' copies.
                        gVal_Client_FullName = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CStr(StringTable.GetString(1374388))).ToString.Trim()
                        ' chkScanAuth is enabled only while signatory 2 is selected; the other
                        ' paths uncheck and disable it.
                        chkScanAuth.Enabled = True

                        ' Loads the second grid in two steps: rows from Cms_ClData_Personal
                        ' matching the focused row's code, or, if none, Cms_ClData_NSDLAuth rows
                        ' for the client, newest TransactionDate first.
                        drPar = Nothing
                        strSQL = ""
                        strSQL += "" & vbCrLf + "Select * From Cms_ClData_Personal Where  "
                        strSQL += StringTable.GetString(6341522)
                        strSQL &= StringTable.GetString(6341641) & grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CStr(StringTable.GetString(1374463)))
                        ' For one connection type the query gets a fresh Rnd() key appended and is
                        ' encrypted before CallDynamicMethod; otherwise it is sent as plain text.
                        If gStrConnectionType = CStr(StringTable.GetString(38015)) Then
                            gStrRandomKey = CStr(Rnd())
                            strSQL &= StringTable.GetString(38018) & gStrRandomKey
                            Logger.WriteLog(LogCategory.Debug, "strSQL bEFORE ENCRYPTION :: " & strSQL)
                            strSQL = CommonCryptoEngine.EncryptSql(strSQL, CStr(StringTable.GetString(38056)))
                            Logger.WriteLog(LogCategory.Debug, "strSQL aFTER ENCRYPTION :: " & strSQL)
                        End If
                        drPar = CallDynamicMethod(strSQL, gStrConnectionType)
                        If drPar.Rows.Count > 0 Then
                            grConNSDlAuthSign.DataSource = drPar
                        Else
                            strSQL = ""
                            ' The value comes from the same column read into gVal_Client_FullName,
                            ' with apostrophes doubled for the quoted literal, e.g. O'Neil becomes
                            ' 'O''Neil'.
                            strSQL &= "Select * From Cms_ClData_NSDLAuth Where ClientCode ='" & Convert.ToString(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CStr(StringTable.GetString(1374388)))).Replace("'", "''") & "'"
                            strSQL += " Order by TransactionDate Desc"
                            If gStrConnectionType = CStr(StringTable.GetString(38015)) Then
                                gStrRandomKey = CStr(Rnd())
                                strSQL &= StringTable.GetString(38018) & gStrRandomKey
                                Logger.WriteLog(LogCategory.Debug, "strSQL bEFORE ENCRYPTION :: " & strSQL)
                                strSQL = CommonCryptoEngine.EncryptSql(strSQL, CStr(StringTable.GetString(38056)))
                                Logger.WriteLog(LogCategory.Debug, "strSQL aFTER ENCRYPTION :: " & strSQL)
                            End If
                            drPar = CallDynamicMethod(strSQL, gStrConnectionType)
                            ' The fallback result is bound even when it has no rows, which empties
                            ' the grid.
                            grConNSDlAuthSign.DataSource = drPar
                        End If

                        ' Editing is switched on so the relation column can be set, which drives
                        ' grViewNSDlAuthSign_FocusedColumnChanged.
                        grViewNSDlAuthSign.OptionsBehavior.Editable = True

                    Else
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "ScannedAuthSignatory2", 0)
                        gVal_ScannedAuthorizedSignatoryName = ""
                        gVal_ScannedAuthorizedSignatoryCode = 0
                        gVal_Client_FullName = ""
                        chkScanAuth.Checked = False
                        chkScanAuth.Enabled = False
                    End If
                ElseIf strColSelectedForUpload = CStr("Scanned Auth" & vbCrLf & "Image 1") Then
                    If grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "ScannedAuthImage1") = 0 Then
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "ScannedAuthImage1", 1)
                        gVal_ScannedAuthorizedSignatoryName = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CStr(StringTable.GetString(1374311))).ToString.Trim()
                        gVal_ScannedAuthorizedSignatoryCode = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CStr(StringTable.GetString(1374463))).ToString.Trim())
                        chkScanAuth.Checked = False
                        chkScanAuth.Enabled = False
                    Else
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "ScannedAuthImage1", 0)
                        gVal_ScannedAuthorizedSignatoryName = ""
                        gVal_ScannedAuthorizedSignatoryCode = 0
                    End If
                End If
            End If
        Catch ex As Exception
            ' The error is shown with this form as owner; the fields cleared at the top stay
            ' cleared.
            CallShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Only records the focused caption; CheckStateChanged recomputes it itself, so the two
    ''' handlers do not depend on their order.
    ''' </summary>
    Private Sub repCheckSelection_Click(sender As Object, e As EventArgs) Handles repCheckSelection.Click
        Try
            strColSelectedForUpload = ""
            If repCheckSelection.ValueChecked = 1 Then
                strColSelectedForUpload = grViewClient.FocusedColumn.Caption
            End If
        Catch ex As Exception
            CallShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' e.Cancel is never set, so validation always passes while locking leActype and enabling
    ''' Refresh.
    ''' </summary>
    Private Sub leActype_Validating(sender As Object, e As CancelEventArgs) Handles leActype.Validating
        btnRefresh.Enabled = True
        leActype.Enabled = False
    End Sub
    ''' <summary>
    ''' Undoes the state set by leActype_Validating, but only after the user answers Yes; No leaves
    ''' grid and buttons as they are.
    ''' </summary>
    Private Sub RefreshGrid()
        If XtraMessageBox.Show(CStr(StringTable.GetString(1814868)), CStr(StringTable.GetString(1127371)) & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            grConClient.DataSource = Nothing
            leActype.Enabled = True
            leActype.Focus()
            btnRefresh.Enabled = False
            btnExit.Enabled = True
            btnResetScanner.Enabled = False
            btnScanSignature.Enabled = False
            btnSelectScanner.Enabled = False
            gVal_Client_IDNo = ""
        End If
    End Sub
    ''' <summary>
    ''' Runs when focus leaves a column, and acts only when the column left is the relation column
    ''' and gVal_Client_IDNo matches its entry. The relation value picks one of three actions: copy
    ''' the stored full name, or look up the father or the mother name by signatory code. A blank
    ''' name shows a message, empties the relation cell and exits. A lookup that returns Nothing or
    ''' no rows changes nothing.
    ''' </summary>
    Private Sub grViewNSDlAuthSign_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grViewNSDlAuthSign.FocusedColumnChanged
        Dim drr As DataTable
        Dim strdrsql As String = ""
        Dim errmsg As String = ""
        Try
            If gVal_Client_IDNo = StringTable.GetString(135876) Then
                If e.PrevFocusedColumn.FieldName = CStr(StringTable.GetString(6034573)) Then
                    If grViewNSDlAuthSign.GetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, CStr(StringTable.GetString(6034573))) = StringTable.GetString(1305119) Then
                        grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "Captured_Client_RelationName1", gVal_Client_FullName)
                    ElseIf grViewNSDlAuthSign.GetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, CStr(StringTable.GetString(6034573))) = StringTable.GetString(1305213) Then
                        ' The code is appended as text, e.g. code 0 gives the entry followed by
                        ' "0"; a code left at 0 after a reset is still sent.
                        strdrsql = StringTable.GetString(6342015) & gVal_ScannedAuthorizedSignatoryCode & ""
                        drr = DataAccess.GetDataTable(strdrsql, gStrConnectionString, gStrProviderName, gArrSchemaName(0), errmsg, Nothing)
                        If Not drr Is Nothing Then
                            If drr.Rows.Count > 0 Then
                                ' Convert.ToString turns DBNull into an empty string, so a null
                                ' FatherName takes the message path.
                                If Trim(Convert.ToString(drr.Rows(0)("FatherName"))) <> "" Then
                                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "Captured_Client_RelationName1", drr.Rows(0)("FatherName"))
                                Else
                                    Dim dlgFatherResult As DialogResult = XtraMessageBox.Show(CStr(StringTable.GetString(6342223)), CStr(StringTable.GetString(1127371)) & Me.Text)
                                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, CStr(StringTable.GetString(6034573)), "")
                                    Exit Sub
                                End If
                            End If
                        End If
                    ElseIf grViewNSDlAuthSign.GetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, CStr(StringTable.GetString(6034573))) = CStr(StringTable.GetString(1305305)) Then
                        strdrsql = StringTable.GetString(6342304) & gVal_ScannedAuthorizedSignatoryCode & ""
                        drr = DataAccess.GetDataTable(strdrsql, gStrConnectionString, gStrProviderName, gArrSchemaName(0), errmsg, Nothing)
                        If Not drr Is Nothing Then
                            If drr.Rows.Count > 0 Then
                                ' Same rule as for FatherName: a null or blank MotherMaidenName
                                ' shows the message and clears the relation choice.
                                If Trim(Convert.ToString(drr.Rows(0)("MotherMaidenName"))) <> "" Then
                                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "Captured_Client_RelationName1", drr.Rows(0)("MotherMaidenName"))
                                Else
                                    Dim dlgMotherResult As DialogResult = XtraMessageBox.Show(CStr(StringTable.GetString(6342512)), CStr(StringTable.GetString(1127371)) & Me.Text)
                                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, CStr(StringTable.GetString(6034573)), "")
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CallShowException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' When maximized, four controls of the menu form are sent to the back of their z-order.
    ''' Minimized and normal states get a menu-form reference but change nothing.
    ''' </summary>
    Private Sub frmScanSignature_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            Dim frmoMenu = My.Forms.frmMenu
            frmoMenu.PicApexLogo.SendToBack()
            frmoMenu.PnlCntrApexlogo.SendToBack()
            frmoMenu.lblapexMoto.SendToBack()
            frmoMenu.PnlApexMoto.SendToBack()
            frmoMenu = Nothing
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            Dim frmoMenu = My.Forms.frmMenu

            frmoMenu = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Index 0 picks one path entry and any other index the other. Re-enabling leActype is the
    ''' first step of the record type, leActype, Refresh order.
    ''' </summary>
    Private Sub rdgrptypeofrecord_Validated(sender As Object, e As EventArgs) Handles rdgrptypeofrecord.Validated
        If rdgrptypeofrecord.SelectedIndex = 0 Then
            gVal_Client_ImgPath = CStr(StringTable.GetString(1142812))
        Else
            gVal_Client_ImgPath = CStr(StringTable.GetString(1143016))
        End If
        leActype.Enabled = True
    End Sub

End Class
