' A form for viewing and editing which operators hold a chosen role. FillAndDisplay loads the role
' list that drives the navigator, and DisplayRecords rebuilds the operator grid for one role by
' marking the operators that appear among the grantees of that role's code. The Edit, Save, Browse
' and Exit toolbar items raise private events whose handlers do the work. Edit sets mucat, which
' turns on grid editing and the Escape and check-box handlers. Save writes the grid to a CSV file,
' transfers it with Ftptransfer and passes the file name to the SP_USERWISEROLE procedure. Option
' Compare Text makes every string "=" test in the file case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports System.IO
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns

Public Class FrmUserRole
    Implements IMenuDetails


    ''' <summary>
    ''' Builds the toolbar in Load and later enables or disables its items by the name the handlers
    ''' test.
    ''' </summary>
    Private moldToolBar As New LDToolBar
    ''' <summary>
    ''' Role list with code in column 0 and description in column 1; navigator positions index its
    ''' rows.
    ''' </summary>
    Private modatatable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Grid source: one row per operator with an nselected flag of 0 or 1.
    ''' </summary>
    Private mouserrole As New DataTable
    ''' <summary>
    ''' Grantees of the current role, keyed on their only column so Rows.Find can match operators.
    ''' </summary>
    Private mooperator As New DataTable
    ''' <summary>
    ''' Set only after the user confirms exit; FormClosing cancels every other close.
    ''' </summary>
    Private IsExiting As Boolean
    ''' <summary>
    ''' Empty outside edit mode, "U" after Edit; it is sent to the procedure on save and tested by
    ''' the check-box, key and clear handlers.
    ''' </summary>
    Private mucat As String

    Public Sub New()

        ' Shows the loading screen before the controls are built; Load hides it again once the
        ' first role is shown.
        WaitForm.Instance("Loading...", Me) = True

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' The names are compared case-insensitively, so an item named "edit" still raises
            ' frmedit.
            If e.Item.Name = "Edit" Then
                RaiseEvent frmedit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmexit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Event frmexit()


    Private Sub FrmUserRole_frmexit() Handles Me.frmexit
        Try
            ' The menu items and helpers are changed only on "Yes"; "No" leaves the form open and
            ' unchanged.
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' Must be set before Close, or FormClosing cancels the close.
                IsExiting = True
                ' Re-enables five items on frmMenu, including the one this form returns from its
                ' Menu property.
                frmMenu.mnucompparameter.Enabled = True
                frmMenu.mnCompany.Enabled = True
                frmMenu.mnumandatory.Enabled = True
                frmMenu.mnuResetDisplay.Enabled = True
                frmMenu.mnuuserrole.Enabled = True

                moLdcommFunc = Nothing
                moldToolBar = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FrmUserRole_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0

        Try

            ' Each entry is passed to LD_ToolBar in this order; the loop below then disables Save
            ' so it only becomes usable after Edit.
            Dim mouserrleArray As New ArrayList
            mouserrleArray.Add("&Edit$1")
            mouserrleArray.Add("&Save$3")
            mouserrleArray.Add("&Browse$5")
            mouserrleArray.Add("E&xit$6")
            moldToolBar.LD_ToolBar(Me, brMainMenu, Bar1, mouserrleArray)
            For Each coolitem As Object In brMainMenu.Items
                If coolitem.name = "Save" Then
                    coolitem.enabled = False
                Else
                    coolitem.enabled = True
                End If


            Next
            FillAndDisplay()

            ' Shows the first role's description (column 1) on startup; if the role list is empty,
            ' Rows(0) throws and the catch handles it.
            DisplayRecords(modatatable.Rows(0).Item(1).ToString())

            ' Maps the check box to the numeric values of the nselected column: 1 ticks it, 0
            ' clears it and a null shows as unchecked.
            RepoItemCheckEdit.ValueChecked = 1D
            RepoItemCheckEdit.ValueUnchecked = 0D
            RepoItemCheckEdit.ValueGrayed = 0D
            RepoItemCheckEdit.NullStyle = StyleIndeterminate.Unchecked
            RepoItemCheckEdit.NullText = 0D

            WaitForm.Instance("Loading...", Nothing) = False

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    Private Sub FillAndDisplay()
        Try
            Dim strquery As String = ""
            Dim filltable As String

            filltable = ""
            ' Lists role code and description for roles linked to menu rows with operator ZENSATRO
            ' and company code '0000' or gCompanyinfo(16). Roles of type EXCEL, PRNSCR and PRINT
            ' are left out, and the list is sorted by description.
            filltable = filltable & "select tblcmroleslookup.crolecode,tblcmroleslookup.croledescription from tblcmroleslookup ,tblmenu "
            filltable = filltable & " where trim(tblCmRoleslookup.croletype) not in ('EXCEL','PRNSCR','PRINT') "
            filltable = filltable & " and tblcmroleslookup.nmenuindex=tblmenu.nmenuindex"
            filltable = filltable & " and tblmenu.coperator='ZENSATRO'"
            filltable = filltable & " and tblMenu.ccompcd in ('0000', '" & gCompanyinfo(16) & "') "
            filltable = filltable & " order by cRoleDescription "
            modatatable = LD_DataTable(filltable, gcUserId, gcUserPass, gcDataString(0), strquery)
            ' A status starting with "99" is treated as success; anything else is shown without
            ' its first two characters and the grid is left unbound.
            If Not strquery.Trim().Substring(0, 2) = "99" Then
                XtraMessageBox.Show(strquery.Substring(2).Trim(), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If modatatable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = modatatable.DefaultView
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' LCTR is a role description, not a code, so the first query finds the code with quotes
    ''' doubled. All operators are then loaded with nselected 0, and the role's grantees are looked
    ''' up. Example: operators OP1, OP2 and OP3 with OP2 granted give flags 0, 1, 0.
    ''' </summary>
    Private Sub DisplayRecords(ByVal LCTR As String)
        Try

        Dim cRolecode As String = ""
        Dim strquery As String = ""


        Dim mostring As String = ""
        ' Trims both sides, so a description with extra spaces in the table still matches the
        ' trimmed argument.
        mostring = mostring + "select tblcmroleslookup.crolecode from tblcmroleslookup where trim(tblcmroleslookup.croledescription)='" & LCTR.Trim().Replace("'", "''") & "' "

        Dim dtrolecode As DataTable = LD_DataTable(mostring, gcUserId, gcUserPass, gcDataString(0), strquery)

        If dtrolecode.Rows.Count > 0 Then
            ' If several roles share the description, the first returned row's code is used.
            cRolecode = Trim(dtrolecode(0)(0).ToString)
        End If
        mostring = ""
        ' Every operator starts unselected; the loop below sets 1 only for those found among the
        ' grantees.
        mostring = mostring & "Select coperator , 0 as nselected from tbluserlevel"
        mouserrole = LD_DataTable(mostring, gcUserId, gcUserPass, gcDataString(0), strquery)
        If Not mouserrole Is Nothing Then
            If mouserrole.Rows.Count > 0 Then

                grConUserRole.DataSource = mouserrole.DefaultView
                grVwUserRole.OptionsBehavior.Editable = False

            End If

        End If


        mostring = ""
        ' Reads grantees from Oracle's dba_role_privs view, comparing the trimmed, upper-cased
        ' granted_role with the role code.
        mostring = mostring & "select grantee as coperator from  dba_role_privs Where trim(upper(granted_role))='" & cRolecode.Trim().Replace("'", "''") & "'"
        mooperator = LD_DataTable(mostring, gcUserId, gcUserPass, gcDataString(0), strquery)

        If Not strquery.Trim().Substring(0, 2) = "99" Then
            XtraMessageBox.Show(strquery.Substring(2).Trim(), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        ' The primary key is what lets Rows.Find look up each operator name in the loop below.
        mooperator.PrimaryKey = {mooperator.Columns(0)}

        Dim strname As String
        Dim drloc As DataRow
        For i As Long = 0 To mouserrole.Rows.Count - 1
            strname = mouserrole.Rows(i).Item("coperator")

            drloc = mooperator.Rows.Find(strname)

            If Not drloc Is Nothing Then
                mouserrole.Rows(i).Item("NSELECTED") = 1
            End If

        Next
        If Not mouserrole Is Nothing Then
            grConUserRole.DataSource = mouserrole.DefaultView

            grVwUserRole.OptionsBehavior.Editable = False

            SetGridFeatures(grVwUserRole)
        End If

        ' Shows the described role in the lookup so the grid and the lookup agree after navigation
        ' or browsing.
        leUserRole.Text = LCTR.Trim()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Event frmSave()

    Private Sub frmUserRole_frmSave() Handles Me.frmSave

        Try

        
        Dim moSaveFlg As String
        Dim mocsvFileName As String
        Dim mofileName As String
        Dim myfile As StreamWriter
        Dim mOstring As String
        Dim Alist As ArrayList
        Dim moresult As String
        Dim rowpos As Integer
        Dim mosnm As String = "UserWiseRolesave"
        Dim mosam As String = "User Wise Role Save"
        ' Checkrole gates the save; when it returns False the method stops before any file is
        ' written.
        If Not Checkrole(mosnm, mosam) Then Exit Sub


        If leUserRole.Text = "" Then
            XtraMessageBox.Show("User role cannot be blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Commits a pending cell edit into mouserrole so the last toggled check box is included in
        ' the file.
        grVwUserRole.CloseEditor()
        moSaveFlg = XtraMessageBox.Show("Do you want to save record", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo)


        ' The CSV, transfer and procedure call happen only after "Yes"; any other answer leaves
        ' everything untouched.
        If moSaveFlg = vbYes Then
            WaitForm.Instance("Saving...", Me) = True
            mocsvFileName = "UserRole.csv"
            mofileName = "\" & mocsvFileName
            myfile = New StreamWriter(gcLocalOutPutFolder & "\" & mofileName, False, Encoding.[Default])
            mOstring = ""
            For i As Integer = 0 To mouserrole.Rows.Count - 1

                ' One line per operator, such as "OP1,Y," for a selected row or "OP1,N," for an
                ' unselected one. IIf treats the numeric nselected as a Boolean, so 1 gives Y and
                ' 0 gives N.
                mOstring = mOstring & mouserrole.Rows(i).Item("coperator").ToString & "," & IIf(mouserrole.Rows(i).Item("NSELECTED"), "Y", "N") & ","

                myfile.WriteLine(mOstring)
                mOstring = ""
            Next
            ' A final line of commas follows the operator lines.
            myfile.WriteLine(",,,,")
            myfile.Close()
            ' The navigator position is saved here and restored after a successful save.
            rowpos = DNFillDisplay.Position
            ' If the transfer fails, the wait screen is closed and the procedure is not called.
            If Not Ftptransfer(gcLocalOutPutFolder, "\" & mocsvFileName) Then
                WaitForm.Instance("Loading...", Nothing) = False
                Exit Sub
            End If
            Alist = New ArrayList
            ' The first entry carries no value; the others pass the edit mode, the role code
            ' (EditValue is the CROLECODE value member), the file name and gcOutputfolder.
            Alist.Add("oresult¥O¥C¥")
            Alist.Add("icuact¥I¥C¥" & mucat)
            Alist.Add("icrole¥I¥C¥" & leUserRole.EditValue)
            Alist.Add("icimportfile¥I¥C¥" & mocsvFileName)
            Alist.Add("icfiledirectory¥I¥C¥" & gcOutputfolder)
            moresult = LD_ExecProcedure("ZENSATRO.SP_USERWISEROLE", Alist, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Nothing) = False
            ' Both outcomes show the procedure's message without its two-character status prefix;
            ' only a "99" result returns the form to view mode.
            If Not moresult.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(moresult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else

                XtraMessageBox.Show(moresult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ' Returns the form to view mode: the toolbar, fields and grid are locked again
                ' while the lookup and navigator stay usable.
                moldToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)
                leUserRole.Enabled = True
                leUserRole.Focus()
                DNFillDisplay.Enabled = True
                DNFillDisplay.Position = rowpos
                grVwUserRole.OptionsBehavior.Editable = False
                grVwUserRole.Columns(0).OptionsColumn.AllowEdit = False
                grVwUserRole.Columns(1).OptionsColumn.AllowEdit = False


            End If
        Else
            Exit Sub
        End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub leUserRole_handlecreated(sender As Object, e As System.EventArgs) Handles leUserRole.HandleCreated
        Try
        
        Dim filltable As String
        Dim cstrerror As String = ""

        ' Runs only while the lookup has no data source, so recreating the handle does not add the
        ' column twice.
        If leUserRole.Properties.DataSource Is Nothing Then
            filltable = ""
            ' Same role query as FillAndDisplay, with quoted upper-case aliases so the
            ' DisplayMember and ValueMember names below match the columns.
            filltable = filltable & "select tblcmroleslookup.crolecode as ""CROLECODE"",tblcmroleslookup.croledescription as ""CROLEDESCRIPTION""" & "from tblcmroleslookup,tblmenu "
            filltable = filltable & " where trim(tblCmRoleslookup.croletype) not in ('EXCEL','PRNSCR','PRINT') "
            filltable = filltable & " and tblcmroleslookup.nmenuindex=tblmenu.nmenuindex"
            filltable = filltable & " and tblmenu.coperator='ZENSATRO'"
            filltable = filltable & " and tblMenu.ccompcd in ('0000', '" & gCompanyinfo(16) & "') "
            filltable = filltable & " order by cRoleDescription "
            leUserRole.Properties.DataSource = LD_DataTable(filltable, gcUserId, gcUserPass, gcDataString(0), cstrerror).DefaultView
            leUserRole.Properties.Columns.Add(New LookUpColumnInfo("CROLEDESCRIPTION", 25, "roledescription"))
            leUserRole.Properties.DisplayMember = "CROLEDESCRIPTION"
            ' The lookup shows descriptions but its EditValue is the role code, which Save passes
            ' to the procedure.
            leUserRole.Properties.ValueMember = "CROLECODE"
            leUserRole.Properties.ShowPopupShadow = False
            leUserRole.Properties.SearchMode = SearchMode.AutoComplete
            leUserRole.Properties.BestFit()
        End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmUserRole_FrmBrowse() Handles Me.frmBrowse
        Try
            Dim obj As New FrmCommonBrowse

            Dim fillData As String = ""

            ' The browse list covers every role in tblcmroleslookup, without the type and menu
            ' filters used for the lookup and the navigator.
            fillData = fillData & " select tblcmroleslookup.croledescription,tblcmroleslookup.crolecode from tblcmroleslookup"

            obj.pcBrowFormCap = "Browse : " & Me.Text
            obj.pcColWidth = "200,300"
            obj.pcBrowQuery = fillData
            obj.pcBrowseInputString = "croledescription"
            obj.ShowDialog(Me)


            ' An empty return is treated as a cancelled browse, and nothing is reloaded.
            If obj.pcBrowRetString = String.Empty Then
                Exit Sub
            End If

            DisplayRecords(obj.pcBrowRetString)

            ' Moves the navigator to the position reported by the browse form so later Next and
            ' Prev clicks start from the chosen role.
            DNFillDisplay.Position = obj.pnNetPosition
            leUserRole.Text = obj.pcBrowRetString

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try


    End Sub
    Private Event frmBrowse()
    Private Sub FrmUserRole_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Not IsExiting Then
            ' Blocks every close, including Alt+F4, unless the Exit handler set IsExiting first.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Any change of the selected role reloads the grid for it and moves the navigator to the
    ''' lookup's item index.
    ''' </summary>
    Private Sub leUserRole_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles leUserRole.EditValueChanged
        Try
        
        Dim lctr As String = leUserRole.Text
        DisplayRecords(lctr)
        DNFillDisplay.Position = leUserRole.ItemIndex
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub DNFillDisplay_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim rowpos As Integer
        Dim buttonString As String

        Try
        
        rowpos = DNFillDisplay.Position
        buttonString = e.Button.ButtonType.ToString()
        ' First and Last jump to the ends of modatatable, while Next and Prev step by one from the
        ' current position.
        If buttonString = "First" Then
            rowpos = 0
        ElseIf buttonString = "Last" Then
            rowpos = modatatable.Rows.Count - 1
        ElseIf buttonString = "Next" Then
            rowpos = rowpos + 1
        ElseIf buttonString = "Prev" Then
            rowpos = rowpos - 1
        End If

        ' Moves outside the list, such as Prev on row 0, leave the grid unchanged but are still
        ' recorded by the audit call below.
        If rowpos >= 0 And rowpos < modatatable.Rows.Count Then
            DisplayRecords(modatatable.Rows(rowpos).Item(1).ToString())
            If e.Button.ButtonType.ToString() = "Prev" Then
                ' The navigator position is set from the lookup's index: one above it after Prev
                ' and one below it otherwise.
                DNFillDisplay.Position = leUserRole.ItemIndex + 1
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuuserrole)
                Exit Sub
            Else
                DNFillDisplay.Position = leUserRole.ItemIndex - 1
            End If

        End If
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuuserrole)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the form in edit mode: mucat becomes "U", the fields are enabled and Refresh and Exit
    ''' are disabled. The navigator is turned off, and only the grid's selection column (column 1)
    ''' can be edited.
    ''' </summary>
    Private Sub FrmUserRole_Frmedit() Handles Me.frmedit
        Try

        
        Dim mosnm As String = "UserWiserRoleEdit"
        Dim mosam As String = "User Wise Role Edit"
        ' Edit mode starts only when Checkrole allows it.
        If Not Checkrole(mosnm, mosam) Then Exit Sub

        mucat = "U"
        moLdcommFunc.LD_EnableChange(Me, True)
        moldToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")

        For Each cobject As Object In brMainMenu.Items
            If cobject.name = "Refresh" Or cobject.name = "Exit" Then
                cobject.enabled = False
            End If
        Next

        DNFillDisplay.Enabled = False
        grVwUserRole.OptionsBehavior.Editable = True
        grVwUserRole.Columns(0).OptionsColumn.AllowEdit = False
        grVwUserRole.Columns(1).OptionsColumn.AllowEdit = True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    Private Event frmedit()
    Private Sub RepoItemCheckEdit_CheckStateChanged(sender As Object, e As System.EventArgs) Handles RepoItemCheckEdit.CheckStateChanged
        Try
        
        ' Ignored outside edit mode, so clicking check boxes in view mode never changes nselected.
        If mucat = "" Then
            Exit Sub
        End If
        ' Flips the focused row's nselected between 0 and 1; any value other than 0 is set to 0.
        If grVwUserRole.GetRowCellValue(grVwUserRole.FocusedRowHandle, "nselected") = 0 Then
            grVwUserRole.SetRowCellValue(grVwUserRole.FocusedRowHandle, "nselected", 1)
        Else
            grVwUserRole.SetRowCellValue(grVwUserRole.FocusedRowHandle, "nselected", 0)
        End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmUserRole_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
        
        ' Both Escape and F1 on the form are handled only in edit mode.
        If mucat = "" Then
            Exit Sub
        End If
        If e.KeyCode = Keys.Escape Then

            If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' Clearing discards unsaved check-box changes, because ClearForm reloads the data
                ' from the database.
                ClearForm()
            End If

        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2882")
        End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Leaves edit mode, clears and disables the controls and resets the toolbar with Save
    ''' disabled. It then reloads the role list and shows its first role. It does nothing when the
    ''' form is not in edit mode.
    ''' </summary>
    Private Sub ClearForm()
        Try

        
        If mucat = "" Then
            Exit Sub
        End If
        mucat = ""
        moLdcommFunc.LD_ClearControls(Me)
        moLdcommFunc.LD_EnableChange(Me, False)
        For Each cobject As Object In brMainMenu.Items
            If cobject.name = "Save" Then
                cobject.enabled = False
            Else
                cobject.enabled = True
            End If


        Next

        FillAndDisplay()


        ' With an empty role list, the navigator and lookup stay as LD_ClearControls and
        ' LD_EnableChange left them.
        If modatatable.Rows.Count > 0 Then
            DNFillDisplay.Enabled = True
            DisplayRecords(modatatable.Rows(0).Item(1).ToString())
            leUserRole.Text = modatatable.Rows(0).Item(1).ToString()
            leUserRole.Enabled = True
            leUserRole.Focus()
        End If

        Catch ex As Exception
        CatchOperations(ex, Me)
    End Try
    End Sub

    Private Sub leUserRole_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles leUserRole.KeyDown
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1062")
        End If
    End Sub

    Private Sub grVwUserRole_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grVwUserRole.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Because of Option Compare Text, the field name matches regardless of case, so a
            ' column named "coperator" also gets its help topic.
            If grVwUserRole.FocusedColumn.FieldName = "COPERATOR" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1063")
            ElseIf grVwUserRole.FocusedColumn.FieldName = "NSELECTED" Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1064")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives IMenuDetails the frmMenu item for this form; the same item is used for the navigation
    ''' audit and is re-enabled on exit.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuuserrole

        End Get
    End Property


End Class
