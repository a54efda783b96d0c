' Handles the account setup form's help, validation and lookups: F1 help for its fields, checks on
' the email and GST number entries, and lookup editors filled from the database. Option Compare
' Text makes every string comparison here ignore case, including the control-name matching in the
' F1 handler. The GST-type and country lookups fill themselves once, when their handles are
' created. Leaving the country field refills the source-bank lookup with banks for that country.
' The queries read the shared connection values gcUserId, gcUserPass and gcDataString(0), and
' email checking depends on the mcUact field.
Option Compare Text
Option Explicit On
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports WindowsApplication1.frmMenu
Imports DevExpress.XtraEditors.Controls


Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    ''' <summary>
    ''' One KeyDown handler is shared by all the listed controls, and only F1 does anything. It
    ''' finds the sending control by name and opens the ZENSATRO.chm help file in the application
    ''' folder at that field's topic.
    ''' </summary>
    Private Sub ctxtFirmnumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        ctxtcChequeName.KeyDown, ctxtAcName.KeyDown, ctxtAcCode.KeyDown, leAccountType.KeyDown, chkRestrict.KeyDown, ctxtAcPrefix.KeyDown, ctxtAddress3.KeyDown, ctxtAddress2.KeyDown, ctxtAddress1.KeyDown, leState.KeyDown, ctxtPinCode.KeyDown, ctxtCity.KeyDown, ctxtFax.KeyDown, ctxtMobileNo.KeyDown, ctxtTelNo1.KeyDown, ctxtISDSTD.KeyDown, ctxtPager.KeyDown, ctxtOracleCode.KeyDown, ctxtReferredby.KeyDown, ctxtEmailID.KeyDown, ctxtPAN.KeyDown, leldbankpoaflag.KeyDown, leldbankactype.KeyDown, ctxtldbrcode.KeyDown, ctxtldbankmicr.KeyDown, ctxtldbankacno.KeyDown, leldBankName.KeyDown, leldBankCMS.KeyDown, ctxtFirmnumber.KeyDown, ccboFirmnumber.KeyDown, ctxtTelNo3.KeyDown, ctxtTelNo2.KeyDown


        If e.KeyCode = Keys.F1 Then

            ' The sender is typed Object, so reading its name is late-bound. Because of Option
            ' Compare Text, a control named CTXTACCODE would still match "ctxtAcCode".
            Dim ccontrol = sender.name

            ' Controls that are handled above but match no branch, such as ctxtFirmnumber,
            ' ctxtTelNo2's siblings aside, fall through and no help is shown.
            If ccontrol = "ccboFirmnumber" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2639")
            ElseIf ccontrol = "ctxtAcCode" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2640")
            ElseIf ccontrol = "ctxtAcName" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2641")
            ElseIf ccontrol = "ctxtcChequeName" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2642")
            ElseIf ccontrol = "leAccountType" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2643")
            ElseIf ccontrol = "chkRestrict" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2644")
            ElseIf ccontrol = "ctxtAcPrefix" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2645")
            ElseIf ccontrol = "ctxtAddress1" Or ccontrol = "ctxtAddress2" Or ccontrol = "ctxtAddress3" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2646")
            ElseIf ccontrol = "ctxtCity" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2647")
            ElseIf ccontrol = "ctxtPinCode" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2648")
            ElseIf ccontrol = "leState" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2649")
            ElseIf ccontrol = "ctxtISDSTD" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2651")
            ElseIf ccontrol = "ctxtTelNo1" Or ccontrol = "ctxtTelNo2" Or ccontrol = "ctxtTelNo3" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2652")
            ElseIf ccontrol = "ctxtFax" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2653")
            ElseIf ccontrol = "ctxtMobileNo" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2654")
            ElseIf ccontrol = "ctxtPager" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2655")
            ElseIf ccontrol = "ctxtEmailID" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2656")
            ElseIf ccontrol = "ctxtPAN" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2657")
            ElseIf ccontrol = "ctxtReferredby" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2658")
            ElseIf ccontrol = "ctxtOracleCode" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2659")
            ElseIf ccontrol = "leldBankName" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2660")
            ElseIf ccontrol = "ctxtldbankacno" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2661")
            ElseIf ccontrol = "leldbankactype" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2662")
            ElseIf ccontrol = "leldBankCMS" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2663")
            ElseIf ccontrol = "ctxtldbankmicr" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2664")
            ElseIf ccontrol = "ctxtldbrcode" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2665")
            ElseIf ccontrol = "leldbankpoaflag" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2666")
            End If

        End If

    End Sub

    ''' <summary>
    ''' This check runs only while mcUact is non-empty; an empty mcUact skips every check. A blank
    ''' entry shows a message and refocuses the field but leaves e.Cancel false. A badly formed
    ''' entry sets e.Cancel, so focus cannot leave the field.
    ''' </summary>
    Private Sub ctxtEmailID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtEmailID.Validating
        Try
            If mcUact = "" Then Exit Sub
            If ctxtEmailID.Text.ToString = "" Then
                XtraMessageBox.Show("Email ID can not be left blank", "ZENSATRO -  Email validation", MessageBoxButtons.OK)
                ctxtEmailID.Focus()
                Exit Sub
            End If
            If mcUact = "" Then Exit Sub
            ' LD_EmailCheck is called with the typed text and False, and a False result is treated
            ' as an invalid address.
            Dim LD As LDcommonFunctions = New LDcommonFunctions
            If (Not LD.LD_EmailCheck(ctxtEmailID.Text, False)) Then
                XtraMessageBox.Show("Enter Correct Email-Id", "ZENSATRO -  Email validation", MessageBoxButtons.OK)
                e.Cancel = True
                ctxtEmailID.Focus()
                LD = Nothing
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception goes to CatchOperations with this form as the owner.
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Validated fires after validation has finished, so it cannot cancel the focus change. It can
    ''' only warn and move focus back. An empty or all-space entry is accepted without a message.
    ''' </summary>
    Private Sub ctxtgstnumber_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtgstnumber.Validated
        'Checking GST Number

        If ctxtgstnumber.Text.Trim() <> "" Then
            'First check for the blank value in GST Number
            ' Then Check If the length is exactly 15 or not


            If Me.ctxtgstnumber.Text.Trim().Length <> 15 Then


                ' Both tests trim, so padding spaces do not count. Any length other than 15 is
                ' rejected.
                XtraMessageBox.Show("GST Number should be 15 character", "ZENSATRO - ZENSATRO - Setup Accounts", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                ' Focus is pulled back because this event has no Cancel flag. For example, 15
                ' characters with a trailing space pass, but 14 characters fail.
                ctxtgstnumber.Focus()
                Exit Sub

            End If
        End If

    End Sub

    ''' <summary>
    ''' Gives the menu button that belongs to this form, meeting the IMenuDetails contract so the
    ''' menu can be tied to this form.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuSetupAccounts
        End Get
    End Property

    ''' <summary>
    ''' The GST-type lookup is filled once. The DataSource check stops columns being added again if
    ''' the handle is created again.
    ''' </summary>
    Private Sub leGSTType_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leGSTType.HandleCreated
        Dim cSql As String = ""
        Dim cReturnError As String = ""
        Try
            With leGSTType
                'Filling Data for LookupEdit with GST Types
                If .Properties.DataSource Is Nothing Then
                    ' The list is built from five constant rows unioned from dual, so it needs no
                    ' table. The codes run '0' to '4' as strings.
                    cSql += "Select '0' as ""CODE"" , 'Normal A/c' as ""TYPE"" from dual "
                    cSql += "union all select '1' as ""CODE"" , 'CGST A/c' as ""TYPE"" from dual "
                    cSql += "union all select '2' as ""CODE"" , 'SGST A/c' as ""TYPE"" from dual "
                    cSql += "union all select '3' as ""CODE"" , 'IGST A/c' as ""TYPE"" from dual "
                    cSql += "union all select '4' as ""CODE"" , 'UGST A/c' as ""TYPE"" from dual "
                    ' The lookup stores CODE as its value and shows TYPE. Choosing 'CGST A/c'
                    ' therefore sets the edit value to the string '1'.
                    .Properties.DataSource = LD_DataTable(cSql, gcUserId, gcUserPass, gcDataString(0), cReturnError).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("TYPE", 10, "GST TYPE"))
                    .Properties.DisplayMember = "TYPE"
                    .Properties.ValueMember = "CODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ' Unlike the other handlers, this one passes Nothing rather than the form to
            ' CatchOperations.
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The country lookup is filled once through the late-bound sender, from a trimmed, upper-cased
    ''' list of country descriptions.
    ''' </summary>
    Private Sub leCountry_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCountry.HandleCreated
        Dim cSql As String = ""
        Dim cReturnError As String = ""
        Try

            ' The column setup below is reached only while DataSource is empty, which keeps
            ' columns from being duplicated.
            If sender.Properties.DataSource Is Nothing Then

                cSql = "SELECT upper(trim(CCOUNTRYDESC))  as ""COUNTRYDESC"" from tblccmkracountry "

                With sender
                    .Properties.DataSource = LD_DataTable(cSql, gcUserId, gcUserPass, gcDataString(0), cReturnError).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' One click opens the list and Space closes it. With the text editor hidden, a
                    ' value can be chosen only from the list.
                    .Properties.ShowDropDown = ShowDropDown.SingleClick
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("COUNTRYDESC", 20, "Country"))
                    .Properties.DisplayMember = "COUNTRYDESC"
                    ' The display and value members are the same column, so the edit value is the
                    ' country text itself. FillSourceBank filters on that text.
                    .Properties.ValueMember = "COUNTRYDESC"
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Each time the country field is left, the source-bank list is rebuilt from the country now
    ''' shown. Validation is never cancelled here.
    ''' </summary>
    Private Sub leCountry_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leCountry.Validating
        FillSourceBank()
    End Sub

    ''' <summary>
    ''' Refills leSourceBank with the banks whose country matches the country lookup's text, through
    ''' a database link.
    ''' </summary>
    Public Sub FillSourceBank()

        Dim cSql As String
        cSql = ""
        Dim cReturnError As String = ""


        ' Clearing DataSource first means the check below always passes, so the query runs again
        ' on every call rather than only once.
        leSourceBank.Properties.DataSource = Nothing

        Try
            With leSourceBank

                If .Properties.DataSource Is Nothing Then
                    cSql = ""
                    cSql = cSql & " select trim(CBANKCODE) as CBANKCODE , trim(CBANKNAME) as CBANKNAME from tblbankrecolookup@cmldlink "
                    ' The country text is trimmed, upper-cased and has its single quotes doubled
                    ' before it is embedded. For example, "  india " becomes 'INDIA', which is
                    ' compared with the trimmed, upper-cased ccountry column. An empty country
                    ' text matches only rows whose trimmed country is empty.
                    cSql = cSql & " where trim(upper(tblbankrecolookup.ccountry))='" & Replace(Trim(UCase(leCountry.Text)), "'", "''") & "'"
                    ' This lookup is loaded with GetDataTable, while the other lookups use
                    ' LD_DataTable with the shared connection values.
                    .Properties.DataSource = GetDataTable(cSql).DefaultView
                    ' The columns collection persists across refills, so the two columns are added
                    ' only on the first fill.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("CBANKCODE", 10, "Bank Code"))
                        .Properties.Columns.Add(New LookUpColumnInfo("CBANKNAME", 30, "Bank Name"))
                    End If
                    .Properties.DisplayMember = "CBANKNAME"
                    .Properties.ValueMember = "CBANKCODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If

            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub



    ''' <summary>
    ''' Whenever the displayed text changes, the bank lookup refreshes its edit value, keeping it in
    ''' step with the text.
    ''' </summary>
    Private Sub leSourceBank_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles leSourceBank.TextChanged
        leSourceBank.RefreshEditValue()
    End Sub
End Class
