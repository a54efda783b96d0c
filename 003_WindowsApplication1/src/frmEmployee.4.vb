' Shows employee master records one at a time, reading all of their data from a service and
' leaving actions to the host. On load, the form fetches the full employee list into tblEmployee
' and binds it to the navigator. It then shows the first record by fetching that employee again by
' code and copying the returned columns into the controls. Navigator clicks and the P/N keys
' repeat that fetch for another row of the list. Toolbar clicks and Escape are only raised as
' events. Option Compare Text makes every string comparison below case-insensitive, including the
' Select Case on button names.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.Spreadsheet.Functions
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.TextEdit
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting

Partial Public Class frmEmployee
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private ToolBarObj As LDToolBar
    ''' <summary>
    ''' Employee list bound to the navigator; column 0 holds the employee code used to fetch each
    ''' full record.
    ''' </summary>
    Private tblEmployee As DataTable
    Private CommFuncObj As LDcommonFunctions
    Private OrgCode As String
    Public Event ToolBarViewMenuClicked As ToolBarViewMenuClickedEventHandler
    Public Event ToolBarExitMenuClicked As ToolBarExitMenuClickedEventHandler
    Public Event ToolBarCancelMenuClicked As ToolBarCancelMenuClickedEventHandler
    Public Event EscapeKeyPressed As EscapeKeyPressedEventHandler
    Public Event ToolBarNewMenuClicked As ToolBarNewMenuClickedEventHandler
    Public Event ToolBarAuthorizeMenuClicked As ToolBarAuthorizeMenuClickedEventHandler
    Public Event ToolBarEditMenuClicked As ToolBarEditMenuClickedEventHandler
    Public Event ToolBarAdvMenuClicked As ToolBarAdvMenuClickedEventHandler
    Public Event ToolBarDeleteMenuClicked As ToolBarDeleteMenuClickedEventHandler

    ''' <summary>
    ''' Service proxy used both for the list request (mode 2) and for the single-employee request
    ''' (mode 1).
    ''' </summary>
    Private clsCompanySpecificMaster As TORVEDOR.clsCompanySpecificMaster


    Private Sub frmEmployee_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try


            If e.KeyCode = System.Windows.Forms.Keys.Escape Then
                RaiseEvent EscapeKeyPressed()
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, System.IO.Path.Combine(Application.StartupPath, "ccm.chm"), HelpNavigator.TopicId, "email.htm")
            End If
            ' P and N step through records only when OrgCode is neither of these two codes. Escape
            ' and F1 never match these keys, so they are unaffected.
            If OrgCode <> "ABGIPL" And OrgCode <> "ABGBL" Then
                If e.KeyCode = Keys.P Then
                    ' DoClick goes through dnFillDisplay_ButtonClick, so a key press reloads the
                    ' record exactly as a mouse click would.
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                End If
            End If




        Catch ex As Exception
            ErrorHandler(ex, Me)


        End Try
    End Sub
    Private Sub frmEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CommFuncObj.LD_DisableCloseButton(Me.Handle)
        Try
            Me.Top = 0
            Me.Left = 0
            Dim Menu_Collection As ArrayList
            Dim ToolBar_Processes As ArrayList
            Menu_Collection = New ArrayList

            ToolBar_Processes = New ArrayList

            ' These names must match the item names tested in brMainMenu_ItemClick, or the clicked
            ' item raises no event.
            With Menu_Collection
                .Add("mnuAdvanced")
                .Add("mnuView")
                .Add("mnuEdit")
                .Add("mnuNew")
                .Add("mnuDelete")
                .Add("mnuAuthorize")
                .Add("mnuCancel")
                .Add("mnuExit")

            End With


            Call ToolBarObj.LD_ToolBar(Me, Me.brMainMenu, Me.BarMainMenu, Menu_Collection)
            ' This loads the employee list into tblEmployee, which the next lines read.
            Call fillTheBranches()
            Call FillLookups()
            ' With records present, the first row's code is shown. With none, the controls are
            ' cleared and locked so nothing stale is edited.
            If tblEmployee.Rows.Count <> 0 Then
                GetReloadEmployee(tblEmployee.Rows(0)(0).ToString)
            Else
                CommFuncObj.LD_ClearControls(Me)
                CommFuncObj.LD_EnableChange(Me, False)
            End If
            ' After the record is shown, every toolbar item is enabled except the one captioned
            ' Exit.
            For Each item In brMainMenu.Items
                If item.Caption = "Exit" Then


                    item.Enabled = False
                Else
                    item.Enabled = True

                End If
            Next


            CommFuncObj.LD_DisableCloseButton(Me.Handle)
            WaitForm.Instance("", Nothing) = False
        Catch ex As Exception
            ErrorHandler(ex, Me)

        End Try
    End Sub
    Private Sub fillTheBranches()
        Try
            Dim l_status As String = ""
            ' Mode 2 with empty code arguments requests the whole list. Binding DefaultView keeps
            ' the navigator's count and position in step with tblEmployee.
            Dim response = clsCompanySpecificMaster.getEmployee(gOrgCode, 2, "", "", gMenuCode)
            tblEmployee = GetDataSetFromJSON(response, gJsonOption1, gJsonOption2, gJsonOptions(0), l_status, gMenuCode)


            dnFillDisplay.DataSource = tblEmployee.DefaultView
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub
    Private Sub GetReloadEmployee(ByVal pstrEmployeecode As String)

        Try
            ' This local table shadows the tblEmployee field, so loading one record leaves the
            ' navigator's list untouched.
            Dim tblEmployee As DataTable
            Dim response As String = ""
            Dim l_status As String = ""

            ' An empty code stops here, so the controls keep showing the previous record.
            If pstrEmployeecode = vbNullString Then Exit Sub
            response = clsCompanySpecificMaster.getEmployee(gOrgCode, 1, pstrEmployeecode.Trim, "", gMenuCode)

            tblEmployee = GetDataSetFromJSON(response, gJsonOption1, gJsonOption2, gJsonOptions(0), l_status, gMenuCode)
            If tblEmployee Is Nothing Then Exit Sub
            ' When the lookup finds no row, the method exits and the previous values remain on
            ' screen.
            If tblEmployee.Rows.Count = 0 Then
                Exit Sub
            Else
                ' Columns are read by position. A change in the order of the service's columns
                ' would put the wrong values into these controls without raising an error.
                ctxtEmployeecode.Text = Trim(tblEmployee(0)(0).ToString)
                ctxtEmployeename.Text = Trim(tblEmployee(0)(1).ToString)
                ctxtPannumber.Text = Trim(tblEmployee(0)(5).ToString)
                leBranch.Text = Trim(tblEmployee(0)(8).ToString)
                leZonalCode.Text = Trim(tblEmployee(0)(16).ToString)
                ' A null joining date clears the date box instead of being passed to CStr, so
                ' the later fields are still filled.
                dtxtJoiningdate.Text = If(IsDBNull(tblEmployee(0)(17)), "", CStr(tblEmployee(0)(17)))

                ctxtDepartment.Text = Trim(tblEmployee(0)(21).ToString)

                ' A null relieving date gives an empty string through ToString, so this test also
                ' covers DBNull and clears the box.
                If tblEmployee(0)(22).ToString = "" Then
                    dtxtRelievingdate.Text = ""
                Else
                    dtxtRelievingdate.Text = CStr(tblEmployee(0)(22))
                End If

                ctxtDepartment.Text = Trim(tblEmployee(0)(21).ToString)
                ccboEmployeetype.Text = Trim(tblEmployee(0)(23).ToString)
                ctxtckycEmpcode.Text = Trim(tblEmployee(0)(26).ToString)
                ctxtckycBrcode.Text = Trim(tblEmployee(0)(31).ToString)
                ctxtckycRegcode.Text = Trim(tblEmployee(0)(32).ToString)
                ctxtCkycFICode.Text = Trim(tblEmployee(0)(33).ToString)
                ctxtDesignation.Text = Trim(tblEmployee(0)(4).ToString)
                cTxtckycOrgname.Text = Trim(tblEmployee(0)(34).ToString)
                ctxtIPVEmpCode.Text = Trim(tblEmployee(0)(36).ToString)

            End If

        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try

    End Sub


    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try

            Dim lngPosition As Integer
            ' The new index is computed from the current Position. For example, Prev at position 0
            ' gives -1, which fails the range check below, so nothing is reloaded.
            lngPosition = dnFillDisplay.Position
            Dim currentButton As String = e.Button.ButtonType.ToString()

            Select Case currentButton

                Case "First" : lngPosition = 0
                ' Last uses the list size. With 5 rows it selects index 4.
                Case "Last" : lngPosition = tblEmployee.Rows.Count - 1
                Case "Next" : lngPosition += 1
                Case "Prev" : lngPosition += -1

            End Select

            ' A button type not listed above leaves the index unchanged and reloads the current
            ' record. An index out of range skips the audit entry and the reload.
            If lngPosition >= 0 And lngPosition <= tblEmployee.Rows.Count - 1 Then
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, MenuConstants.Masters.MenuCode.mnuEmployee)
                Call GetReloadEmployee(tblEmployee.Rows(lngPosition)(0).ToString)
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub


    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try


            ' Each item name is turned into the matching event for the host. An unrecognised name
            ' is ignored.
            If e.Item.Name = "mnuExit" Then
                RaiseEvent ToolBarExitMenuClicked()
            ElseIf (e.Item.Name = "mnuCancel") Then
                RaiseEvent ToolBarCancelMenuClicked()
            ElseIf (e.Item.Name = "mnuView") Then
                RaiseEvent ToolBarViewMenuClicked()
            ElseIf (e.Item.Name = "mnuEdit") Then
                RaiseEvent ToolBarEditMenuClicked()
            ElseIf (e.Item.Name = "mnuNew") Then
                RaiseEvent ToolBarNewMenuClicked()
            ElseIf (e.Item.Name = "mnuAdvanced") Then
                RaiseEvent ToolBarAdvMenuClicked()
            ElseIf (e.Item.Name = "mnuDelete") Then
                RaiseEvent ToolBarDeleteMenuClicked()
            ElseIf (e.Item.Name = "mnuAuthorize") Then
                RaiseEvent ToolBarAuthorizeMenuClicked()
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)

        End Try
    End Sub

    Private Sub FillEmployeeTypes()


        Try
            ' Fills the employee-type dropdown with a fixed list. The final empty entry allows no
            ' type to be shown. Selecting index 0 makes "Contract Worker" the initial value.
            With ccboEmployeetype.Properties

                .Items.Add("Contract Worker")
                .Items.Add("Contract")

                .Items.Add("Whole Current")
                .Items.Add("Mid Day")

                .Items.Add("4th Shift")
                .Items.Add("SCHEDULER")
                .Items.Add("")


            End With
            ccboEmployeetype.SelectedIndex = 0

        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

End Class
