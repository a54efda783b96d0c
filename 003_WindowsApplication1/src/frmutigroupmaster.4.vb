' Sets up a maximized group master form whose role grid (grvwRoles) and menu-rights tree are made
' read-only at load. On Load the form builds its toolbar. When pccalledbyverify is set, it fills
' the grid with every role and then with the given group's details and roles; otherwise it lists
' every role only if dtMenuRights has rows. Each query is built from FM.getstring fragments and,
' for one dbConceptType value, logged and passed through CommonCryptoEngine.EncryptSql before
' GetDataTable runs it. Option Compare Text makes every = string comparison below
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList
Imports CCMService.Common

Partial Public Class frmutigroupmaster
    Inherits DevExpress.XtraEditors.XtraForm

    Dim oLDToolBar As LDToolBar
    Dim dtMenuRights As DataTable
    Dim oLDCommonFunctions As LDcommonFunctions
    Dim pcCurrentoperation As String
    ''' <summary>
    ''' Check editor for the first role column. The column holds this same instance, so the
    ''' checked/unchecked values Load sets after filling the grid still apply to it.
    ''' </summary>
    Dim RICSelectAll As RepositoryItemCheckEdit

    Private Sub frmutigroupmaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Created before the Try so that both the success path and the Catch can dispose it.
        Dim wf As New DevExpress.Utils.WaitDialogForm(FM.getstring(1135281), FM.getstring(6469870))
        ' Runs outside the Try, so an exception here does not reach LDExceptionHandler and the
        ' wait dialog stays open.
        oLDCommonFunctions.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Me.KeyPreview = True
        Me.WindowState = FormWindowState.Maximized
        Try
            ' The eight entries are collected in this order and passed together to LD_ToolBar with
            ' the form's bar manager and main bar.
            Dim arrToolButtons As New ArrayList
            Dim addoption1 As Integer = arrToolButtons.Add(FM.getstring(1331368)) '"clearToolStripButton_Click"
            Dim addoption2 As Integer = arrToolButtons.Add(FM.getstring(1331381)) '"saveToolStripButton_Click"
            Dim addoption3 As Integer = arrToolButtons.Add(FM.getstring(1331417)) '"editToolStripButton_Click"
            Dim addoption4 As Integer = arrToolButtons.Add(FM.getstring(1331436)) '"deleteToolStripButton_Click"
            arrToolButtons.Add(FM.getstring(1897656)) '"refreshToolStripButton_Click"
            Dim addoption6 As Integer = arrToolButtons.Add(FM.getstring(1897673)) '"printerToolStripButton_Click"
            Dim addoption11 As Integer = arrToolButtons.Add(FM.getstring(1897688)) '"exportToolStripButton_Click"
            Dim addoption12 As Integer = arrToolButtons.Add(FM.getstring(1897707)) '"exitToolStripButton_Click"

            oLDToolBar.LD_ToolBar(Me, Me.brMainMenu, Me.BarMainMenu, arrToolButtons)

            'set eventhandler for user profile
            LD_SetProfileEventHandler()

            pcCurrentoperation = ""

            ' The verify path loads the full role list first and then lets
            ' fill_grid_constituent_roles replace it with the group's own roles when that query
            ' returns rows.
            If pccalledbyverify = True Then
                fill_all_grid_roles()
                fill_grid_constituent_roles(pcgroupid)
            Else
                ' dtMenuRights must already be assigned here. A Nothing value throws, and the
                ' Catch handles it.
                If dtMenuRights.Rows.Count > 0 Then
                    fill_all_grid_roles()
                End If
            End If

            LD_AddGridInConstituentRoles()
            LD_GetMenuRights()


            ' The dialog is closed before the visibility and editor setup below, so that work
            ' happens with the form already visible.
            wf.Dispose()
            oLDCommonFunctions.LD_EnableChange(Me, False)
            ' Each bar item is late-bound through CallByName, so its type does not matter. The
            ' property named by FM.getstring(71271) is read and compared case-insensitively; an
            ' item is hidden on a match and shown otherwise.
            For Each bbi As Object In Me.brMainMenu.Items
                If CallByName(bbi, FM.getstring(71271), CallType.Get) = FM.getstring(71280) Then
                    bbi.Visible = False
                Else
                    bbi.Visible = True
                End If
            Next

            ' Maps decimal 1 to checked and 0 to unchecked or grayed, and makes a null cell
            ' display as unchecked.
            With RICSelectAll
                .ValueChecked = 1D 'checked state value
                .ValueUnchecked = 0D 'unchecked state value
                .ValueGrayed = 0D 'unchecked state value
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                .NullText = CStr(0D)   'indeterminate state value 
                .ValueGrayed = 0D
            End With
            oLDCommonFunctions.LD_DisableCloseButton(Me.Handle)
            grvwRoles.OptionsBehavior.Editable = False
            tlMenuRights.OptionsBehavior.Editable = False
        Catch ex As Exception
            ' Disposes the dialog here too, so a failure anywhere in the Try does not leave it on
            ' screen.
            wf.Dispose()
            LDExceptionHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Has no Try of its own, so a missing column name below throws into the caller's Catch. When
    ''' the query returns Nothing or zero rows, the grid keeps whatever DataSource it already had.
    ''' </summary>
    Private Sub fill_all_grid_roles()
        Dim dtAllGridAllRoles As DataTable
        Dim pcsql As String = ""
        pcsql = ""
        pcsql = pcsql & FM.getstring(6469955)
        pcsql = pcsql & FM.getstring(6470209)
        pcsql = pcsql & FM.getstring(6470403)
        pcsql = pcsql & FM.getstring(6470607)
        pcsql = pcsql & FM.getstring(6470785)
        pcsql = pcsql & FM.getstring(6468924)


        'for encryption
        If dbConceptType = FM.getstring(38015) Then  '"desktop1" Then
            encryptstar = Rnd()
            pcsql = pcsql & FM.getstring(38018) & encryptstar
            Logger.WriteLog(LogCategory.DEBUG, FM.getstring(38023) & pcsql) ' ** SQLTrace **
            pcsql = CommonCryptoEngine.EncryptSql(pcsql, FM.getstring(38056)) 'select
            Logger.WriteLog(LogCategory.DEBUG, FM.getstring(38089) & pcsql)
        End If
        dtAllGridAllRoles = GetDataTable(pcsql, dbConceptType)
        If dtAllGridAllRoles IsNot Nothing Then
            If dtAllGridAllRoles.Rows.Count > 0 Then
                Me.grConRoles.DataSource = dtAllGridAllRoles
                ' Columns are looked up by name after binding. The grid creates them from the
                ' DataTable, so a renamed field in the query makes this indexer fail.
                grvwRoles.Columns(FM.getstring(4842815)).ColumnEdit = RICSelectAll 'UniServiceID
                grvwRoles.Columns(FM.getstring(6469824)).Visible = False 'UniConstituentID
                grvwRoles.Columns(FM.getstring(6470846)).Visible = False 'RoleID
                grvwRoles.Columns(FM.getstring(6452324)).Visible = False 'ApplicationID
                grvwRoles.Columns(FM.getstring(6452324)).Visible = False 'ApplicationID
                grvwRoles.Columns(FM.getstring(6468979)).Visible = False 'UnmaskedFields
                grvwRoles.Columns(FM.getstring(6468998)).Visible = False 'UnmaskedTS
                grvwRoles.Columns(FM.getstring(6452366)).Caption = FM.getstring(6470867) 'AllRoleName
                grvwRoles.Columns(FM.getstring(6468979)).Caption = FM.getstring(6470886) 'UnmaskedFields
                grvwRoles.Columns(FM.getstring(6452366)).Width = 230
                grvwRoles.Columns(FM.getstring(4842815)).Caption = FM.getstring(6452399) ' "All Services"
                LD_AutoResize(grvwRoles)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs three queries in a fixed order: group details, then the group's roles, then a check
    ''' that drives chkUnmask. The second query reads ctxtGroupID.Text, which the first query fills.
    ''' </summary>
    Private Sub fill_grid_constituent_roles(ByVal pcconstituentid As String)
        '/*added on 14th mar 05 for fetching highlevel unicontrolno published for a constituent by a relationship*/
        Dim dtp1 As DataTable
        Try
            Dim pcsql As String = ""
            ' Under VB string comparison, Nothing equals "", so both a null and an empty id leave
            ' before any query runs.
            If pcconstituentid = Nothing Then
                Exit Sub
            End If
            Dim pchighlevelpis As String = ""
            pcsql = ""
            ' Apostrophes are doubled for the SQL literal after trimming. For example, " O'Neil "
            ' becomes O''Neil.
            pcsql = pcsql & FM.getstring(6470895) & pcconstituentid.Trim().Replace("'", "''") & FM.getstring(14452) ' "SELECT " 
            pcsql = pcsql & FM.getstring(6466005) 'DISTINCT UNICONTROLNO FROM TUNICONSTITUENT WHERE UNICONTROLNO IN 
            'for encryption
            If dbConceptType = FM.getstring(38015) Then  '"desktop1" Then
                encryptstar = Rnd()
                pcsql = pcsql & FM.getstring(38018) & encryptstar
                Logger.WriteLog(LogCategory.DEBUG, FM.getstring(38023) & pcsql) ' ** SQLTrace **
                pcsql = CommonCryptoEngine.EncryptSql(pcsql, FM.getstring(38056)) 'select
                Logger.WriteLog(LogCategory.DEBUG, FM.getstring(38089) & pcsql)
            End If
            dtp1 = GetDataTable(pcsql, dbConceptType)

            If dtp1 IsNot Nothing Then
                If dtp1.Rows.Count > 0 Then
                    ' Only the first row is used. When no row comes back, these controls keep
                    ' their earlier values, and the role query below then uses the old ctxtGroupID
                    ' text.
                    Me.ctxtGroupID.Text = Trim(dtp1.Rows(0).Item(FM.getstring(6466282)).ToString)
                    Me.ctxtGroupName.Text = Trim(dtp1.Rows(0).Item(FM.getstring(6471167)).ToString)
                    Me.leProfile.EditValue = Trim(dtp1.Rows(0).Item(FM.getstring(2136680)).ToString)
                    Me.leProfile.Text = Trim(dtp1.Rows(0).Item(FM.getstring(2136680)).ToString)

                End If

            End If
            '/*getting roles*/
            pcsql = ""
            ' The group id is inserted twice, here and after FM.getstring(6468234), with the same
            ' trimming and quote doubling.
            pcsql = pcsql & FM.getstring(6466612) & ctxtGroupID.Text.Trim().Replace("'", "''") & FM.getstring(14452)
            pcsql = pcsql & FM.getstring(6467214)
            pcsql = pcsql & FM.getstring(6467492)
            pcsql = pcsql & FM.getstring(6467668)
            pcsql = pcsql & FM.getstring(6467942)
            pcsql = pcsql & FM.getstring(6468234) & ctxtGroupID.Text.Trim().Replace("'", "''") & FM.getstring(14452)
            pcsql = pcsql & FM.getstring(6468546)
            pcsql = pcsql & FM.getstring(6467492)
            pcsql = pcsql & FM.getstring(6468924)

            'for encryption
            If dbConceptType = FM.getstring(38015) Then  '"desktop1" Then
                encryptstar = Rnd()
                pcsql = pcsql & FM.getstring(38018) & encryptstar
                Logger.WriteLog(LogCategory.DEBUG, FM.getstring(38023) & pcsql) ' ** SQLTrace **
                pcsql = CommonCryptoEngine.EncryptSql(pcsql, FM.getstring(38056)) 'select
                Logger.WriteLog(LogCategory.DEBUG, FM.getstring(38089) & pcsql)
            End If
            Dim dts As DataTable = GetDataTable(pcsql, dbConceptType)
            If dts IsNot Nothing Then
                If dts.Rows.Count > 0 Then
                    ' Replaces the all-roles binding only when the group has roles; otherwise the
                    ' grid still shows every role.
                    Me.grConRoles.DataSource = dts
                    grvwRoles.Columns(FM.getstring(6468979)).Visible = False
                End If
            End If

            ' A fixed statement with no parameters, run the same way as the others.
            pcsql = FM.getstring(6471188)

            'for encryption
            If dbConceptType = FM.getstring(38015) Then  '"desktop1" Then
                encryptstar = Rnd()
                pcsql = pcsql & FM.getstring(38018) & encryptstar
                Logger.WriteLog(LogCategory.DEBUG, FM.getstring(38023) & pcsql) ' ** SQLTrace **
                pcsql = CommonCryptoEngine.EncryptSql(pcsql, FM.getstring(38056)) 'select
                Logger.WriteLog(LogCategory.DEBUG, FM.getstring(38089) & pcsql)
            End If

            dts = GetDataTable(pcsql, dbConceptType)
            ' Any returned row ticks chkUnmask. A Nothing result and an empty result both clear
            ' it.
            If dts IsNot Nothing AndAlso dts.Rows.Count > 0 Then
                chkUnmask.Checked = True
            Else
                chkUnmask.Checked = False
            End If

            ' Load calls LD_AddGridInConstituentRoles again after this method returns.
            LD_AddGridInConstituentRoles()

        Catch ex As Exception
            LDExceptionHandler(ex, Me)
        End Try
    End Sub

End Class
