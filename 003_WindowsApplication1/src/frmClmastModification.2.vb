' Sets up a client-master modification form whose toolbar and layout depend on the signed-in
' user's category, then routes toolbar clicks to the form's action methods. On load, a
' branch-admin category gets an admin toolbar with a branch upload panel and the modification
' option, and any other category gets a client toolbar with the upload tab control and the upload
' option. Both paths then hide the same set of detail tab pages. Option Compare Text makes the
' caption and name comparisons below case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports System.ServiceModel
Imports CCMService.Common
Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    Private objtoolbar As LDToolBar
    Private objcommonfunction As LDcommonFunctions

    Private Sub lclmastModification_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lobjData As DataSet = getdata()
        ' This call runs before the Try, so an exception here is not passed to HandleException.
        objcommonfunction.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0


        Try
            Me.KeyPreview = True
            Me.brMainMenu.Images = Me.ImageCollection1
            Dim arButtons As New ArrayList()
            Dim strstatusquery As String = ""

            ' Only the branch-admin category takes this path; every other value falls to the
            ' client layout, which also sets mCucat to the client constant.
            If DLLcommonfunctions.cucatg.ToString().Trim() = CCM_CLAS_BRANCH_ADMIN Then
                mCucat = PCK_CMF_ADMIN
                With arButtons
                    .Add(DLLteamstructure.BAR_BUTTON_ADD)
                    .Add(DLLteamstructure.BAR_BUTTON_SAVE)
                    .Add(DLLteamstructure.BAR_BUTTON_EDIT)
                    .Add(DLLteamstructure.BAR_BUTTON_CANCEL)
                    .Add(DLLteamstructure.BAR_BUTTON_ATTACHMENT)
                    .Add(DLLteamstructure.BAR_BUTTON_PRINT)
                    .Add(DLLteamstructure.BAR_BUTTON_EXIT)
                End With
                objtoolbar.LD_ToolBar(Me, Me.brMainMenu, Me.Bar2, arButtons)
                ' LD_EnableChange receives True here and False in the client branch, the only call
                ' that differs in argument between the two setups.
                objcommonfunction.LD_EnableChange(Me, True)
                For Each objbarbutton In Me.brMainMenu.Items
                    ' Exit starts disabled in both layouts, and its hint is set from the caption
                    ' like every other item.
                    If objbarbutton.Caption = "Exit" Then
                        objbarbutton.Enabled = False
                    ElseIf objbarbutton.Caption = "Data Changes" Then
                        objbarbutton.Enabled = False
                    Else
                        objbarbutton.Enabled = True
                    End If
                    objbarbutton.Hint = objbarbutton.Caption
                Next
                ' Panel2 is emptied before the panel is added so it holds only the branch upload
                ' panel; the client branch does the same for the upload tab control.
                If SplitContainerControl1.Panel2.Controls.Count > 0 Then
                    SplitContainerControl1.Panel2.Controls.Clear()
                End If
                panelBranchUpload.Dock = DockStyle.Fill
                SplitContainerControl1.Panel2.Controls.Add(panelBranchUpload)
                tabCtrlUploadDoc.Visible = False
                leoption.EditValue = DLLteamstructure.MODIFICATION
                leoption.Text = DLLteamstructure.MODIFICATION
                ' Only CheckEdit controls directly inside PanelControl2 are unchecked; nested
                ' containers are not searched.
                For Each Ctrl In PanelControl2.Controls
                    If TypeOf (Ctrl) Is DevExpress.XtraEditors.CheckEdit Then
                        Ctrl.Checked = False
                    End If
                Next
                ' The rejection remark label and box stay hidden in the admin layout.
                lblrejectremark.Visible = False
                ctxtRejectionRemark.Visible = False
            Else
                mCucat = PCK_CMF_CLIENT
                With arButtons
                    .Add(DLLteamstructure.BAR_BUTTON_EDIT)
                    .Add(DLLteamstructure.BAR_BUTTON_SAVE)
                    .Add(DLLteamstructure.BAR_BUTTON_CANCEL)
                    .Add(DLLteamstructure.BAR_BUTTON_ATTACHMENT)
                    .Add(DLLteamstructure.BAR_BUTTON_DELETE)
                    .Add(DLLteamstructure.BAR_BUTTON_EXIT)
                End With
                objtoolbar.LD_ToolBar(Me, Me.brMainMenu, Me.Bar2, arButtons)
                objcommonfunction.LD_EnableChange(Me, False)
                For Each objbarbutton In Me.brMainMenu.Items
                    If objbarbutton.Caption = "Exit" Then
                        objbarbutton.Enabled = False
                    Else
                        objbarbutton.Enabled = True
                    End If
                    objbarbutton.Hint = objbarbutton.Caption
                Next
                leoption.Text = DLLteamstructure.UPLOAD
                leoption.EditValue = DLLteamstructure.UPLOAD
                If SplitContainerControl1.Panel2.Controls.Count > 0 Then
                    SplitContainerControl1.Panel2.Controls.Clear()
                End If
                tabCtrlUploadDoc.Dock = DockStyle.Fill
                SplitContainerControl1.Panel2.Controls.Add(tabCtrlUploadDoc)
                panelBranchUpload.Visible = False
                cmdchangedata.Visible = True
            End If

            ' These twelve pages are hidden after either branch, so the form opens with them
            ' hidden whatever the role.
            tbpageContactdetails.PageVisible = False
            tbpageBankdetails.PageVisible = False
            tbpageDpdetails.PageVisible = False
            tbpageProxydetails.PageVisible = False
            tbpageOtherdetails.PageVisible = False
            tbpageNomineedetails.PageVisible = False
            tabpageAddressdetails.PageVisible = False
            tabpageClientdetails.PageVisible = False
            tbpagesegmentdetails.PageVisible = False
            tabpagecheckentry.PageVisible = False
            tabpageUserDefined.PageVisible = False
            tbpageOtherdetails2.PageVisible = False
        Catch ex As Exception
            DLLcommonfunctions.HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Dispatch compares the clicked item's Name with toolbar constants, and with the literals Exit
    ''' and Data Changes. Items that match no case, such as Edit and Cancel here, do nothing in this
    ''' handler. Exceptions from any action go to HandleException.
    ''' </summary>
    Private Sub brMainMenu_click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = DLLteamstructure.BAR_ITEM_ADD Then
                clmastModificationadd()
            ElseIf e.Item.Name = DLLteamstructure.BAR_ITEM_SAVE Then
                clmastModificationsave()
            ElseIf e.Item.Name = "Exit" Then
                clmastModificationexit()
            ElseIf e.Item.Name = "Data Changes" Then
                clmastModificationdatachanges()
            ElseIf e.Item.Name = DLLteamstructure.BAR_ITEM_ATTACHMENT Then
                clmastModificationattachment()
            ElseIf e.Item.Name = DLLteamstructure.BAR_ITEM_PRINT Then
                clmastModificationprint()
            ElseIf e.Item.Name = DLLteamstructure.BAR_ITEM_DELETE Then
                clmastModificationdelete()
            End If
        Catch ex As Exception
            DLLcommonfunctions.HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' A client number of -1 counts as no access. iShowError False lets callers check without the
    ''' message box. If an exception is caught, the function ends without a Return and yields False,
    ''' the Boolean default.
    ''' </summary>
    Private Function checkClientCave(Optional ByVal iShowError As Boolean = True) As Boolean
        Try
            If CurrentCommonClientNumber = -1 Then
                If iShowError Then
                    DLLcommonfunctions.ShowMessageBox(DLLteamstructure.NO_ACCESS, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                End If
                Return False
            End If
            Return True
        Catch ex As Exception
            DLLcommonfunctions.HandleException(ex, Me)
        End Try
    End Function
End Class
