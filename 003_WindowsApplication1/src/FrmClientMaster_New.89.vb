' Handles the client master form's keyboard input and the enabling of its sections. The key
' handler branches on mstrOpenMode. When it is empty the form is browsing, and Ctrl shortcuts
' start edit, new, delete, fee, bank or account-change actions. When it is non-empty, only Ctrl+S
' saves and Escape backs out. Account-change mode is tracked by mblnAcChange and toggled through
' DisableControls, which locks the toolbar and the sub-form panels that match the account type.
' Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text
Imports CCMService.Common
Imports WindowsApplication1.Globals.GeneralModule
Imports WindowsApplication1.Globals.DataModule
Imports CCMService.Entity
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraLayout
Imports System.ComponentModel
Imports WindowsApplication1.Globals.StringTable
Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Empty while the form is only browsing; any non-empty value is treated as an add or edit
    ''' session, which allows only Ctrl+S and Escape and blocks F10 quick search.
    ''' </summary>
    Friend mstrOpenMode As String
    ''' <summary>
    ''' Set by Ctrl+C after DisableControls(True) locks the form; the next Escape re-enables the
    ''' controls and clears it instead of cancelling an edit.
    ''' </summary>
    Private mblnAcChange As Boolean
    ''' <summary>
    ''' Raised by Ctrl+X in browse mode so the host can close the form.
    ''' </summary>
    Public Event CloseForm As CloseFormEventHandler

    ''' <summary>
    ''' Handles keyboard shortcuts and tab navigation of the client master.
    ''' </summary>
    ''' <param name="sender">Control issuing the KeyDown event.</param>
    ''' <param name="e">Keyboard event arguments.</param>
    Private Sub FrmClientMaster_New_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            Dim loCtrlKey As Object = Keys.ControlKey
            Dim loAltKey As Object = Keys.Alt

            ' Escape (key code 27) either leaves account-change mode or cancels the current add or
            ' edit session.
            If e.KeyCode = 27 = True Then
                If mblnAcChange = True Then
                    DisableControls(False)
                    mblnAcChange = False
                Else
                    ' Validation is switched off for the form and the general info panel while the
                    ' session is reset; the Escape check at the end of this Try turns it back on.
                    Me.DxValidationProvider1.DisableValidation()
                    loUsrGenInfo.DxValidationProvider1.DisableValidation()
                    If mstrOpenMode = "" Then Exit Sub
                    ' Only in this mode is the form's state serialised under the startup path
                    ' before the reset.
                    If mstrOpenMode = StrRes(135876) Then
                        CCMFormSerialise.Serialise(Me, Application.StartupPath, CStr(FileUid()))
                    End If
                    ESCfee()
                    ' Sets every tab set back to its first page, so the next session starts on
                    ' general info and the basic or primary detail groups.
                    Me.TabControl.SelectedTabPage = Me.tabgeneralinfo
                    CType(loUsrLDDetails.tabpageLD, DevExpress.XtraLayout.TabbedGroup).SelectedTabPage = CType(loUsrLDDetails.tabldbasicdetailsI, LayoutGroup)
                    CType(loUsrNSDLDetails.tabpagensdl, DevExpress.XtraLayout.TabbedGroup).SelectedTabPage = CType(loUsrNSDLDetails.tabnsdlprimarydetails, LayoutGroup)
                End If


            ElseIf e.Control = True Then
                ' Action shortcuts work only in browse mode; during a session Ctrl+S is the only
                ' Ctrl shortcut recognised.
                If mstrOpenMode = "" Then
                    If e.KeyCode = Keys.E Then
                        Me.EditClient()
                    ElseIf e.KeyCode = Keys.N Then
                        Me.NewClient()
                    ElseIf e.KeyCode = Keys.D Then
                        Me.DeleteClient()
                    ElseIf e.KeyCode = Keys.X Then
                        RaiseEvent CloseForm()
                    ElseIf e.KeyCode = Keys.F Then
                        'Misc Fees
                        Me.ShowMiscFees()
                    ElseIf e.KeyCode = Keys.B Then
                        Me.ShowBankDetails()
                    ElseIf e.KeyCode = Keys.C Then
                        ' Guarded so that a repeated Ctrl+C does not re-run DisableControls while
                        ' account-change mode is already on.
                        If mblnAcChange = False Then
                            mblnAcChange = True
                            DisableControls(True)
                        End If
                    End If
                Else
                    If e.KeyCode = Keys.S Then
                        Me.SaveClient()
                    End If
                End If
            End If


            ' Function keys switch tab pages in any mode, after the Ctrl handling above.
            If e.KeyCode = Keys.F4 Then
                ' Account types 1, 4 and 5 have no CDSL part (DisableControls treats 2, 3, 6 and 7
                ' as CDSL), so F4 does nothing for them; type 6, for example, opens the CDSL tab.
                If Me.leAcType.EditValue = 1 Or Me.leAcType.EditValue = 4 Or Me.leAcType.EditValue = 5 Then
                    Exit Sub
                End If
                TabControl.SelectedTabPage = tabcdsldetails
            ElseIf e.KeyCode = Keys.F5 Then
                CType(loUsrLDDetails.tabpageLD, DevExpress.XtraLayout.TabbedGroup).SelectedTabPage = CType(loUsrLDDetails.tabldbasicdetailsII, LayoutGroup)
            ElseIf e.KeyCode = Keys.F6 Then
                CType(loUsrLDDetails.tabpageLD, DevExpress.XtraLayout.TabbedGroup).SelectedTabPage = CType(loUsrLDDetails.tbpgldNomineedetails, LayoutGroup)
            ElseIf e.KeyCode = Keys.F7 Then

            ElseIf e.KeyCode = Keys.F8 Then

            ElseIf e.KeyCode = Keys.F9 Then

            ElseIf e.KeyCode = Keys.F11 Then
                CType(loUsrLDDetails.tabpageLD, DevExpress.XtraLayout.TabbedGroup).SelectedTabPage = CType(loUsrLDDetails.tablduserdefined, LayoutGroup)
            ElseIf e.KeyCode = Keys.F12 Then
                CType(loUsrLDDetails.tabpageLD, DevExpress.XtraLayout.TabbedGroup).SelectedTabPage = CType(loUsrLDDetails.tabldsmsinformation, LayoutGroup)
            End If
            ' Runs after either Escape branch and undoes the validation suspension made above.
            If e.KeyCode = Keys.Escape Then
                Me.DxValidationProvider1.EnableValidation()
                loUsrGenInfo.DxValidationProvider1.EnableValidation()
            End If

        Catch ex As Exception
            ' Exiting here keeps a failed key handling from going on to the quick-search block.
            ShowError(ex, Nothing)
            Exit Sub
        End Try
        Try


            ' F10 quick search is available only in browse mode.
            If mstrOpenMode <> "" Then Exit Sub
            If e.KeyCode = Keys.F10 Then
                Dim oDtId As Integer = 0
                Dim Query As String = ""
                Dim oErrorMessage As String = ""
                Dim oQuickSearch As frmQuickSearch
                ' The extra lookup runs only when the setting matches, the user is an admin and a
                ' client code has been entered.
                If garrSettings(16) = StrRes(1186813) And gUserType = UserType.Admin And ctxtClientCode.Text <> "" Then
                    ' Single quotes in the client code are doubled so the value stays inside its
                    ' SQL string literal.
                    Query = Query & StrRes(2621090) & Me.ctxtClientCode.Text.Replace("'", "''") & StrRes(14452)

                    Dim DtId1 As New DataTable

                    ' With encryption on, a fresh Rnd value is appended and the plain query is
                    ' logged before it is encrypted.
                    If gstrEncrypt = 1 Then
                        gstrRND = Rnd()
                        Query = Query & StrRes(38018) & gstrRND
                        Logger.WriteLog(CType(5, LogCategory), "Encrypted Qurey : " & Query)

                        Query = CommonCryptoEngine.EncryptSql(Query, StrRes(38056))
                    End If

                    DtId1 = INI_MASTConnection(Query, gcn_MASTConnection, gblnMASTConnectionState, garrAcType(0), oErrorMessage, gstrEncrypt)
                    With DtId1
                        ' With no matching row, oDtId stays 0 and the follow-up query is built
                        ' with 0.
                        If .Rows.Count > 0 Then
                            oDtId = CInt(DtId1.Rows(0).Item(StrRes(1374463)).ToString)
                        End If
                    End With
                    DtId1.Dispose()

                    Query = String.Empty
                    Query = Query & StrRes(2621226) & oDtId

                    ' This second query is always encrypted, whatever gstrEncrypt holds.
                    gstrRND = Rnd()
                    Query = Query & StrRes(38018) & gstrRND
                    Logger.WriteLog(CType(5, LogCategory), "Encrypted Qurey : " & Query)

                    Query = CommonCryptoEngine.EncryptSql(Query, StrRes(38056))


                    Dim oDataSet As String = GetQueryResult(Query, Nothing)
                End If

                ' The quick search form reads the caller mode from this global, which is always
                ' empty here because of the check above.
                gstrCallerMode = mstrOpenMode
                oQuickSearch = New frmQuickSearch
                ' The audit entry uses the toolbar item for the current menu, which is Nothing for
                ' an unmatched menu.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.QuickSearch, CType(GetMenuItem(), DevExpress.XtraBars.BarButtonItem))
                With oQuickSearch
                    .SendToBack()
                    .mcloption = StrRes(2731266)
                End With


                ' Shown modally, so key handling resumes only after the search closes.
                Dim Ob As DialogResult = oQuickSearch.ShowDialog()

            End If
        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Maps gstrCurrentMenu to one of three menu items; any other name falls to Case Else and the
    ''' function returns Nothing.
    ''' </summary>
    Private Function GetMenuItem()
        Select Case gstrCurrentMenu
            Case StrRes(1400955)
                Return Globals.MenuHost.MenuGroups.Menus.MastInfo
            Case StrRes(1149475)
                Return Globals.MenuHost.MenuGroups.Menus.Clientinfoforretransmit
            Case StrRes(1384340)
                Return Globals.MenuHost.MenuGroups.Menus.ClientInfoforacchange
            Case Else
        End Select

    End Function

    ''' <summary>
    ''' Returns the menu item that belongs to the current client screen.
    ''' </summary>
    ''' <returns>The toolbar <see cref="BarButtonItem"/> representing the client menu.</returns>
    Public ReadOnly Property Menu() As BarButtonItem Implements IMenuDetails.Menu
        Get
            ' Casting Nothing yields Nothing, so callers must allow for an unmatched menu.
            Return CType(GetMenuItem(), BarButtonItem)
        End Get
    End Property

    ''' <summary>
    ''' Toggles enable/disable state across all relevant UI sections.
    ''' </summary>
    ''' <remarks>
    ''' Disables shared toolbar buttons before evaluating which sub-forms
    ''' (CDSL/NSDL/LD etc.) should be affected based on the selected account type.
    ''' </remarks>
    ''' <param name="iblnCap"><c>True</c> to disable controls; <c>False</c> to re-enable.</param>
    Private Sub DisableControls(ByVal iblnCap As Boolean)
        Try
            Me.Cursor = Cursors.WaitCursor
            'Disable Main Form Button
            For Each loBarItem As Object In barmgrclmast.Items
                ' Sets the named property on each toolbar item through late binding to the
                ' opposite of iblnCap, so True locks the toolbar and False restores it.
                CallByName(loBarItem, StrRes(67266), CallType.Set, Not iblnCap)
            Next

            Dim iblnLD As Boolean = False
            Dim iblnCDSL As Boolean = False
            Dim iblnNSDL As Boolean = False

            ' leAcType works as a set of flags: LD for 1, 3, 5 and 7; CDSL for 2, 3, 6 and 7; NSDL
            ' for 4, 5, 6 and 7. Type 7 therefore affects all three panels, and type 3 affects LD
            ' and CDSL.
            If Me.leAcType.EditValue = 1 Or Me.leAcType.EditValue = 3 Or Me.leAcType.EditValue = 5 Or Me.leAcType.EditValue = 7 Then
                iblnLD = True
            End If
            If Me.leAcType.EditValue = 2 Or Me.leAcType.EditValue = 3 Or Me.leAcType.EditValue = 6 Or Me.leAcType.EditValue = 7 Then
                iblnCDSL = True
            End If
            If Me.leAcType.EditValue = 4 Or Me.leAcType.EditValue = 5 Or Me.leAcType.EditValue = 6 Or Me.leAcType.EditValue = 7 Then
                iblnNSDL = True
            End If

            'General Info
            DisableUserControl(loUsrGenInfo, iblnCap)
            'KRA Info
            DisableUserControl(loUsrKRADetails, iblnCap)
            'fatca Info
            DisableUserControl(loUsrFATCADet, iblnCap)
            If iblnLD = True Then
                DisableUserControl(loUsrLDDetails, iblnCap)
            End If
            If iblnCDSL = True Then
                DisableUserControl(loUsrCDSLDetails, iblnCap)
            End If
            If iblnNSDL = True Then
                DisableUserControl(loUsrNSDLDetails, iblnCap)
            End If
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub

End Class
