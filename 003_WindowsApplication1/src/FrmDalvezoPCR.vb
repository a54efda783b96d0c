' Runs a data-entry form that resets its state, dispatches toolbar commands by item name and
' manages one tab per opened profile request type. Item names and tab tags are compared under
' Option Compare Text, so string matches ignore case. GetSetVariables builds the dictionary,
' lists, toolbar and layout helpers that OnLoad, OpenRequestTab and SetToolbarItems then use. Each
' request tab's Tag holds its request type, and NewRequestLoadedList mirrors the open types.
' Closing a tab drops that type from the list and removes upload-document tabs carrying the same
' tag.
Option Compare Text

#Region "Imports"
Imports DevExpress.CodeParser
Imports CCMService.Common
Imports CCMService.SavingSession
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Controls

Imports CCMService.Entity
Imports DevExpress.XtraNavBar

#End Region

Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Toolbar"
    ''' <summary>
    ''' Handling tool bar events
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Try

            ' Exactly one branch runs per click. A name that matches no LD_ constant does nothing,
            ' and any exception is passed to GeneralException with this form.
            If e.Item.Name = LD_New Then
                NewRequest()

                Dim btn As New UCAddressContactRequest

                Dim strProfiles As String = UcStageIndicator1.Tag

                ' The stage indicator's Tag is read as a comma-separated list of profile type
                ' codes. For example, "P1,P2" calls LD_Procedure("P1", Me) and then
                ' LD_Procedure("P2", Me), after NewRequest has run. Split does not trim, so "P1,
                ' P2" passes " P2".
                Dim arrProfiles() As String = Split(strProfiles, ",")

                For i As Integer = 0 To arrProfiles.Count - 1

                    Dim fkprofiletypecode As String = arrProfiles(i)

                    LD_Procedure(fkprofiletypecode, Me)


                Next


            ElseIf e.Item.Name = LD_Save Then
                SaveRequest()


            ElseIf e.Item.Name = LD_Undo Then
                CancelRequest()


            ElseIf e.Item.Name = LD_Search Then
                SearchRequest()

            ElseIf e.Item.Name = LD_Delete Then
                DeleteRequest()

            ElseIf e.Item.Name = LD_Exit Then
                ExitForm()

            End If

        Catch ex As Exception
            GeneralException(ex, Me)
        End Try
    End Sub

