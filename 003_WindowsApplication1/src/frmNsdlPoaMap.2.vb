' Loads a list of child codes joined with their customer records, binds it to a display, and shows
' the first customer's code, name and second holder in read-only fields. Form_Load builds the
' toolbar, calls CustomerList to fill dtblPoaMap, fills four lookup editors, then passes the first
' row's code to GetCustomerDetail. Toolbar clicks are mapped by item name to private events in
' brMainMenu_ItemClick. Option Compare Text makes every string comparison here case-insensitive,
' including the Select Case on item names and the "Save" caption test.
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports TeldaLix

Partial Public Class frmNsdlPoaMap
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' ldtbl builds the toolbar, dtblPoaMap holds the customer list from CustomerList, and scode
    ''' receives a navigation message code when Escape is pressed.
    ''' </summary>
    Private ldtbl As LDToolBar
    Dim dtblPoaMap As DataTable
    Dim ldcap As LDcommonFunctions
    Dim scode As String

    ''' <summary>
    ''' The closing handler reads this flag to decide whether the form may close.
    ''' </summary>
    Dim mformsaveflag As Boolean
    ''' <summary>
    ''' Holds the NCL_ID of the customer shown by GetCustomerDetail.
    ''' </summary>
    Dim mclientcode As String

    Dim drilldown1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim drilldown2 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim drilldown3 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim drilldown4 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox

    ''' <summary>
    ''' Closing is cancelled whenever mformsaveflag is False, so the form closes only once that flag
    ''' is True.
    ''' </summary>
    Private Sub Form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not mformsaveflag Then e.Cancel = True
    End Sub

    Private Sub Form_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is the Escape key.
        If e.KeyChar = Chr(27) Then
            scode = moduleShortcut.msgBefNavigation
            RaiseEvent Close()
        End If
    End Sub


    ''' <summary>
    ''' The order matters: CustomerList must fill dtblPoaMap before its row count is checked, and
    ''' the lookup editors are filled before the first customer is shown.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lstnave As ArrayList
        Dim fname As String

        Try


            ldcap.LD_DisableCloseButton(Me.Handle)
            Me.Top = 0
            Me.Left = 0

            lstnave = New ArrayList

            With lstnave
                .Add(moduleShortcut.Add)
                .Add(moduleShortcut.Save)
                .Add(moduleShortcut.Cancel)
                .Add(moduleShortcut.Delete)
                .Add(moduleShortcut.Print)
                .Add(moduleShortcut.Help) ' for help
                .Add(moduleShortcut.Close)
            End With

            ldtbl.LD_ToolBar(Me, brMainMenu, Bar1, lstnave)

            CustomerList()

            ' Blank NullText makes empty values show as empty text in these editors.
            drilldown1.NullText = ""
            drilldown2.NullText = ""
            drilldown3.NullText = ""
            drilldown4.NullText = ""

            fname = "CUSTOMER_BANK"
            FillEditData(fname)

            fname = "CUSTOMER_DEPOSITORY"
            FillEditData(fname)

            fname = "CUSTOMER_SETTLEMENT_FREQUENCY"
            FillEditData(fname)


            fname = "CUSTOMER_OCCUPATION"
            FillEditData(fname)


            If dtblPoaMap.Rows.Count > 0 Then
                ' Item(0) is CL_CC_CHILD_CODE, the first column of the CustomerList query.
                GetCustomerDetail(dtblPoaMap.Rows(0).Item(0))
                Topad = dtblPoaMap.Rows(0).Item(0)
            End If
            ' The fields and the signatory grid start locked, so the loaded record can only be
            ' viewed.
            ldcap.LD_EnableChange(Me, False)
            grVwAuthSign.OptionsBehavior.Editable = False
            ' The Save item is hidden and every other item is shown. Items are late-bound as
            ' Object. A caption that parses as an integer also sets imageIndex, so a caption "3"
            ' gives imageIndex 3.
            For Each mnav As Object In brMainMenu.Items
                If mnav.Caption = "Save" Then
                    mnav.Visible = False
                Else
                    mnav.Visible = True
                End If
                Dim imgIdx As Integer
                If Integer.TryParse(CStr(mnav.Caption), imgIdx) Then mnav.imageIndex = imgIdx

            Next

            WaitForm.Instance.InvokeCloseIfVisible()

        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' extractData reports its status in finderrmesg. A value starting with "OK" means success;
    ''' otherwise the text after the first two characters is shown. A message shorter than two
    ''' characters makes Substring throw, and the Catch shows that through ShowError.
    ''' </summary>
    Private Sub CustomerList()
        Try


            Dim finderrmesg As String = ""
            Dim strSQL As String
            strSQL = ""
            strSQL += " SELECT CL_CC_CHILD_CODE, NCL_ID,  "
            strSQL += " NCL_CP_SECOND_HOLDER_NAME SECOND_HOLDER_NAME  "
            strSQL += " FROM     "
            strSQL += " NDC_CHILD_LIST, NDC_CUSTOMER_LIST   "
            strSQL += " WHERE CL_CC_CHILD_CODE=NCL_CC_CHILD_CODE  "
            dtblPoaMap = extractData(strSQL, oledbconn, oledbprovider, gDatabaseName(0), finderrmesg, Nothing)
            If finderrmesg.Trim.Substring(0, 2) <> "OK" Then
                Dim value As DialogResult = XtraMessageBox.Show(finderrmesg.Substring(2).Trim, TITLE_MSG & " " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If dtblPoaMap.Rows.Count > 0 Then

                ' The display is bound only when rows exist, so an empty result leaves any earlier
                ' binding in place.
                DNFillDisplay.DataSource = dtblPoaMap.DefaultView
            End If


        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The code must parse as a Long after trimming. For example, " 1024 " gives 1024, while "A12"
    ''' or Nothing leaves all fields unchanged. Only the parsed number is placed in the query.
    ''' </summary>
    Private Sub GetCustomerDetail(ByVal pccode As String)
        Try

            Dim strsql As String = ""
            Dim clientId As Long

            Dim dtblBasic As DataTable

            Dim finderrmesg As String = ""

            If pccode = Nothing Then
                Exit Sub
            End If
            If Not Long.TryParse(pccode.Trim, clientId) Then
                Exit Sub
            End If
            strsql = ""
            strsql = strsql & " SELECT NCL_CC_CHILD_CODE, CL_CC_CHILD_CODE, NCL_ID, "
            strsql = strsql & " NCL_CP_FIRST_HOLDER_NAME CUSTOMER_NAME,  "
            strsql = strsql & " CL_CC_NAME CLIENT_NAME,   "
            strsql = strsql & " NCL_CP_SECOND_HOLDER_NAME SECOND_HOLDER_NAME  FROM "
            strsql = strsql & " NDC_CHILD_LIST, NDC_CUSTOMER_LIST   "
            strsql = strsql & " WHERE CL_CC_CHILD_CODE=NCL_CC_CHILD_CODE  "
            strsql = strsql & " AND   NCL_CC_CHILD_CODE=" & clientId.ToString
            dtblBasic = extractData(strsql, oledbconn, oledbprovider, gDatabaseName(0), finderrmesg, Nothing)

            ' No matching row leaves the current fields and Topad as they were.
            If dtblBasic.Rows.Count.ToString = 0 Then
                Exit Sub
            End If
            ' A failure message is shown, but the fields are still filled from the first row.
            If finderrmesg.Trim.Substring(0, 2) <> "OK" Then
                Dim value As DialogResult = XtraMessageBox.Show(finderrmesg.Substring(2).Trim, TITLE_MSG & " " & Me.Text, MessageBoxButtons.OK)
            End If

            Topad = CLng(dtblBasic.Rows(0).Item("NCL_CC_CHILD_CODE").ToString)
            ctxtClientCode.Text = dtblBasic.Rows(0).Item("CL_CC_CHILD_CODE").ToString
            ctxtClientName.Text = dtblBasic.Rows(0).Item("CLIENT_NAME").ToString

            ctxtSecondHolderName.Text = dtblBasic.Rows(0).Item("SECOND_HOLDER_NAME").ToString
            mclientcode = dtblBasic.Rows(0).Item("NCL_ID").ToString

        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub


    Private Event Edit1 As Edit1EventHandler 'edit Button click event
    Private Event Delete1 As Delete1EventHandler 'delete Buuton click event
    Private Event Lock1 As Lock1EventHandler 'view button click event 
    Private Event Print1 As Print1EventHandler 'Print Button Cilck
    Private Event Help1 As Help1EventHandler ' Help button Click
    Private Event Close1 As Close1EventHandler ' Close Menu Button click event
    ''' <summary>
    ''' Item names are matched case-insensitively. Save raises Edit1 and Cancel raises Lock1. Items
    ''' with no case here, such as Help, do nothing in this handler.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case moduleShortcut.Add
                    RaiseEvent Add1()
                Case moduleShortcut.Save
                    RaiseEvent Edit1()
                Case moduleShortcut.Delete
                    RaiseEvent Delete1()
                Case moduleShortcut.Search
                    RaiseEvent Search1()
                Case moduleShortcut.Cancel
                    RaiseEvent Lock1()
                Case moduleShortcut.Print
                    RaiseEvent Print1()
                Case moduleShortcut.Close
                    RaiseEvent Close1()

            End Select
        Catch ex As Exception
            ShowError(ex, Me)

        End Try
    End Sub

End Class
