' Maintains branch master records: it loads every row of idbisourcebrmast into the form's data
' navigator, fills the state and city lookups from genmst, and checks fields as focus leaves them.
' The checks run only while RootMode is "add" or "edit" and cancelClicked is False. On failure a
' check shows an error box and puts focus back on the field. Outside those modes, P, N and F1 on
' the form move through records or open help. Option Compare Text makes every string comparison
' here case-insensitive, which covers both the RootMode tests and the help-topic Select Case.
Option Compare Text
Option Explicit On
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports System.Drawing
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Text.RegularExpressions


Partial Public Class frmidbisourcebrmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Compared only against "add" and "edit". Under Option Compare Text, "ADD" also counts as add
    ''' mode, and any other value counts as browse mode.
    ''' </summary>
    Dim RootMode As String
    ''' <summary>
    ''' While True, every Leave check skips its tests, so leaving a field for a cancel action never
    ''' raises a message or pulls focus back.
    ''' </summary>
    Dim cancelClicked As Boolean

    Private Sub ctxtSbrname_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtSbrname.Leave
        ' Message titles throughout are LDCon.FindLatestMessage joined to the form's caption
        ' (Text).
        If cancelClicked = False Then
            If RootMode = "add" Or RootMode = "edit" Then
                If ctxtSbrname.Text.Trim() = "" Then
                    Dim urws As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Type Branch name", LDCon.FindLatestMessage & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Dim gotit = ctxtSbrname.Focus
                Else
                    ' Trim() runs first and the blank case is already handled, so Substring(0, 1)
                    ' always has a first character to read. For example, " 9North" trims to
                    ' "9North", IsNumeric("9") is True, and the name is rejected.
                    If IsNumeric(ctxtSbrname.Text.Trim.Substring(0, 1)) Then
                        Dim urws As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Name Shall not start with numeric value", LDCon.FindLatestMessage & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtSbrname.Focus()
                    ElseIf LDCon.IsSpecialCharInString(ctxtSbrname.Text) Then
                        Dim urws As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Only Alphanumeric Characters Allowed ", LDCon.FindLatestMessage & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Dim gotit = ctxtSbrname.Focus
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads four lookups from genmst, each with gencode as its value and gendesc as its display,
    ''' sorted by gendesc. leRegionCode and leStateMast both receive the 'statemast' rows.
    ''' leCityCode and leCityMast both receive the 'citymast' rows.
    ''' </summary>
    Private Sub loadLookupCombo()
        Dim Qur As String = ""
        Qur += "SELECT gencode, gendesc FROM genmst "
        Qur += "WHERE geninternalname='statemast' ORDER BY gendesc asc "
        Dim rtrn As String = LDCon.LDFillLookUpCombo(leRegionCode, Qur, LDconnection.RowMemberValue, LDconnection.RowDisplayValue, LDconnection.SortType(0), Nothing)

        Qur = ""
        Qur += "SELECT gencode, gendesc FROM genmst "
        Qur += "WHERE geninternalname='citymast' ORDER BY gendesc asc "
        rtrn = LDCon.LDFillLookUpCombo(leCityCode, Qur, LDconnection.RowMemberValue, LDconnection.RowDisplayValue, LDconnection.SortType(0), Nothing)

        Qur = ""
        Qur += "SELECT gencode, gendesc FROM genmst "
        Qur += "WHERE geninternalname='citymast' ORDER BY gendesc asc "
        rtrn = LDCon.LDFillLookUpCombo(leCityMast, Qur, LDconnection.RowMemberValue, LDconnection.RowDisplayValue, LDconnection.SortType(0), Nothing)


        Qur = ""
        Qur += "SELECT gencode, gendesc FROM genmst "
        Qur += "WHERE geninternalname='statemast' ORDER BY gendesc asc "
        rtrn = LDCon.LDFillLookUpCombo(leStateMast, Qur, LDconnection.RowMemberValue, LDconnection.RowDisplayValue, LDconnection.SortType(0), Nothing)

    End Sub

    ''' <summary>
    ''' Copies the description column of the chosen lookup row into the region name box, then
    ''' disables that box. The name then always follows the code and is never typed.
    ''' </summary>
    Private Sub leRegionCode_LostFocus(sender As Object, e As EventArgs) Handles leRegionCode.LostFocus
        ctxtRegionName.Text = CStr(leRegionCode.GetColumnValue("gendesc"))
        ctxtRegionName.Enabled = False
    End Sub

    ''' <summary>
    ''' Same pattern as the region lookup: the city description fills ctxtCityName, which is then
    ''' locked.
    ''' </summary>
    Private Sub leCityCode_LostFocus(sender As Object, e As EventArgs) Handles leCityCode.LostFocus
        ctxtCityName.Text = CStr(leCityCode.GetColumnValue("gendesc"))
        ctxtCityName.Enabled = False
    End Sub

    Private Sub leRegionCode_Leave(sender As Object, e As EventArgs) Handles leRegionCode.Leave
        If cancelClicked = False Then
            ' The emptiness test uses the lookup's displayed text, so a code is required in both
            ' add and edit mode.
            If leRegionCode.Text.Trim = "" And (RootMode = "add" Or RootMode = "edit") Then
                XtraMessageBox.Show("Type region code", LDCon.FindLatestMessage & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leRegionCode.Focus()
            End If
        End If
    End Sub

    Private Sub leCityCode_Leave(sender As Object, e As EventArgs) Handles leCityCode.Leave
        If cancelClicked = False Then
            If leCityCode.Text.Trim = "" And (RootMode = "add" Or RootMode = "edit") Then
                XtraMessageBox.Show("Type city code", LDCon.FindLatestMessage & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dim gotit = leCityCode.Focus()
            End If
        End If
    End Sub

    Private Sub ctxtPinCode_Leave(sender As Object, e As EventArgs) Handles ctxtPinCode.Leave
        If cancelClicked = False Then
            If RootMode = "add" Or RootMode = "edit" Then
                ' The pin code may be empty; it is only checked for special characters via
                ' LDCon.IsSpecialCharInString.
                If LDCon.IsSpecialCharInString(ctxtPinCode.Text) Then
                    Dim urws As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Only Alphanumeric Characters Allowed ", LDCon.FindLatestMessage & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Dim gotit = ctxtPinCode.Focus
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the form's LoadRecords event, not WinForms Load. It reads every branch row with no
    ''' filter. The navigator is filled only when the query returns at least one row. Any exception
    ''' is passed to LDCon.LDShowMsgBox instead of propagating.
    ''' </summary>
    Private Sub frmidbisourcebrmast_Load() Handles Me.LoadRecords
        Try
            Dim sqry As String = "" : Dim mqry As String = ""
            sqry = ""
            sqry += "SELECT m.sbrcode, m.sbrname, m.address1, m.address2, "
            sqry += "       m.address3, m.country, m.phonenumber, "
            sqry += "       m.faxnumber, m.gstin, m.pincode, m.statecode, "
            sqry += "       m.regioncode, m.citycode, m.cityname, "
            sqry += "       m.contactperson, m.brcity, "
            sqry += "       m.gst_registered, m.gst_sub_unit, "
            sqry += "       m.target_multiplier "
            sqry += "FROM idbisourcebrmast AS m "
            Dim dttable As DataTable
            dttable = LDCon.LDGetDataTable(sqry, Nothing)
            If Not dttable Is Nothing Then
                If dttable.Rows.Count > 0 Then
                    Fill_DataNavigator(dttable, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            LDCon.LDShowMsgBox(ex, Me)
        End Try
    End Sub

    Private Sub frmBankMast_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' When the form is maximized, the menu form's logo picture, logo panel and motto label are
        ' sent to the back of their z-order so they sit behind it.
        If WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With
        ElseIf ((WindowState = FormWindowState.Minimized) Or (WindowState = FormWindowState.Normal)) Then
            With frmMenu
            End With
        End If
    End Sub

    Private Sub frmRackMast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Shortcuts act only outside add/edit mode, so typing P or N while entering data never
        ' switches records. P clicks the navigator's Prev button, N clicks Next, and F1 opens
        ' topic 357 of idb.chm in the application's startup folder.
        If RootMode <> "add" And RootMode <> "edit" Then
            If e.KeyCode = Keys.P Then
                Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\\idb.chm", HelpNavigator.TopicId, "357")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared F1 handler for the form's text boxes and lookups. It picks a help topic from the
    ''' sender's AccessibleName, so the topic depends on that property and not on the control's
    ''' Name.
    ''' </summary>
    Private Sub ctxtAn_KeyDown(sender As Object, e As KeyEventArgs) Handles _
        ctxtPinCode.KeyDown, ctxtCountry.KeyDown, ctxtAddress3.KeyDown, ctxtAddress2.KeyDown, ctxtAddress1.KeyDown, ctxtSbrCode.KeyDown, ctxtSbrname.KeyDown, ctxtContactPerson.KeyDown, ctxtFaxnumber.KeyDown, ctxtPhonenumber.KeyDown, ctxtRegionName.KeyDown, leRegionCode.KeyDown, leCityCode.KeyDown, ctxtCityName.KeyDown, leStateMast.KeyDown, leCityMast.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' Option Compare Text makes these cases case-insensitive, so "CTXTCOUNTRY" and
                ' "CTXTPINCODE" match controls whose AccessibleName is in mixed case. Address3,
                ' country and phone number share topic 366. Senders with no matching case, such as
                ' the region and city code fields, do nothing.
                Select Case sender.AccessibleName
                    Case "ctxtSbrCode"
                        Call System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\\idb.chm", HelpNavigator.TopicId, "362")
                    Case "ctxtSbrname"
                        Call System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\\idb.chm", HelpNavigator.TopicId, "363")
                    Case "ctxtAddress1"
                        Call System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\\idb.chm", HelpNavigator.TopicId, "364")
                    Case "ctxtAddress2"
                        Call System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\\idb.chm", HelpNavigator.TopicId, "365")
                    Case "ctxtAddress3", "CTXTCOUNTRY", "ctxtPhonenumber"
                        Call System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\\idb.chm", HelpNavigator.TopicId, "366")
                    Case "ctxtFaxnumber"
                        Call System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\\idb.chm", HelpNavigator.TopicId, "369")
                    Case "CTXTPINCODE"
                        Call System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\\idb.chm", HelpNavigator.TopicId, "370")
                    Case "leStateMast"
                        Call System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\\idb.chm", HelpNavigator.TopicId, "371")
                    Case "ctxtContactPerson"
                        Call System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\\idb.chm", HelpNavigator.TopicId, "372")
                    Case "leCityMast"
                        Call System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\\idb.chm", HelpNavigator.TopicId, "373")
                    Case "congst_registered"
                        Call System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\\idb.chm", HelpNavigator.TopicId, "375")
                    Case "chksubunitcode"
                        Call System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\\idb.chm", HelpNavigator.TopicId, "376")
                End Select
            End If
        Catch ex As Exception
            Dim m As Integer
            If Regex.IsMatch(ex.StackTrace, "\d+$") Then
                If Val(Regex.Match(ex.StackTrace, "\d+$").Index) > 0 Then m = CInt(Regex.Match(ex.StackTrace, "\d+$").Value)
            End If
            ' The message shows the exception text, this method's name taken through reflection,
            ' and the line number found above.
            Dim opt As DialogResult = XtraMessageBox.Show(Me, "Error - " & ex.Message & vbCrLf & "Error in SUB<>" & System.Reflection.MethodBase.GetCurrentMethod().Name & "; Line - " & m, LDCon.FindLatestMessage)
        Finally
        End Try
    End Sub

    Private Delegate Sub NoArgsHandler1()
    Private Delegate Sub NoArgsHandler2()
    Private Delegate Sub NoArgsHandler3()
    Private Delegate Sub NoArgsHandler4()
    Private Delegate Sub NoArgsHandler5()
    Private Delegate Sub NoArgsHandler6()
    Private Delegate Sub NoArgsHandler7()
    Private Delegate Sub NoArgsHandler8()
    Private Delegate Sub NoArgsHandler9()

End Class
