' Looks up every client account that shares a PAN number within a chosen firm, then merges two
' accounts or splits one out through stored procedures. On load the option combo is filled, and
' the firm lookup fills itself from a linked-database table when its handle is created. Refresh
' builds an outer-joined query filtered by PAN, firm and, for branch logins, branch, and binds the
' rows to the merging or splitting tab page. Save packs the on-screen values into parameter
' strings, calls the matching procedure and shows the text it returns. The close flag set by Exit
' is the only way the form can close, and Option Compare Text makes the option-text comparisons
' case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Public Class frmAccountMerging
    Private moLDToolBar As LDToolBar = New LDToolBar
    ''' <summary>
    ''' Released together with the toolbar when the user confirms Exit.
    ''' </summary>
    Private moLdcommFunc As New LDcommonFunctions
    Private mbFormClose As Boolean
    ''' <summary>
    ''' Holds the rows from the latest refresh and is bound directly as the grid's data source.
    ''' </summary>
    Private moDataTable As New DataTable
    ''' <summary>
    ''' Shared by every refresh; it is cleared at the start of each one because the query is built
    ''' by appending.
    ''' </summary>
    Private lcSql As String = String.Empty
    Private lcResult As String = String.Empty
    Private lcReturnMsg As String = String.Empty
    ''' <summary>
    ''' Parameter list for the stored procedures, replaced with a new list on every confirmed save.
    ''' </summary>
    Private loArrayList As ArrayList = New ArrayList
    Private loDatatable As New Data.DataTable
    ''' <summary>
    ''' Check editor attached to the SEL column of the splitting grid once that grid has data.
    ''' </summary>
    Private repochkld As New RepositoryItemCheckEdit

    Private Sub frmAccountMerging_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' These two texts are the exact values that refresh, save and validation compare
            ' against to choose a mode.
            Me.CboReport.Properties.Items.Add("Account Merging")
            Me.CboReport.Properties.Items.Add("Account Spliting")

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cmdrefresh_Click(sender As Object, e As EventArgs) Handles cmdrefresh.Click
        Try
            ' The PAN is checked before the option, so a blank PAN is reported first and the
            ' cursor returns to the PAN box.
            If ctxtpannumber.Text.Trim = "" Then
                XtraMessageBox.Show("Pan No Cannot Be Blank", "ZENSATRO")
                ctxtpannumber.Focus()
                Exit Sub
            End If
            If Me.CboReport.Text = "" Then
                XtraMessageBox.Show("Please Select Option", "ZENSATRO")
                Exit Sub
            End If
            ' Without this reset, a second refresh would append a new query onto the previous one.
            lcSql = ""
            If Me.CboReport.Text = "Account Merging" Then
                ' The (+) markers are Oracle outer-join syntax. A client with no LD, CDSL or NSDL
                ' row still appears, with those columns null. The joins to tblcldetails and
                ' tblaccounttype are inner, so a client must have both.
                lcSql += "  select "
                lcSql += "               tblclmast.ncommonclientnumber as ""ncommonclientnumber"", "
                lcSql += "               tblaccounttype.caccountdesc as ""Account Desc"", "
                lcSql += "               tblcldetails.cpannumber as ""PAN Number"","
                lcSql += "               tblldclcostinfo.cstatus as ""LD Status"","
                lcSql += "               tblldclcontactinfo.cactiveclient  as ""LD Active Client"","
                lcSql += "               tblcdslcldetails.ccdslstatus as ""CDSL Status"","
                lcSql += "               tblnsdlcldetails.cnsdlclstatus as ""NSDL Status"","
                lcSql += "               tblldcldetails.cowncode as ""LD Code"","
                lcSql += "               tblcdslcldetails.cclientboid as ""CDSL BoId"" ,"
                lcSql += "               tblnsdlcldetails.cclientboid as ""NSDL BoId"""
                lcSql += "         from tblclmast,"
                lcSql += "              tblcldetails,"
                lcSql += "              tblldclcostinfo,"
                lcSql += "              tblcdslcldetails,"
                lcSql += "              tblnsdlcldetails ,"
                lcSql += "              tblaccounttype ,"
                lcSql += "              tblldcldetails , tblldclcontactinfo"
                lcSql += "         where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber"
                lcSql += "           and tblclmast.naccounttype = tblaccounttype.naccounttype"
                lcSql += "           and tblclmast.ncommonclientnumber ="
                lcSql += "               tblldclcostinfo.ncommonclientnumber(+)"
                lcSql += "           and tblclmast.ncommonclientnumber ="
                lcSql += "               tblldclcontactinfo.ncommonclientnumber(+)"
                lcSql += "           and tblclmast.ncommonclientnumber ="
                lcSql += "                tblldcldetails.ncommonclientnumber(+)"
                lcSql += "           and tblclmast.ncommonclientnumber ="
                lcSql += "               tblcdslcldetails.ncommonclientnumber(+)"
                lcSql += "           and tblclmast.ncommonclientnumber ="
                lcSql += "               tblnsdlcldetails.ncommonclientnumber(+)"
                ' Single quotes are doubled so they stay inside the SQL literal, for example
                ' O'NEIL becomes O''NEIL.
                lcSql += "           and tblcldetails.cpannumber = '" & ctxtpannumber.Text.Trim.Replace("'", "''") & "'"
                ' The firm condition carries (+) on the firm column, so it narrows the outer join
                ' instead of dropping rows. A client with no LD row for this firm still appears,
                ' with empty LD columns. A firm must already be selected, because EditValue is
                ' converted with ToString.
                lcSql += "           and tblldcldetails.cfirmnumber(+) = '" & Me.lefirm.EditValue.ToString.Trim.Replace("'", "''") & "'"
                lcSql += "           and tblldclcontactinfo.cfirmnumber(+) = '" & Me.lefirm.EditValue.ToString.Trim.Replace("'", "''") & "'"
                ' For branch logins the text returned by Branchfilter is appended, keyed on the
                ' client master's branch code.
                If gLoginType = generalmodule.LoginType.Branch Then
                    lcSql += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
                End If
                moDataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
                ' An empty result leaves the tab page and grid as they were and sends focus back
                ' to the PAN box.
                If moDataTable.Rows.Count = 0 Then
                    XtraMessageBox.Show("No data found", "ZENSATRO")
                    ctxtpannumber.Focus()
                    Exit Sub
                Else
                    ' The merging page is shown only after a lookup returns rows; choosing the
                    ' option alone hides only the other page.
                    Me.tbPageAccMerging.PageVisible = True
                    Me.tbPageAccMerging.PageEnabled = True

                    Me.grConAccMerging.DataSource = moDataTable

                End If
            Else
                ' Same query as merging, plus a SEL column for ticking rows and a restriction to
                ' account types 3 and 5.
                lcSql += "  select "
                ' Gives every row an unticked value of 0, which the check editor then turns into a
                ' tickbox.
                lcSql += "               0 AS ""SEL"","
                lcSql += "               tblclmast.ncommonclientnumber as ""ncommonclientnumber"", "
                lcSql += "               tblaccounttype.caccountdesc as ""Account Desc"", "
                lcSql += "               tblcldetails.cpannumber as ""PAN Number"","
                lcSql += "               tblldclcostinfo.cstatus as ""LD Status"","
                lcSql += "               tblldclcontactinfo.cactiveclient  as ""LD Active Client"","
                lcSql += "               tblcdslcldetails.ccdslstatus as ""CDSL Status"","
                lcSql += "               tblnsdlcldetails.cnsdlclstatus as ""NSDL Status"","
                lcSql += "               tblldcldetails.cowncode as ""LD Code"","
                lcSql += "               tblcdslcldetails.cclientboid as ""CDSL BoId"" ,"
                lcSql += "               tblnsdlcldetails.cclientboid as ""NSDL BoId"""
                lcSql += "         from tblclmast,"
                lcSql += "              tblcldetails,"
                lcSql += "              tblldclcostinfo,"
                lcSql += "              tblcdslcldetails,"
                lcSql += "              tblnsdlcldetails ,"
                lcSql += "              tblaccounttype ,"
                lcSql += "              tblldcldetails , tblldclcontactinfo"
                lcSql += "         where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber"
                lcSql += "           and tblclmast.naccounttype = tblaccounttype.naccounttype"
                lcSql += "           and tblclmast.ncommonclientnumber ="
                lcSql += "               tblldclcostinfo.ncommonclientnumber(+)"
                lcSql += "           and tblclmast.ncommonclientnumber ="
                lcSql += "               tblldclcontactinfo.ncommonclientnumber(+)"
                lcSql += "           and tblclmast.ncommonclientnumber ="
                lcSql += "                tblldcldetails.ncommonclientnumber(+)"
                lcSql += "           and tblclmast.ncommonclientnumber ="
                lcSql += "               tblcdslcldetails.ncommonclientnumber(+)"
                lcSql += "           and tblclmast.ncommonclientnumber ="
                lcSql += "               tblnsdlcldetails.ncommonclientnumber(+)"
                lcSql += "           and tblcldetails.cpannumber = '" & ctxtpannumber.Text.Trim.Replace("'", "''") & "'"
                lcSql += "           and tblldcldetails.cfirmnumber(+) = '" & Me.lefirm.EditValue.ToString.Trim.Replace("'", "''") & "'"
                lcSql += "           and tblldclcontactinfo.cfirmnumber(+) = '" & Me.lefirm.EditValue.ToString.Trim.Replace("'", "''") & "'"
                lcSql += "           and tblclmast.naccounttype in (3,5)"
                If gLoginType = generalmodule.LoginType.Branch Then
                    lcSql += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
                End If
                moDataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
                If moDataTable.Rows.Count = 0 Then
                    XtraMessageBox.Show("No data found", "ZENSATRO")
                    ctxtpannumber.Focus()
                    Exit Sub
                Else
                    Me.tbPageAccSpliting.PageVisible = True
                    Me.tbPageAccSpliting.PageEnabled = True

                    Me.grConAccSpliting.DataSource = moDataTable
                    ' The check editor is attached only after binding, since the SEL column exists
                    ' only once the data source has been set.
                    Me.grVwAccSpliting.Columns("SEL").ColumnEdit = repochkld
                    Me.grVwAccSpliting.OptionsBehavior.Editable = True
                    Me.grVwAccSpliting.Columns("SEL").OptionsColumn.AllowEdit = True
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cmdsave_Click(sender As Object, e As EventArgs) Handles cmdsave.Click
        Try


            ' Despite its name, in splitting mode this holds the client number that is sent, not
            ' SQL.
            Dim SQLstring As String = ""
            If XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then

                ' A fresh list keeps parameters from an earlier save from being sent again.
                loArrayList = New ArrayList

                If Me.CboReport.Text = "Account Merging" Then
                    With loArrayList
                        .Add("oresult¥O¥C¥")
                        .Add("icuact¥I¥C¥U")
                        ' The old and new account codes come from the text boxes, not from the
                        ' grid rows shown by refresh.
                        .Add("icoldcommonclientcode¥I¥C¥" + ctxtoldaccount.Text.Trim)
                        .Add("icnewcommonclientcode¥I¥C¥" + ctxtnewaccount.Text.Trim)
                        .Add("icpannumber¥I¥C¥" + ctxtpannumber.Text.Trim)
                        .Add("icfirmnumber¥I¥C¥" + Me.lefirm.EditValue.ToString.Trim)
                    End With

                    ' This local lcResult hides the class field of the same name inside this
                    ' block.
                    Dim lcResult As Object = LD_ExecProcedure("sp_accountmerging", loArrayList, gcUserId, gcUserPass, gcDataString(0), 1)

                    Dim lastr() As String
                    lastr = Split(lcResult, "~")
                    lcReturnMsg = lcResult.ToString
                    ' Every occurrence of 99 and of ~ is removed before display, wherever it
                    ' appears, so a return such as 99~Account merged is shown as Account merged.
                    lcReturnMsg = lcReturnMsg.Replace("99", "")
                    lcReturnMsg = lcReturnMsg.Replace("~", "")
                    lcReturnMsg = lcReturnMsg.Trim

                    ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Else
                    ' The first row whose SEL box is ticked is sent; row handle 0, the first row in
                    ' the view's current sort, when none is ticked.
                    Me.grVwAccSpliting.PostEditor()
                    ' Row handles from 0 to RowCount - 1 follow the view's current sort and
                    ' filter, not the order of the underlying table.
                    For lnRow As Integer = 0 To Me.grVwAccSpliting.RowCount - 1
                        Dim loSel As Object = Me.grVwAccSpliting.GetRowCellValue(lnRow, "SEL")
                        ' Nothing and DBNull are ruled out before CBool, which throws on DBNull.
                        ' CBool accepts both the query's numeric 0 and the editor's Boolean value.
                        If loSel IsNot Nothing AndAlso Not IsDBNull(loSel) AndAlso CBool(loSel) Then
                            SQLstring = Me.grVwAccSpliting.GetRowCellValue(lnRow, "ncommonclientnumber").ToString.Trim
                            Exit For
                        End If
                    Next
                    If SQLstring = "" Then SQLstring = Me.grVwAccSpliting.GetRowCellValue(0, "ncommonclientnumber").ToString.Trim
                    With loArrayList
                        .Add("oresult¥O¥C¥")
                        .Add("icuact¥I¥C¥U")
                        ' Only the single chosen client number is sent, together with the PAN and
                        ' firm that refresh used.
                        .Add("icCommonclientno¥I¥C¥" + SQLstring)
                        .Add("icpannumber¥I¥C¥" + ctxtpannumber.Text.Trim)
                        .Add("icfirmnumber¥I¥C¥" + Me.lefirm.EditValue.ToString.Trim)
                    End With

                    Dim lcResult As Object = LD_ExecProcedure("sp_accountspliting", loArrayList, gcUserId, gcUserPass, gcDataString(0), 1)

                    Dim lastr() As String
                    lastr = Split(lcResult, "~")
                    lcReturnMsg = lcResult.ToString
                    ' The same stripping of 99 and ~ is applied to the splitting result as to the
                    ' merging result.
                    lcReturnMsg = lcReturnMsg.Replace("99", "")
                    lcReturnMsg = lcReturnMsg.Replace("~", "")
                    lcReturnMsg = lcReturnMsg.Trim

                    ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                End If

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The lookup is filled only while it has no data source, so a re-created handle does not query
    ''' again or add duplicate columns.
    ''' </summary>
    Private Sub lefirm_HandleCreated(sender As Object, e As EventArgs) Handles lefirm.HandleCreated
        Try
            Me.lefirm.Visible = True
            Dim m_lecFirm As String = ""
            Dim lccerror As String = ""
            With Me.lefirm
                If .Properties.DataSource Is Nothing Then
                    ' Reads firm names and codes from the ldbo.tblfirmcreation table over the
                    ' cmldlink database link, sorted by name.
                    m_lecFirm += "Select  ldbo.tblfirmcreation.CFIRMNAME as ""CFIRMNAME"" ,ldbo.tblfirmcreation.CUSERFIRMCODE as ""cfirmnumber"" from ldbo.tblfirmcreation@cmldlink "
                    m_lecFirm += "order by ldbo.tblfirmcreation.CFIRMNAME "
                    ' The error text from LD_DataTable is collected in lccerror but not shown, and
                    ' the view of the returned table becomes the list source.
                    .Properties.DataSource = LD_DataTable(m_lecFirm, gcUserId, gcUserPass, gcDataString(0), lccerror).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNAME", 20, "Firm Name"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cfirmnumber", 10, "Firm Code"))
                    ' The user sees the firm name, while EditValue holds cfirmnumber, which
                    ' refresh and save both use as the firm number.
                    .Properties.DisplayMember = "CFIRMNAME"
                    .Properties.ValueMember = "cfirmnumber"
                    .Properties.Columns("cfirmnumber").Visible = False
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' The flag must be set before Close, otherwise FormClosing cancels the close.
                mbFormClose = True
                ' Re-enables the menu entry so the form can be opened again from the menu.
                frmMenu.mnuAccountMerging.Enabled = True
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmAccountMerging_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' Any close not started by the Exit button, such as the title-bar close, is cancelled
            ' because the flag is still False.
            If mbFormClose = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub CboReport_Validating(sender As Object, e As CancelEventArgs) Handles CboReport.Validating
        Try
            ' A blank option only shows a message; e.Cancel is left alone, so focus can still
            ' leave the combo.
            If Me.CboReport.Text = "" Then
                XtraMessageBox.Show("Option Name not be left blank", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Only the opposite page is hidden here; the chosen page stays as it was until a
            ' refresh returns rows.
            If Me.CboReport.Text = "Account Merging" Then
                Me.tbPageAccSpliting.PageVisible = False
                Me.tbPageAccSpliting.PageEnabled = False
            ElseIf Me.CboReport.Text = "Account Spliting" Then
                Me.tbPageAccMerging.PageVisible = False
                Me.tbPageAccMerging.PageEnabled = False
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
