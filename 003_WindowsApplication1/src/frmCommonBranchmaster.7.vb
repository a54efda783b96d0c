' Looks up the NSDL DP id through the web API, checks the branch code while adding or editing, and
' handles keyboard navigation, grid setup and the form's menu item. StrAddEditFlag decides whether
' P/N move through records or F1 opens help, and blnDataFromGrid turns off branch code checks
' while fields are filled from the grid. With Option Compare Text, every string comparison here,
' including the flag checks, ignores case.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports UNHWEBAPI
Partial Public Class frmCommonBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    Dim StrAddEditFlag As String                    'String for Add Edit Flag Status : Blank / A(dd) / E(dit)
    ''' <summary>
    ''' When True, ctxtBranchCode_Validating skips its checks.
    ''' </summary>
    Dim blnDataFromGrid As Boolean                  'Boolean for getting update command focused row index
    Private clsCMaster As TORVEDOR.clsMasterother

    Private Delegate Sub NoArgsDelegate1()
    Private Delegate Sub NoArgsDelegate2()
    Private Delegate Sub NoArgsDelegate3()
    Private Delegate Sub NoArgsDelegate4()
    Private Delegate Sub NoArgsDelegate5()
    Private Delegate Sub NoArgsDelegate6()
    Private Delegate Sub NoArgsDelegate7()
    Private Delegate Sub NoArgsDelegate8()
    Private Delegate Sub NoArgsDelegate9()

    Private Sub leNSDLDPID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leNSDLDPID.Validating
        Dim sDPHdrId As String = "", dtMaster As DataTable
        Try
            Dim strMsg As String = ""
            ' Mode 2 asks for the branch matching the typed DP id. The result is passed with the
            ' API credentials and the first API URL to clsJson.GetDataTable.
            sDPHdrId = clsCMaster.getCommonBranchmaster(gstrCOMPID, 2, "", leNSDLDPID.Text, "", "", "", gstrSecurityToken)
            dtMaster = clsJson.GetDataTable(sDPHdrId, gstrApiUserName, gstrApiPassword, garrApiUrls(0), strMsg, gstrSecurityToken)
            ' strMsg starts with a two-character status code followed by the message text. Any
            ' code other than gc_show_error shows the rest of the text and stops before the table
            ' is read.
            If strMsg.Trim.Substring(0, 2) <> gc_show_error Then
                XtraMessageBox.Show(strMsg.Substring(2).Trim, gc_msg_title + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If dtMaster.Rows.Count > 0 Then
                ' Takes BranchId from the first row only. A DBNull value becomes 0, so 0 means
                ' both no match and no branch id.
                lnNSDLFirmnumber = IIf(IsDBNull(dtMaster.Rows(0).Item("BranchId")), 0, dtMaster.Rows(0).Item("BranchId"))
            Else
                lnNSDLFirmnumber = 0
            End If
            If lnNSDLFirmnumber = 0 Then
                Exit Sub
            End If
        Catch ex As Exception
            CommonFeatures.ShowErrorMsg(ex, Me)
        End Try
    End Sub
    Private Sub SetupGrid() Handles Me.InitializeGrid
        CommonGrid.SetGridProperties(grVwCommonBranch, Me, True, Nothing, Nothing, False, False, False)
    End Sub
    Private Sub frmCommonBranchmaster_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' When maximized, the menu form's logo and motto controls are sent back so this form is
        ' drawn over them.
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
    End Sub
    Private Sub ctxtBranchCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtBranchCode.Validating
        Try
            ' Checks run only while the user is adding or editing, and not while values come from
            ' the grid. On failure the message is shown and focus returns to the field.
            If Not blnDataFromGrid Then
                If StrAddEditFlag.Trim <> "" Then
                    If ctxtBranchCode.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Branch Code.", gc_msg_title + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtBranchCode.Focus()
                    ElseIf CommonFeatures.ContainsSpecialCharacters(ctxtBranchCode.Text) Then
                        XtraMessageBox.Show("Branch Code Contains Invalid Characters.", gc_msg_title + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtBranchCode.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            CommonFeatures.ShowErrorMsg(ex, Me)
        End Try
    End Sub
#Region " Shortcut keys"
    Private Sub ShortcutKeys(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Outside add/edit, P and N step the DNFillDisplay navigator. During add/edit, only F1
        ' does anything, opening the help file under the startup path.
        If StrAddEditFlag <> gc_db_add And StrAddEditFlag <> gc_db_edit Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            End If
        Else
            If e.KeyCode = Keys.F1 Then
                System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & gc_msg_chmfilepath, HelpNavigator.TopicId, gc_helpfile_fail)
            End If
        End If
    End Sub
    Private Sub GridEnterKeys(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grVwCommonBranch.KeyDown
        Try
            If e.KeyCode <> Keys.Enter Then Exit Sub
            ' Enter selects a row only while browsing, so an edit in progress is not overwritten.
            If StrAddEditFlag = gc_db_add Or StrAddEditFlag = gc_db_edit Then Exit Sub
            ' The data-source index, not the visible row handle, is used so the row still matches
            ' dtGrid after the view is sorted or filtered.
            Dim index As Integer = grVwCommonBranch.GetFocusedDataSourceRowIndex()
            If index < 0 Then Exit Sub
            ' The row's first column is passed as the key. The navigator then moves to the same
            ' index so P/N continue from the chosen row.
            SelectSelectedRow(CStr(dtGrid.Rows(index).Item(0)))
            DNFillDisplay.Position = index
        Catch ex As Exception
            CommonFeatures.ShowErrorMsg(ex, Me)
        End Try
    End Sub
#End Region
#Region " IMenuDetails "
#Region " Controls "
    ''' <summary>
    ''' Gives the shared menu the button that opens this form.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements CommonFeatures.IMenuDetails.Menu
        Get
            Return frmMenu.mnecommbrmaster
        End Get
    End Property
#End Region
#End Region
End Class
