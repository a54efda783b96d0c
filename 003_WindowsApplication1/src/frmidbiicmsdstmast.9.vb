' Provides the handlers for a master-data form over the ICMSDSTMast table: it loads every row into
' a data navigator, validates the name field when focus leaves it, adjusts the menu form's logo
' controls when maximized, and maps keys to navigation and help. The shared strOption mode and the
' DataModified flag decide whether validation and key handling run. Option Compare Text makes the
' string comparisons case-insensitive, so a mode of "a" counts the same as "A".
Option Compare Text
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports CCMService.Common
Imports TORVEDOR.Classes
Partial Public Class frmidbiicmsdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Current mode of the form; "A" (add) and "M" (modify) switch on name validation and switch
    ''' off keyboard navigation.
    ''' </summary>
    Private strOption As String
    ''' <summary>
    ''' While True, the name check on leaving the field is skipped entirely.
    ''' </summary>
    Private DataModified As Boolean
    Private Delegate Sub RunFromLoadEvent()
    Private Delegate Sub loadFillComboEvent()
    Private Delegate Sub KeyDownEvent()
    Private Delegate Sub CheckMandatoryFieldsEvent()
    Private Delegate Sub SearchCriteria()
    Private Delegate Sub SearchDataEvent()
    Private Delegate Sub SaveChangesEvent()
    Private Delegate Sub SaveDataEvent()
    Private Delegate Sub FillTextBoxFromFoundFileEvent()


    ''' <summary>
    ''' Runs its checks in a fixed order and stops at the first failure, showing an error and
    ''' returning focus to the field. The empty check must come first, since Substring(0, 1) on an
    ''' empty trimmed string would throw. Example: "9Road" passes the empty check, but
    ''' IsNumeric("9") is True, so the numeric-letter error shows.
    ''' </summary>
    Private Sub ctxtICMSDSTName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ctxtICMSDSTName.Leave
        If DataModified = False Then
            If strOption = "A" Or strOption = "M" Then 'for add and modify mode
                If ctxtICMSDSTName.Text.Trim = "" Then
                    Dim dsAnswer As DialogResult = XtraMessageBox.Show("!!!! Please Enter Loader Station Name !!!!", "Message - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Dim bln As Boolean = ctxtICMSDSTName.Focus
                    Exit Sub
                End If
                If IsNumeric(ctxtICMSDSTName.Text.Trim.Substring(0, 1)) Then
                    Dim dsAnswer As DialogResult = XtraMessageBox.Show("First Letter Can't be Numeric", "Message - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtICMSDSTName.Focus()
                    Exit Sub
                End If
                ' Only reached when the name is non-empty and starts with a non-digit.
                If SpecialCharacter(ctxtICMSDSTName.Text) = True Then
                    Dim dsAnswer As DialogResult = XtraMessageBox.Show("!!!! Name Can't Have Special Characters !!!!", "Message - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtICMSDSTName.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub



    ''' <summary>
    ''' Reads every station row ordered by DSTCode. Each column is passed through nvl with a single
    ''' space as the fallback and then trimmed on both sides.
    ''' </summary>
    Private Sub frmidbiicmsdstmast_LoadFormData() Handles Me.LoadFormData
        Try
            Dim sSQL, sFiller As String
            sFiller = ""
            sSQL = ""

            sSQL = sSQL & " SELECT Ltrim(RTRIM(nvl(DSTCode,' '))) AS DSTCode,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(DSTName,' '))) AS DSTName,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(DSTNameMal,' '))) AS DSTNameMal,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(ParentCode,' '))) as ParentCode,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(OperatorCode,' '))) as OperatorCode,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(DSCode,' '))) as DSCode,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(DSOBDCode,' '))) as DSOBDCode,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(DSTSTatus,' '))) as DSTSTatus,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(DSTTravelSpeed,' '))) as DSTTravelSpeed,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(DSTTravelSpeedint,' '))) as DSTTravelSpeedint,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(CreatedBy,' '))) AS CreatedBy,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(CreatedDate,' '))) AS CreatedDate,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(Modifiedby,' '))) AS Modifiedby,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(Modifieddate,' '))) AS Modifieddate,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(BranchCode,' '))) AS BranchCode,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(RegionCode,' '))) AS RegionCode,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(ZoneCode,' '))) AS ZoneCode,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(MobileNo,' '))) AS MobileNo,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(EmailID,' '))) AS EmailID,"
            sSQL = sSQL & " Ltrim(RTRIM(nvl(Remarks,' '))) AS Remarks"
            sSQL = sSQL & " FROM ICMSDSTMast ORDER BY DSTCode"

            ' When the flag is "Y", a random suffix from Rnd() is appended after "#", for example
            ' "#0.7055475". The query is logged, then encrypted and logged again. The same flag
            ' goes to GetDatas, so both steps must agree on it.
            If gblnTemplateMasterUnit = "Y" Then
                gstrRandomKey = CStr(Rnd())
                sSQL = sSQL & "#" & gstrRandomKey
                Logger.WriteLog(LogCategory.Debug, "SQL Query : " & sSQL)
                sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<sql-encryption-key>")
                Logger.WriteLog(LogCategory.Debug, "Encrypted Query : " & sSQL)
            End If

            Dim dt As DataTable
            dt = clsApplicationSetting.GetDatas(sSQL, gblnTemplateMasterUnit)

            ' The navigator is filled only when at least one row came back; a Nothing or empty
            ' result leaves the form as it was.
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    FillDataToNavigator(dt, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If

        Catch ex As Exception

            ' Any failure in building, encrypting or running the query ends up here.
            HandleException(ex, Me)

        End Try
    End Sub

    Private Sub frmidbiicmsdstmast_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' On maximizing, the menu form's logo, logo panel and motto label are sent behind other
        ' controls; the Normal/Minimized branch changes nothing on screen.
        If Me.WindowState = FormWindowState.Maximized Then
            Dim frmnew = frmMenu
            frmnew.PicApexLogo.SendToBack()
            frmnew.PnlCntrApexlogo.SendToBack()
            frmnew.lblapexMoto.SendToBack()
            frmnew = Nothing
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            Dim frmnew = frmMenu
            frmnew = Nothing
        End If
    End Sub

    Private Sub frmidbiicmsdstmast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' In add or modify mode the handler returns at once, so P, N and F1 have no effect while
        ' editing.
        If strOption = "A" Or strOption = "M" Then Exit Sub 'for add and modify mode

        If e.KeyCode = Keys.P Then
            ' P and N press the navigator's Prev and Next buttons as if they were clicked.
            Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Prev)
        ElseIf e.KeyCode = Keys.N Then
            Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Next)
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "\Help\Help.chm", HelpNavigator.TopicId, "390")
        End If
    End Sub

End Class
