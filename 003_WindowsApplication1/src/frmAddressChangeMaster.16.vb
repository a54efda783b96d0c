' Event handlers for the address change form: they check the email format, limit which characters
' the client code and city fields accept, load the clients linked by PAN, copy the general fax
' into the depository fax fields, and fill the foreign preference lookup. Most handlers first read
' Check_Multi_Selection and do nothing while it is empty. Option Compare Text makes every string
' comparison here ignore case, including the account type checks and the foreign preference text.
' Each handler catches its own exceptions and passes them to clsReusableLogic.LogError instead of
' rethrowing.
Option Compare Text
Imports DevExpress.CodeParser
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.Net.Mail
Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Working mode of the form. Validators exit while it is empty, and character filtering applies
    ''' only when it equals cst_process_U or cst_process_UA.
    ''' </summary>
    Dim Check_Multi_Selection As String
    ''' <summary>
    ''' Passed as the depository argument when building the PAN-wise client list query.
    ''' </summary>
    Dim iNSDLCDSL As Integer
    ''' <summary>
    ''' Depository type code. Only the values 2, 3, 6 and 7 make the general fax copy into the CDSL
    ''' fax fields.
    ''' </summary>
    Dim iDepositoryType As Integer
    ''' <summary>
    ''' Must be set before Loadpanwiseclientlist runs; otherwise the resulting
    ''' NullReferenceException is only logged.
    ''' </summary>
    Dim objclsClient As TORVEDOR.clsClientMaster
    Dim objclsMasterLookup As TORVEDOR.clsMasterLookup

    Private Sub ctxtldccemailaddress_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldccemailaddress.Validating
        Try
            ' In VB, a Nothing string also equals "", so an unset mode skips validation as well.
            If Check_Multi_Selection = "" Then
                Exit Sub
            End If

            ' A blank email is allowed; only non-empty text is format-checked.
            If (ctxtldccemailaddress.Text.ToString() = "") Then Return
            Dim obj As New LDcommonFunctions
            If (obj.LD_EmailCheck(ctxtldccemailaddress.Text, False) = False) Then
                ' Validation is not cancelled here; the handler shows the message and moves focus
                ' back to the field.
                DevExpress.XtraEditors.XtraMessageBox.Show(clsRec.RetrieveMsg(68041), "Address Change", MessageBoxButtons.OK)
                ctxtldccemailaddress.Focus()
                Return
            End If

        Catch ex As Exception
            clsReusableLogic.LogError(ex, Me)
        End Try
    End Sub


    Private Sub ctxtclientcode_EditValueChanging(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles ctxtclientcode.EditValueChanging, ctxtGencorrecity.EditValueChanging
        Try
            If Check_Multi_Selection = cst_process_U Or Check_Multi_Selection = cst_process_UA Then
                ' The pattern admits digits, hyphen, underscore, whitespace and the ASCII range
                ' from A to z, which also contains [ \ ] ^ and `. For example, "AB-12" is kept,
                ' while "AB@1" fails and the old value is restored.
                If Not System.Text.RegularExpressions.Regex.IsMatch(CStr(e.NewValue), "^[A-z\d\-_\s]*$") Then
                    e.NewValue = e.OldValue
                End If
            End If
        Catch ex As Exception
            clsReusableLogic.LogError(ex, Me)
        End Try
    End Sub

    'Added For Pan Wise Update Checkbox
    Private Sub Loadpanwiseclientlist()
        Try
            Dim strCSQry As String = ""
            ' Runs only when slot 16 of gblFuncIDval holds the address master function id.
            If (gblFuncIDval(16) <> cst_FuncId_AddressMst) Then Exit Sub
            ' Cleared on every reload, so a previous client's PAN-wise choice does not carry over.
            chkPANwiseUpdate.Checked = False
            Dim dt As New DataTable
            ' Builds the query text from the company id, the literal 1, the trimmed client code,
            ' the depository mode and the date format; createDatatable then turns it into rows.
            strCSQry = objclsClient.getpanwiseclientlist(gstrCompId, 1, ctxtclientcode.Text.Trim(), iNSDLCDSL, gstrDateFormat)
            dt = createDatatable(strCSQry, gstrDateFormat)
            If (dt IsNot Nothing AndAlso dt.Rows.Count > 0) Then
                Dim objSortResult As Object = SortDatatable(dt, "client_name")
                lePANClientDetails.Properties.DataSource = dt
            Else
                ' Clearing the source keeps a previous client's PAN list from staying visible when
                ' the new query returns nothing.
                lePANClientDetails.Properties.DataSource = Nothing
            End If
        Catch ex As Exception
            clsReusableLogic.LogError(ex, Me)
        End Try
    End Sub
    Private Sub ctxtGenpermline1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtGenpermline1.Validating
        Try
            If Check_Multi_Selection = "" Then
                Exit Sub
            End If

            If (ctxtGenpermline2.Text.ToString().Trim() <> "" AndAlso ctxtGenpermline1.Text.ToString().Trim() = "") Then
                Dim result = DevExpress.XtraEditors.XtraMessageBox.Show(clsRec.RetrieveMsg(4724130), "Required Fields - " & Text, MessageBoxButtons.OK)
                ctxtGenpermline1.Focus()
            End If

        Catch ex As Exception
            clsReusableLogic.LogError(ex, Me)
        End Try

    End Sub

    Private Sub ctxtGenFax_Validated(sender As Object, e As System.EventArgs) Handles ctxtGenFax.Validated
        Try
            If Check_Multi_Selection = "" Then Exit Sub
            ' Runs after ctxtGenFax_Validating, so the CDSL fax copy has already happened when the
            ' NSDL fax is filled for these four account types.
            If ((ctxtAccountType.Text.Trim() = "NSDL_P") Or (ctxtAccountType.Text.Trim() = "NSDL_B") Or (ctxtAccountType.Text.Trim() = "NSDL_HOF") Or (ctxtAccountType.Text.Trim() = "NSDL_M")) Then
                ctxtnsdlfax.Text = ctxtGenFax.Text.Trim()
            End If
        Catch ex As Exception
            clsReusableLogic.LogError(ex)
        End Try
    End Sub

    Private Sub ctxtGenFax_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtGenFax.Validating
        Try
            ' This handler does not check the mode. A blank fax copies nothing, so clearing the
            ' general fax leaves the CDSL fax fields as they were.
            If (iDepositoryType = 2 Or iDepositoryType = 3 Or iDepositoryType = 6 Or iDepositoryType = 7) Then
                If (ctxtGenFax.Text.ToString().Trim() <> "") Then
                    ctxtcdslperfax.Text = ctxtGenFax.Text.ToString().Trim()
                    ctxtcdslcorrfax.Text = ctxtGenFax.Text.ToString().Trim()
                End If
            End If
        Catch ex As Exception
            clsReusableLogic.LogError(ex)
        End Try
    End Sub

    Private Sub ctxtGencorreline1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtGencorreline1.Validating
        Try
            If Check_Multi_Selection = "" Then
                Exit Sub
            End If
            If (ctxtGencorreline2.Text.ToString().Trim() <> "" AndAlso ctxtGencorreline1.Text.ToString().Trim() = "") Then
                Dim result = DevExpress.XtraEditors.XtraMessageBox.Show(clsRec.RetrieveMsg(4724191), "Required Fields - " & Text, MessageBoxButtons.OK)
                ctxtGencorreline1.Focus()
            End If

        Catch ex As Exception
            clsReusableLogic.LogError(ex, Me)
        End Try
    End Sub

    Private Sub ctxtcdslforeignaddress1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslforeignaddress1.Validating
        Try
            If Check_Multi_Selection = "" Then
                Exit Sub
            End If
            ' Same rule for the CDSL foreign address lines.
            If (ctxtcdslforeignaddress2.Text.ToString().Trim() <> "" AndAlso ctxtcdslforeignaddress1.Text.ToString().Trim() = "") Then
                Dim result = DevExpress.XtraEditors.XtraMessageBox.Show(clsRec.RetrieveMsg(4724262), "Required Fields - " & Text, MessageBoxButtons.OK)
                ctxtcdslforeignaddress1.Focus()
            End If

        Catch ex As Exception
            clsReusableLogic.LogError(ex, Me)
        End Try
    End Sub

    Private Sub lensdlforeignpreference_HandleCreated(sender As Object, e As System.EventArgs) Handles lensdlforeignpreference.HandleCreated
        Dim strqury As String = ""
        Dim strMemberID As String = ""
        Try
            With Me.lensdlforeignpreference
                ' The lookup is filled only while it has no data source, so a recreated handle
                ' does not add the column a second time.
                If .Properties.DataSource Is Nothing Then
                    strqury = objclsMasterLookup.getnsdlforeignpreference(gstrCompId, 1, gstrDateFormat)
                    Dim dt As DataTable = createDatatable(strqury, gstrDateFormat)
                    .Properties.DataSource = dt.DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("nsdlforeignpreference", 10, "Foreign Preference"))
                    .Properties.DisplayMember = "nsdlforeignpreference"
                    ' Display and value use the same column, so EditValue holds the full
                    ' preference text.
                    .Properties.ValueMember = "nsdlforeignpreference"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            clsReusableLogic.LogError(ex)
        End Try
    End Sub

    Private Sub lensdlforeignpreference_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lensdlforeignpreference.Validating
        Try
            If Check_Multi_Selection = "" Then Exit Sub
            If lensdlforeignpreference.Text <> "" Then
                ' Only this exact option, compared without regard to case, makes foreign address 1
                ' mandatory.
                If lensdlforeignpreference.Text = "01 - Yes (Email Communication Allowed) Mandatorily Fill Foreign Address 1" Then
                    If ctxtnsdlforeignaddress1.Text = "" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(clsRec.RetrieveMsg(2980845), clsRec.RetrieveMsg(1386589))
                        ' Unlike the other validators, this one cancels, which keeps focus until
                        ' address 1 is filled.
                        e.Cancel = True
                        ctxtnsdlforeignaddress1.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            clsReusableLogic.LogError(ex)
        End Try
    End Sub

#Region " SizeChanged Event Capture "

    Private Sub frmAddressChangeMaster_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
            ' When maximized, the main menu's logo and motto controls are sent behind the form;
            ' the Minimized and Normal branch does nothing.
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
            clsReusableLogic.LogError(ex, Me)
        End Try

    End Sub

#End Region

    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' Gives IMenuDetails the main menu's address master item.
            Menu = frmMenu.mnuAddressMast
        End Get
    End Property

End Class
