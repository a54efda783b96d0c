' Gives the account setup form its field-level help, input checks and the GST type lookup list.
' Pressing F1 in one of the wired editors opens a topic in Help\LeadDoc.chm under the application
' folder, chosen by the sender's Name. The email check only runs while togsavexit is non-empty,
' and the GST number check warns when the trimmed text is not 15 characters. The GST type lookup
' fills itself once, when its handle is first created, from a query that ldsetupaccounts builds
' and CCMClient runs, so ldsetupaccounts must be assigned before then.
Option Compare Text
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports CCMService.Entity
Imports System.ComponentModel
Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Gates the email check. Because VB treats an unassigned String (Nothing) as equal to "",
    ''' validation is skipped until this field holds a non-empty value.
    ''' </summary>
    Dim togsavexit As String
    ''' <summary>
    ''' Builds the SQL text for the GST type lookup. If it is still Nothing when leGSTType's handle
    ''' is created, the resulting exception goes to ErrHandler and the list stays unbound.
    ''' </summary>
    Dim ldsetupaccounts As clsLdmasterdetails

    ''' <summary>
    ''' One handler serves every listed editor. Only F1 is acted on, and all other keys pass through
    ''' untouched.
    ''' </summary>
    Private Sub ctxtAcCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtAcName.KeyDown, ctxtcChequeName.KeyDown,
       ctxtMobileNo.KeyDown, ctxtldbankacno.KeyDown, ctxtldbankmicr.KeyDown, ctxtAcCode.KeyDown, chkRestrict.KeyDown,
       leAccountType.KeyDown, ctxtAcPrefix.KeyDown, leldBankName.KeyDown, leldBankCMS.KeyDown,
       ctxtAddress3.KeyDown, ctxtAddress2.KeyDown, ctxtAddress1.KeyDown, ctxtTelNo1.KeyDown, ctxtPinCode.KeyDown, ctxtFax.KeyDown,
       ctxtPager.KeyDown, ctxtISDSTD.KeyDown, ctxtCity.KeyDown, leState.KeyDown, ctxtldbrcode.KeyDown, leldbankactype.KeyDown,
       ctxtOracleCode.KeyDown, leldbankpoaflag.KeyDown, ctxtReferredby.KeyDown, ctxtEmailID.KeyDown, ctxtTelNo3.KeyDown, ctxtTelNo2.KeyDown, ctxtPAN.KeyDown, ctxtFirmnumber.KeyDown,
       ccboFirmnumber.KeyDown

        If e.KeyCode = Windows.Forms.Keys.F1 Then
            ' The match is on the control's Name, compared case-insensitively under Option Compare
            ' Text. ctxtAcCode is wired to this handler but has no Case, so F1 there opens
            ' nothing.
            Select Case sender.Name
                Case ctxtAcName.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpAcName)
                Case ctxtcChequeName.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpChequeAcName)
                Case leAccountType.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpAccountType)
                Case ctxtAcPrefix.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpPrefix)
                Case ctxtCity.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpCity)
                Case leState.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpState)
                Case ctxtPinCode.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpPinCode)
                ' All three address lines open the same topic, HelpAddress1.
                Case ctxtAddress1.Name, ctxtAddress2.Name, ctxtAddress3.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpAddress1)
                Case ctxtFax.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpFax)
                Case ctxtPager.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpPager)
                Case ctxtISDSTD.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpISDSTD)
                Case ctxtEmailID.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpemailID)
                ' The three telephone fields share the HelpTelNo1 topic.
                Case ctxtTelNo1.Name, ctxtTelNo2.Name, ctxtTelNo3.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpTelNo1)
                Case ctxtPAN.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpPAN)
                Case ctxtMobileNo.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpMobileNo)
                Case ctxtReferredby.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, Helpreferredby)
                Case ctxtOracleCode.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpOraclecode)
                Case leldBankName.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpBankname)
                Case ctxtldbankacno.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, Helpbankaccountno)
                Case ctxtldbankmicr.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, Helpmicrcode)
                Case leldBankCMS.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpBankCMS)
                Case ctxtldbrcode.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpBranchCode)
                Case leldbankactype.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, Helpbankactype)
                Case leldbankpoaflag.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, Helpbankpoaflag)
                Case chkRestrict.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpRestrict)
                Case ctxtFirmnumber.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, HelpFirmNumber)
                ' The firm number combo has its own topic, separate from the ctxtFirmnumber text
                ' box.
                Case ccboFirmnumber.Name
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\LeadDoc.chm", HelpNavigator.TopicId, Helpfirmnumberunion)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Validating runs before focus leaves the box, so setting e.Cancel here keeps the user in the
    ''' field.
    ''' </summary>
    Private Sub ctxtEmailID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtEmailID.Validating
        Try
            If togsavexit = "" Then
                Exit Sub
            End If
            ' An empty address gets a prompt and a Focus call, but e.Cancel is not set. The blank
            ' value therefore does not block leaving the control the way an invalid one does.
            If ctxtEmailID.Text.ToString = "" Then
                Dim dialog As DialogResult = XtraMessageBox.Show("Enter EMail ID", CAPTION, MessageBoxButtons.OK)
                ctxtEmailID.Focus()
                Exit Sub
            End If
            If togsavexit = "" Then
                Exit Sub
            End If
            Dim cf As New LDcommonFunctions

            ' LD_EmailCheck decides validity, with False passed as its second argument. A False
            ' result both warns and cancels.
            If cf.LD_EmailCheck(ctxtEmailID.Text, False) = False Then
                Dim dialog As DialogResult = XtraMessageBox.Show("Invalid EMail ID", CAPTION, MessageBoxButtons.OK)
                e.Cancel = True
                Dim blnFocus As Boolean = ctxtEmailID.Focus()
                cf = Nothing
                Exit Sub
            End If
        Catch exp As Exception
            ' Any exception is routed to ErrHandler with this form as the owner.
            Call ErrHandler(exp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' A blank or all-space GST number is accepted. Otherwise the trimmed text must be exactly 15
    ''' characters long. For example, "ABC" (3) warns.
    ''' </summary>
    Private Sub ctxtgstnumber_Validated(sender As Object, e As EventArgs) Handles ctxtgstnumber.Validated
        If ctxtgstnumber.Text.Trim() = "" Then
            Exit Sub
        Else
            If ctxtgstnumber.Text.Trim().Length <> 15 Then
                ' The message text comes from utilclass.GetStringValue. Since this runs in
                ' Validated, after focus has already moved, leaving cannot be cancelled, so
                ' Focus() is used to pull the user back to the box.
                Dim b As DialogResult = XtraMessageBox.Show(utilclass.GetStringValue, "GST Number", MessageBoxButtons.[OK], MessageBoxIcon.Error)
                Dim B111 As Boolean = ctxtgstnumber.Focus()
                Exit Sub
            Else

            End If


        End If
    End Sub
    ''' <summary>
    ''' Satisfies IMenuDetails by returning the setup-accounts button on the main form's menu.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return My.Forms.frmMain.mnuSetupAccounts
        End Get
    End Property


    ''' <summary>
    ''' HandleCreated can fire again if the control's handle is recreated.
    ''' </summary>
    Private Sub leGSTType_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leGSTType.HandleCreated
        Dim strSQLQuery As String
        strSQLQuery = ""
        Dim strErrMsg As String = ""
        Try
            With leGSTType
                ' The null DataSource test makes the query and the column setup run only once, so
                ' later handle creations do not add a duplicate column.
                If .Properties.DataSource Is Nothing Then
                    ' Builds the query text from the current UserID and CompanyID, with 12 as the
                    ' second argument.
                    strSQLQuery = ldsetupaccounts.getLdsetupAccount(UserID, 12, False, "", "", CompanyID)
                    ' The query runs against the first entry of DatabaseList, and the returned
                    ' table is bound through its DefaultView.
                    .Properties.DataSource = CCMClient.sub_GetIMITablePK(strSQLQuery, ServerURL, DBType, DatabaseList(0), strErrMsg, CompanyID).DefaultView
                    ' Adds a single visible column bound to the field named by GSTType, with a
                    ' width of 10 and the caption "GST Type".
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(GSTType, 10, "GST Type"))
                    .Properties.DisplayMember = GSTType
                    ' The editor shows the GSTType text while its EditValue carries the row's ID.
                    .Properties.ValueMember = "ID"
                    .Properties.ShowPopupShadow = False
                    ' AutoComplete fills the editor with the first matching row as the user types.
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ' Unlike the email handler, the error is reported without an owner form.
            Call ErrHandler(ex, Nothing)
        End Try
    End Sub

End Class
