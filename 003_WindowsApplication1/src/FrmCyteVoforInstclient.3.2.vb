' Loads the pick lists and grid lookup editors for a screen that edits client brokerage settings,
' reading from Oracle tables reached through the cmldlink database link. Choosing a firm fires
' ccboFirmnumber_Validated, which binds a brokerage code lookup to each of the five brokerage
' grids and fills the branch list. FillFirmnumber then fills the family and client lists from
' whatever branch, family and client-type choices are already on the form. The firm text in
' ccboFirmnumber is part of every query, and the entire-branch and entire-family checkboxes decide
' whether the branch and family filters are added. Refresh checks the selection, loads the records
' and makes the grids editable, and Exit hands control back to the main menu.
Option Compare Text

Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel.Design
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils

Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills one combo box, chosen by lcvalue, from a data reader, so the lists cascade: firm, then
    ''' branch under that firm, then family under the chosen branches, then client under all earlier
    ''' choices. Each list is cleared before it is reloaded, so calling it again replaces the
    ''' entries instead of adding to them.
    ''' </summary>
    Public Sub FillFirmnumber(ByRef lcvalue As String)
        Dim strerrmsg As String = ""
        Dim strbrdata As String = ""
        Dim strnewbr As String
        Dim declrd As OracleDataReader
        Try
            ' Option Compare Text makes this match ignore case, so "branch" selects the same case
            ' as "Branch". Any other value matches no case and the method does nothing.
            Select Case lcvalue
                Case "Firm"
                    Call ccboFirmnumber.Properties.Items.Clear()
                    strbrdata = ""
                    strbrdata = strbrdata + " Select ldbo.tblfirmcreation.CUSERFIRMCODE as ""CFIRMNUMBER"" from ldbo.tblfirmcreation@cmldlink "
                    strbrdata = strbrdata + " order by ldbo.tblfirmcreation.CUSERFIRMCODE "
                    ' strerrmsg is filled by the call but never read here. A Nothing reader makes
                    ' the method return quietly and leaves the combo empty after the Clear above.
                    declrd = moLdconn.LD_DataReader(strbrdata, gcUserId, gcUserPass, gcDataString(0), strerrmsg, Nothing)
                    If IsNothing(declrd) Then Exit Sub
                    If Not declrd.HasRows Then declrd.Close() : Exit Sub
                    While declrd.Read
                        ' IIf turns a DBNull code into an empty string. It evaluates both of its
                        ' arguments before it chooses one.
                        Call ccboFirmnumber.Properties.Items.Add(IIf(IsDBNull(declrd.Item("CFIRMNUMBER")) = True, "", declrd.Item("CFIRMNUMBER")))
                        ' Space closes the dropdown, and with the text editor disabled the user
                        ' can only pick listed items. Both settings are applied again on every row
                        ' read.
                        ccboFirmnumber.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                        ccboFirmnumber.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                    End While
                    declrd.Close()
                    ccboFirmnumber.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Case "Branch"
                    Call ccboBranch.Properties.Items.Clear()
                    strbrdata = ""
                    strbrdata = strbrdata + "SELECT LDBO.BRANCHHO.BRANCHCODE AS ""CBRANCHCODE"",LDBO.BRANCHHO.BRANCHNAME AS ""CBRANCHNAME"" FROM LDBO.BRANCHHO@CMLDLINK "
                    ' Apostrophes in the firm text are doubled so the quoted literal stays well
                    ' formed. Only branches marked ACTIVE='Y' are listed.
                    strbrdata = strbrdata + "WHERE LDBO.BRANCHHO.FIRMNUMBER='" & Replace(ccboFirmnumber.Text, "'", "''") & "' "
                    strbrdata = strbrdata + "AND LDBO.BRANCHHO.ACTIVE='Y' "
                    strbrdata = strbrdata + "order by BRANCHCODE "
                    declrd = moLdconn.LD_DataReader(strbrdata, gcUserId, gcUserPass, gcDataString(0), strerrmsg, Nothing)
                    If IsNothing(declrd) Then Exit Sub
                    If Not declrd.HasRows Then declrd.Close() : Exit Sub
                    While declrd.Read
                        Call ccboBranch.Properties.Items.Add(IIf(IsDBNull(declrd.Item("CBRANCHCODE")) = True, "", declrd.Item("CBRANCHCODE")))
                        ccboBranch.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                        ccboBranch.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                    End While
                    declrd.Close()
                    ccboBranch.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Case "Family"
                    ' With no branch text there is nothing to filter by, so the family list keeps
                    ' its old items instead of being cleared.
                    If ccboBranch.Text = "" Then Exit Sub
                    Call ccbofamily.Properties.Items.Clear()
                    strbrdata = ""
                    strbrdata = strbrdata + "SELECT LDBO.FAMACCTS.OOWNCODE AS ""CFAMILYCODE"",LDBO.FAMACCTS.FIBSACCT AS ""FIBSACCT"" FROM LDBO.FAMACCTS@CMLDLINK "
                    strbrdata = strbrdata + " WHERE LDBO.FAMACCTS.FIRMNUMBER='" & Replace(ccboFirmnumber.Text, "'", "''") & "' "
                    ' Splitdata turns the branch selection into the body of an IN list, and its
                    ' last character is removed before the text is wrapped in brackets. An empty
                    ' result would make Substring(0, -1) throw, and the Catch below handles that.
                    If chkEntirebranch.CheckState = CheckState.Unchecked Then
                        strnewbr = Splitdata(ccboBranch.Text)
                        strbrdata = strbrdata & " AND LDBO.FAMACCTS.BRCODE IN (" & strnewbr.Substring(0, strnewbr.Length - 1) & ")" & " "
                    End If
                    strbrdata = strbrdata + " order by oowncode "
                    declrd = moLdconn.LD_DataReader(strbrdata, gcUserId, gcUserPass, gcDataString(0), strerrmsg, Nothing)
                    If IsNothing(declrd) Then Exit Sub
                    ' Unlike the firm and branch cases, an empty family result shows a message
                    ' before the method returns.
                    If Not declrd.HasRows Then XtraMessageBox.Show("No Data found in Family Master for selected Branch", "ZENSATRO - " & Text) : declrd.Close() : Exit Sub
                    While declrd.Read
                        Call ccbofamily.Properties.Items.Add(IIf(IsDBNull(declrd.Item("CFAMILYCODE")) = True, "", declrd.Item("CFAMILYCODE")))
                        ccbofamily.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                        ccbofamily.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                    End While
                    ' A single space is added after the family codes as an extra, blank choice in
                    ' the list.
                    Call ccbofamily.Properties.Items.Add(" ")
                    declrd.Close()
                    ccbofamily.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Case "Client"
                    Call ccboclient.Properties.Items.Clear()
                    strbrdata = ""
                    ' Joins ldfibs to ACCOUNTDETAIL on both owner code and firm number, so the
                    ' account flags below are read for the same firm's account.
                    strbrdata = strbrdata + "SELECT LDFIBS.OOWNCODE AS ""CLDOWNCODE"", LDFIBS.FIBSACCT AS  ""CCLIENTNAME""  "
                    strbrdata = strbrdata + "FROM ldfibs@cmldlink, ldbo.ACCOUNTDETAIL@cmldlink "
                    strbrdata = strbrdata + "WHERE LDFIBS.FIRMNUMBER='" & Replace(ccboFirmnumber.Text, "'", "''") & "' "
                    strbrdata = strbrdata + "and ldfibs.oowncode=ACCOUNTDETAIL.oowncode "
                    strbrdata = strbrdata + "and ldfibs.firmnumber=ACCOUNTDETAIL.firmnumber "
                    ' The client-type radio index chooses the account flag filter. Index 2 needs
                    ' all three flags to be 'N'. Any other index, such as -1 when nothing is
                    ' selected, adds no flag filter.
                    Select Case rdgrpclienttype.SelectedIndex
                        Case 0 'Institute CLIENT
                            strbrdata = strbrdata & " and ACCOUNTDETAIL.INSTITUTE='Y' "
                        Case 1 'warehousing
                            strbrdata = strbrdata & " and ACCOUNTDETAIL.WAREHOUSING='Y' "
                        Case 2
                            strbrdata = strbrdata & " and ACCOUNTDETAIL.INSTITUTE='N' and ACCOUNTDETAIL.WAREHOUSING='N' and ACCOUNTDETAIL.FII='N' "
                        Case 3
                            strbrdata = strbrdata & " and ACCOUNTDETAIL.FII='Y' "
                    End Select
                    If chkEntirebranch.CheckState = CheckState.Unchecked Then
                        strnewbr = Splitdata(ccboBranch.Text)
                        strbrdata = strbrdata & "and LDFIBS.brcode IN (" & strnewbr.Substring(0, strnewbr.Length - 1) & ")" & " "
                    End If
                    ' The family filter is built the same way as the branch filter, from the
                    ' checked family items, and it applies only when "entire family" is unchecked.
                    If chkentirefamily.CheckState = CheckState.Unchecked Then
                        strnewbr = Splitdata(ccbofamily.Text)
                        strbrdata = strbrdata & "and LDFIBS.family IN (" & strnewbr.Substring(0, strnewbr.Length - 1) & ")" & " "
                    End If
                    strbrdata = strbrdata + "order by ldfibs.oowncode "
                    declrd = moLdconn.LD_DataReader(strbrdata, gcUserId, gcUserPass, gcDataString(0), strerrmsg, Nothing)
                    If IsNothing(declrd) Then Exit Sub
                    If Not declrd.HasRows Then XtraMessageBox.Show("No Client Data found in selected criteria", "ZENSATRO - " & Text) : declrd.Close() : Exit Sub
                    While declrd.Read
                        Call ccboclient.Properties.Items.Add(IIf(IsDBNull(declrd.Item("CLDOWNCODE")) = True, "", declrd.Item("CLDOWNCODE")))
                        ccboclient.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                        ccboclient.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                    End While
                    declrd.Close()
                    ccboclient.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            End Select
        Catch ex As Exception
            ' Any exception from the queries, the Substring calls or the control updates goes to
            ' CatchOperations with this form.
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Try
            ' Nothing changes unless the user confirms with Yes.
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' IsExiting is set before Me.Close so it already holds True while the form is
                ' closing. The main menu items are enabled again before the close.
                IsExiting = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuldclbrokchange.Enabled = True
                    Me.Close()
                End With
                ' The exit is recorded against the same menu item that Refresh uses for its audit
                ' entry.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuldclbrokchange)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Dim pvoldcode As String
        Try
            pvoldcode = ""
            ' Every later query and the record load depend on a firm, so nothing else is checked
            ' until one is chosen.
            If ccboFirmnumber.Text = "" Then
                XtraMessageBox.Show("Select LD Firm ", "ZENSATRO - " & Me.Text)
                ccboFirmnumber.Focus()
                Exit Sub
            End If
            ' Selection index 1 takes the client from the combo lists and checks that each filter
            ' left unchecked has a value. Any other index takes a typed client code from
            ' ctxtldclientcode.
            If Rdgrprecselection.SelectedIndex = 1 Then
                If chkentireclient.CheckState = CheckState.Unchecked Then
                    If ccboclient.Text = "" Then
                        XtraMessageBox.Show("Select Client Code ", "ZENSATRO - " & Me.Text)
                        ccboclient.Focus()
                        Exit Sub
                    End If
                End If
                If chkEntirebranch.CheckState = CheckState.Unchecked Then
                    ' EditValue is compared as an Object under late binding, so an unset (Nothing)
                    ' value also counts as empty here.
                    If ccboBranch.EditValue = "" Then
                        XtraMessageBox.Show("Select LD Branch ", "ZENSATRO - " & Me.Text)
                        ccboBranch.Focus()
                        Exit Sub
                    End If
                End If
                If chkentirefamily.CheckState = CheckState.Unchecked Then
                    If ccbofamily.EditValue = "" Then
                        XtraMessageBox.Show("Select LD Family ", "ZENSATRO - " & Me.Text)
                        ccbofamily.Focus()
                        Exit Sub
                    End If
                End If
                pvoldcode = ccboclient.Text
            Else
                If ctxtldclientcode.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Select Client Code ", "ZENSATRO - " & Me.Text)
                    ctxtldclientcode.Focus()
                    Exit Sub
                Else
                    pvoldcode = ctxtldclientcode.Text
                End If
            End If
            ' Reached with an empty code when "entire client" is checked and no client is picked,
            ' so the combo text is used anyway and may itself be empty.
            If pvoldcode = "" Then
                pvoldcode = ccboclient.Text
            End If

            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.mnuldclbrokchange)
            ' The firm passed here is ctxtFirmnumber, which ccboFirmnumber_Validated copies from
            ' the firm combo. The firm must therefore be validated before Refresh.
            DisplayRecords(ctxtFirmnumber.Text, pvoldcode)
            ' Editing is turned on only after the records are loaded, for all five brokerage
            ' grids.
            grvwextrabrokerage.OptionsBehavior.Editable = True
            grvwldcarryforbrokerage.OptionsBehavior.Editable = True
            grvwlddeliverybrokerage.OptionsBehavior.Editable = True
            grvwldjobbingbrokerage.OptionsBehavior.Editable = True
            grvwldturnoverbrokerage.OptionsBehavior.Editable = True
            ' Refresh is disabled and the client type made read-only, so the loaded records cannot
            ' be swapped for another selection while they are being edited and saved.
            cmdRefresh.Enabled = False
            rdgrpclienttype.Properties.ReadOnly = True
            cmdExit.Enabled = True
            cmdSave.Enabled = True
            cmdExcel.Enabled = False
            mcuact = "R"
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the brokerage-code lookups for the firm in ccboFirmnumber to column index 2 of each of
    ''' the five grids. It runs five queries of the same shape, one for each master table.
    ''' </summary>
    Private Sub SetRepoGridLookupEdit()
        Dim strbrdata As String
        Dim strErrmsg As String = ""
        strbrdata = ""
        Dim IDataTable As DataTable = Nothing

        strbrdata = ""
        strbrdata = strbrdata + "SELECT LDBO.JOBMAST.BROKCODE as ""BROKCODE"" FROM LDBO.JOBMAST@CMLDLINK "
        strbrdata = strbrdata + "WHERE LDBO.JOBMAST.FIRMNUMBER = '" & Replace(ccboFirmnumber.Text, "'", "''") & "' "
        strbrdata = strbrdata + "ORDER BY LDBO.JOBMAST.BROKCODE"
        ' strErrmsg is reused for every query and never read.
        IDataTable = LD_DataTable(strbrdata, gcUserId, gcUserPass, gcDataString(0), strErrmsg)
        ' A Nothing or empty result leaves that grid's column editor and its lookup data as they
        ' were, so codes from an earlier firm can remain in it.
        If Not IDataTable Is Nothing Then
            If IDataTable.Rows.Count > 0 Then
                With repoleldjobbbrok
                    ' Value and display use the same column, so the cell stores exactly the code
                    ' it shows. Trim on the literal leaves "BROKCODE" unchanged.
                    .ValueMember = Trim("BROKCODE")
                    .DisplayMember = Trim("BROKCODE")
                    .DataSource = IDataTable.DefaultView
                    .CloseUpKey = New KeyShortcut(Keys.Space)
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                End With
                ' Column 2 is reached by position, so reordering the grid's columns would attach
                ' this lookup to a different field.
                grvwldjobbingbrokerage.Columns(2).ColumnEdit = repoleldjobbbrok
            End If
        End If

        IDataTable = Nothing
        strbrdata = ""
        strbrdata = strbrdata + "SELECT LDBO.DELMAST.BROKCODE  AS ""BROKCODE"" FROM LDBO.DELMAST@CMLDLINK "
        strbrdata = strbrdata + "WHERE LDBO.DELMAST.FIRMNUMBER = '" & Replace(ccboFirmnumber.Text, "'", "''") & "' "
        strbrdata = strbrdata + "ORDER BY LDBO.DELMAST.BROKCODE"
        IDataTable = LD_DataTable(strbrdata, gcUserId, gcUserPass, gcDataString(0), strErrmsg)
        If Not IDataTable Is Nothing Then
            If IDataTable.Rows.Count > 0 Then
                With repolelddelbrok
                    .ValueMember = Trim("BROKCODE")
                    .DisplayMember = Trim("BROKCODE")
                    .DataSource = IDataTable.DefaultView
                    .CloseUpKey = New KeyShortcut(Keys.Space)
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                End With

                grvwlddeliverybrokerage.Columns(2).ColumnEdit = repolelddelbrok
            End If
        End If


        IDataTable = Nothing
        strbrdata = ""
        strbrdata = strbrdata + "SELECT LDBO.TURNOVERBROKMAST.BROKCODE AS ""BROKCODE"" FROM LDBO.TURNOVERBROKMAST@CMLDLINK "
        strbrdata = strbrdata + "WHERE LDBO.TURNOVERBROKMAST.FIRMNUMBER = '" & Replace(ccboFirmnumber.Text, "'", "''") & "' "
        strbrdata = strbrdata + "ORDER BY LDBO.TURNOVERBROKMAST.BROKCODE"
        IDataTable = LD_DataTable(strbrdata, gcUserId, gcUserPass, gcDataString(0), strErrmsg)
        If Not IDataTable Is Nothing Then
            If IDataTable.Rows.Count > 0 Then
                With repoleldturnbrok
                    .ValueMember = Trim("BROKCODE")
                    .DisplayMember = Trim("BROKCODE")
                    .DataSource = IDataTable.DefaultView
                    .CloseUpKey = New KeyShortcut(Keys.Space)
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                End With
                grvwldturnoverbrokerage.Columns(2).ColumnEdit = repoleldturnbrok
            End If
        End If


        IDataTable = Nothing
        strbrdata = ""
        ' The charge code is aliased to BROKCODE so the same member names bind it like the other
        ' brokerage codes.
        strbrdata = strbrdata + "SELECT LDBO.TBLCLIENTCHARGESMASTER.CCHARGECODE AS ""BROKCODE"" FROM LDBO.TBLCLIENTCHARGESMASTER@CMLDLINK "
        strbrdata = strbrdata + "WHERE LDBO.TBLCLIENTCHARGESMASTER.CFIRMNUMBER = '" & Replace(ccboFirmnumber.Text, "'", "''") & "' "

        strbrdata = strbrdata + "ORDER BY LDBO.TBLCLIENTCHARGESMASTER.CCHARGECODE"
        IDataTable = LD_DataTable(strbrdata, gcUserId, gcUserPass, gcDataString(0), strErrmsg)
        If Not IDataTable Is Nothing Then
            If IDataTable.Rows.Count > 0 Then
                With repoleldextrabrok
                    .ValueMember = Trim("BROKCODE")
                    .DisplayMember = Trim("BROKCODE")
                    .DataSource = IDataTable.DefaultView
                    .CloseUpKey = New KeyShortcut(Keys.Space)
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                End With
                grvwextrabrokerage.Columns(2).ColumnEdit = repoleldextrabrok
            End If
        End If
        IDataTable = Nothing
        strbrdata = ""
        ' The carry-forward table names its code CBROKCODE, and the alias maps it to the shared
        ' BROKCODE name.
        strbrdata = strbrdata + "SELECT LDBO.TBLCARRYFORWARDBROKMASTER.CBROKCODE AS ""BROKCODE"" FROM LDBO.TBLCARRYFORWARDBROKMASTER@CMLDLINK "
        strbrdata = strbrdata + "WHERE LDBO.TBLCARRYFORWARDBROKMASTER.CFIRMNUMBER = '" & Replace(ccboFirmnumber.Text, "'", "''") & "' "
        strbrdata = strbrdata + "ORDER BY LDBO.TBLCARRYFORWARDBROKMASTER.CBROKCODE"
        IDataTable = LD_DataTable(strbrdata, gcUserId, gcUserPass, gcDataString(0), strErrmsg)
        If Not IDataTable Is Nothing Then
            If IDataTable.Rows.Count > 0 Then
                With repoleldcarrybrok
                    .ValueMember = Trim("BROKCODE")
                    .DisplayMember = Trim("BROKCODE")
                    .DataSource = IDataTable.DefaultView
                    .CloseUpKey = New KeyShortcut(Keys.Space)
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                End With

                grvwldcarryforbrokerage.Columns(2).ColumnEdit = repoleldcarrybrok
            End If
        End If
        IDataTable = Nothing
    End Sub

    ''' <summary>
    ''' Runs after the firm combo passes validation. It copies the firm into ctxtFirmnumber for
    ''' DisplayRecords and enables the branch, family and selection controls that depend on it.
    ''' </summary>
    Private Sub ccboFirmnumber_Validated(sender As Object, e As EventArgs) Handles ccboFirmnumber.Validated
        ctxtFirmnumber.Text = ccboFirmnumber.Text
        ccboBranch.Enabled = True
        ccbofamily.Enabled = True
        Rdgrprecselection.Enabled = True
        chkEntirebranch.Enabled = True
        chkentirefamily.Enabled = True
        ' Lookups are rebound before the branch list is refilled. Both read ccboFirmnumber.Text,
        ' so they always follow the same firm.
        Call SetRepoGridLookupEdit()
        lblclientname.Text = ""
        ' Only the branch list is reloaded here. The family and client lists keep their old items
        ' until FillFirmnumber is called for them.
        FillFirmnumber("Branch")
        cmdRefresh.Enabled = True
    End Sub

End Class
