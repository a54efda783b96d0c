' Toolbar handlers for the employee master form: Add, Edit, Delete, Save, Search and Exit. They
' share pcSaveFlag, which records the current mode ("A", "E", "DE" or empty). Add, Edit and Delete
' set it, and Save sends it to the database and reads it back in its No branch. After Delete, Save
' and Cancel, the navigator is refilled by pnCurrentPos and populateEmployeecode, and the record
' is redisplayed from dtSelect or from the code box. Because Option Compare Text is on, every
' string comparison here ignores case, including the toolbar Tag test against "Save".
Option Compare Text

Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmEmployee
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Declarations"
    Dim pToolbarBase As LDToolBar
    ''' <summary>
    ''' Holds the employee list; Delete and Save-Cancel take the code of the record to display from
    ''' the first column of its first row.
    ''' </summary>
    Dim dtSelect As DataTable
    Dim pCommonClass As LDcommonFunctions
    ''' <summary>
    ''' Mode code: "A" while adding, "E" while editing, "DE" after a confirmed delete, and empty
    ''' once a save or cancel finishes.
    ''' </summary>
    Dim pcSaveFlag As String
    ''' <summary>
    ''' Set to True only on confirmed exit, just before it is passed to Dispose.
    ''' </summary>
    Dim pbClosing As Boolean
    Dim ObjCompanyMaster As clsCompanySpecificMaster

#End Region

#Region "Events"
    'Editing the existing employee...
    Private Sub brbtnEdit_ItemClick() Handles Me.EditClicked
        Dim hr As DialogResult
        Dim pPermission As String = "E"
        Dim pMenuname As String = gcActiveMenuName
        ' The rights check runs before the Try block, so a refused "E" permission leaves the form
        ' silently unchanged.
        If Not validactivityrights(pPermission, pMenuname) Then Exit Sub
        Try
            ' Editing needs a loaded record, which is identified by a non-blank employee code.
            If Not ctxtEmployeecode.Text.Trim() = "" Then

                invokevoucherform()
                Me.pcSaveFlag = "E"
                pCommonClass.LD_EnableChange(Me, True)
                pToolbarBase.LD_EnableDisableToolBar(Me.brMainMenu, "N")
                ' The code is the record key in edit mode, so it stays locked; Save's No branch
                ' keeps it locked again.
                Me.ctxtEmployeecode.Enabled = False
                Me.dnFillDisplay.Enabled = False
                Me.ctxtEmployeename.Focus()
                ' Overrides the toolbar state just set, leaving only items tagged "Save" enabled,
                ' whatever their tag's case.
                For Each item In Me.brMainMenu.Items
                    If (item.Tag = "Save") Then
                        item.Enabled = True
                    Else
                        item.Enabled = False
                    End If
                Next
            Else
                hr = XtraMessageBox.Show(xmsg_EmptiFieldalert, gMsgCaption, MessageBoxButtons.OK)
            End If

        Catch ex As Exception

            ShowError(ex, Me)

        End Try

    End Sub

    'Exit from the form.
    Private Sub brbtnExit_ItemClick() Handles Me.ExitClicked
        Try
            Dim hr As DialogResult
            hr = XtraMessageBox.Show(xmsg_Doyouwanttoexitfrompage, gMsgCaption, MessageBoxButtons.YesNo)
            If hr = Windows.Forms.DialogResult.Yes Then
                pbClosing = True
                Dim frm1 As frmMenu = Nothing
                ' If more than one menu form is open, the last one found in the loop is used.
                For Each openForm As Form In Application.OpenForms
                    If TypeOf openForm Is frmMenu Then frm1 = DirectCast(openForm, frmMenu)
                Next

                ' Turns back on the menu entries for this form and its related screens.
                If frm1 IsNot Nothing Then
                    frm1.mnucompparameter.Enabled = True
                    frm1.mnCompany.Enabled = True
                    frm1.mnuResetDisplay.Enabled = True
                    frm1.mnuEmployee.Enabled = True
                End If
                frm1 = Nothing
                pToolbarBase = Nothing
                pCommonClass = Nothing
                Me.grEmployeeDetails.DataSource = Nothing
                GC.Collect()
                GC.SuppressFinalize(Me)
                ' Dispose receives True here, and the shared connection gcConn is disposed only
                ' after the form has been closed.
                Dispose(pbClosing)
                Me.Close()
                gcConn.Dispose()
            End If
        Catch ex As Exception

            ShowError(ex, Me)
        End Try

    End Sub

    'Adding new
    Private Sub brbtnAdd_ItemClick() Handles Me.AddClicked

        Dim pPermission As String = "A"
        Dim pMenuname As String = gcActiveMenuName
        If Not validactivityrights(pPermission, pMenuname) Then Exit Sub
        Try
            ' Clears the old record before the mode switch, so the new entry starts empty.
            pCommonClass.LD_ClearControls(Me)
            invokevoucherform()
            Me.pcSaveFlag = "A"
            pCommonClass.LD_EnableChange(Me, True)

            pToolbarBase.LD_EnableDisableToolBar(brMainMenu, "E")
            ' Unlike Edit, this loop only disables the Save items; other items keep the state set
            ' by LD_EnableDisableToolBar.
            For Each item In Me.brMainMenu.Items
                If (item.Tag = "Save") Then
                    item.Enabled = False
                End If
            Next
            Me.dnFillDisplay.Enabled = False

            Me.ctxtEmployeecode.Focus()
            ' Defaults the joining date to the system date held in gdSysDate.
            Me.dtxtJoiningdate.DateTime = gdSysDate

        Catch ex As Exception
            ShowError(ex, Me)
        End Try

    End Sub

    'Deleting exisitng 
    Private Sub brbtnDelete_ItemClick() Handles Me.DeleteClicked
        Dim hr As DialogResult
        If Not validactivityrights("D", gcActiveMenuName) Then Exit Sub

        Try


            hr = XtraMessageBox.Show(xmsg_DodeleteemployeCode, gMsgCaption, MessageBoxButtons.YesNo)
            If hr = Windows.Forms.DialogResult.Yes Then

                ' Nothing is sent to the database here; the flag only marks the form as being in
                ' the post-delete state.
                Me.pcSaveFlag = "DE"

                pCommonClass.LD_ClearControls(Me)
                pCommonClass.LD_EnableChange(Me, False)
                ' Puts the toolbar in browse state: Save off and every other item on.
                For Each Item In Me.brMainMenu.Items
                    If (Item.Tag = "Save") Then
                        Item.Enabled = False
                    Else
                        Item.Enabled = True
                    End If
                Next
                'changing the data navigator
                pnCurrentPos()
                populateEmployeecode()
                Me.dnFillDisplay.Enabled = True
                ' An empty list leaves the controls cleared rather than indexing a missing row.
                If dtSelect.Rows.Count <> 0 Then
                    PopulateForm(dtSelect.Rows(0).Item(0).ToString())
                End If

            Else

                ' On No, the previous Add or Edit mode is restored and its controls are enabled
                ' again; with any other flag, nothing changes.
                If Me.pcSaveFlag = "A" Then

                    Me.pcSaveFlag = "A"
                    pCommonClass.LD_EnableChange(Me, True)
                    ctxtEmployeecode.Focus()
                ElseIf pcSaveFlag = "E" Then

                    Me.pcSaveFlag = "E"
                    pCommonClass.LD_EnableChange(Me, True)
                    Me.ctxtEmployeecode.Enabled = False
                End If

            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try

    End Sub

    'Query befre saving
    Private Sub brbtnSave_ItemClick() Handles Me.SaveClicked
        Dim hr As DialogResult
        Dim lspcReturnResult As String
        Dim lparraParameters As New ArrayList

        Try

            Dim result As String

            ' The DialogResult is stored in a String, so the comparisons below rely on conversion;
            ' 7 and 2 are DialogResult.No and Cancel.
            result = XtraMessageBox.Show(xmsg_QuerrybeforeSave, gMsgCaption, MessageBoxButtons.YesNoCancel)
            If result = DialogResult.Yes Then
                WaitForm.Instance("Processing...", Me) = True
                ' The first element names the action, and each following one is a "name=value"
                ' pair; for example, a code box holding " E01 " gives "Employeecode=E01".
                lparraParameters.Add("Save")
                lparraParameters.Add("save_flag=" & pcSaveFlag)

                lparraParameters.Add("Employeecode=" + ctxtEmployeecode.Text.Trim())
                lparraParameters.Add("EmployeeName=" + ctxtEmployeename.Text.Trim())
                lparraParameters.Add("PANNo=" + ctxtPannumber.Text.Trim())
                lparraParameters.Add("Branch=" + leBranch.Text.Trim())
                lparraParameters.Add("ZonalCode=" + leZonalCode.Text.Trim())
                lparraParameters.Add("JoiningDate=" + dtxtJoiningdate.Text.ToString())
                lparraParameters.Add("RelievingDate=" + dtxtRelievingdate.Text.ToString())
                lparraParameters.Add("Department=" + ctxtDepartment.Text.Trim())
                lparraParameters.Add("EmployeeType=" + ccboEmployeetype.Text.Trim())
                ' The CKYC, designation and IPV fields are not trimmed, so surrounding spaces
                ' reach the database as typed.
                lparraParameters.Add("ckycEmpcode=" + ctxtckycEmpcode.Text)
                lparraParameters.Add("ckycBrcode=" + ctxtckycBrcode.Text)
                lparraParameters.Add("ckycRegcode=" + ctxtckycRegcode.Text)
                lparraParameters.Add("ckycFICode=" + ctxtCkycFICode.Text)
                lparraParameters.Add("Designation=" + ctxtDesignation.Text)
                lparraParameters.Add("ckycOrgname=" + cTxtckycOrgname.Text)
                lparraParameters.Add("IPVEmployeecode=" + ctxtIPVEmpCode.Text)
                ' The wait form is hidden before ExecCommand runs, so it never stays up during the
                ' database call.
                WaitForm.Instance("Processing...", Nothing) = False
                lspcReturnResult = pCommonClass.ExecCommand("Save_LDM_Employee", lparraParameters, gcUserId, gcCurrentDate, gcConn)

                ' The first two characters are a status code, where "00" means success, and the
                ' rest is the message; "00Saved" displays "Saved". A result shorter than two
                ' characters throws, and the Catch reports it.
                If lspcReturnResult.Substring(0, 2) <> "00" Then
                    hr = XtraMessageBox.Show(lspcReturnResult.Substring(2), gMsgCaption, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    hr = XtraMessageBox.Show(lspcReturnResult.Substring(2), gMsgCaption, MessageBoxButtons.OK)
                End If
                lparraParameters.Clear()
                'changing the data navigator
                pnCurrentPos()
                populateEmployeecode()
                ' Redisplays the saved record by the code still in the box, after the navigator
                ' list has been refreshed.
                PopulateForm(ctxtEmployeecode.Text.ToString())
                pToolbarBase.LD_EnableDisableToolBar(Me.brMainMenu, "N")
                pCommonClass.LD_EnableChange(Me, False)
                Me.dnFillDisplay.Enabled = True
                pcSaveFlag = ""

            ElseIf result = 7 Then
                pCommonClass.LD_EnableChange(Me, True)
                If Me.pcSaveFlag = "E" Then Me.ctxtEmployeecode.Enabled = False

            ElseIf result = 2 Then
                Me.pcSaveFlag = ""
                pCommonClass.LD_EnableChange(Me, False)
                For Each Item In Me.brMainMenu.Items
                    If (Item.Tag = "Save") Then
                        Item.Enabled = False
                    Else
                        Item.Enabled = True
                    End If
                Next
                ' changing the data navigator
                pnCurrentPos()
                populateEmployeecode()
                If dtSelect.Rows.Count <> 0 Then
                    PopulateForm(dtSelect.Rows(0).Item(0).ToString())
                Else
                    pCommonClass.LD_ClearControls(Me)

                End If
                Me.dnFillDisplay.Enabled = True


            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    ' Specific Employee It will Search 
    Private Sub brbtnSearch_ItemClick() Handles Me.SearchClicked
        Try
            ' Search is offered only while an employee code is displayed.
            If Not ctxtEmployeecode.Text.Trim() = "" Then


                Dim frmSearch As New frmCommonSearch
                Dim SpData As String

                ' Builds the search query through the company master, passing the authorization
                ' mode from F_CheckAuth.
                SpData = ObjCompanyMaster.getEmployee(gcConn, 2, "", "", F_CheckAuth())

                ' In mode "I", the returned text is decrypted, and only the part before the first
                ' "|" is used as the query.
                If F_CheckAuth() = "I" Then
                    SpData = CommonCryptoEngine.DecryptSql(SpData, "")
                    Dim spdataarr() As String = Split(SpData, "|", -1, CompareMethod.Text)
                    SpData = spdataarr(0)
                End If

                With frmSearch


                    ' Resets the shared return string, so an earlier search's pick is not reused.
                    pcSearchRetString = ""

                    .Text = xmsg_SearchEmployeecode
                    .StartPosition = FormStartPosition.CenterParent

                    .SearchFiledsList = pfiledslist
                    .SearchSQL = SpData
                    .ctxtSreachText.Text.ToUpper()
                    .OrderBy = "Name"
                    .ShowDialog()

                    ' An empty ResultList means the dialog closed without a selection.
                    If .ResultList.Trim() = "" Then
                        Exit Sub
                    End If
                    ' The first "|"-separated field of the returned string is the employee code
                    ' loaded into the form.
                    Dim Result_List = Split(frmSearch.pcSearchRetString, "|", -1, CompareMethod.Text)
                    PopulateForm(Result_List(0).ToString())
                    ' Moves the navigator to the picked row, so later navigation starts from it.
                    Me.dnFillDisplay.Position = frmSearch.pnNetPosition
                End With
            Else
                XtraMessageBox.Show(xmsg_EmptiFieldalert, gMsgCaption, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            ShowError(ex, Me)

        End Try
    End Sub
#End Region
End Class
