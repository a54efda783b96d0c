' Fills the user-defined label captions for a firm from a database lookup, and shows or hides the
' form's detail tab pages as their check boxes change. ShowLabelidentifier first resets thirty
' labels on lousruserdefined to texts from CareMsgFile, then queries rows for the firm and renames
' each label whose number a row carries. Before a page is shown, each check-box handler passes its
' own rights number to OnValidateUserFormRights. If the page is allowed, the handler disposes the
' page's old content through DisposePageControls, adds a new docked user control and then calls
' that page's fill method. Option Compare Text makes the string matches in Select Case below
' ignore letter case.
Option Compare Text

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Takes the firm number as text and places it in the query with each single quote doubled, the
    ''' usual escape inside a SQL string literal, so a firm number 12'A is sent as 12''A.
    ''' </summary>
    Public Sub ShowLabelidentifier(ByVal lcfirmnumber As String)
        Try
            Dim lcstring As String = ""
            Dim lcerrormsg As String = ""
            Dim lopsdescdata As DataTable = Nothing
            ' Every label first gets its default caption, so any label that no row names keeps
            ' this text after the lookup. The order of these thirty labels matches the numbers 1
            ' to 30 used in the Select Case below.
            lousruserdefined.LabelControl89.Text = CareMsgFile.OnRead(2441500)
            lousruserdefined.LabelControl168.Text = CareMsgFile.OnRead(2441545)
            lousruserdefined.LabelControl163.Text = CareMsgFile.OnRead(2441590)
            lousruserdefined.LabelControl91.Text = CareMsgFile.OnRead(2441635)
            lousruserdefined.LabelControl164.Text = CareMsgFile.OnRead(3437156)
            lousruserdefined.LabelControl92.Text = CareMsgFile.OnRead(2441723)
            lousruserdefined.LabelControl165.Text = CareMsgFile.OnRead(2441768)
            lousruserdefined.LabelControl144.Text = CareMsgFile.OnRead(2441813)
            lousruserdefined.LabelControl90.Text = CareMsgFile.OnRead(2441858)
            lousruserdefined.LabelControl145.Text = CareMsgFile.OnRead(2441903)
            lousruserdefined.LabelControl166.Text = CareMsgFile.OnRead(2441950)
            lousruserdefined.LabelControl146.Text = CareMsgFile.OnRead(2441997)
            lousruserdefined.LabelControl167.Text = CareMsgFile.OnRead(2442044)
            lousruserdefined.LabelControl147.Text = CareMsgFile.OnRead(2442091)
            lousruserdefined.LabelControl93.Text = CareMsgFile.OnRead(2442138)
            lousruserdefined.LabelControl148.Text = CareMsgFile.OnRead(2442185)
            lousruserdefined.LabelControl94.Text = CareMsgFile.OnRead(2442232)
            lousruserdefined.LabelControl149.Text = CareMsgFile.OnRead(2442279)
            lousruserdefined.LabelControl95.Text = CareMsgFile.OnRead(2442326)
            lousruserdefined.LabelControl150.Text = CareMsgFile.OnRead(2442373)
            lousruserdefined.LabelControl96.Text = CareMsgFile.OnRead(2442420)
            lousruserdefined.LabelControl151.Text = CareMsgFile.OnRead(2442467)
            lousruserdefined.LabelControl97.Text = CareMsgFile.OnRead(2442514)
            lousruserdefined.LabelControl152.Text = CareMsgFile.OnRead(2442561)
            lousruserdefined.LabelControl143.Text = CareMsgFile.OnRead(2442608)
            lousruserdefined.LabelControl153.Text = CareMsgFile.OnRead(2442655)
            lousruserdefined.LabelControl142.Text = CareMsgFile.OnRead(2442702)
            lousruserdefined.LabelControl154.Text = CareMsgFile.OnRead(2442749)
            lousruserdefined.LabelControl155.Text = CareMsgFile.OnRead(2442796)
            lousruserdefined.LabelControl156.Text = CareMsgFile.OnRead(2442843)
            ' The query text is rebuilt from CareMsgFile pieces around the escaped firm number on
            ' each call, so nothing from an earlier call carries over.
            lcstring = ""
            lcstring = lcstring & CareMsgFile.OnRead(2442890)
            lcstring &= CareMsgFile.OnRead(1638591) & Replace(lcfirmnumber, "'", "''") & CareMsgFile.OnRead(1124398)
            ' The request uses the organization connection, the shared connection timeout and the
            ' first transaction timeout. If it returns Nothing, reading Rows below throws, the
            ' Catch takes over and the default captions stay.
            lopsdescdata = CareADODatabase.OnDTGetRequest(lcstring, CareCommonModule.LenOrganizationConnection, CareCommonModule.LenConnectionTimeOut, CareCommonModule.LenTransactionTimeOut(0), lcerrormsg, Nothing)
            ' With no rows the loop is skipped and all thirty labels keep the defaults set above.
            If lopsdescdata.Rows.Count > 0 Then
                For cnt As Integer = 0 To lopsdescdata.Rows.Count - 1
                    ' The label number is taken from the row itself, so rows may arrive in any
                    ' order and with gaps.
                    Dim index As Double = CDbl(lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741941)).ToString)
                    ' A row is applied to the label its own number names. If the rows are
                    ' numbered 1, 2, 4, labels 1, 2 and 4 get names and label 3 keeps its default.
                    ' A value CDbl cannot read throws, and every later label keeps its default.
                    If CDbl(lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741941)).ToString) = index Then
                        Dim lcLabels1 As String = lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString
                        Dim lcCheck As String = CareMsgFile.OnRead(2443076) & index & CareMsgFile.OnRead(2443119)
                        ' The index is a Double, so a row value of 3 selects Case 3, while 3.5, 0
                        ' or 31 match no case and change no label. Two rows with the same number
                        ' both write the same label, and the later row's name wins.
                        Select Case index
                            Case 1
                                ' The caption is a fixed prefix from CareMsgFile followed by the
                                ' row's name padded with spaces to at least 20 characters. A name
                                ' of Gold becomes Gold plus 16 spaces, and a 25-character name is
                                ' kept whole.
                                lousruserdefined.LabelControl89.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 2
                                lousruserdefined.LabelControl168.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 3
                                lousruserdefined.LabelControl163.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 4
                                lousruserdefined.LabelControl91.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 5
                                lousruserdefined.LabelControl164.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 6
                                lousruserdefined.LabelControl92.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 7
                                lousruserdefined.LabelControl165.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 8
                                lousruserdefined.LabelControl144.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 9
                                lousruserdefined.LabelControl90.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 10
                                lousruserdefined.LabelControl145.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 11
                                lousruserdefined.LabelControl166.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 12
                                lousruserdefined.LabelControl146.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 13
                                lousruserdefined.LabelControl167.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 14
                                lousruserdefined.LabelControl147.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 15
                                lousruserdefined.LabelControl93.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 16
                                lousruserdefined.LabelControl148.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 17
                                lousruserdefined.LabelControl94.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 18
                                lousruserdefined.LabelControl149.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 19
                                lousruserdefined.LabelControl95.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 20
                                lousruserdefined.LabelControl150.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 21
                                lousruserdefined.LabelControl96.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 22
                                lousruserdefined.LabelControl151.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 23
                                lousruserdefined.LabelControl97.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 24
                                lousruserdefined.LabelControl152.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 25
                                lousruserdefined.LabelControl143.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 26
                                lousruserdefined.LabelControl153.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 27
                                lousruserdefined.LabelControl142.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 28
                                lousruserdefined.LabelControl154.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 29
                                lousruserdefined.LabelControl155.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                            Case 30
                                lousruserdefined.LabelControl156.Text = CareMsgFile.OnRead(1596445) & lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1741856)).ToString.PadRight(20)
                        End Select
                        ' The trimmed value of a third column is compared without regard to case,
                        ' because of Option Compare Text. It is mapped to 0, 1 or 2 in the String
                        ' lcCheck. A value matching none of the three leaves lcCheck as it was
                        ' built above.
                        Select Case lopsdescdata.Rows(cnt)(CareMsgFile.OnRead(1742012)).ToString.Trim
                            Case CareMsgFile.OnRead(2443192)
                                lcCheck = 0
                            Case CareMsgFile.OnRead(1131596)
                                lcCheck = 1
                            Case CareMsgFile.OnRead(1455876)
                                lcCheck = 2
                        End Select
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any exception here, such as a missing column or a failed query, ends the work and
            ' goes to the shared handler with Nothing as its second argument. Captions written
            ' before the failure keep their new text.
            CareCommonModule.CareExceptionHandler(ex, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Runs on every check-state change, including the change it causes itself when it clears the
    ''' box after a refused rights check.
    ''' </summary>
    Private Sub chkAddressDetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkAddressDetails.CheckStateChanged
        If chkAddressDetails.Checked = True Then

            ' The number passed below is the rights code for this page; each handler in this class
            ' uses its own code.
            Dim lnsetuprights As Integer = 3

            ' A True result refuses the page. Clearing Checked raises this handler again, and that
            ' run takes the Else branch and hides the page. Exit Sub then stops the first run
            ' before anything is created or shown.
            If OnValidateUserFormRights(lnsetuprights) = True Then
                chkAddressDetails.Checked = False
                Exit Sub
            End If

            ' The page is made visible before its content is replaced, and each check builds a new
            ' usrAddressDetails rather than reusing the previous one.
            tabpageAddressdetails.PageVisible = True
            lousraddressDetails = New usrAddressDetails
            lousraddressDetails.Dock = DockStyle.Fill
            ' Disposing before Clear releases the old controls instead of only detaching them.
            ' Without it, each re-check would leave the earlier instance alive but off the page.
            DisposePageControls(tabpageAddressdetails)
            tabpageAddressdetails.Controls.Clear()
            tabpageAddressdetails.Controls.Add(lousraddressDetails)
            ' The fill call comes last, after the new control is both in the field and on the
            ' page. The contact and client handlers call the same routine.
            ShowAddressContactdetails()
        Else
            ' Unchecking only hides the page; its control stays in place until the box is checked
            ' again and the control is replaced.
            tabpageAddressdetails.PageVisible = False
        End If
    End Sub

    ''' <summary>
    ''' Follows the address handler's steps with rights code 4 and a new usrContactDetails on the
    ''' contact page.
    ''' </summary>
    Private Sub chkContactDetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkContactDetails.CheckStateChanged
        If chkContactDetails.Checked = True Then

            Dim lnsetuprights As Integer = 4

            ' As with the address page, a True result clears the box, which re-enters this handler
            ' and hides the page.
            If OnValidateUserFormRights(lnsetuprights) = True Then
                chkContactDetails.Checked = False
                Exit Sub
            End If

            tbpageContactdetails.PageVisible = True
            loUsrcontactDetails = New usrContactDetails
            loUsrcontactDetails.Dock = DockStyle.Fill
            DisposePageControls(tbpageContactdetails)
            tbpageContactdetails.Controls.Clear()
            tbpageContactdetails.Controls.Add(loUsrcontactDetails)
            ' Calls the same fill routine as the address and client pages, after the new contact
            ' control is in place.
            ShowAddressContactdetails()
        Else
            tbpageContactdetails.PageVisible = False
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps with rights code 26 and a new usrClientDetails on the client page.
    ''' </summary>
    Private Sub chkClientDetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkClientDetails.CheckStateChanged
        If chkClientDetails.Checked = True Then

            Dim lnsetuprights As Integer = 26

            If OnValidateUserFormRights(lnsetuprights) = True Then
                chkClientDetails.Checked = False
                Exit Sub
            End If

            tabpageClientdetails.PageVisible = True
            lousrClientDetails = New usrClientDetails
            lousrClientDetails.Dock = DockStyle.Fill
            DisposePageControls(tabpageClientdetails)
            tabpageClientdetails.Controls.Clear()
            tabpageClientdetails.Controls.Add(lousrClientDetails)
            ' The client page also ends with ShowAddressContactdetails, so checking any of the
            ' address, contact or client boxes runs that routine.
            ShowAddressContactdetails()
        Else
            tabpageClientdetails.PageVisible = False
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps with rights code 2 and a new usrDpDetails, then fills the page with
    ''' showDPdetails.
    ''' </summary>
    Private Sub chkDpDetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkDpDetails.CheckStateChanged
        If chkDpDetails.Checked = True Then

            Dim lnsetuprights As Integer = 2

            If OnValidateUserFormRights(lnsetuprights) = True Then
                chkDpDetails.Checked = False
                Exit Sub
            End If

            ' The visibility, dispose, clear and add steps keep the same order as the other
            ' handlers, so only one DP control sits on the page.
            tbpageDpdetails.PageVisible = True
            lousrDpDetails = New usrDpDetails
            lousrDpDetails.Dock = DockStyle.Fill
            DisposePageControls(tbpageDpdetails)
            tbpageDpdetails.Controls.Clear()
            tbpageDpdetails.Controls.Add(lousrDpDetails)
            showDPdetails()
        Else
            tbpageDpdetails.PageVisible = False
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps with rights code 1 and a new usrBankDetails, then fills the page with
    ''' showBankdetails.
    ''' </summary>
    Private Sub chkbankdetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkbankdetails.CheckStateChanged
        If chkbankdetails.Checked = True Then

            Dim lnsetuprights As Integer = 1

            If OnValidateUserFormRights(lnsetuprights) = True Then
                chkbankdetails.Checked = False
                Exit Sub
            End If


            ' Reached only when the rights check returned False, so the page is shown only for an
            ' allowed user.
            tbpageBankdetails.PageVisible = True
            lousrBankDetails = New usrBankDetails
            lousrBankDetails.Dock = DockStyle.Fill
            DisposePageControls(tbpageBankdetails)
            tbpageBankdetails.Controls.Clear()
            tbpageBankdetails.Controls.Add(lousrBankDetails)
            showBankdetails()
        Else
            ' Hides the bank page and leaves its control in place, as the other handlers do when a
            ' box is cleared.
            tbpageBankdetails.PageVisible = False
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps with rights code 12 and a new usrNomineeDetails, then fills the page
    ''' with shownomineedetails.
    ''' </summary>
    Private Sub chkNomineeDetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkNomineeDetails.CheckStateChanged
        If chkNomineeDetails.Checked = True Then

            Dim lnsetuprights As Integer = 12

            If OnValidateUserFormRights(lnsetuprights) = True Then
                chkNomineeDetails.Checked = False
                Exit Sub
            End If

            tbpageNomineedetails.PageVisible = True
            lousrNomineeDetails = New usrNomineeDetails
            lousrNomineeDetails.Dock = DockStyle.Fill
            DisposePageControls(tbpageNomineedetails)
            tbpageNomineedetails.Controls.Clear()
            tbpageNomineedetails.Controls.Add(lousrNomineeDetails)
            ' The fill call comes after the new nominee control is docked and added to the page.
            shownomineedetails()
        Else
            tbpageNomineedetails.PageVisible = False
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps with rights code 24 and a new usrOtherDetails, then fills the page
    ''' with showOtherdetails.
    ''' </summary>
    Private Sub chkOtherDetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkOtherDetails.CheckStateChanged
        If chkOtherDetails.Checked = True Then

            Dim lnsetuprights As Integer = 24

            If OnValidateUserFormRights(lnsetuprights) = True Then
                chkOtherDetails.Checked = False
                Exit Sub
            End If

            tbpageOtherdetails.PageVisible = True
            lousrOtherDetails = New usrOtherDetails
            lousrOtherDetails.Dock = DockStyle.Fill
            DisposePageControls(tbpageOtherdetails)
            tbpageOtherdetails.Controls.Clear()
            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
            showOtherdetails()
        Else
            tbpageOtherdetails.PageVisible = False
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps with rights code 25 and a new usrProxyDetails, then fills the page
    ''' with showProxydetails.
    ''' </summary>
    Private Sub chkProxyDetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkProxyDetails.CheckStateChanged
        If chkProxyDetails.Checked = True Then

            Dim lnsetuprights As Integer = 25

            If OnValidateUserFormRights(lnsetuprights) = True Then
                chkProxyDetails.Checked = False
                Exit Sub
            End If

            tbpageProxydetails.PageVisible = True
            lousrproxyDetails = New usrProxyDetails
            lousrproxyDetails.Dock = DockStyle.Fill
            DisposePageControls(tbpageProxydetails)
            tbpageProxydetails.Controls.Clear()
            tbpageProxydetails.Controls.Add(lousrproxyDetails)
            showProxydetails()
        Else
            ' Hides the proxy page, which is also the path taken when a refused rights check
            ' clears the box.
            tbpageProxydetails.PageVisible = False
        End If
    End Sub

    ''' <summary>
    ''' Walks from the last control to the first, because disposing a WinForms control removes it
    ''' from its parent's Controls collection and shifts later indexes. A forward walk would skip
    ''' every other control. With three controls it disposes indexes 2, 1 and 0; with none, the loop
    ''' runs zero times.
    ''' </summary>
    Private Sub DisposePageControls(ByVal loParent As Control)
        For lnPos As Integer = loParent.Controls.Count - 1 To 0 Step -1
            loParent.Controls(lnPos).Dispose()
        Next
    End Sub
End Class
