' Saves a batch re-initialisation request and keeps the input controls consistent with the chosen
' account type. Save checks the inputs, puts the account type, DP ID, batch number, CKYC export
' date, import-file flag and user login id into an ArrayList with field prefixes, and passes it to
' MainService.Load. It then shows the returned message and presses refresh. The Validating handler
' decides which inputs are enabled or visible, so it shapes what save sends. Option Compare Text
' makes every string "=" here case-insensitive, including the account-type matches.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CDSLDemat

Partial Public Class frmReInitBatch
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Export is refused while this is non-empty, and choosing Cancel on save resets it to "".
    ''' </summary>
    Private mcSaveMode As String
    ''' <summary>
    ''' Sent with each save as the user login parameter.
    ''' </summary>
    Private mcUserLoginId As String

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Not validValues() Then Exit Sub
        ' With the import-file box checked, save goes ahead even when the grid is empty or
        ' unbound.
        If chkImportFile.CheckState = CheckState.Unchecked Then
            If grConAvailableForRein.DataSource Is Nothing Or grVwAvailableForRein.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No records to save ", M_ERROR & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        Try
            cmdRefresh.Enabled = False
            ' Yes saves and Cancel resets the form. No only re-enables refresh and records the
            ' audit entry.
            Dim CtrlState As String = XtraMessageBox.Show("Do you want to Save?", M_ERROR & Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
            If CtrlState = vbYes Then
                WaitForm.Instance("Saving...", Me) = True
                Dim array As New ArrayList

                array.Add(ServiceModules(5))
                array.Add(ServiceTypes(1))
                array.Add(FACCOUNT & ccboAccountType.Text)
                array.Add(FDPID & leDPID.Text)
                ' A blank or all-space batch number is sent as 0, so "  " becomes FBATCHNO & "0".
                array.Add(FBATCHNO & IIf(leBatchNo.Text.Trim() = "", 0, leBatchNo.Text))
                ' Only the three SHSP account types send a date. The others still send the prefix
                ' with an empty value, so the list always has eight entries.
                If ccboAccountType.Text = ATISH_SHSP Or ccboAccountType.Text = ATISH_SHSP_Closed Or ccboAccountType.Text = ATISH_SHSP_Suspended Then
                    array.Add(FCKYCExportDate & dtCKYCexportdate.Text.Trim())
                Else
                    array.Add(FCKYCExportDate & "")
                End If
                ' CStr of the CheckState enum gives its number, "0" when unchecked and "1" when
                ' checked.
                array.Add(FC_IMPORTFILE & CStr(chkImportFile.CheckState))
                array.Add(FUserLoginID & mcUserLoginId)
                Dim xreturn As Object = MainService.Load(ServiceQueries(4), array, ServiceUrl, ServiceToken, ServiceHosts(0), 1L)

                WaitForm.Instance("Done", Nothing) = False
                ' The call succeeds when element (0, 2) equals StatusText(True). On failure the
                ' message at GetValue(2) is shown, and the sub exits before the refresh and the
                ' audit entry.
                If xreturn.GetValue(0, 2) <> StatusText(True) Then
                    Dim result As DialogResult = XtraMessageBox.Show(CStr(xreturn.GetValue(2)), M_ERROR & Me.Text, MessageBoxButtons.OK)
                    cmdRefresh.Enabled = True
                    Exit Sub
                End If
                XtraMessageBox.Show(CStr(xreturn.GetValue(2)), M_ERROR & Me.Text, MessageBoxButtons.OK)
                cmdRefresh.Enabled = True
                Dim objString As String = ""
                Dim strVal As String = ""
                Dim strDec As String = ""
                Dim inidetail As ArrayList
                inidetail = ReadIniDetails(IniSections(0), IniKeys(4), "")
                If Not inidetail Is Nothing Then
                    For j As Integer = 0 To inidetail.Count - 1
                        objString = inidetail(j).ToString
                        strVal = IniValuePrefix & objString
                    Next
                End If
                inidetail = ReadIniDetails(IniSections(3), IniEntries(1), "")
                If Not inidetail Is Nothing Then
                    For j As Integer = 0 To inidetail.Count - 1
                        objString = inidetail(j).ToString
                        strVal = IniValuePrefix & objString
                    Next
                End If
                inidetail = ReadIniDetails(IniGroups(3), IniKeys(4), "")
                If Not inidetail Is Nothing Then
                    For j As Integer = 0 To inidetail.Count - 1
                        objString = inidetail(j).ToString
                        strVal = IniValuePrefix & objString
                    Next
                End If
                ' After a successful save, refresh reloads the grids.
                cmdRefresh.PerformClick()

            ElseIf CtrlState = vbCancel Then

                ' Cancel empties the account-type list, the inputs and both grids.
                mcSaveMode = ""
                cmdRefresh.Enabled = True
                ccboAccountType.Properties.Items.Clear()
                ccboAccountType.EditValue = ""
                leDPID.EditValue = ""
                leBatchNo.EditValue = ""
                grConAvailableForRein.DataSource = Nothing
                grConNotAvailableForRein.DataSource = Nothing
            End If
            ' Reached after a successful save, after Cancel and after No, so all three are audited
            ' as a Save.
            cmdRefresh.Enabled = True

            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, frmMain.mnuInitBatch)

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' Refuses to export, shows the message and moves focus back to the account type.
            If mcSaveMode <> "" Then
                Dim result As DialogResult = XtraMessageBox.Show("No import file found", M_ERROR & Me.Text, MessageBoxButtons.OK)
                Dim RibbonStatus As Boolean = ccboAccountType.Focus()
                Exit Sub
            End If
            GridControlToExcel(grVwAvailableForRein, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When the form is maximised, the main form's logo and motto controls are sent behind it. The
    ''' other window states do nothing.
    ''' </summary>
    Private Sub frmInitBatch_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            frmMain.PicApexLogo.SendToBack()
            frmMain.PnlCntrApexlogo.SendToBack()
            frmMain.lblapexMoto.SendToBack()
            frmMain.PnlApexMoto.SendToBack()
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
        End If
    End Sub

    Private Sub ccboAccountType_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ccboAccountType.Validating
        ' These account types clear and disable DP ID, so save sends an empty DP ID for them.
        If ccboAccountType.Text = ATISH_OT Or ccboAccountType.Text = ATISH_BOID Or ccboAccountType.Text = ATISH_Link_Off Or ccboAccountType.Text = ATISH_Ten Or ccboAccountType.Text = ATISH_SHSP_Suspended Then
            leDPID.EditValue = ""
            leDPID.Enabled = False
        Else
            leDPID.Enabled = True
        End If
        ' Matches the rule save uses for sending the CKYC export date.
        If ccboAccountType.Text = ATISH_SHSP Or ccboAccountType.Text = ATISH_SHSP_Closed Or ccboAccountType.Text = ATISH_SHSP_Suspended Then
            dtCKYCexportdate.Enabled = True
        Else
            dtCKYCexportdate.Enabled = False
        End If
        ' The import panel shows for the SHSP types, OT, BOID and Link_Off. It stays hidden for
        ' Ten and any other type.
        If ccboAccountType.Text = ATISH_SHSP Or ccboAccountType.Text = ATISH_SHSP_Closed Or ccboAccountType.Text = ATISH_OT Or ccboAccountType.Text = ATISH_BOID Or ccboAccountType.Text = ATISH_Link_Off Or ccboAccountType.Text = ATISH_SHSP_Suspended Then
            pnlImportFile.Visible = True
        Else
            pnlImportFile.Visible = False
        End If
    End Sub
End Class
