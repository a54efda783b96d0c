' Fills two auto-complete lookups (family mobile number and family email) and validates several
' PIN and email text boxes. Each lookup is loaded once, when its handle is created, from a query
' on the shared application connection. When a family field is validated, its text is copied to
' the matching CDSL field if the account type is "NEW". When flag 16 is "Y", the text is also
' copied into every multi-firm grid row that has a firm number. Option Compare Text makes the `=`
' and `<>` string comparisons below case-insensitive, so "new" matches "NEW".
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler
Imports EncryptDecrypt
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System.Runtime.CompilerServices
Imports System.Drawing
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports CCMService.Common
Imports System.Windows.Forms

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl
#Region "Variable Declaration"
#End Region

#Region "Form Events"
    Public Sub leldmobilefamily_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leldmobilefamily.HandleCreated
        Dim lsqry As String = String.Empty
        Dim lserror As String = String.Empty
        Try
            With leldmobilefamily
                ' Loading only while DataSource is Nothing means a recreated handle neither runs
                ' the query again nor adds a second column.
                If .Properties.DataSource Is Nothing Then
                    lsqry += "SELECT distinct ld_MobileNumber FROM Tbl_LD_Account_Mapping"

                    ' In debug mode the query has a random number string appended and is logged.
                    ' It is then passed through EncryptSql with "SP" before getdatatable receives
                    ' it.
                    If GlobalVariables.Debugging = 1 Then
                        GlobalVariables.gsRandomNo = CStr(Rnd())
                        lsqry = lsqry & "" & GlobalVariables.gsRandomNo
                        Logger.WriteLog(LogCategory.Debug, "" & lsqry)
                        lsqry = CommonCryptoEngine.EncryptSql(lsqry, "SP")
                    End If
                    ' Binds the DefaultView of the returned table.
                    .Properties.DataSource = GlobalProcedures.getdatatable(lsqry, GlobalVariables.gs_DataBaseType, GlobalVariables.GsServerIP, GlobalVariables.GsLDAppConnStr(0), lserror, GlobalVariables.Debugging).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' AutoComplete fills in the text from the list while the user types, and the
                    ' popup never opens by itself. Space is set as the key that closes it.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("ld_MobileNumber", 50, "ld_MobileNumber"))
                    .Properties.DisplayMember = "ld_MobileNumber"
                    ' Display and value use the same column, so EditValue equals the number shown.
                    .Properties.ValueMember = "ld_MobileNumber"
                End If
            End With
        Catch ex As Exception
            GlobalVariables.ErrorHandler(ex, Nothing)
        End Try
    End Sub

    Private Sub leldmobilefamily_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leldmobilefamily.Validating
        ' Copies to the CDSL mobile field only for new accounts. Existing accounts keep their CDSL
        ' value.
        If GlobalVariables.goUsrLDDetails.leAcType.EditValue.ToString.Trim = "NEW" Then
            GlobalVariables.goUsrLDDetails.loUsrCDSLDetails.lecdslmobilefamily.Text = leldmobilefamily.Text
        End If

        ' Propagation to the multi-firm grid happens only when the flag at index 16 is "Y" and the
        ' grid is bound with at least one row.
        If GlobalVariables.tabLDflags(16) = "Y" Then
            If GlobalVariables.goUsrLDDetails.loUsrMultiFirm.grconmfotherdet.DataSource IsNot Nothing Then
                If GlobalVariables.goUsrLDDetails.loUsrMultiFirm.grvwmfotherdet.RowCount > 0 Then
                    ' Visits every grid row by index. With RowCount 3, rows 0, 1 and 2 are
                    ' checked.
                    For rhi As Integer = 0 To GlobalVariables.goUsrLDDetails.loUsrMultiFirm.grvwmfotherdet.RowCount - 1
                        ' Rows whose tp_FirmNo is blank after trimming are left unchanged.
                        If Not GlobalVariables.goUsrLDDetails.loUsrMultiFirm.grvwmfotherdet.GetRowCellValue(rhi, "tp_FirmNo").ToString.Trim = "" Then
                            GlobalVariables.goUsrLDDetails.loUsrMultiFirm.grvwmfotherdet.SetRowCellValue(rhi, "ld_MobileNumber", leldmobilefamily.Text)
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Public Sub leldEmailFamily_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldEmailFamily.HandleCreated
        Dim lsqry As String = String.Empty
        Dim lserror As String = String.Empty
        Try
            With leldEmailFamily
                If .Properties.DataSource Is Nothing Then
                    ' The inner UNION merges addresses from the mapping and CDSL tables and their
                    ' mirror tables, and the outer query reads from that merged list. An address
                    ' present in several tables therefore appears once.
                    lsqry += "SELECT distinct ld_EmailFamily FROM ("
                    lsqry += "SELECT ld_EmailFamily FROM Tbl_LD_Account_Mapping UNION "
                    lsqry += "SELECT ld_EmailFamily FROM Tbl_LD_Account_Mapping_Mirror UNION "
                    lsqry += "SELECT ld_EmailFamily FROM Tbl_LD_CDSL_Details UNION "
                    lsqry += "SELECT ld_EmailFamily FROM Tbl_LD_CDSL_Details_Mirror) t"

                    If GlobalVariables.Debugging = 1 Then
                        GlobalVariables.gsRandomNo = CStr(Rnd())
                        lsqry = lsqry & "" & GlobalVariables.gsRandomNo
                        Logger.WriteLog(LogCategory.Debug, "" & lsqry)
                        lsqry = CommonCryptoEngine.EncryptSql(lsqry, "SP")
                    End If

                    .Properties.DataSource = GlobalProcedures.getdatatable(lsqry, GlobalVariables.gs_DataBaseType, GlobalVariables.GsServerIP, GlobalVariables.GsLDAppConnStr(0), lserror, GlobalVariables.Debugging).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    Dim liColIndex As Integer = .Properties.Columns.Add(New LookUpColumnInfo("ld_EmailFamily", 50, "ld_EmailFamily"))
                    .Properties.DisplayMember = "ld_EmailFamily"
                    .Properties.ValueMember = "ld_EmailFamily"
                End If
            End With
        Catch ex As Exception
            GlobalVariables.ErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same propagation as the mobile handler, using the email column and the CDSL email field.
    ''' </summary>
    Private Sub leldEmailFamily_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leldEmailFamily.Validating
        If GlobalVariables.goUsrLDDetails.leAcType.EditValue.ToString.Trim = "NEW" Then
            GlobalVariables.goUsrLDDetails.loUsrCDSLDetails.lecdslEmailFamily.Text = leldEmailFamily.Text
        End If

        If GlobalVariables.tabLDflags(16) = "Y" Then
            If GlobalVariables.goUsrLDDetails.loUsrMultiFirm.grconmfotherdet.DataSource IsNot Nothing Then
                If GlobalVariables.goUsrLDDetails.loUsrMultiFirm.grvwmfotherdet.RowCount > 0 Then
                    For rhi As Integer = 0 To GlobalVariables.goUsrLDDetails.loUsrMultiFirm.grvwmfotherdet.RowCount - 1
                        If Not GlobalVariables.goUsrLDDetails.loUsrMultiFirm.grvwmfotherdet.GetRowCellValue(rhi, "tp_FirmNo").ToString.Trim = "" Then
                            GlobalVariables.goUsrLDDetails.loUsrMultiFirm.grvwmfotherdet.SetRowCellValue(rhi, "ld_EmailFamily", leldEmailFamily.Text)
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared Validating handler for five PIN boxes. The check applies only when flag 16 is "Y".
    ''' </summary>
    Private Sub DateComparision(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldnomineepin.Validating, ctxtldguardianpin.Validating, ctxtldshpin.Validating, ctxtldthpin.Validating, ctxtldguarPin.Validating
        Try
            If GlobalVariables.tabLDflags(16) = "Y" Then
                ' A blank PIN is accepted, so the field is optional.
                If sender.Text.Trim = "" Then
                    Exit Sub
                End If

                Dim lsMsg As String = String.Empty
                ' sender is late-bound. Its control name picks the label for the warning, and a
                ' name that matches no case leaves the label empty, so the message reads "Invalid
                ' ".
                Select Case sender.Name
                    Case "ctxtldnomineepin"
                        lsMsg = "Nominee PIN"
                    Case "ctxtldguardianpin"
                        lsMsg = "Guardian PIN"
                    Case "ctxtldshpin"
                        lsMsg = "Second Holder PIN"
                    Case "ctxtldthpin"
                        lsMsg = "Third Holder PIN"
                    Case "ctxtldguarPin"
                        lsMsg = "Guarantor PIN"
                    Case ""
                        lsMsg = ""
                    Case ""
                        lsMsg = ""
                    Case ""
                        lsMsg = ""
                    Case ""
                        lsMsg = ""
                End Select

                ' Length is counted after trimming. "56001" gives 5 and shows the warning, while
                ' "560011" passes. The handler returns focus with Focus() and does not set
                ' e.Cancel.
                If Not sender.Text.Trim.ToString.Length = 6 Then
                    Dim res As DialogResult = XtraMessageBox.Show("Invalid " & lsMsg, "Warning")
                    sender.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            GlobalVariables.ErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the second and third holder email boxes, then stores the typed address in
    ''' Properties.Tag and shows a masked form in Text.
    ''' </summary>
    Private Sub chkcreatedummyrecordLD_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldthemail.Validating, ctxtldshemail.Validating
        Try
            ' Nothing is checked while the form mode is empty.
            If GlobalVariables.goUsrLDDetails.lsFormMode = "" Then
                Exit Sub
            End If

            If sender.Text.Trim = "" Then
                ' Clearing Tag on blank input stops an earlier address from remaining as the
                ' stored value.
                sender.Properties.Tag = ""
                Exit Sub
            End If

            ' Text that contains "EClient" skips both the format check and the masking.
            If sender.Text.IndexOf("EClient") < 0 Then
                Dim loLDCommon As New LDcommonFunctions
                ' When the dummy-record box is checked, the address is neither checked nor masked,
                ' so Tag keeps its previous value.
                If GlobalVariables.goUsrLDDetails.loUsrGenInfo.chkcreatedummyrecord.CheckState = CheckState.Checked Then Exit Sub

                If sender.Text <> "" Then
                    ' If LD_EmailCheck rejects the address, focus goes back to the box and the
                    ' text stays unmasked.
                    If Not loLDCommon.LD_EmailCheck(sender.Text, True) Then
                        sender.Focus()
                        loLDCommon = Nothing
                        Exit Sub
                    End If
                End If
                '----------------
                sender.Properties.Tag = sender.Text
                ' From here the raw address lives only in Tag, and Text holds the masked form.
                ' Code that needs the real address must read Tag.
                sender.Text = GlobalVariables.GetMaskedValue("", sender.Properties.Tag)
            End If
        Catch ex As Exception
            GlobalVariables.ErrorHandler(ex, Nothing)
        End Try
    End Sub
#End Region
End Class
