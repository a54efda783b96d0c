' Drives the CDSL nominee part of the nominee-details form. Changing the product or customer
' status rebuilds the sub-status lookup from a query that depends on both values, and status rules
' then pick or lock a sub-status. Validating the sub-status turns the six nominee and guardian
' groups on or off, based on the product code and the sub-status text. Other handlers check the
' required nominee fields, show a signature image in a modal report form, switch layout tabs, and
' fill the ID-proof lookup once. With Option Compare Text, string "=" tests ignore case, so
' "active" matches "Active".
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common
Imports TORVEDOR

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Passed with the account type to fn_createMemoS when the signature is shown; it is not
    ''' assigned in this file.
    ''' </summary>
    Dim boolnominee As Integer

    ''' <summary>
    ''' Runs only when cdslclientid is set. It first reloads the sub-status list for the new status.
    ''' The status text then decides the sub-status: "Refusing to be KYC" forces value 24, and for
    ''' client "CDSL" an Active status replaces a non-empty sub-status with value 3. For Inactive,
    ''' the sub-status is either locked to the first row or left editable, depending on
    ''' w_objuserInfo(16).
    ''' </summary>
    Private Sub lecdslcuststatus_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lecdslcuststatus.Validated
        Dim strcustsubquery As String = ""
        If cdslclientid = "" Then
            Exit Sub
        End If
        Dim strcdslcustsubstat As String = ""

        ' The reload clears the sub-status data source first. If the product box is empty, the
        ' list stays empty after this call.
        lecdslcustsubstatus_HandleCreated(lecdslcuststatus.EditValue, e)
        Try
            If lecdslcuststatus.Text = "Refusing to be KYC" Then
                lecdslcustsubstatus.EditValue = 24
                lecdslcustsubstatus.Text = "Refusing to be KYC"
                Exit Sub
            ElseIf lecdslcuststatus.Text.Trim = "Active" Then
                If cdslclientid = "CDSL" Then
                    If lecdslcustsubstatus.Text.Trim <> "" Then
                        lecdslcustsubstatus.Text = "KYC Accepted"
                        lecdslcustsubstatus.EditValue = 3
                    End If
                End If
            ElseIf lecdslcuststatus.Text.Trim = "Inactive" Then
                If w_objuserInfo(16) = "01" Then
                    ' The list is reloaded again so that ItemIndex 0 refers to the first row of
                    ' the fresh query, before the editor is disabled.
                    lecdslcustsubstatus_HandleCreated(sender, e)
                    lecdslcustsubstatus.ItemIndex = 0
                    lecdslcustsubstatus.Enabled = False
                Else
                    lecdslcustsubstatus.Enabled = True
                End If
            End If
        Catch ex As Exception
            CatchExceptionError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Each sub-status change runs the query again for the current status and product.
    ''' </summary>
    Private Sub lecdslcustsubstatus_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecdslcustsubstatus.EditValueChanged
        Try
            lecdslcustsubstatus_HandleCreated(sender, e)
        Catch ex As Exception
            CatchExceptionError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Needs a non-blank status value and a non-blank product. Both are passed to
    ''' getCDSLCustomerSubstatus, so the list always matches the current pair.
    ''' </summary>
    Private Sub lecdslcustsubstatus_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecdslcustsubstatus.HandleCreated
        Dim strsublook As String = ""
        Dim strrefresh As String = ""
        If Me.lecdslcuststatus.EditValue Is Nothing Then
            Exit Sub
        End If
        If Me.lecdslcuststatus.EditValue.ToString.Trim = "" Then
            Exit Sub
        End If

        ' Clearing here makes the Is Nothing test below always true, so every call runs the query
        ' again and never reuses an old list.
        lecdslcustsubstatus.Properties.DataSource = Nothing
        Try
            With lecdslcustsubstatus
                If ntxtcdslproduct.Text.ToString.Trim = "" Then
                    Exit Sub
                End If
                If .Properties.DataSource Is Nothing Then
                    strsublook = obj.getCDSLCustomerSubstatus(w_e_comm.O_DB, 1, ntxtcdslproduct.Text.ToString.Trim, Me.lecdslcuststatus.EditValue.ToString, w_e_comm.WorkGroup_Version)
                    .Properties.DataSource = fn_Fill_ListSource(strsublook, w_e_comm.O_ConnString, w_e_comm.O_Provider, w_e_comm.O_Servers(0), strrefresh, w_e_comm.WorkGroup_Version).DefaultView
                    ' Columns are added only on the first fill. Later fills reuse them, because
                    ' the columns collection is not cleared.
                    If .Properties.Columns.Count = 0 Then
                        Dim colCuststatuscode As Integer = .Properties.Columns.Add(New LookUpColumnInfo("SUBSTATUSVALUE", 10, "Sub Status "))
                        Dim colcustID As Integer = .Properties.Columns.Add(New LookUpColumnInfo("SUBSTATUSCODE", 10, "Sub Status Code"))
                    End If
                    ' The code column is hidden: users see and search SUBSTATUSVALUE, while
                    ' EditValue holds SUBSTATUSCODE.
                    .Properties.Columns("SUBSTATUSCODE").Visible = False
                    .Properties.DisplayMember = "SUBSTATUSVALUE"
                    .Properties.ValueMember = "SUBSTATUSCODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            CatchExceptionError(ex, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Never sets e.Cancel, so focus can always leave the editor; it only changes which controls
    ''' are enabled.
    ''' </summary>
    Private Sub lecdslcustsubstatus_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lecdslcustsubstatus.Validating
        Try
            If cdslclientid = "" Then
                Exit Sub
            End If
            With Me.lecdslcustsubstatus
                ' The guardian address checkboxes are enabled for any product except the five
                ' listed. For those five they keep whatever state they already had.
                If Me.ntxtcdslproduct.Text.Trim <> "CDMDL-26" And Me.ntxtcdslproduct.Text.Trim <> "CDMDL-21" And Me.ntxtcdslproduct.Text.Trim <> "CDMDL-24" And Me.ntxtcdslproduct.Text.Trim <> "CDMDL-27" And Me.ntxtcdslproduct.Text.Trim <> "CDMDL-28" Then
                    Me.chknmguardiancorreadd.Enabled = True
                    Me.chknmguardianpermeadd.Enabled = True
                End If

                ' For CDMDL-26 or CDMDL-21, all six nominee and guardian groups are disabled
                ' whatever the sub-status. For example, CDMDL-24 with "Death Case" falls to the
                ' inner test and is also disabled, while CDMDL-24 with any other sub-status is
                ' enabled.
                If Me.ntxtcdslproduct.Text.Trim = "CDMDL-26" Or Me.ntxtcdslproduct.Text.Trim = "CDMDL-21" Then
                    Me.grpcdslnomineedetails.Enabled = False
                    Me.grpcdsl2ndNomineedet.Enabled = False

                    Me.grpcdsl3rdNomineedet.Enabled = False
                    Me.grpcdslnomineeguardian.Enabled = False
                    Me.grpcdsl2ndNmguardiandet.Enabled = False

                    Me.grpcdsl3rdNmguardiandet.Enabled = False
                Else

                    If Me.lecdslcustsubstatus.Text = "Death Case" Or Me.lecdslcustsubstatus.Text = "Theft Case" Or Me.lecdslcustsubstatus.Text = "Fraud Case" Then
                        Me.grpcdslnomineedetails.Enabled = False
                        Me.grpcdsl2ndNomineedet.Enabled = False

                        Me.grpcdsl3rdNomineedet.Enabled = False
                        Me.grpcdslnomineeguardian.Enabled = False
                        Me.grpcdsl2ndNmguardiandet.Enabled = False

                        Me.grpcdsl3rdNmguardiandet.Enabled = False
                    Else
                        Me.grpcdslnomineedetails.Enabled = True
                        Me.grpcdsl2ndNomineedet.Enabled = True

                        Me.grpcdsl3rdNomineedet.Enabled = True
                        Me.grpcdslnomineeguardian.Enabled = True
                        Me.grpcdsl2ndNmguardiandet.Enabled = True

                        Me.grpcdsl3rdNmguardiandet.Enabled = True
                    End If
                End If
            End With
        Catch ex As Exception
            CatchExceptionError(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Both lists are cleared, then the status handler runs before the sub-status handler. The
    ''' order matters because the sub-status query reads the status EditValue.
    ''' </summary>
    Private Sub ntxtcdslproduct_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ntxtcdslproduct.EditValueChanged
        Try
            lecdslcuststatus.Properties.DataSource = Nothing
            lecdslcustsubstatus.Properties.DataSource = Nothing


            lecdslcuststatus_HandleCreated(sender, e)
            lecdslcustsubstatus_HandleCreated(sender, e)

        Catch ex As Exception
            CatchExceptionError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when any required nominee field is blank, so True means incomplete.
    ''' Convert.ToString turns a Nothing country value into "", which counts as blank.
    ''' </summary>
    Private Function fn_validatenomineedetails() As Boolean

        fn_validatenomineedetails = False
        If ctxtcdslnomineefirstname.Text = "" Or _
             ctxtcdslnomineeaddress1.Text = "" Or _
             ctxtcdslnomineeaddress2.Text = "" Or _
             ctxtcdslnomineeaddress3.Text = "" Or _
             ctxtcdslnomineecity.Text = "" Or _
             ctxtcdslnomineepin.Text = "" Or _
             Convert.ToString(lecdslnomineecountry.EditValue) = "" Or _
             ctxtcdslnomineestate.Text = "" Then

            fn_validatenomineedetails = True

        End If
    End Function

    ''' <summary>
    ''' The picture is cleared first so no old signature shows. If fn_createMemoS returns Nothing,
    ''' no dialog opens. An empty stream opens the dialog with no image. The boolsignature flag must
    ''' be set before the modal ShowDialog call.
    ''' </summary>
    Private Sub CmdShowSign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdShowSign.Click
        frmLoadReports.PictureEdit1.Image = Nothing
        Dim memStream As System.IO.MemoryStream = fn_createMemoS(ctxtAccountType.Text, boolnominee, w_e_comm.WorkGroup_Version)
        If IsNothing(memStream) = False Then

            If memStream.Length > 0 Then
                frmLoadReports.PictureEdit1.Image = Image.FromStream(memStream)
            Else
                frmLoadReports.PictureEdit1.Image = Nothing
            End If
            frmLoadReports.boolsignature = True
            frmLoadReports.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' Clicking the tab selects its nominee-details group.
    ''' </summary>
    Private Sub tabCDSLdetails_Click(sender As Object, e As EventArgs) Handles tabCDSLdetails.Click
        tabcdslnomineedetails.Selected = True
    End Sub

    Private Sub tabNSDLdetails_Click(sender As Object, e As EventArgs) Handles tabNSDLdetails.Click
        LayoutControlGroup2.Selected = True
    End Sub

    ''' <summary>
    ''' Fills the ID-proof lookup only while it has no data source. Nothing in this file clears it,
    ''' so the query runs once per handle creation of an unfilled editor.
    ''' </summary>
    Private Sub leldnomidproof_HandleCreated(sender As Object, e As EventArgs) Handles leldnomidproof.HandleCreated
        Dim strqueries As String
        Dim strCollec As String = ""
        strqueries = ""
        Try

            With leldnomidproof
                If .Properties.DataSource Is Nothing Then
                    strqueries = strqueries & "select a.ID_VALUE_DESC, a.LINE_ID from EPG_ID_VALUE a where a.MASTER_ID='826' " & vbCrLf & "and a.w_action=1 and a.ENABLED='Y'"
                    ' For workgroup version "LL-10", a rownum condition with a random value is
                    ' added. The query is logged before and after EncryptSql, and the encrypted
                    ' text is what goes to fn_Fill_ListSource.
                    If w_e_comm.WorkGroup_Version = "LL-10" Then
                        w_e_comm.RandomValue = CStr(Rnd())
                        strqueries = strqueries & " and rownum= " & w_e_comm.RandomValue
                        Logger.WriteLog(LogCategory.Info, "Query in leldnomidproof_HandleCreated|" & strqueries)
                        strqueries = CommonCryptoEngine.EncryptSql(strqueries, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Info, "Query in leldnomidproof_HandleCreated|" & strqueries)
                    End If

                    .Properties.DataSource = fn_Fill_ListSource(strqueries, w_e_comm.O_ConnString, w_e_comm.O_Provider, w_e_comm.O_Servers(0), strCollec, w_e_comm.WorkGroup_Version).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' Only the description column is shown, while LINE_ID becomes the stored
                    ' value.
                    Dim intProdid As Integer = .Properties.Columns.Add(New LookUpColumnInfo("ID_VALUE_DESC", 40, "Type Of Proof"))
                    .Properties.DisplayMember = "ID_VALUE_DESC"
                    .Properties.ValueMember = "LINE_ID"

                End If
            End With
        Catch ex As Exception
            CatchExceptionError(ex, Nothing)
        End Try
    End Sub
End Class
