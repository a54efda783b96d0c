' Handles the toolbar, keyboard and lookup events of a screen that records, for one client code,
' six check-box-and-remark pairs plus a document-closed stage value. Toolbar clicks are routed by
' image index into form events such as CallSaveEvent, CallNewEvent, CallEditEvent and
' CallExitEvent, and each handler here resets or enables the same set of controls before or after
' its work. The client code comes from F2 (frmCommonSearch), the Edit browse (FrmCommonBrowse) or
' typing, and getDeptClosingInfo reloads the screen after Edit, Search and Save. Saving builds a
' query with clsClosingStageSql mode 8 from the client code and the stage lookup value, then runs
' it through cFunctionCall.ExecuteQuery. Option Compare Text makes every = string test below,
' including caption matches and the result-code check, case-insensitive.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports DevExpress.XtraEditors.Controls
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Columns


Partial Public Class frmClosingStageDeptWise
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Form toolbar accessible events "

    ''' <summary>
    ''' Leaves every toolbar item enabled except the one whose caption equals LDD_EDIT_SAVE, and
    ''' reopens the client code box for entry. Items are typed as Object, so Caption and Enabled are
    ''' resolved late, at run time.
    ''' </summary>
    Private Sub SwitchEditable1()
        Try

            For Each oItem As Object In brMainMenu.Items
                If oItem.Caption = cGlobalObjectInstance.LDD_EDIT_SAVE Then
                    oItem.Enabled = False
                Else
                    oItem.Enabled = True
                End If
            Next
            ctxtClientCode.Enabled = True

        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub

    '---- Save button accessible event for child forms
    Private Sub SaveButtonEvent() Handles Me.CallSaveEvent
        Dim dtblGeneral As DataTable
        Dim strSqlQueryString As String = ""
        Dim pcResult As String = ""


        Try

            ' Nothing is written unless the user confirms; choosing No leaves all fields as they
            ' were.
            If XtraMessageBox.Show("Are you sure you want to save ?", "Save - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Mode 8 of getClosingStageDeptWise builds the save statement from the trimmed
                ' client code and leDoccumentClossed.EditValue, which is the DpPmsStage text bound
                ' in the lookup handler below.
                strSqlQueryString = (clsClosingStageSql.getClosingStageDeptWise(CGblIdentity, 8, ctxtClientCode.Text.ToString.Trim, leDoccumentClossed.EditValue, strDefaultDbName))
                dtblGeneral = cFunctionCall.ExecuteQuery(strSqlQueryString, strGblServerName, strGblUserName, strGblLoginInfo(0), pcResult, strDefaultDbName)
                ' ExecuteQuery reports its status through pcResult. A leading "55" only shows a
                ' warning, and the fields are still cleared and reloaded afterwards. If pcResult
                ' holds fewer than two characters, Substring throws and the catch skips the reset
                ' and reload.
                If pcResult.ToString.Substring(0, 2) = "55" Then
                    XtraMessageBox.Show("This Ddpi is already defined.", "LDM - " & Me.Text, MessageBoxButtons.OK)
                End If
                ' Clears all six flag/remark pairs so the reload below starts from an empty state.
                chkKycSuspended.Checked = False
                txtKycRemarks.Text = ""
                chkSecSent.Checked = False
                txtSecSent.Text = ""
                chkDpDept.Checked = False
                txtDpDept.Text = ""
                chkRMAccount.Checked = False
                txtRMAccount.Text = ""
                chkKycClossed.Checked = False
                txtKYCClossed.Text = ""
                chkClosed.Checked = False
                txtClosed.Text = ""
                Call getDeptClosingInfo()
            End If
        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try

    End Sub

    Private Sub leDoccumentClossed_HandleCreated(sender As Object, e As EventArgs) Handles leDoccumentClossed.HandleCreated
        Dim strSqlQueryString As String = ""
        Dim strErrCode As String = ""
        Try
            ' HandleCreated can fire again if the control's handle is recreated; this guard means
            ' the lookup query runs and the binding is set only the first time.
            If leDoccumentClossed.Properties.DataSource Is Nothing Then
                strSqlQueryString = clsDocumentSql.getDoccumentClossed(CGblIdentity, 1, strDefaultDbName)
                leDoccumentClossed.Properties.DataSource = LookupBlankDTable(strSqlQueryString, strDefaultDbName).DefaultView
                leDoccumentClossed.Properties.TextEditStyle = TextEditStyles.HideTextEditor
                leDoccumentClossed.Properties.SearchMode = SearchMode.AutoComplete
                ' Display and value use the same column, so EditValue carries the stage text
                ' itself into the save query.
                leDoccumentClossed.Properties.DisplayMember = "DpPmsStage"
                leDoccumentClossed.Properties.ValueMember = "DpPmsStage"
                leDoccumentClossed.Properties.ShowPopupShadow = False
            End If

        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try

    End Sub

#End Region

#Region "Form open and Close accessible events "


    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick

        Try
            ' Buttons are told apart by ImageIndex, not caption: 8 save, 0 new, 1 edit, 2 delete,
            ' 3 cancel, 6 print, 5 exit. Any other index does nothing.
            If e.Item.ImageIndex = 8 Then
                ' Set before raising the save event so that the FormClosing handler below will let
                ' the form close afterwards.
                Me.mbIsFormClosed = True
                RaiseEvent CallSaveEvent()
            ElseIf e.Item.ImageIndex = 0 Then
                RaiseEvent CallNewEvent()
            ElseIf e.Item.ImageIndex = 1 Then
                RaiseEvent CallEditEvent()
            ElseIf e.Item.ImageIndex = 2 Then
                RaiseEvent CallDeleteEvent()
            ElseIf e.Item.ImageIndex = 3 Then
                RaiseEvent CallCancelEvent()
            ElseIf e.Item.ImageIndex = 6 Then
                RaiseEvent CallPrintEvent()
            ElseIf e.Item.ImageIndex = 5 Then
                RaiseEvent CallExitEvent()
            End If
        Catch ex As Exception
            LD_ErrorHandler(ex, Me)

        End Try

    End Sub


    Private Sub ExitButtonEvent() Handles Me.CallExitEvent
        Try
            ' Only on Yes are the menu entries (company parameter, company, mandatory, reset
            ' display, user, closing stage) and frmMain's user button re-enabled. The form is then
            ' collected, disposed and closed, in that order. No keeps the form open and untouched.
            If XtraMessageBox.Show(" Are you sure you want to close ?", String.Concat("LDM - ", Me.Text), MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                'Enabled Tool bar after close
                bIsFromCall = True
                frmMenu.mnucompparameter.Enabled = True
                'Company Parameter Menu will now Enabled when form close------------------
                frmMenu.mnCompany.Enabled = True
                frmMenu.mnumandatory.Enabled = True
                frmMenu.mnuResetDisplay.Enabled = True
                frmMenu.mnUser.Enabled = True
                frmMain.BtnUser.Enabled = True
                With frmMenu
                    .mnuClosingStage.Enabled = True
                End With
                GC.Collect()
                GC.SuppressFinalize(Me)
                Dispose(True)
                Me.Close()
            End If
        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try

    End Sub

    Private Sub ctxtClientCode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtClientCode.KeyDown

        Try
            Dim pcCommonSearchArray() As String
            Dim pcSearchFiledsList As String = ""

            ' Only F2 opens the search; other keys pass through unchanged.
            If e.KeyCode = Keys.F2 Then
                pcSearchFiledsList = clsClosingStageSql.getClosingStageDeptWise(CGblIdentity, 6, "", "", strDefaultDbName)
                ' When strDefaultDbName is "0", the query text is decrypted and split on
                ' CONST_DECREPTSUBSTRING, and only the part before the first separator is kept as
                ' the search SQL.
                If strDefaultDbName = "0" Then
                    pcSearchFiledsList = CCMService.Common.CommonCryptoEngine.DecryptSql(pcSearchFiledsList, "YOUR_SQL_DECRYPTION_KEY")
                    Dim strSubQuery As String() = Split(pcSearchFiledsList, CONST_DECREPTSUBSTRING)
                    pcSearchFiledsList = strSubQuery(0) & ""
                End If
                ' Using disposes the search form on every exit path, including the early Exit Sub
                ' when nothing was picked.
                Using ofrmCommonSearch As New frmCommonSearch
                With ofrmCommonSearch
                    strGblSearchValue = ""
                    .pcSearchFormCap = "Client Search"
                    .StartPosition = FormStartPosition.CenterParent
                    ' Each entry is a column caption and its width, separated by "::".
                    .SearchFiledsList = "Code::200,Name::200,Pan::120,BoId::100,DpId::100,Phone::200,Email::200,Status::100"
                    .SearchSQL = pcSearchFiledsList
                    Dim strSearchString As String = .ctxtSreachText.Text.ToUpper
                    .OrderBy = "ORDER BY 2"
                    Dim dr As System.Windows.Forms.DialogResult = .ShowDialog()
                    ' An empty result means the user picked nothing, so the client code stays as
                    ' it was.
                    If .ResultList.Trim = "" Then Exit Sub
                    ' The returned row is split on CGblReseqChar and its first element becomes the
                    ' client code. Only the code box is filled here; name and other fields are
                    ' left as they are.
                    pcCommonSearchArray = Split(ofrmCommonSearch.pcSearchRetString, CGblReseqChar)
                    Me.ctxtClientCode.Text = pcCommonSearchArray(0)
                End With
                End Using
            End If
        Catch ex As Exception
            LD_ErrorHandler(ex, Nothing)
        End Try

    End Sub

    Private Sub frmClosingStageDeptWise_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            Dim pcShortKeyString As Object = Keys.ControlKey
            Dim pcAlterKeyString As Object = Keys.Alt


            ' After confirmation, Escape clears and disables every flag/remark pair and header
            ' field. This leaves the screen locked until New re-enables the controls.
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Are you access out of the this Screen Without Save", "Attendence", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    chkKycSuspended.Enabled = False
                    txtKycRemarks.Enabled = False
                    chkKycSuspended.Checked = False
                    txtKycRemarks.Text = ""


                    chkSecSent.Enabled = False
                    txtSecSent.Enabled = False
                    chkSecSent.Checked = False
                    txtSecSent.Text = ""


                    chkDpDept.Enabled = False
                    txtDpDept.Enabled = False
                    chkDpDept.Checked = False
                    txtDpDept.Text = ""


                    chkRMAccount.Enabled = False
                    txtRMAccount.Enabled = False
                    chkRMAccount.Checked = False
                    txtRMAccount.Text = ""


                    chkKycClossed.Enabled = False
                    txtKYCClossed.Enabled = False
                    chkKycClossed.Checked = False
                    txtKYCClossed.Text = ""


                    chkClosed.Enabled = False
                    txtClosed.Enabled = False
                    chkClosed.Checked = False
                    txtClosed.Text = ""
                    For Each oItem As Object In brMainMenu.Items
                        ' Items with an empty caption are skipped and keep their current state. Of
                        ' the rest, both save captions are disabled and every other item is
                        ' enabled.
                        If Not oItem.Caption.ToString = "" Then
                            If oItem.Caption = cGlobalObjectInstance.LDD_EDIT_SAVE Or oItem.Caption = "Save" Then
                                oItem.Enabled = False
                            Else
                                oItem.Enabled = True
                            End If
                        End If
                    Next
                    leDoccumentClossed.EditValue = ""
                    cTxtClientName.Text = ""
                    ctxtBoId.Text = ""
                    ctxtClientCode.Text = ""
                    ctxtPanCard.Text = ""
                    ctxtDate.Text = ""

                    ' Only the client code, lookup and search button are locked here; the toolbar
                    ' keeps the state set by the loop above.
                    ctxtClientCode.Enabled = False
                    leDoccumentClossed.Enabled = False
                    btnSearch.Enabled = False

                End If
            End If

        Catch ex As Exception
            LD_ErrorHandler(ex, Nothing)
        End Try
    End Sub

#End Region

    Private Sub NewButtonEvent() Handles Me.CallNewEvent

        Try
            ' Puts the form into add mode before the fields are reset and enabled.
            mState = Operation.Add

            chkKycSuspended.Checked = False
            txtKycRemarks.Text = ""


            chkSecSent.Checked = False
            txtSecSent.Text = ""


            chkDpDept.Checked = False
            txtDpDept.Text = ""


            chkRMAccount.Checked = False
            txtRMAccount.Text = ""


            chkKycClossed.Checked = False
            txtKYCClossed.Text = ""


            chkClosed.Checked = False
            txtClosed.Text = ""




            leDoccumentClossed.EditValue = ""
            cTxtClientName.Text = ""
            ctxtBoId.Text = ""
            ctxtClientCode.Text = ""
            ctxtPanCard.Text = ""
            ctxtDate.Text = ""

            ctxtClientCode.Enabled = True
            btnSearch.Enabled = True
            leDoccumentClossed.Enabled = True

            chkKycSuspended.Enabled = True
            txtKycRemarks.Enabled = True


            chkSecSent.Enabled = True
            txtSecSent.Enabled = True


            chkDpDept.Enabled = True
            txtDpDept.Enabled = True


            chkRMAccount.Enabled = True
            txtRMAccount.Enabled = True


            chkKycClossed.Enabled = True
            txtKYCClossed.Enabled = True


            chkClosed.Enabled = True
            txtClosed.Enabled = True


            ' The shared helper sets the toolbar for the New state first. The loop after it then
            ' disables the add-save and assign-task items, so for those captions its result
            ' overrides the helper's.
            LD_EnableDisableToolBar(brMainMenu, "New")
            For Each oItem As Object In brMainMenu.Items
                If oItem.Caption = cGlobalObjectInstance.LDD_Add_Save Or oItem.Caption = cGlobalObjectInstance.LDD_AssignTask Then
                    oItem.Enabled = False
                End If
            Next

        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub EditButtonEvent() Handles Me.CallEditEvent
        Dim dtblBrowse As DataTable
        Dim strSqlQueryString As String = ""
        Dim ofrmCommonBrowse As New FrmCommonBrowse
        Dim ldfunc As New LDcommonFunctions
        Dim pcSearchString As String = ""

        Try


            ' Mode 7 supplies the browse query. Column widths and input prompts are passed to
            ' FrmCommonBrowse as comma-separated strings.
            strSqlQueryString = clsClosingStageSql.getClosingStageDeptWise(CGblIdentity, 7, "", "", strDefaultDbName)
            With ofrmCommonBrowse
                .pcBrowFormCap = "Search Client"
                .pcColWidth = "200,200,200,200"
                .pcBrowQuery = strSqlQueryString
                .pcBrowseInputString = "Type Client Code,Type Client Name,Type PanCard,Type BoId,Type DpId,"
                Dim result As DialogResult = .ShowDialog(Me)
            End With
            ' A blank return string means the browse was closed without a choice, so nothing is
            ' loaded.
            If Not ofrmCommonBrowse.pcBrowRetString = "" Then
                Me.ctxtClientCode.Text = ofrmCommonBrowse.pcBrowRetString
                getDeptClosingInfo()
            End If
            ' Disposal happens after the return string is read. If an exception is raised before
            ' this line, the catch runs instead and this call is skipped.
            ofrmCommonBrowse.Dispose()
            FlushMemory()
        Catch ex As Exception
            LD_ErrorHandler(ex, Nothing)
        End Try

    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' There is no Try here, so this handler does not pass an exception from getDeptClosingInfo
        ' to LD_ErrorHandler.
        getDeptClosingInfo()
    End Sub

    Private Sub frmClosingStageDeptWise_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close attempt, including the window's close box, is cancelled unless mbIsFormClosed
        ' is True. The save branch of brMainMenu_ItemClick sets that flag.
        If mbIsFormClosed = False Then
            e.Cancel = True
        End If
    End Sub

End Class
