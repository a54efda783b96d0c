' Saves a brokerage scheme master record and checks individual fields as the user leaves them.
' SaveData asks for two confirmations, packs the form values into a list of column=value strings,
' and sends it through Proxy.GetQueryXML. On success it refreshes the data, resets the toolbar,
' clears and locks the controls, and unbinds the four brokerage grids. The reversal scheme code is
' checked by fetching that code through Brok and loading the result with CreateDataTable. Option
' Compare Text makes plain string comparisons here, such as the "0" checks, case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports TORVEDOR
Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Common Variable Decleration"
    Dim ToolBarFunction As LDToolBar
    Dim mtbBrokscheme As DataTable
    Dim CommonFunctions As LDcommonFunctions
    ''' <summary>
    ''' Set to "SAVE" just before the proxy call and read again after RefreshData to decide whether
    ''' to show the success message.
    ''' </summary>
    Dim LastOper As String
    Dim Brok As clsMasterother

#End Region
#Region "SaveData"
    Private Sub SaveData() Handles Me.SaveRecord
        Dim strMsg As String = GetHTMLMessage(rmBrokerage, 5023)
        Dim strCaption As String = GetHTMLMessage(rmCaption, 1)
        Dim ResponseString As String
        ' The custom confirmation comes first; the empty-table check and a second Yes/No prompt
        ' follow, and any refusal ends the save with nothing sent.
        If Not CustomMessageBox(strMsg, strCaption) Then Exit Sub
        If mtbBrokscheme.Rows.Count = 0 Then
            XtraMessageBox.Show("Broking scheme master information - No Data !", "Info - " + Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If XtraMessageBox.Show(GetHTMLMessage(rmCommon, 1071), "Info - " + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            LastOper = "SAVE"
            WaitForm.Instance.UpdateWaitFormCaption(True, "Saving...")

            ' The first entry names the operation and the second names the target table. Every
            ' later entry is one column=value pair taken from the form.
            Dim XMLInsert As New ArrayList
            XMLInsert.Add("XMLInsert")
            XMLInsert.Add("Table=brokschememaster")
            XMLInsert.Add("AC_Code=" + ctxtSchemeCode.Text.Trim())
            XMLInsert.Add("AC_Desc=" + ctxtSchemeDesc.Text.Trim())
            XMLInsert.Add("Firm_Code=" + leFirm.EditValue.ToString())
            XMLInsert.Add("startdate=" + CommonFunctions.ConvertToDate(ddpStartDate.Text))
            XMLInsert.Add("enddate=" + CommonFunctions.ConvertToDate(ddpEndDate.Text))
            XMLInsert.Add("IsSEBITrnxIDRetain=" + CommonFunctions.BoolConvert(chkSEBI10000Retain.Checked))
            ' A blank charges field is sent as 0 rather than an empty value. For example, "  "
            ' becomes "ACOP_charges=0".
            XMLInsert.Add("ACOP_charges=" & IIf(Me.ctxtACOPcharges.Text.Trim <> "", Me.ctxtACOPcharges.Text.Trim, 0))
            XMLInsert.Add("ReversalSchemeCode=" + Me.ctxtReversalSchemeCode.Text.Trim())
            XMLInsert.Add("marginmoneymin=" & IIf(Me.ntxtmarginmoneymin.Text.Trim <> "", Me.ntxtmarginmoneymin.Text.Trim, 0))
            XMLInsert.Add("marginmoneymax=" & IIf(Me.ntxtmarginmoneymax.Text.Trim <> "", Me.ntxtmarginmoneymax.Text.Trim, 0))
            XMLInsert.Add("Addmacaddress=" + CommonFunctions.GetMACAddress())
            WaitForm.Instance.UpdateWaitFormCaption(False)
            ResponseString = Proxy.GetQueryXML("", XMLInsert, GetConnectionString, GetDBName, CCMSessionString(0), 1)
            Dim EmailSplit As String() = Split(ResponseString, "|~|", -1, CompareMethod.Text)
            ' A response that starts with the ordinal marker counts as success. Any other response
            ' is split on "|~|", and its first segment, minus its first two characters, is shown
            ' to the user.
            If Not ResponseString.StartsWith("~ˇ~", StringComparison.Ordinal) Then
                XtraMessageBox.Show(EmailSplit(0).Substring(2), "Info - " + Me.Text, MessageBoxButtons.OK)
            Else
                Call RefreshData() ' REFRESH DATA IN MYTABLE
                If LastOper = "SAVE" Then
                    XtraMessageBox.Show("Record Add Successfully.", "Info - " + Me.Text, MessageBoxButtons.OK)
                End If
                ToolBarFunction.LD_EnableDisableToolBar(brMainMenu, gMain)
                ' After a successful save, the controls are cleared and made read-only, and the
                ' delegates are switched off. The four grids are then unbound so the saved
                ' scheme's rows are no longer shown.
                CommonFunctions.LD_ClearControls(Me)
                CommonFunctions.LD_EnableChange(Me, False)
                DisableDelegates()
                Both_Delegate(False)

                grconldjobbingbrokerage.DataSource = Nothing
                grconlddeliverybrokerage.DataSource = Nothing
                grconldextrabrokerage.DataSource = Nothing
                grconldturnoverbrokerage.DataSource = Nothing
            End If
        End If
    End Sub
#End Region
#Region "other validation"

    Private Sub ctxtmarginmoney_Validating(sender As Object, e As CancelEventArgs) Handles ctxtACOPcharges.Validating

        ' Runs when focus leaves the charges field. The message appears only when both margin
        ' fields read "0" and the charges field is blank; the value is still accepted.
        If (ntxtmarginmoneymin.Text.Trim = "0" And ntxtmarginmoneymax.Text.Trim = "0") Then
            If ctxtACOPcharges.Text.Trim = "" Then
                XtraMessageBox.Show("Please Enter Margin money.", "Error - " + Me.Text)
                Exit Sub
            End If
        End If
    End Sub
#End Region
#Region "Validate THE REVERSAL SCHEME CODE"

    Private Sub ctxtResalschemecode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtReversalSchemeCode.Validating
        If CheckResalschemecodeexists() = False Then
            Exit Sub
        End If

    End Sub
    Private Function CheckResalschemecodeexists()

        Dim lstrguiddetails As String = ""

        Dim errorcode As String = ""
        Dim dbTable As New DataTable
        Try
            If ctxtReversalSchemeCode.Text.Trim <> "" Then


                ' The code is trimmed and upper-cased before the lookup, so the search uses the
                ' canonical form whatever case was typed.
                lstrguiddetails = Brok.getBrokerageschemeMaster(gCompany, 1, ctxtReversalSchemeCode.Text.Trim.ToUpper, "", "", "", gErrorCode)
                dbTable = CreateDataTable(lstrguiddetails, GetConnectionString, GetDBName, CCMSessionString(0), errorcode, gErrorCode)
                ' No matching row means the code is unknown. The field is cleared and given focus
                ' again, and False is returned.
                If dbTable.Rows.Count = 0 Then
                    XtraMessageBox.Show(GetHTMLMessage(rmCCM, 3664), "Error - " + Me.Text)
                    ctxtReversalSchemeCode.Text = ""
                    ctxtReversalSchemeCode.Focus()
                    CheckResalschemecodeexists = False
                    Exit Function
                End If

            End If
            ' Also reached when the field is blank, so an empty reversal code passes the check.
            Return True


        Catch ex As System.Exception
            CommonException(ex, Me)
        End Try

    End Function

#End Region

    Private Delegate Sub LoadFirmDelegate()
    Private Delegate Sub LoadJobbingDelegate()
    Private Delegate Sub LoadDeliveryDelegate()
    Private Delegate Sub LoadTurnoverDelegate()
    Private Delegate Sub LoadExtraDelegate()
    Private Delegate Sub LoadSchemeDelegate()

End Class
