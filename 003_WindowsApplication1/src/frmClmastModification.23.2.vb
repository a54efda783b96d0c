' Part of the client profile modification form. Each section check box (address, contact, client,
' DP, bank, nominee, other, proxy) shows a tab page that hosts a newly built editor control. For
' branch logins where mCucat is "I", this happens only after checkdata finds no unfinished update
' request of that section's type for the current client. The account type and status lookups load
' their lists from queries when their handles are created, and the chosen status decides whether a
' remark box appears. ShowLabelidentifier puts per-firm captions on up to 30 labels of
' lousruserdefined, and setLDGrids gives an empty client file grid its blank columns. Option
' Compare Text makes every = string test here ignore case, so a login type of "branch" still
' matches "Branch".
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True and shows a message when a pending request of type requestno already exists for
    ''' the current firm and common client. Any row whose Cstatusflag is not T, R or X counts as
    ''' pending. No other path returns a value, and the callers' "= True" test reads that as not
    ''' pending. The check is skipped entirely unless the login type is Branch and mCucat is "I", so
    ''' all other users can always open every section.
    ''' </summary>
    Private Function checkdata(ByRef requestno As Integer)
        If gLoginType.ToString.Trim = "Branch" Then
            Dim costr As String = ""
            If mCucat = "I" Then
                ' Single quotes in the firm number are doubled so the literal stays intact; for
                ' example, AB'C is sent as 'AB''C'. The common client number and requestno are
                ' inserted as numbers, without quotes.
                costr = " SELECT * FROM TBLCLUPDATEREQUEST WHERE CFIRMNUMBER = '" & Replace(frmClmastModification.CurrentFirmNumber, "'", "''") & "' AND NCOMMONCLIENTNUMBER = " & frmClmastModification.CurrentCommonClientNumber & " and Cstatusflag <> 'T' AND Cstatusflag <> 'R' and Cstatusflag <> 'X' AND NREQTYPE =  " & requestno
                Dim rtrec = GetDataTable(costr)
                If rtrec.Rows.Count > 0 Then
                    XtraMessageBox.Show("Request for this client is already pending", "Profile Modification")
                    Return True
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Rebuilds the captions of 30 labels on lousruserdefined for the given firm. It first puts
    ''' back the default "Label Identifier - n" text on each one, so captions from a firm shown
    ''' earlier cannot remain. It then overwrites the caption of each label that has a matching row
    ''' in the firm's master label identifier table. Any exception goes to CatchOperations, which
    ''' can leave some labels showing defaults and others showing firm names.
    ''' </summary>
    Public Sub ShowLabelidentifier(lcfirmnumber As String)
        Try
            Dim costr As String = ""
            Dim lcerror As String = ""
            Dim lcres As DataTable = Nothing
            Dim lnctr As Integer
            Dim lcfield As String
            Dim lcproperty As String
            ' The label controls are not numbered in identifier order; for example, identifier 2
            ' is LabelControl168 and identifier 9 is LabelControl90. The Select Case below must
            ' keep this same mapping.
            lousruserdefined.LabelControl89.Text = "  Label Identifier - 1"
            lousruserdefined.LabelControl168.Text = "  Label Identifier - 2"
            lousruserdefined.LabelControl163.Text = "  Label Identifier - 3"
            lousruserdefined.LabelControl91.Text = "  Label Identifier - 4"
            lousruserdefined.LabelControl164.Text = "  Label Identifier - 5"
            lousruserdefined.LabelControl92.Text = "  Label Identifier - 6"
            lousruserdefined.LabelControl165.Text = "  Label Identifier - 7"
            lousruserdefined.LabelControl144.Text = "  Label Identifier - 8"
            lousruserdefined.LabelControl90.Text = "  Label Identifier - 9"
            lousruserdefined.LabelControl145.Text = "  Label Identifier - 10"
            lousruserdefined.LabelControl166.Text = "  Label Identifier - 11"
            lousruserdefined.LabelControl146.Text = "  Label Identifier - 12"
            lousruserdefined.LabelControl167.Text = "  Label Identifier - 13"
            lousruserdefined.LabelControl147.Text = "  Label Identifier - 14"
            lousruserdefined.LabelControl93.Text = "  Label Identifier - 15"
            lousruserdefined.LabelControl148.Text = "  Label Identifier - 16"
            lousruserdefined.LabelControl94.Text = "  Label Identifier - 17"
            lousruserdefined.LabelControl149.Text = "  Label Identifier - 18"
            lousruserdefined.LabelControl95.Text = "  Label Identifier - 19"
            lousruserdefined.LabelControl150.Text = "  Label Identifier - 20"
            lousruserdefined.LabelControl96.Text = "  Label Identifier - 21"
            lousruserdefined.LabelControl151.Text = "  Label Identifier - 22"
            lousruserdefined.LabelControl97.Text = "  Label Identifier - 23"
            lousruserdefined.LabelControl152.Text = "  Label Identifier - 24"
            lousruserdefined.LabelControl143.Text = "  Label Identifier - 25"
            lousruserdefined.LabelControl153.Text = "  Label Identifier - 26"
            lousruserdefined.LabelControl142.Text = "  Label Identifier - 27"
            lousruserdefined.LabelControl154.Text = "  Label Identifier - 28"
            lousruserdefined.LabelControl155.Text = "  Label Identifier - 29"
            lousruserdefined.LabelControl156.Text = "  Label Identifier - 30"

            costr = ""
            costr += "SELECT CLABELIDENTIFIER,NLABELNUMBER ,CDATATYPE FROM ldbo.tblmasterlabelidentifier@cmldlink "
            ' Only this firm's rows are read, with its quotes doubled as in checkdata.
            costr += "where cfirmnumber='" & Replace(lcfirmnumber, "'", "''") & "'  "
            lcres = LD_DataTable(costr, gcUserId, gcUserPass, gcDataString(0), lcerror)
            ' When the firm has no rows, every label keeps the default caption set above.
            If lcres.Rows.Count > 0 Then
                For lnctr = 0 To lcres.Rows.Count - 1
                    ' Val turns non-numeric text into 0. Together with values above 30, that
                    ' number matches no Case below, so such rows change no label.
                    Dim lnStep As Integer = Val(lcres.Rows(lnctr)("NLABELNUMBER").ToString())
                    ' Each row is placed by its own NLABELNUMBER, so row order and gaps in the
                    ' numbers do not matter. Labels with no row keep their default caption.
                    If lcres.Rows(lnctr)("NLABELNUMBER").ToString() = lnStep Then
                        lcfield = lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString()
                        lcproperty = "ctxtldlabelidentifier" & lnStep & ".Properties.DisplayFormat.FormatType"
                        ' Each caption is two spaces plus the identifier padded to 20 characters.
                        ' For example, "PAN" becomes two spaces, PAN and 17 spaces, 22 characters
                        ' in all. If two rows share a number, the later row's text is the one that
                        ' stays.
                        Select Case lnStep
                            Case 1
                                lousruserdefined.LabelControl89.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 2
                                lousruserdefined.LabelControl168.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 3
                                lousruserdefined.LabelControl163.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 4
                                lousruserdefined.LabelControl91.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 5
                                lousruserdefined.LabelControl164.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 6
                                lousruserdefined.LabelControl92.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 7
                                lousruserdefined.LabelControl165.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 8
                                lousruserdefined.LabelControl144.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 9
                                lousruserdefined.LabelControl90.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 10
                                lousruserdefined.LabelControl145.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 11
                                lousruserdefined.LabelControl166.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 12
                                lousruserdefined.LabelControl146.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 13
                                lousruserdefined.LabelControl167.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 14
                                lousruserdefined.LabelControl147.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 15
                                lousruserdefined.LabelControl93.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 16
                                lousruserdefined.LabelControl148.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 17
                                lousruserdefined.LabelControl94.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 18
                                lousruserdefined.LabelControl149.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 19
                                lousruserdefined.LabelControl95.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 20
                                lousruserdefined.LabelControl150.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 21
                                lousruserdefined.LabelControl96.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 22
                                lousruserdefined.LabelControl151.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 23
                                lousruserdefined.LabelControl97.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 24
                                lousruserdefined.LabelControl152.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 25
                                lousruserdefined.LabelControl143.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 26
                                lousruserdefined.LabelControl153.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 27
                                lousruserdefined.LabelControl142.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 28
                                lousruserdefined.LabelControl154.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 29
                                lousruserdefined.LabelControl155.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                            Case 30
                                lousruserdefined.LabelControl156.Text = "  " + lcres.Rows(lnctr)("CLABELIDENTIFIER").ToString().PadRight(20)
                        End Select
                        Dim datatype As String = lcres.Rows(lnctr)("CDATATYPE").ToString().Trim()
                        If datatype = "Character" Then
                            lcproperty = 0
                        ElseIf datatype = "Integer" Then
                            lcproperty = 1
                        ElseIf datatype = "Date" Then
                            lcproperty = 2
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Every section handler follows the same order. First the pending-request check, then showing
    ''' the page, then building a new editor control, swapping it in and filling it. Setting Checked
    ''' back to False inside the handler raises CheckStateChanged again and runs the Else branch, so
    ''' a blocked section's page ends up hidden. Request type 3 is the one checked for this page.
    ''' </summary>
    Private Sub chkAddressDetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkAddressDetails.CheckStateChanged
        If chkAddressDetails.Checked = True Then
            If checkdata(3) = True Then
                chkAddressDetails.Checked = False
                Exit Sub
            End If
            tabpageAddressdetails.PageVisible = True
            ' A new control is created on every check, so any values typed on this page before it
            ' was unchecked are replaced by freshly loaded data.
            lousraddressDetails = New usrAddressDetails
            lousraddressDetails.Dock = DockStyle.Fill
            ' Controls.Clear only detaches the old children; it does not dispose them.
            ' DisposePageControls is called on the page first, and after Clear the new control is
            ' the page's only child.
            DisposePageControls(tabpageAddressdetails)
            tabpageAddressdetails.Controls.Clear()
            tabpageAddressdetails.Controls.Add(lousraddressDetails)
            ' The address, contact and client detail pages all fill themselves through this same
            ' call.
            ShowAddressContactdetails()
        Else
            ' Unchecking only hides the page. The editor control stays on it until the next check
            ' replaces it.
            tabpageAddressdetails.PageVisible = False
        End If
    End Sub

    Private Sub chkContactDetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkContactDetails.CheckStateChanged
        If chkContactDetails.Checked = True Then
            ' Contact details use request type 4 in the pending check.
            If checkdata(4) = True Then
                chkContactDetails.Checked = False
                Exit Sub
            End If
            tbpageContactdetails.PageVisible = True
            loUsrcontactDetails = New usrContactDetails
            loUsrcontactDetails.Dock = DockStyle.Fill
            DisposePageControls(tbpageContactdetails)
            tbpageContactdetails.Controls.Clear()
            tbpageContactdetails.Controls.Add(loUsrcontactDetails)
            ShowAddressContactdetails()
        Else
            tbpageContactdetails.PageVisible = False
        End If
    End Sub

    Private Sub chkClientDetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkClientDetails.CheckStateChanged
        If chkClientDetails.Checked = True Then
            ' Client details use request type 26 in the pending check.
            If checkdata(26) = True Then
                chkClientDetails.Checked = False
                Exit Sub
            End If
            tabpageClientdetails.PageVisible = True
            lousrClientDetails = New usrClientDetails
            lousrClientDetails.Dock = DockStyle.Fill
            DisposePageControls(tabpageClientdetails)
            tabpageClientdetails.Controls.Clear()
            tabpageClientdetails.Controls.Add(lousrClientDetails)
            ShowAddressContactdetails()
        Else
            tabpageClientdetails.PageVisible = False
        End If
    End Sub

    Private Sub chkDpDetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkDpDetails.CheckStateChanged
        If chkDpDetails.Checked = True Then
            ' DP details use request type 2 in the pending check.
            If checkdata(2) = True Then
                chkDpDetails.Checked = False
                Exit Sub
            End If
            tbpageDpdetails.PageVisible = True
            lousrDpDetails = New usrDpDetails
            lousrDpDetails.Dock = DockStyle.Fill
            DisposePageControls(tbpageDpdetails)
            tbpageDpdetails.Controls.Clear()
            tbpageDpdetails.Controls.Add(lousrDpDetails)
            showdpdetails()
        Else
            tbpageDpdetails.PageVisible = False
        End If
    End Sub

    Private Sub chkbankdetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkbankdetails.CheckStateChanged
        If chkbankdetails.Checked = True Then
            ' Bank details use request type 1 in the pending check.
            If checkdata(1) = True Then
                chkbankdetails.Checked = False
                Exit Sub
            End If
            tbpageBankdetails.PageVisible = True
            lousrBankDetails = New usrBankDetails
            lousrBankDetails.Dock = DockStyle.Fill
            DisposePageControls(tbpageBankdetails)
            tbpageBankdetails.Controls.Clear()
            tbpageBankdetails.Controls.Add(lousrBankDetails)
            showbankdetails()
        Else
            tbpageBankdetails.PageVisible = False
        End If
    End Sub

    Private Sub chkNomineeDetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkNomineeDetails.CheckStateChanged
        If chkNomineeDetails.Checked = True Then
            ' Nominee details use request type 12 in the pending check.
            If checkdata(12) = True Then
                chkNomineeDetails.Checked = False
                Exit Sub
            End If
            tbpageNomineedetails.PageVisible = True
            lousrNomineeDetails = New usrNomineeDetails
            lousrNomineeDetails.Dock = DockStyle.Fill
            DisposePageControls(tbpageNomineedetails)
            tbpageNomineedetails.Controls.Clear()
            tbpageNomineedetails.Controls.Add(lousrNomineeDetails)
            showNomineedetails()
        Else
            tbpageNomineedetails.PageVisible = False
        End If
    End Sub

    Private Sub chkOtherDetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkOtherDetails.CheckStateChanged
        If chkOtherDetails.Checked = True Then
            ' Other details use request type 24 in the pending check.
            If checkdata(24) = True Then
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

    Private Sub chkProxyDetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkProxyDetails.CheckStateChanged
        If chkProxyDetails.Checked = True Then
            ' Proxy details use request type 25 in the pending check.
            If checkdata(25) = True Then
                chkProxyDetails.Checked = False
                Exit Sub
            End If
            tbpageProxydetails.PageVisible = True
            lousrproxyDetails = New usrProxyDetails
            lousrproxyDetails.Dock = DockStyle.Fill
            DisposePageControls(tbpageProxydetails)
            tbpageProxydetails.Controls.Clear()
            tbpageProxydetails.Controls.Add(lousrproxyDetails)
            showproxydetails()

        Else
            tbpageProxydetails.PageVisible = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the account type lookup when its window handle is created. A handle can be created
    ''' more than once, and the DataSource check makes later calls do nothing, so the two columns
    ''' are never added twice.
    ''' </summary>
    Private Sub leactype_HandleCreated(sender As Object, e As EventArgs) Handles leactype.HandleCreated
        Dim lccompstr As String = ""
        Dim lcerror As String = ""
        Try
            With leactype
                ' The union adds a row with code 0 and an empty description, which gives the user
                ' a blank choice alongside the real account types.
                lccompstr &= "SELECT NACCOUNTTYPE,CACCOUNTDESC FROM TBLACCOUNTTYPE " & _
                             "union all select 0 as NACCOUNTTYPE , '' as CACCOUNTDESC from dual "

                If .Properties.DataSource Is Nothing Then
                    .Properties.DataSource = LD_DataTable(lccompstr, gcUserId, gcUserPass, gcDataString(0), lcerror).DefaultView
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CACCOUNTDESC", 20, "A/c Desc"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NACCOUNTTYPE", 10, "A/c Code"))
                    .Properties.DisplayMember = "CACCOUNTDESC"
                    .Properties.ValueMember = "NACCOUNTTYPE"
                    ' The code column is only the value member and is hidden, so the popup lists
                    ' descriptions alone, while EditValue holds the numeric NACCOUNTTYPE.
                    .Properties.Columns("NACCOUNTTYPE").Visible = False
                    .Properties.ShowPopupShadow = False
                    .Properties.NullText = ""
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The remark label and box are visible only for the two H.O. outcomes. The label text names
    ''' which kind of remark is being asked for. Any other status, including the blank entry, hides
    ''' both.
    ''' </summary>
    Private Sub leoption_EditValueChanged(sender As Object, e As EventArgs) Handles leoption.EditValueChanged
        If leoption.Text = "Rejection At H.O." Or leoption.Text = "Discard At H.O." Then
            lblrejectremark.Visible = True
            ctxtRejectionRemark.Visible = True
            If leoption.Text = "Rejection At H.O." Then
                lblrejectremark.Text = "Rejection Remark"
            ElseIf leoption.Text = "Discard At H.O." Then
                lblrejectremark.Text = "Discard Remark"
            End If
        Else
            lblrejectremark.Visible = False
            ctxtRejectionRemark.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Loads the status choices when the handle is created, using the same first-time-only guard as
    ''' the account type lookup. Branch logins get only Punch and Verified At Branch. Other logins
    ''' get five statuses and a blank entry, which are the only values that can trigger the remark
    ''' box.
    ''' </summary>
    Private Sub leoption_HandleCreated(sender As Object, e As EventArgs) Handles leoption.HandleCreated
        Dim lccompstr As String = ""
        Dim lcerror As String = ""
        Try
            ' sender is an Object, so the .Properties calls in this block are bound at run time
            ' and rely on sender being the lookup editor.
            With sender
                If gLoginType.ToString.Trim = "Branch" Then
                    lccompstr &= "SELECT 'Punch' AS CSTATUS FROM DUAL " & _
                                " union all SELECT 'Verified At Branch' AS CSTATUS FROM DUAL "
                Else
                    lccompstr &= "SELECT 'Punch' AS CSTATUS FROM DUAL " & _
                                " union all SELECT 'Rejection At H.O.' AS CSTATUS FROM DUAL " & _
                                " union all SELECT 'Verified At H.O.' AS CSTATUS FROM DUAL " & _
                                " union all  SELECT 'Update In LD' AS CSTATUS FROM DUAL" & _
                                " union all  SELECT 'Discard At H.O.' AS CSTATUS FROM DUAL" & _
                                " union all  SELECT '' AS CSTATUS FROM DUAL "
                End If

                If .Properties.DataSource Is Nothing Then
                    .Properties.DataSource = LD_DataTable(lccompstr, gcUserId, gcUserPass, gcDataString(0), lcerror).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSTATUS", 30, "STATUS"))
                    .Properties.DisplayMember = "CSTATUS"
                    ' Display and value members are the same column, so EditValue is the status
                    ' text itself, matching the Text compared in leoption_EditValueChanged.
                    .Properties.ValueMember = "CSTATUS"
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Prepares one named grid for use. Only "CLIENTDETAILS" is handled; any other name does
    ''' nothing. Errors are passed to CatchOperations together with this form.
    ''' </summary>
    Private Sub setLDGrids(lcgridname As String)
        Dim lccompstr As String = ""
        Dim lcerror As String = ""
        Dim lcres As DataTable = Nothing
        Try
            Select Case lcgridname
                Case "CLIENTDETAILS"
                    DisableGridFeatures(grVwClientList)
                    ' Seeding runs only when the grid has no rows, so a grid that already holds
                    ' file rows is left unchanged.
                    If grVwClientList.RowCount = 0 Then
                        grConClientList.DataSource = Nothing
                        lccompstr = ""
                        lccompstr &= " SELECT  ' ' AS ""CFILEPATH"",  "
                        lccompstr &= " ' ' AS ""CFILENAME"" FROM DUAL "
                        ' The query returns one row with a blank path and name. Binding it creates
                        ' the two grid columns so that their captions can be set.
                        lcres = LD_DataTable(lccompstr, gcUserId, gcUserPass, gcDataString(0), lcerror)
                        With grConClientList
                            .DataSource = lcres.DefaultView
                        End With
                        ' Columns are captioned by position, so they depend on CFILEPATH being
                        ' selected before CFILENAME in the query above.
                        grVwClientList.Columns(0).Caption = "File Path"
                        grVwClientList.Columns(1).Caption = "File Name"

                    End If
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
End Class
