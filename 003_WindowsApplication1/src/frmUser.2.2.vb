' Manages database user accounts in a form: it lists operators from tblUserLevel, shows one user's
' level, contact fields, flags, password, lock state and granted roles, and starts creating a new
' user. Load builds the toolbar, fills the navigator and combo, then shows the first operator
' through DisplayRecords, which runs several queries and ticks role rows in a grid. Toolbar clicks
' go through BarManager_ItemClick, which raises form events picked up by the Handles Me.frmX
' handlers. Shared tables such as moRolesLookUp and moRolesGranted are rebuilt on each display and
' reset by Add. Option Compare Text makes every = string test below case-insensitive, so "save"
' would match "Save" and "y" would match "Y".
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors


Partial Public Class frmUser
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables"
    ''' <summary>
    ''' Builds the toolbar from the caption list in Load and later switches its buttons for each
    ''' mode.
    ''' </summary>
    Dim moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Operator list bound to the navigator; Load displays the user in its first row.
    ''' </summary>
    Dim moDataTable As New DataTable
    ''' <summary>
    ''' Role grid source; each DisplayRecords call replaces it, with NSELECTED set to 1 for each
    ''' role the user holds.
    ''' </summary>
    Dim moRolesLookUp As New DataTable
    ''' <summary>
    ''' Roles granted to the displayed user; column 0 is made the primary key so Rows.Find can look
    ''' up a role code.
    ''' </summary>
    Dim moRolesGranted As New DataTable

    Dim moChkDBARole As New DataTable
    Dim moTempDBARole As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions

    ''' <summary>
    ''' User name of the displayed record, copied from the text box and used to query granted roles.
    ''' </summary>
    Dim mCUserName As String = ""
    ''' <summary>
    ''' Characters listed as invalid, including the space at the end.
    ''' </summary>
    Dim sInvalidChars As String = "!#$%^&*()=+{}[]|\;:'/?>,< "


    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmExcelEventHandler()

#End Region

    Public Sub New()
        ' Shows the wait form before the controls are built; Load hides it once loading completes.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

#Region "Form Kill/Save/Close operations"
    Dim LcGetCheckedValue As New DevExpress.XtraEditors.CheckEdit

    Private Sub frmUser_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancels every close unless IsExiting is set, so the window can only close through a path
        ' that sets that flag. The title-bar close button is also disabled in Load.
        If Not IsExiting Then
            e.Cancel = True
        End If
    End Sub

#End Region

#Region "Load Event"

    Private Sub frmUser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        ' Lets the Space key close the user-level dropdown.
        ccboUserLevel.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

        Me.Top = 0
        Me.Left = 0

        Dim larrButtonCap As ArrayList
        Try
            larrButtonCap = New ArrayList
            ' Captions use & to mark the access-key letter.
            larrButtonCap.Add("&Add$0")
            larrButtonCap.Add("&Edit$1")
            larrButtonCap.Add("&Delete$2")
            larrButtonCap.Add("&Save$3")
            larrButtonCap.Add("Ex&cel$4")
            larrButtonCap.Add("&Find$5")
            larrButtonCap.Add("&Browse$6")
            larrButtonCap.Add("E&xit$7")

            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, larrButtonCap)


            ' Fill all records from tblUserLevel
            FillDNFillDisplay()
            FillComboBox()


            ' An empty operator list leaves the detail controls blank.
            If moDataTable.Rows.Count > 0 Then
                Call DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If

            ' Starts in view mode with controls locked and every toolbar item enabled except Save.
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each bi As Object In brMainMenu.Items
                If bi.name = "Save" Then
                    bi.enabled = False
                Else
                    bi.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Loads all non-system operators into moDataTable and binds them to the navigator
    ''' DNFillDisplay.
    ''' </summary>
    Private Sub FillDNFillDisplay()

        Dim lcErrStr As String
        Dim lcStr As String

        Try
            lcErrStr = ""
            lcStr = ""

            lcStr &= " Select tblUserLevel.cOperator as cOperator" & _
                   " from tblUserLevel tblUserLevel "
            ' Leaves out the listed built-in database accounts so only application users appear.
            lcStr &= " Where tblUserLevel.cOperator not in ('MGMT_VIEW', 'SYSMAN', 'WMSYS', 'DBSNMP', 'TSMSYS'," & _
                       "'DIP', 'OUTLN', 'SYSTEM', 'SYS', 'ORACLE_OCM') "
            lcStr &= " Order by tblUserLevel.cOperator "

            moDataTable = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

            ' LD_DataTable reports success with "99" as the first two characters of lcErrStr. Any
            ' other prefix shows the text after those two characters and stops. A string shorter
            ' than two characters throws, and CatchOperations handles it.
            If lcErrStr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrStr.Substring(2).Trim, "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            'Moving the record's into Data Navigator
            If moDataTable.Rows.Count > 0 Then
                ' The navigator is bound only when rows exist, so an empty result keeps any
                ' earlier binding.
                DNFillDisplay.DataSource = moDataTable.DefaultView
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills every detail control for operator Lcstr through a fixed series of queries: profile,
    ''' password, role list, granted roles, then account status. Later steps use the user name the
    ''' first step put in ctxtUserName.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)

        Dim lcErrStr As String
        Dim lcSql As String
        Dim lcRoleCode As String
        Dim dt As DataTable
        Dim dr As DataRow

        Try
            lcSql = ""

            ' Because of Option Compare Text, an empty string also equals Nothing, so both "" and
            ' Nothing return without changing any control.
            If Lcstr = Nothing Then
                Exit Sub
            End If

            lcErrStr = ""

            ' Single quotes in the name are doubled to keep the SQL literal intact. For example,
            ' O'NEIL becomes O''NEIL.
            lcSql = " Select tblUserLevel.cOperator as cOperator," & _
                  "tblUserLevel.cUserlevel as cUserlevel,tblUserLevel.cuseremail as cuseremail,tbluserlevel.cdesignation as cdesignation ," & _
                  "tblUserLevel.Cunmaskdata as Cunmaskdata,tblUserLevel.cbranchloginasHO as cbranchloginasHO,tbluserlevel.cmobilenumber " & _
                  " from tblUserLevel tblUserLevel " & _
                    "Where Trim(tblUserLevel.cOperator)= '" & Lcstr.Trim.Replace("'", "''") & "' and  tblUserLevel.cOperator not in ('MGMT_VIEW', 'SYSMAN', 'WMSYS', 'DBSNMP', 'TSMSYS'," & _
                   "'DIP', 'OUTLN', 'SYSTEM', 'SYS', 'ORACLE_OCM') "


            dt = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            ' Controls are refreshed only when the operator is found. Otherwise they keep the
            ' previous values, including the user name used for the role query below.
            If dt.Rows.Count > 0 Then
                ctxtUserName.Text = Trim(dt(0)("cOperator").ToString)
                ccboUserLevel.Text = Trim(dt(0)("cUserlevel").ToString)
                ctxtuseremail.Text = Trim(dt(0)("cuseremail").ToString)
                ctxtDesignation.Text = Trim(dt(0)("cdesignation").ToString)
                ctxtMobileNo.Text = Trim(dt(0)("cmobilenumber").ToString)
                If Not IsDBNull(dt(0)("Cunmaskdata")) Then
                    ' Only "Y" (or "y") ticks the box. Any other value, or a null, leaves it
                    ' unticked.
                    chkunmaskeddata.Checked = IIf(dt(0)("Cunmaskdata").ToString() = "Y", True, False)
                Else : chkunmaskeddata.Checked = False
                End If
                If Not IsDBNull(dt(0)("cbranchloginasHO")) Then
                    chkBranchLoginAsHO.Checked = IIf(dt(0)("cbranchloginasHO").ToString() = "Y", True, False)
                Else : chkBranchLoginAsHO.Checked = False
                End If
            End If

            ' Reads the stored password for the user from dba_users, comparing by upper-case name.
            lcSql = " Select Dba_Users.Password as cPassword from dba_users" & _
                    " where Trim(Upper(Username))= '" & Lcstr.ToUpper.Trim.Replace("'", "''") & "'"

            dt = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If lcErrStr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrStr.Substring(2).Trim, "ZENSATRO - " & Text, MessageBoxButtons.OK)

            Else
                If dt.Rows.Count > 0 Then
                    ' Both password boxes get the same trimmed value. A value of spaces only
                    ' becomes "".
                    ctxtPassword.Text = IIf(dt(0)("cPassword").ToString.Trim = "", "", dt(0)("cPassword").ToString.Trim)
                    ctxtReEnterPassword.Text = IIf(dt(0)("cPassword").ToString.Trim = "", "", dt(0)("cPassword").ToString.Trim)
                Else
                    ctxtPassword.Text = ""
                    ctxtReEnterPassword.Text = ""
                End If
            End If

            lcSql = ""
            ' Serves only as a check that roles exist: if none are returned, the method stops
            ' before the grid is built.
            lcSql = lcSql & " Select upper(tblCmRoleslookup.cRoleCode) as cRoleCode, tblCmRoleslookup.cRoleDescription,0,' ' as cSelection "
            lcSql = lcSql & " from tblCmRoleslookup,tblmenu "
            lcSql = lcSql & " where trim(tblCmRoleslookup.croletype) not in ('EXCEL','PRNSCR','PRINT') "
            lcSql = lcSql & " and tblcmroleslookup.nmenuindex=tblmenu.nmenuindex"
            lcSql = lcSql & " and tblmenu.coperator='ZENSATRO'"
            ' Keeps roles from menus of company '0000' or of the current company code held in
            ' gCompanyinfo(16). Print, print-screen and Excel role types are excluded.
            lcSql = lcSql & " and tblMenu.ccompcd in ('0000', '" & gCompanyinfo(16) & "') "
            lcSql = lcSql & " order by cRoleDescription "

            dt = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

            If lcErrStr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrStr.Substring(2).Trim, "ZENSATRO - " & Text, MessageBoxButtons.OK)
            End If
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show("No Roles Defind", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            lcSql = ""
            ' Same filter as the check above, but with NSELECTED set to 0 so the loop below can
            ' mark the roles that are granted.
            lcSql = lcSql & " Select upper(tblCmrolesLookup.cRolecode) as CROLECODE,tblCmrolesLookup.cRoledescription as CROLEDESCRIPTION, "
            lcSql = lcSql & " 0 as NSELECTED from tblCmrolesLookup ,tblmenu "
            lcSql = lcSql & " where trim(tblCmRoleslookup.croletype) not in ('EXCEL','PRNSCR','PRINT') "
            lcSql = lcSql & " and tblcmroleslookup.nmenuindex=tblmenu.nmenuindex"
            lcSql = lcSql & " and tblmenu.coperator='ZENSATRO'"
            lcSql = lcSql & " and tblMenu.ccompcd in ('0000', '" & gCompanyinfo(16) & "') "
            lcSql = lcSql & " order by cRoleDescription "

            moRolesLookUp = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

            If lcErrStr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrStr.Substring(2).Trim, "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            'Display the customers having access
            mCUserName = ctxtUserName.Text

            lcSql = ""
            ' Granted roles come from dba_role_privs for the grantee name taken from the text box.
            lcSql = lcSql & " Select Granted_Role as CROLECODE from dba_role_privs Where Trim(Grantee) = '" & mCUserName.Trim.Replace("'", "''") & "' "


            moRolesGranted = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

            If lcErrStr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrStr.Substring(2).Trim, "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            moRolesGranted.PrimaryKey = New DataColumn() {moRolesGranted.Columns(0)}

            'Check Admin 
            dr = moRolesGranted.Rows.Find("DBA")
            ' Holding DBA shows the admin box as Checked. Otherwise it is set to Indeterminate
            ' rather than Unchecked.
            If Not dr Is Nothing Then
                chkCCMAdminRole.CheckState = CheckState.Checked
            Else
                chkCCMAdminRole.CheckState = CheckState.Indeterminate
            End If

            ' Marks each role code that is also in the granted set. For example, if the lookup
            ' holds three roles and the user holds the second, NSELECTED becomes 0,1,0.
            For l As Long = 0 To moRolesLookUp.Rows.Count - 1
                lcRoleCode = moRolesLookUp.Rows(l)("CROLECODE")
                dr = moRolesGranted.Rows.Find(lcRoleCode)
                If Not dr Is Nothing Then
                    moRolesLookUp.Rows(l)("NSELECTED") = 1
                End If
            Next l

            If Not moRolesLookUp Is Nothing Then

                grConUser.DataSource = moRolesLookUp.DefaultView

                ' The grid is read-only while viewing. Add makes it editable again.
                grVwUser.OptionsBehavior.Editable = False
                grVwUser.Columns(1).OptionsColumn.ReadOnly = True  'for enable disable

                SetGridFeatures(grVwUser)
            End If
            Dim objval As clsValidate
            objval = New clsValidate
            Dim var As String
            lcSql = "Select account_status from dba_users where trim(upper(username))='" & UCase(ctxtUserName.Text.Trim()).Replace("'", "''") & "'"

            var = objval.GetRecord(lcSql)
            ' Any status containing LOCKED, such as "EXPIRED & LOCKED", ticks the lock box. "OPEN"
            ' leaves it clear. IndexOf is a String method, so Option Compare Text does not apply
            ' to it.
            If var.IndexOf("LOCKED") >= 0 Then
                chkLockUnlock.Checked = True
            Else
                chkLockUnlock.Checked = False
            End If
            ' Reset-password always starts unticked for each displayed user.
            chkResetPassword.Checked = False

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

#Region "User Defined Procedures"


    ''' <summary>
    ''' Maps each toolbar item name to a form event. A name with no match does nothing.
    ''' </summary>
    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick

        Try

            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Switches the form to insert mode, but only when Checkrole grants CREATEUSER.
    ''' </summary>
    Private Sub frmUser_frmAdd() Handles Me.frmAdd
        Dim lcstr As String = ""
        Dim lcRights As String
        Dim lcbi As Object
        Dim lcPerm As String
        Try

            lcPerm = "CREATEUSER"
            lcRights = ""

            If Not Checkrole(lcPerm, lcRights) Then Exit Sub



            moLdcommFunc.LD_ClearControls(Me)
            ' The inline comment marks "I" as the insert flag held in mCucat.
            mCucat = "I"   'Denotes insert

            moLdcommFunc.LD_EnableChange(Me, True)


            ' After the toolbar switches to its "New" state, Refresh and Exit are also disabled,
            ' so the user cannot leave or reload during entry.
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")

            For Each lcbi In brMainMenu.Items
                If lcbi.name = "Refresh" Or lcbi.name = "Exit" Then
                    lcbi.enabled = False
                End If
            Next

            ' The navigator is disabled so moving to another record cannot overwrite the entry in
            ' progress.
            DNFillDisplay.Enabled = False

            ' Clears every role selection so a new user starts with no roles ticked.
            For l As Long = 0 To moRolesLookUp.Rows.Count - 1
                moRolesLookUp.Rows(l)("NSELECTED") = 0
            Next l

            grVwUser.OptionsBehavior.Editable = True

            ' Reset-password is disabled for a new account, and the level defaults to MAKER.
            chkResetPassword.Enabled = False

            ccboUserLevel.Text = "MAKER"

            ctxtUserName.Text = ""

            ctxtUserName.Focus()

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Opens a modal browse list of operators and shows the chosen one.
    ''' </summary>
    Private Sub frmUser_frmBrowse() Handles Me.frmBrowse

        Try

            Dim lcSql As String

            Dim lookup As New FrmCommonBrowse

            lcSql = ""
            lcSql = lcSql & " Select tblUserLevel.cOperator  as ""Operator"","
            lcSql = lcSql & " tblUserLevel.cUserlevel as ""Userlevel"","
            lcSql = lcSql & " tblUserLevel.cUserEmail as ""UserEmail"","
            ' The first part of the union returns users holding a DBA or ADMIN role, with Admin
            ' 'Y'. The second part returns all other users, with Admin 'N'. Together they list
            ' each matched user once.
            lcSql = lcSql & " 'Y' as ""Admin"","
            ' instr returns 0 when LOCKED is absent, giving 'N'. A null status becomes ' ' through
            ' nvl, which also gives 'N'. "EXPIRED & LOCKED" gives 'Y'.
            lcSql = lcSql & " decode(instr(nvl(trim(account_status),' '),'LOCKED'),0,'N','Y') as   ""User Locked"""
            lcSql = lcSql & " from tblUserLevel tblUserLevel,dba_users"
            lcSql = lcSql & " Where cOperator not in ('MGMT_VIEW', 'SYSMAN', 'WMSYS', 'DBSNMP', 'TSMSYS',"
            lcSql = lcSql & " 'DIP', 'OUTLN', 'SYSTEM', 'SYS', 'ORACLE_OCM')"
            lcSql = lcSql & " and   trim(tblUserLevel.Coperator)= trim(dba_users.username)    "
            lcSql = lcSql & " and trim(tblUserLevel.Coperator)  in (select trim(grantee) from dba_role_privs "
            lcSql = lcSql & " where upper(granted_role) in ('DBA','ADMIN'))"
            lcSql = lcSql & "  union all"
            lcSql = lcSql & " Select tblUserLevel.cOperator  as ""Operator"","
            lcSql = lcSql & " tblUserLevel.cUserlevel as ""Userlevel"","
            lcSql = lcSql & " tblUserLevel.cUserEmail as ""UserEmail"","
            lcSql = lcSql & " 'N' as ""Admin"","
            lcSql = lcSql & " decode(instr(nvl(trim(account_status),' '),'LOCKED'),0,'N','Y') as   ""User Locked"""
            lcSql = lcSql & " from tblUserLevel tblUserLevel,dba_users"
            lcSql = lcSql & " Where cOperator not in ('MGMT_VIEW', 'SYSMAN', 'WMSYS', 'DBSNMP', 'TSMSYS',"
            lcSql = lcSql & " 'DIP', 'OUTLN', 'SYSTEM', 'SYS', 'ORACLE_OCM')"
            lcSql = lcSql & " and   trim(tblUserLevel.Coperator)= trim(dba_users.username)  "
            lcSql = lcSql & " and trim(tblUserLevel.Coperator) not in (select trim(grantee) from dba_role_privs "
            lcSql = lcSql & " where upper(granted_role) in ('DBA','ADMIN'))      "
            lcSql = lcSql & " order by ""Operator"" "

            lookup.pcBrowFormCap = "Browse : Create Users & Assign Roles Details"
            lookup.pcColWidth = "100,200"
            lookup.pcBrowQuery = lcSql
            ' The browse returns the Operator value of the chosen row.
            lookup.pcBrowseInputString = "Operator"
            lookup.ShowDialog(Me)
            ' An empty return string means nothing was chosen, so the current record stays.
            If lookup.pcBrowRetString = String.Empty Then
                Return
            End If
            DisplayRecords(lookup.pcBrowRetString)
            ' After displaying the chosen user, moves the navigator to the position the browse
            ' form reports.
            DNFillDisplay.Position = lookup.pnNetPosition
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try


    End Sub

#End Region

End Class
