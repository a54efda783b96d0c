' Backs the Send SMS form: it builds and runs SQL queries against the client master and its linked
' LD, CDSL and NSDL detail tables, and sets up the grids, toolbar, dates and refresh timer the
' form works with. ClientDetails picks one of seven query shapes by account type and turns the
' client number into a numeric literal through ClientNumberLiteral before adding it to the SQL.
' Load must run first: it turns on KeyPreview, which lets the KeyDown handler clear the form on
' Escape and open context help on F1. Option Compare Text makes every string comparison in this
' file ignore case, including the menu item and tab name checks.
Option Compare Text

Imports DevExpress.Office.Utils
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Each account type selects the same six columns in the same order, with '' in the columns
    ''' that do not apply, so callers get one table shape whatever the type. The query uses Oracle
    ''' syntax: (+) marks the optional side of an outer join, and name@link reads through a database
    ''' link. The client number is added to the SQL only as text from ClientNumberLiteral.
    ''' </summary>
    Public Function ClientDetails(ByVal ncomclno As String, ByVal naccounttype As String) As DataTable
        Dim t_query As String = ""
        Dim ErrMessage As String = ""
        Dim lodatatable As DataTable = New DataTable
        ' Converted once so that every branch adds the same literal.
        Dim lcClientNo As String = ClientNumberLiteral(ncomclno)

        ' The string is compared against numeric cases, so it must hold a number. The codes work
        ' as bits: 1 adds LD details, 2 adds CDSL, and 4 adds NSDL. For example, 5 = 1 + 4 gives
        ' LD and NSDL, and 7 gives all three. Any other value matches no case and leaves t_query
        ' empty.
        Select Case naccounttype
            Case 1
                ' LD
                t_query = ""

                t_query += " Select tblclmast.cclientcode,"
                t_query += " TBLLDCLDETAILS.CTERMINALID AS ""LD Terminal Id"","
                t_query += " TBLLDCLDETAILS.COWNCODE AS ""LD Client Code"","
                t_query += " ldbo.tblfirmcreation.cfirmname as ""FirmName"","
                t_query += " '' AS ""CDSL BO Id"","
                t_query += " '' AS ""NSDL BO Id"""
                t_query += " FROM TBLCLMAST, TBLLDCLDETAILS,ldbo.tblfirmcreation@cmldlink "
                t_query += " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER ="
                ' The outer join keeps the master row even when the client has no LD detail or
                ' firm row, and those columns then come back null.
                t_query += " TBLLDCLDETAILS.NCOMMONCLIENTNUMBER(+)"
                t_query += " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
                t_query += " AND TBLCLMAST.NACCOUNTTYPE =1"
                t_query += " AND TBLCLMAST.NCOMMONCLIENTNUMBER =" _
                           & lcClientNo

            Case 2
                t_query += " Select tblclmast.cclientcode,"
                t_query += " '' AS ""LD Terminal Id"","
                t_query += " '' AS ""LD Client Code"","
                t_query += " tblcompany.ccompanyname as ""FirmName"","
                t_query += " tblcdslcldetails.cclientboid AS ""CDSL BO Id"","
                t_query += " '' AS ""NSDL BO Id"""
                t_query += " FROM TBLCLMAST,tblcdslcldetails,tblcompany@cmcdsllink"
                ' Both joins are inner joins, so a type-2 client with no CDSL row, or whose ndpid
                ' has no company, returns no rows.
                t_query += " WHERE  tblcdslcldetails.ncommonclientnumber=   tblclmast.ncommonclientnumber"
                t_query += " AND tblcdslcldetails.ndpid=tblcompany.ndpid"
                t_query += " AND TBLCLMAST.NACCOUNTTYPE =2"
                t_query += " AND TBLCLMAST.NCOMMONCLIENTNUMBER =" _
                           & lcClientNo

            Case 3
                t_query += " Select tblclmast.cclientcode,"
                t_query += " TBLLDCLDETAILS.CTERMINALID AS ""LD Terminal Id"","
                t_query += " TBLLDCLDETAILS.COWNCODE AS ""LD Client Code"","
                t_query += " ldbo.tblfirmcreation.cfirmname as ""FirmName"","
                t_query += " tblcdslcldetails.cclientboid AS ""CDSL BO Id"","
                t_query += " '' AS ""NSDL BO Id"""
                t_query += " FROM TBLCLMAST, TBLLDCLDETAILS,tblcdslcldetails,ldbo.tblfirmcreation@cmldlink "
                t_query += " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER ="
                t_query += " TBLLDCLDETAILS.NCOMMONCLIENTNUMBER(+)"
                ' The CDSL join is inner while the LD join is outer, so a type-3 client must have
                ' a CDSL row to appear at all.
                t_query += "  and tblcdslcldetails.ncommonclientnumber=   tblclmast.ncommonclientnumber"
                t_query += " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
                t_query += " AND TBLCLMAST.NACCOUNTTYPE =3"
                t_query += " AND TBLCLMAST.NCOMMONCLIENTNUMBER =" _
                           & lcClientNo


            Case 4

                t_query += " Select tblclmast.cclientcode,"
                t_query += "  '' AS ""LD Terminal Id"","
                t_query += "  '' AS ""LD Client Code"","
                t_query += " tblcompany.ccompanyname as ""FirmName"","
                t_query += "  '' AS ""CDSL BO Id"","
                t_query += "   tblnsdlcldetails.cclientboid AS ""NSDL BO Id"""
                t_query += "  FROM TBLCLMAST,tblnsdlcldetails,tblcompany@cmnsdllink"
                t_query += " WHERE  tblnsdlcldetails.ncommonclientnumber=   tblclmast.ncommonclientnumber      "
                ' The NSDL company is matched on the character cdpid, while CDSL uses the numeric
                ' ndpid.
                t_query += " AND tblnsdlcldetails.cdpid=tblcompany.cdpid"
                t_query += "  AND TBLCLMAST.NACCOUNTTYPE =4"
                t_query += " AND TBLCLMAST.NCOMMONCLIENTNUMBER =" _
                           & lcClientNo

            Case 5
                t_query += " Select tblclmast.cclientcode,"
                t_query += " TBLLDCLDETAILS.CTERMINALID AS ""LD Terminal Id"","
                t_query += " tblldcldetails.cowncode AS ""LD Client Code"","
                t_query += " ldbo.tblfirmcreation.cfirmname as ""FirmName"","
                t_query += " '' AS ""CDSL BO Id"","
                t_query += "   tblnsdlcldetails.cclientboid AS ""NSDL BO Id"""
                t_query += " FROM TBLCLMAST, TBLLDCLDETAILS,tblnsdlcldetails,ldbo.tblfirmcreation@cmldlink "
                t_query += " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER ="
                t_query += "  TBLLDCLDETAILS.NCOMMONCLIENTNUMBER(+)"
                t_query += " and tblnsdlcldetails.ncommonclientnumber=   tblclmast.ncommonclientnumber"
                t_query += " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
                t_query += " AND TBLCLMAST.NACCOUNTTYPE =5"
                t_query += " AND TBLCLMAST.NCOMMONCLIENTNUMBER =" _
                           & lcClientNo

            Case 6

                t_query += " Select tblclmast.cclientcode,"
                t_query += "  '' AS ""LD Terminal Id"","
                t_query += "  '' AS ""LD Client Code"","
                ' FirmName comes only from the company reached through the CDSL link and CDSL's
                ' ndpid, so the NSDL depository does not affect the name.
                t_query += " tblcompany.ccompanyname as ""FirmName"","
                t_query += "  tblcdslcldetails.cclientboid AS ""CDSL BO Id"","
                t_query += "  tblnsdlcldetails.cclientboid AS ""NSDL BO Id"""
                t_query += " FROM TBLCLMAST, tblcdslcldetails, tblnsdlcldetails,tblcompany@cmcdsllink"
                t_query += "  where tblnsdlcldetails.ncommonclientnumber=   tblclmast.ncommonclientnumber"
                t_query += " and tblcdslcldetails.ncommonclientnumber=   tblclmast.ncommonclientnumber"
                t_query += " AND tblcdslcldetails.ndpid=tblcompany.ndpid"
                t_query += " AND TBLCLMAST.NACCOUNTTYPE =6"

                t_query += " AND TBLCLMAST.NCOMMONCLIENTNUMBER =" _
                           & lcClientNo

            Case 7
                t_query += " Select tblclmast.cclientcode,"
                t_query += " TBLLDCLDETAILS.CTERMINALID AS ""LD Terminal Id"","
                t_query += "   TBLLDCLDETAILS.COWNCODE AS ""LD Client Code"","
                ' For type 7, FirmName comes from the LD firm table, not from either depository
                ' company.
                t_query += " ldbo.tblfirmcreation.cfirmname as ""FirmName"","
                t_query += "  tblcdslcldetails.cclientboid AS ""CDSL BO Id"","
                t_query += "  tblnsdlcldetails.cclientboid AS ""NSDL BO Id"""
                t_query += " FROM TBLCLMAST, TBLLDCLDETAILS, tblcdslcldetails,tblnsdlcldetails,ldbo.tblfirmcreation@cmldlink "
                t_query += " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER ="
                t_query += "  TBLLDCLDETAILS.NCOMMONCLIENTNUMBER(+)"
                t_query += "  and tblcdslcldetails.ncommonclientnumber=   tblclmast.ncommonclientnumber"
                t_query += "  and tblnsdlcldetails.ncommonclientnumber=   tblclmast.ncommonclientnumber"
                t_query += " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
                t_query += " AND TBLCLMAST.NACCOUNTTYPE =7"
                t_query += " AND TBLCLMAST.NCOMMONCLIENTNUMBER =" _
                           & lcClientNo

        End Select

        ' ErrMessage is not read after this call, so callers see only the returned table.
        lodatatable = LD_DataTable(t_query, gcUserId, gcUserPass, gcDataString(0), ErrMessage)
        Return lodatatable

    End Function

    ''' <summary>
    ''' Parses with NumberStyles.Number under the invariant culture, which accepts surrounding
    ''' spaces, a sign, thousands commas and a decimal point. For example, " 1,234 " becomes "1234".
    ''' Text that does not parse, including an empty string, becomes NULL. The condition "= NULL" is
    ''' never true in SQL, so such a query returns no rows. Only digits, a sign and a point can
    ''' reach the SQL.
    ''' </summary>
    Private Shared Function ClientNumberLiteral(ByVal ncomclno As String) As String
        Dim lnClientNo As Decimal
        If Decimal.TryParse(ncomclno, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, lnClientNo) Then
            Return lnClientNo.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return "NULL"
    End Function

    Private Sub frmSendSMS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape clears the form only after a Yes answer. It returns the menu to its starting
            ' state, with Send SMS off and Refresh on.
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Clear Form Details", Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Dim lnMenuItem As Object
                    For Each lnMenuItem In Me.brMainMenu.Items
                        ' Menu items are late bound through Object, and the name checks ignore
                        ' case because of Option Compare Text.
                        If lnMenuItem.name = "Send SMS" Then
                            lnMenuItem.enabled = False
                        ElseIf lnMenuItem.name = "Refresh" Then
                            lnMenuItem.enabled = True
                        End If
                    Next

                    Me.grconSMSDetail.DataSource = Nothing
                    Me.grconViewLog.DataSource = Nothing
                    ' Columns are cleared so that the next data binding creates them again from
                    ' the new source.
                    Me.grvwSMSDetail.Columns.Clear()
                    Me.grvwViewLog.Columns.Clear()
                    Me.leSMSProvider.Text = ""
                    Me.chkDefaultMessage.Checked = False
                    tbpage.SelectedTabPageIndex = 0

                End If
            ElseIf e.KeyCode = Keys.F1 Then
                Dim ltab As String
                ' The help topic depends on the selected tab. Any tab other than these three opens
                ' no help.
                ltab = Me.tbpage.SelectedTabPage.Name
                If ltab = "tbpagSendSMS" Then
                    ' Opens the compiled help file that sits next to the executable, at the given
                    ' topic id.
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2897")
                ElseIf ltab = "tbpagSetting" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2898")
                ElseIf ltab = "tbpagViewLog" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2899")
                End If


            End If
        Catch ex As Exception
            ' Every exception raised in the handler is passed to CatchOperations instead of
            ' reaching the caller.
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmSendSMS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.Width = 960
        ' Without KeyPreview, keys pressed in child controls would not reach frmSendSMS_KeyDown.
        Me.KeyPreview = True
        Dim lcFilter As New ArrayList
        Dim mnuCtr As Object
        Dim lcErr As String
        Try
            lcErr = ""

            ' Each toolbar entry joins a caption and a number with "$". The & in a caption marks
            ' its access key.
            lcFilter.Add("&Refresh" & "$" & "0")
            lcFilter.Add("&Send SMS" & "$" & "1")
            lcFilter.Add("&Excel" & "$" & "2")
            lcFilter.Add("E&xit" & "$" & "3")

            Call moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, lcFilter)
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)
            ' Send SMS starts out disabled, which is the same state the Escape reset restores.
            ' Every item gets its own name as its hint.
            For Each mnuCtr In Me.brMainMenu.Items
                If mnuCtr.name = "Send SMS" Then
                    mnuCtr.enabled = False
                Else
                    mnuCtr.enabled = True
                End If
                mnuCtr.hint = mnuCtr.name
            Next

            Call loadProviderSetting()
            ' The Select column of the SMS type grid holds decimals (0 as "Select"), so checked
            ' and unchecked map to 1 and 0. Null and grayed values also show as 0.
            With Me.repochkclient
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .NullStyle = StyleIndeterminate
                .NullText = 0D
                .ValueGrayed = 0D
            End With

            Me.dtFromDate.DateTime = Now.Date
            Me.dtTodate.DateTime = Now.Date
            ' Only the from-date can be edited, and both dates start at today.
            Me.dtTodate.Enabled = False
            Call FillGridSMStype()
            Me.chkMessageEdit.Checked = True
            ' The flag is set together with the checkbox before the message grid is filled.
            mbEditMessage = True
            Call FillMessageGrid()
            ' Selects the first provider and keeps its EditValue in mnsmsprovider.
            Me.leSMSProvider.ItemIndex = 0
            Me.mnsmsprovider = Me.leSMSProvider.EditValue

            Me.chkAutoRefresh.CheckState = CheckState.Checked

            If chkAutoRefresh.Checked Then
                ' Start sets Enabled to True, so after both blocks the timer is running whenever
                ' auto-refresh is checked, as it was just set to be.
                tmAutoRefresh.Enabled = False
                tmAutoRefresh.Start()


            End If
            If chkAutoRefresh.Checked Then
                tmAutoRefresh.Enabled = True

            End If


            Me.tbpage.SelectedTabPageIndex = 0
            Me.dtFromDate.Focus()
            WaitForm.Instance("Loading...", Nothing) = False

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the six SMS types as constant rows from dual joined with UNION ALL. Each row starts
    ''' unselected (0), and its hidden NSMSTYPE holds the values 1 to 6.
    ''' </summary>
    Private Sub FillGridSMStype()
        Dim t_query As String = ""
        Dim ErrMessage As String = ""

        Dim lodatatable As DataTable = New DataTable
        t_query = ""
        t_query += "Select 0 as ""Select"",1 as ""NSMSTYPE"",'Client Status' as ""CSMSTYPE"" from dual "
        t_query += " union all Select  0 as ""Select"", 2 as ""NSMSTYPE"",'Perm. Address Modification' as ""CSMSTYPE"" from dual "
        t_query += " Union all Select  0 as ""Select"", 3 as ""NSMSTYPE"",'Corros. Address Modification' as ""CSMSTYPE"" from dual "
        t_query += " union all Select  0 as ""Select"",  4 ""NSMSTYPE"",'PAN Modification' as ""CSMSTYPE"" from dual "
        t_query += " union all Select  0 as ""Select"",  5 ""NSMSTYPE"",'Mobile Modification ' as ""CSMSTYPE"" from dual"
        t_query += " union all Select  0 as ""Select"",  6 ""NSMSTYPE"",'Bank Details Modification ' as ""CSMSTYPE"" from dual"


        lodatatable = LD_DataTable(t_query, gcUserId, gcUserPass, gcDataString(0), ErrMessage)
        ' If the query returns Nothing or no rows, the grid keeps whatever binding it had before.
        If Not lodatatable Is Nothing Then
            If lodatatable.Rows.Count > 0 Then
                Me.grConSMSType.DataSource = lodatatable.DefaultView
                SetGridFeatures(Me.grvwSMSType)
                With Me.grvwSMSType
                    .OptionsBehavior.Editable = True
                    .OptionsView.ColumnAutoWidth = False
                    .Columns("NSMSTYPE").Visible = False
                    .Columns("CSMSTYPE").Caption = "SMS Type"
                    ' Only the Select checkbox can be edited, because the type caption is
                    ' read-only.
                    .Columns("CSMSTYPE").OptionsColumn.ReadOnly = True
                    .Columns("Select").ColumnEdit = Me.repochkclient
                    .Columns("Select").Width = 120
                    .Columns("CSMSTYPE").Width = 400
                End With
            End If
        End If

    End Sub
    ''' <summary>
    ''' Lists the stored SMS types in order of nsmstype. The key and client status columns are
    ''' hidden, and the message text is shown read-only in a memo pop-up editor.
    ''' </summary>
    Private Sub FillMessageGrid()
        Dim t_query As String = ""
        Dim ErrMessage As String = ""

        Dim lodatatable As DataTable = New DataTable
        Try
            lodatatable = New DataTable
            t_query = ""
            t_query = ""

            t_query += "select tblsmstype.nsmstype as ""NSMSTYPE"","
            t_query += "tblsmstype.cclientstatus as ""CCLIENTSTATUS"","
            t_query += "tblsmstype.csmsdesc as ""SMS Description"","
            t_query += "tblsmstype.csmsmessage as ""Message"" "
            t_query += "from tblsmstype "
            t_query += "order by tblsmstype.nsmstype "

            lodatatable = LD_DataTable(t_query, gcUserId, gcUserPass, gcDataString(0), ErrMessage)

            ' There is no Nothing check here, so a Nothing result raises an exception that is
            ' handled by the Catch below.
            If lodatatable.Rows.Count > 0 Then
                Me.grConMessage.DataSource = lodatatable.DefaultView
                SetGridFeatures(Me.grvwMessage)
                With grvwMessage

                    .OptionsBehavior.Editable = True
                    .OptionsView.ColumnAutoWidth = False
                    .Columns("NSMSTYPE").Visible = False
                    .Columns("CCLIENTSTATUS").Visible = False
                    .Columns("Message").ColumnEdit = Me.repoMemoExEdit

                    .Columns("SMS Description").Width = 200
                    .Columns("Message").Width = 200

                    .Columns("SMS Description").OptionsColumn.ReadOnly = True
                    .Columns("Message").OptionsColumn.ReadOnly = True


                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