#End Region
    ''' <summary>
    ''' Disables the system-menu close command before OnLoad puts the form into its blank starting
    ''' state.
    ''' </summary>
    Private Sub FrmDalvezoPCR_Load(sender As Object, e As EventArgs)

        RemoveCloseButtonOfSystemMenu()
        OnLoad()

    End Sub


    ''' <summary>
    ''' One handler serves both edits, and sender.Equals tells them apart. Enter acts on the typed
    ''' text, F2 opens the matching lookup, and every other key is ignored.
    ''' </summary>
    Private Sub SearchClientKeyDown(sender As Object, e As KeyEventArgs) Handles butEditBranchCode.KeyDown, butEditClientCode.KeyDown
        If e.KeyCode = Keys.Enter Then

            If sender.Equals(butEditClientCode) Then
                SearchClientCode(butEditClientCode.Text, False, Nothing, False, Nothing, Nothing, Nothing, False)
            ElseIf sender.Equals(butEditBranchCode) Then
                BranchValidated(butEditBranchCode.Text)
            End If

        ElseIf e.KeyCode = Keys.F2 Then


            If sender.Equals(butEditClientCode) Then

                ShowClientCodeLookUp()

            ElseIf sender.Equals(butEditBranchCode) Then

                ShowBranchNoLookUp()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Clicking the edit's button opens the same lookup that F2 opens.
    ''' </summary>
    Private Sub SearchClientButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles butEditBranchCode.ButtonClick, butEditClientCode.ButtonClick
        If sender.Equals(butEditClientCode) Then

            ShowClientCodeLookUp()
        ElseIf sender.Equals(butEditBranchCode) Then

            ShowBranchNoLookUp()
        End If
    End Sub

    Private Sub barbutProfReq_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbutProfReq.ItemClick

        Dim navButtonScreenLocation As Point
        ' Anchors the popup at the bottom-left corner of the clicked bar link. For example, bounds
        ' X=10, Y=5, Height=20 give (10, 25), which LinkPointToScreen converts to screen
        ' coordinates.
        navButtonScreenLocation = New Point(e.Link.Bounds.X, _
                                              e.Link.Bounds.Y + e.Link.Bounds.Height)
        navButtonScreenLocation = e.Link.LinkPointToScreen(navButtonScreenLocation)

        popctrlcontRequests.ShowPopup(navButtonScreenLocation)

    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first through late-bound calls and closes the document of each
    ''' PdfViewer found, without descending into a viewer's own children. Errors are swallowed, so a
    ''' child's failure ends only that child's branch while its parent keeps iterating.
    ''' </summary>
    Public Sub RemoveDoc(ByVal e As Object)

        Try

            If TypeOf e Is DevExpress.XtraPdfViewer.PdfViewer Then
                e.CloseDocument()
                Exit Sub
            End If

            For Each childControl As Object In e.Controls
                RemoveDoc(childControl)
            Next

        Catch ex As Exception
        End Try

    End Sub

    Private Sub tabCtrlProfile_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs)
        Try
            ' Only when charf is set: every PDF open anywhere on the form is closed before the
            ' newly selected page's message is loaded.
            If charf Then

                RemoveDoc(Me)
                LoadMessage(e.Page, False)

            End If


        Catch ex As Exception
            GeneralException(ex, Me)
        End Try
    End Sub
    Private Sub rdoGrpAcceptReject_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Stores the selected index, such as 0 or 1, as the group's EditValue, so later reads of
        ' EditValue see the position rather than the item's value.
        rdoGrpAcceptReject.EditValue = rdoGrpAcceptReject.SelectedIndex
    End Sub

    Private Sub navCtrl_ReqStages_MouseUp(sender As Object, e As MouseEventArgs) Handles navCtrl_ReqStages.MouseUp


        Dim hi As NavBarHitInfo
        ' Only a mouse-up on a group's caption or its expand button counts as a stage click. Hits
        ' on items or empty space are ignored.
        hi = CType(sender, NavBarControl).CalcHitInfo(e.Location)
        If hi.InGroupCaption Or hi.InGroupButton Then
            SubStageClicked(hi.Group, True)
        End If

    End Sub
    Private Sub navCtrl_ReqStages_MouseDown(sender As Object, e As MouseEventArgs) Handles navCtrl_ReqStages.MouseDown
        Me.Navbar_MouseDown(sender, e)
    End Sub

    Public Sub OnLoad()

        Try

            Me.navBarSelection.ActiveGroup = navgrpClientSel    'set the activegroupclientselection
            ' The controls are copied into an array before Clear, because Clear only detaches
            ' them. Disposing the copies afterwards releases their handles.
            Dim oldRequestControls() As Control = Me.flowpnl_Requests.Controls.Cast(Of Control)().ToArray()
            Me.flowpnl_Requests.Controls.Clear()   'clear all the createdprofilecontent
            For Each oldRequestControl As Control In oldRequestControls
                oldRequestControl.Dispose()
            Next
            CreateRequestbuttons.Clear()

            stitemClient.Caption = LD_Client

            stitemPcrRequestNo.Caption = LD_PRN

            butEditClientCode.Text = String.Empty
            ctxtClName.Text = String.Empty
            butEditBranchCode.Text = String.Empty
            ctxtBranchName.Text = String.Empty

            If charf Then
                CloseSelectProfile()
                NewRequestLoadedList.Clear()
                ' Pages from both tab controls are gathered first, both collections are cleared,
                ' and the pages are then disposed. This way no collection is changed while it is
                ' being enumerated.
                Dim oldTabPages() As DevExpress.XtraTab.XtraTabPage = tabCtrlUploadDoc.TabPages.Cast(Of DevExpress.XtraTab.XtraTabPage)().Concat(tabCtrlProfile.TabPages.Cast(Of DevExpress.XtraTab.XtraTabPage)()).ToArray()
                tabCtrlUploadDoc.TabPages.Clear()
                tabCtrlProfile.TabPages.Clear()
                For Each oldTabPage As DevExpress.XtraTab.XtraTabPage In oldTabPages
                    oldTabPage.Dispose()
                Next
            End If

            Dim x As New NavBarGroup

            SubStageClicked(x, False)

            UcStageIndicator1.UC_LoadInitilizers()

            objcFLayoutCtrl.ResetLayout()

            objCcmToolBar.LD_EnableDisableToolBar(brMainMenu, LD_Save)

            barbutFlipLayout.Enabled = True
            barbutProfReq.Enabled = False
            rdoGrpAcceptReject.Enabled = True

            ' Resets all current-record state to sentinels: -1 for numbers and empty strings for
            ' text. Exitbutton treats CurrentCommonClientNumber <> -1 as meaning a client is
            ' loaded.
            CurrentCommonClientNumber = -1
            CurrentClientCode = String.Empty
            CurrentLdCodeNo = String.Empty
            CurrentFirmNumber = String.Empty
            CurrentTransNumber = -1
            CurrentBranchCode = String.Empty
            CurrentAccountType = Nothing
            CurrentPCRRequestNo = String.Empty
            CurrentStatus = String.Empty
            CurrentFormCode = String.Empty
            CurrentFormType = String.Empty
            objScreenInfo = New ScreenInfo(Win_FrmDalvezoPCR)
            mPcrRequestNo = String.Empty
            mClientCode = String.Empty
            mClientName = String.Empty
            mBranchCode = String.Empty
            mBranchName = String.Empty
            mFormCode = String.Empty
            mFormType = String.Empty
            ' When charf is set the profile tabs have just been removed, so this call only resets
            ' the shared mode and mCucat.
            SetOperationMode(OperationMode.NonEdit)
            objScreenInfo = New ScreenInfo(Win_FrmDalvezoPCR)
            butEditClientCode.Focus()

        Catch ex As Exception
            GeneralException(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Notifies the first control of each profile tab before setting the shared mode. If any tab's
    ''' first control is not a UCRequestModuleBase, the cast throws, and neither
    ''' CurrentOperationMode nor mCucat is updated.
    ''' </summary>
    Private Sub SetOperationMode(ByVal OperationMode As OperationMode)

        Try

            For Each tabcontent As Object In tabCtrlProfile.TabPages
                CType(tabcontent.Controls(0), UCRequestModuleBase).RaiseChangeOpModeEvent(OperationMode)
            Next

            UCRequestModuleBase.CurrentOperationMode = OperationMode
            If OperationMode = OperationMode.Edit Then
                ' mCucat carries LD_PC003 only while in Edit mode and is empty otherwise.
                mCucat = LD_PC003
            Else
                mCucat = String.Empty
            End If

        Catch ex As Exception
            GeneralException(ex, Me)
        End Try

    End Sub


    Private Sub GetSetVariables()

        Try
            ' These objects back OnLoad, OpenRequestTab and the toolbar. SetToolbarItems comes
            ' last because it needs objCcmToolBar to exist.
            dprops = New DictProperties(Me) 'DictProperties
            NewRequestLoadedList = New List(Of Integer)
            CreateRequestbuttons = New List(Of DevExpress.XtraEditors.SimpleButton)
            objgloToolTipCtrl = New CCMToolTipCtrl()
            objValidate = New clsValidate
            objCcmToolBar = New LDToolBar
            objcFLayoutCtrl = New FLayoutCtrl(Me)
            SetToolbarItems()

        Catch ex As Exception
            GeneralException(ex, Me)
        End Try

    End Sub
    Private Sub SetToolbarItems()

        Try

            Dim toolbarItemlst As New ArrayList
            Dim tmp As Integer

            ' Items are handed to LD_ToolBar in this order: Save, Undo, New, Delete, Search, Exit.
            tmp = toolbarItemlst.Add(LD_Save)
            toolbarItemlst.Add(LD_Undo)
            tmp = toolbarItemlst.Add(LD_New)
            tmp = toolbarItemlst.Add(LD_Delete)
            tmp = toolbarItemlst.Add(LD_Search)
            tmp = toolbarItemlst.Add(LD_Exit)
            objCcmToolBar.LD_ToolBar(Me, brMainMenu, Bar1, toolbarItemlst)

        Catch ex As Exception
            GeneralException(ex, Me)
        End Try

    End Sub

    Private Sub OpenRequestTab(ByVal requestType As Integer)

        Try

            ' NewRequestLoadedList keeps one tab per request type. A repeat request only reselects
            ' the existing page.
            If Not NewRequestLoadedList.Contains(requestType) Then

                NewRequestLoadedList.Add(requestType)

                ' The integer is turned into the enum through its string form to key the profile
                ' dictionary. For example, 3 becomes "3", which Enum.Parse reads as the enum value
                ' 3.
                Dim nodeInfo As ProfileInfo = CType(dprops.dictProfileInfo([Enum].Parse(GetType(ProfileRequestType), requestType.ToString())), ProfileInfo)

                Dim tabPage As New DevExpress.XtraTab.XtraTabPage
                tabPage.Name = String.Format("", nodeInfo.Code)
                tabPage.Text = nodeInfo.Caption
                tabPage.Appearance.Header.Font = New Font("", 7.8F)
                tabPage.Image = New Bitmap(nodeInfo.Icon, New Size(18, 18))

                Dim requestControl As Object
                ' The profile's ControlType is created with its parameterless constructor and must
                ' derive from XtraUserControl for the Dock cast to succeed.
                requestControl = Activator.CreateInstance(nodeInfo.ControlType)
                CType(requestControl, DevExpress.XtraEditors.XtraUserControl).Dock = DockStyle.Fill

                ' This tag is the key that the lookup below, CloseRequestTab and
                ' LoadDocUploadScreen use to find this request type's pages.
                tabPage.Tag = requestType
                tabPage.Controls.Add(requestControl)
                tabCtrlProfile.TabPages.Add(tabPage)
                tabPage.TabControl.ClosePageButtonShowMode = DevExpress.XtraTab.ClosePageButtonShowMode.InActiveTabPageHeaderAndOnMouseHover
                tabCtrlProfile.SelectedTabPage = tabPage

            Else

                ' Matches by late-bound Tag equality. FirstOrDefault yields Nothing when no page
                ' has the tag, in which case the selection is left unchanged.
                Dim existingPage As DevExpress.XtraTab.XtraTabPage = (From CurrentTab As DevExpress.XtraTab.XtraTabPage In tabCtrlProfile.TabPages
                                                                      Where CurrentTab.Tag = requestType
                                                                      Select CurrentTab).FirstOrDefault()

                If existingPage IsNot Nothing Then
                    tabCtrlProfile.SelectedTabPage = existingPage
                End If

            End If

        Catch ex As Exception
            GeneralException(ex, Me)
        End Try

    End Sub

    Private Sub CloseRequestTab(ByVal e As EventArgs)

        Try

            Dim arg As DevExpress.XtraTab.ViewInfo.ClosePageButtonEventArgs = TryCast(e, DevExpress.XtraTab.ViewInfo.ClosePageButtonEventArgs)

            ' The closed page's Tag is first used to remove the related upload tabs, then dropped
            ' from NewRequestLoadedList so the type can be opened again, and finally the page is
            ' disposed.
            LoadDocUploadScreen(CInt(TryCast(arg.Page, DevExpress.XtraTab.XtraTabPage).Tag))
            NewRequestLoadedList.Remove(CInt(TryCast(arg.Page, DevExpress.XtraTab.XtraTabPage).Tag))
            CType(arg.Page, IDisposable).Dispose()

        Catch ex As Exception
            GeneralException(ex, Me)
        End Try

    End Sub

    Private Sub LoadDocUploadScreen(ByVal pcrRequestNo As Integer)

        Try
            If tabCtrlUploadDoc.TabPages.Count > 0 Then

                ' Selects upload tabs whose Tag equals the value passed in, which CloseRequestTab
                ' supplies from the closed page's Tag.
                Dim LinqRes As System.Collections.Generic.IEnumerable(Of DevExpress.XtraTab.XtraTabPage) = (From CurrentTab As DevExpress.XtraTab.XtraTabPage In tabCtrlUploadDoc.TabPages
                                                                                                           Where CurrentTab.Tag = pcrRequestNo
                                                                                                           Select CurrentTab)

                ' ToArray fixes the matches before removal begins, because removing pages while
                ' the lazy query is still enumerating TabPages would change the collection under
                ' it.
                For Each li In LinqRes.ToArray
                    tabCtrlUploadDoc.TabPages.Remove(li)
                Next

            End If

        Catch ex As Exception
            GeneralException(ex, Myform:=Me)
        End Try

    End Sub

    Private Sub RemoveCloseButtonOfSystemMenu()

        Try

            Dim objForm As New LDcommonFunctions

            objForm.LD_DisableCloseButton(Me.Handle)
            objForm = Nothing

        Catch ex As Exception
            GeneralException(ex, Me)
        End Try

    End Sub

    Private Sub Exitbutton(ByVal e As KeyEventArgs)
        Try

            If e.KeyCode = Keys.Escape Then
                ' Escape asks for confirmation only while in Edit mode or while a client is
                ' loaded. Answering Yes resets the form through OnLoad rather than closing it, and
                ' other keys do nothing.
                If (UCRequestModuleBase.CurrentOperationMode = OperationMode.Edit) Or (CurrentCommonClientNumber <> -1) Then

                    If LDMessageShow(LD_ClosetheWindow, Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me) = DialogResult.No Then
                        Exit Sub
                    Else
                        OnLoad()
                    End If

                End If

            End If

        Catch ex As Exception
            GeneralException(ex, Me)
        End Try

    End Sub

End Class
