' Loads one employee row from DRAMENO_EMPLOYEE_MASTER into the editors, proposes the next employee
' code, and sends edits back to the database. Toolbar clicks are turned into form events, and the
' AddClicked and EditClicked handlers here drive the add and modify flows. Each query follows one
' pattern: build the SQL text, encrypt it when GlobalVariables.EncrytR is "True", then pass it to
' GetDataTable. The form-level StrSaveMode and CreateCode fields carry the current mode and the
' generated code between these methods. Option Compare Text makes every string comparison in this
' file case-insensitive, including toolbar item names and the OK status checks.
Option Compare Text

Imports WindowsApplication1.LDAuthentication
Imports CCMService.Common
Imports ldconnect
Imports CCMScanning.DeviceDetails
Imports BrasaLor
Imports DevExpress.XtraEditors

Partial Public Class FrmutiRmmaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the editors from the employee whose EMPLOYEE_ID equals Key; only the first returned
    ''' row is used.
    ''' </summary>
    Private Sub DisplayRecord(ByVal Key As String)
        Try
            Dim DtDisplay As DataTable
            Dim FilterCriteria As String = ""
            Key = Key.Trim
            ' In VB comparing a String to Nothing treats Nothing as "", so a key that is blank
            ' after trimming ends the method before any query runs.
            If Key = Nothing Then
                Exit Sub
            End If
            Dim ServieId As String = ""
            ' Single quotes in the key are doubled so the value stays inside the SQL literal;
            ' To_Char turns both dates into dd-Mon-yyyy text, so the date columns come back as
            ' strings.
            FilterCriteria = FilterCriteria & "SELECT EMPLOYEE_ID,EMPLOYEE_NAME,EMPLOYEE_TYPE,PAN_NO,LOCATION_CODE,CM_CODE,DEPARTMENT,To_Char(JOINING_DATE,'dd-Mon-yyyy') As JOINING_DATE,To_Char(RELIEVE_DATE,'dd-Mon-yyyy') As RELIEVE_DATE FROM DRAMENO_EMPLOYEE_MASTER WHERE EMPLOYEE_ID ='" + Key.Trim().Replace("'", "''") + "'"
            ' When encryption is on, the marker "Encrypt_Query" and a random number (also kept in
            ' GlobalVariables.EncryUser) are appended before the whole text is encrypted; the same
            ' EncrytR flag is passed to GetDataTable.
            If GlobalVariables.EncrytR = "True" Then
                GlobalVariables.EncryUser = CStr(Rnd())
                FilterCriteria = FilterCriteria & "Encrypt_Query" & GlobalVariables.EncryUser
                Logger.WriteLog(LogCategory.Info, "Encr ID=" & FilterCriteria)
                FilterCriteria = CommonCryptoEngine.EncryptSql(FilterCriteria, "Query String")
                Logger.WriteLog(LogCategory.Info, "Encr Data=" & FilterCriteria)
            End If

            DtDisplay = GetDataTable(FilterCriteria, GlobalVariables.Consol_Con_String, GlobalVariables.ORACON, ORADataProviders(0), ServieId, GlobalVariables.EncrytR)
            ' ServieId is then read as a status whose first two characters are OK on success;
            ' otherwise the rest of it is shown, but the method still goes on to the row check.
            If ServieId.Trim().Substring(0, 2) <> "OK" Then
                Dim dr As DialogResult = XtraMessageBox.Show(ServieId.Substring(2).Trim(), "LD " + Text, MessageBoxButtons.OK)
            End If

            ' With no matching row the editors keep whatever they held before.
            If DtDisplay.Rows.Count > 0 Then
                ctxtEmployeeCode.Text = Trim(DtDisplay(0).Item("EMPLOYEE_ID").ToString())
                ctxtEmployeeName.Text = Trim(DtDisplay(0).Item("EMPLOYEE_NAME").ToString())
                ctxtEmployeeType.Text = Trim(DtDisplay(0).Item("EMPLOYEE_TYPE").ToString())
                ctxtPANNumber.Text = Trim(DtDisplay(0).Item("PAN_NO").ToString())
                CbBranchcode.Text = Trim(DtDisplay(0).Item("LOCATION_CODE").ToString())
                CbZone.Text = Trim(DtDisplay(0).Item("CM_CODE").ToString())
                ctxtDepartment.Text = Trim(DtDisplay(0).Item("DEPARTMENT").ToString())
                ' A NULL date sets EditValue to Nothing, which empties the date editor instead of
                ' leaving the previous employee's date.
                If Not IsDBNull(DtDisplay(0).Item("JOINING_DATE")) Then
                    dtxtJoiningDate.EditValue = DtDisplay(0).Item("JOINING_DATE")
                Else
                    dtxtJoiningDate.EditValue = Nothing
                End If
                If Not IsDBNull(DtDisplay(0).Item("RELIEVE_DATE")) Then
                    dtxtRelievingdate.EditValue = DtDisplay(0).Item("RELIEVE_DATE")
                Else
                    dtxtRelievingdate.EditValue = Nothing
                End If
            End If
        Catch ex As Exception
            RaiseException(ex, Me)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Maps the clicked toolbar item's Name to one of ten form events; a name matching none of the
    ''' GlobalVariables constants is ignored.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = GlobalVariables.ADD Then
                RaiseEvent AddClicked()
            ElseIf e.Item.Name = GlobalVariables.EXITR Then
                RaiseEvent ExitClicked()
            ElseIf e.Item.Name = GlobalVariables.SAVER Then
                RaiseEvent SaveClicked()
            ElseIf e.Item.Name = GlobalVariables.EDITR Then
                RaiseEvent EditClicked()
            ElseIf e.Item.Name = GlobalVariables.DELETER Then
                RaiseEvent DeleteClicked()
            ElseIf e.Item.Name = GlobalVariables.CANCELR Then
                RaiseEvent CancelClicked()
            ElseIf e.Item.Name = GlobalVariables.FIRSTRECORD Then
                RaiseEvent FirstClicked()
            ElseIf e.Item.Name = GlobalVariables.PREVIOUSRECORD Then
                RaiseEvent PreviousClicked()
            ElseIf e.Item.Name = GlobalVariables.NEXTRECORD Then
                RaiseEvent NextClicked()
            ElseIf e.Item.Name = GlobalVariables.LASTRECORD Then
                RaiseEvent LastClicked()
            End If
        Catch ex As Exception
            RaiseException(ex, Me)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Proposes the next employee code as the numeric MAX(EMPLOYEE_ID) plus one and writes it into
    ''' the code box.
    ''' </summary>
    Private Sub AutoGenerateCode()
        Try
            Dim MasterDt As New DataTable
            Dim FilterCriteria As String = ""
            Dim Sortstr As String = ""
            Dim RowFil As String = ""
            FilterCriteria = ""
            FilterCriteria = FilterCriteria & "Select MAX(EMPLOYEE_ID) AS EMPLOYEE_ID from DRAMENO_EMPLOYEE_MASTER"
            If GlobalVariables.EncrytR = "True" Then
                GlobalVariables.EncryUser = CStr(Rnd())
                FilterCriteria = FilterCriteria & "Encrypt_Query" & GlobalVariables.EncryUser
                Logger.WriteLog(LogCategory.Info, "Encr ID=" & FilterCriteria)
                FilterCriteria = CommonCryptoEngine.EncryptSql(FilterCriteria, "Query String")
                Logger.WriteLog(LogCategory.Info, "Encr Data=" & FilterCriteria)
            End If

            MasterDt = GetDataTable(FilterCriteria, GlobalVariables.Consol_Con_String, GlobalVariables.ORACON, ORADataProviders(0), RowFil, GlobalVariables.EncrytR)

            ' On an empty table MAX still returns one row holding NULL, whose ToString is "", so
            ' the code becomes "1".
            If MasterDt.Rows.Count > 0 Then
                CreateCode = MasterDt.Rows(0)("EMPLOYEE_ID").ToString.Trim
                If CreateCode = "" Then
                    CreateCode = CStr(1)
                Else
                    ' Example: a maximum of "105" becomes 105 + 1.0 = 106 and then "106"; a
                    ' non-numeric maximum makes CDbl throw, the Catch passes it to RaiseException,
                    ' and the code box is left unchanged.
                    CreateCode = CStr(CDbl(CreateCode) + 1.0)
                End If
            Else
                CreateCode = CStr(1)
            End If

            ctxtEmployeeCode.Text = CreateCode

        Catch ex As Exception
            RaiseException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Add flow: checks permission on the table, empties the form, switches to add mode and
    ''' proposes a new code.
    ''' </summary>
    Private Sub fn_Add() Handles Me.AddClicked
        Dim tablename As String = "DRAMENO_EMPLOYEE_MASTER"
        Dim screenname As String = ""

        If Not GlobalVariables.CheckTablePermission(tablename, screenname) Then Exit Sub


        ' Clearing comes before AutoGenerateCode so the generated code is not wiped afterwards.
        LD_ClearControls(Me)
        StrSaveMode = GlobalVariables.AddMode
        LD_EnableChange(Me, True)

        LD_EnableDisableToolBar(brMainMenu, GlobalVariables.ADDR)
        ' After the general ADDR toolbar state is applied, Edit and Delete are switched off
        ' separately so they cannot be used while a new record is pending.
        For Each item In brMainMenu.Items
            If item.Name = GlobalVariables.EDITR Or item.Name = GlobalVariables.DELETER Then
                item.Enabled = False 'Disable "EDIT" and "DELETE" Tool Bar Options
            End If
        Next
        AutoGenerateCode()
        dtxtJoiningDate.Text = ""
        dtxtRelievingdate.Text = ""
        ctxtEmployeeCode.Focus()
    End Sub

    ''' <summary>
    ''' Modify flow: after the permission check, a non-empty grid and a Yes answer, sends every
    ''' editor value to the spi_modify routine and then refreshes the screen.
    ''' </summary>
    Private Sub fn_edit() Handles Me.EditClicked
        Dim tablename As String = "DRAMENO_EMPLOYEE_MASTER"
        Dim screenname As String = ""

        If Not GlobalVariables.CheckTablePermission(tablename, screenname) Then Exit Sub


        If DnGridDisplayRecord.Rows.Count = 0 Then Exit Sub
        If XtraMessageBox.Show("Are You Sure You Want To Modify?", "LD " + Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            WaitForm.Instance("Please Wait...", Me) = True
            StrSaveMode = GlobalVariables.UpdateMode
            Dim array As New ArrayList()
            Dim ReturnMssg As String
            Dim msgarr As String()

            ' The list starts with the procedure tag and SAVE_MODE, followed by one column =
            ' 'value' entry per field, each with single quotes doubled.
            array.Add("LD_DRAMENO_EMPLOYEE_MASTER")
            array.Add("SAVE_MODE = " + StrSaveMode)
            array.Add("DRAMENO_EMPLOYEE_MASTER.EMPLOYEE_ID = '" + ctxtEmployeeCode.Text.Trim().Replace("'", "''") + "'")
            array.Add("DRAMENO_EMPLOYEE_MASTER.EMPLOYEE_NAME = '" + ctxtEmployeeName.Text.Trim().Replace("'", "''") + "'")
            array.Add("DRAMENO_EMPLOYEE_MASTER.EMPLOYEE_TYPE = '" + ctxtEmployeeType.Text.Trim().Replace("'", "''") + "'")
            array.Add("DRAMENO_EMPLOYEE_MASTER.PAN_NO = '" + ctxtPANNumber.Text.Trim().Replace("'", "''") + "'")
            array.Add("DRAMENO_EMPLOYEE_MASTER.LOCATION_CODE = '" + CbBranchcode.Text.Trim.Replace("'", "''") + "'")
            array.Add("DRAMENO_EMPLOYEE_MASTER.CM_CODE = '" + CbZone.Text.Trim.Replace("'", "''") + "'")
            array.Add("DRAMENO_EMPLOYEE_MASTER.DEPARTMENT = '" + ctxtDepartment.Text.Trim().Replace("'", "''") + "'")
            ' Dates are sent as the editors' display text, not as date values.
            array.Add("DRAMENO_EMPLOYEE_MASTER.JOINING_DATE = '" + dtxtJoiningDate.Text.Trim().Replace("'", "''") + "'")
            array.Add("DRAMENO_EMPLOYEE_MASTER.RELIEVE_DATE = '" + dtxtRelievingdate.Text.Trim().Replace("'", "''") + "'")

            ReturnMssg = ExecuteInsert("spi_modify", array, GlobalVariables.Consol_Con_String, GlobalVariables.ORACON, ORADataProviders(0), 1)
            ' The wait form is closed before the reply is checked, so it also goes away on
            ' failure.
            WaitForm.Instance("Close", Nothing) = False

            msgarr = Split(ReturnMssg, ":")
            ' On a reply not starting with OK, the text before the first ":" is shown minus its
            ' first two characters, and the form stays in edit mode with its values.
            If (ReturnMssg.Substring(0, 2) <> "OK") Then
                Dim dr As DialogResult = XtraMessageBox.Show(msgarr(0).Substring(2), "LD " + Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            array.Clear()

            ' The display and the grid are reloaded from the database so they show the saved
            ' values.
            FillDisplay()
            FillGrid()
            If StrSaveMode = GlobalVariables.UpdateMode Then
                Dim dr As DialogResult = XtraMessageBox.Show("Modified Successfully", "LD " + Text, MessageBoxButtons.OK)
            End If

            dtxtJoiningDate.Text = ""
            dtxtRelievingdate.Text = ""


            ' The form returns to its read-only state: toolbar set as after a save, controls
            ' cleared and editing disabled.
            LD_EnableDisableToolBar(brMainMenu, GlobalVariables.SAVER)
            LD_ClearControls(Me)
            LD_EnableChange(Me, False)
            ' The first grid row's first column is used as the key to reload the editors; with an
            ' empty grid the GrConRmMaster grid is unbound instead.
            If DnGridDisplayRecord.Rows.Count <> 0 Then
                DisplayRecord(DnGridDisplayRecord.Rows(0).Item(0).ToString())
                FillDisplay()
                DNFillDisplay.Enabled = True
            Else
                GrConRmMaster.DataSource = Nothing
            End If
        End If
    End Sub

End Class
