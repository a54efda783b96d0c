' Maintains exchange records on a master-maintenance form, with a firm-details grid that shows the
' results. Each lookup query comes from mcLdMasterdetails, which is given a different mode number
' for the firm list, the display query, and find or search. Toolbar commands arrive through
' IZensatroOperation and are routed to private handlers for add, edit, save, delete, browse and
' search. Save and delete share the FrmSave(lcMsg) path, and a successful operation resets the
' screen through CommonAfterOperation. Find and search both end by calling FindIndex with a filter
' on the chosen exchange code. Option Compare Text makes every = string test in the file
' case-insensitive, including the mCucat, sender.Name and company-name checks.
Option Compare Text

Imports WindowsApplication1.GlobalCls
Imports WindowsApplication1.GlobalFunction
Imports ZENSATROServiceHost = CCMService.ClientLevel.Approval
Imports System.Windows.Forms
Imports TORVEDOR


Partial Public Class FrmLdExchangeCreation
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    ''' <summary>
    ''' Query builder shared by every lookup on this form: its getLDExchangecreation call is made
    ''' with mode 3 for the firm list, mode 1 for the display query and mode 2 for find and search.
    ''' </summary>
    Private mcLdMasterdetails As TORVEDOR.clsLdmasterdetails


    Public Overrides Sub FillDNFillDisplay()
        Dim lcExchangeName As String
        ' The mode 3 result goes, with gcFillDisp and the company name, to the four-argument
        ' FillDNFillDisplay overload that fills the chkCboEditFirmNo checklist.
        lcExchangeName = mcLdMasterdetails.getLDExchangecreation(moLdcommFunc, 3, "", gCCompName)
        FillDNFillDisplay(lcExchangeName, New String() {gcFillDisp}, chkCboEditFirmNo, gCCompName)
    End Sub

    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lcQuery As String
        ' Only sequence 3 is handled here, and it maps to builder mode 1 rather than mode 3.
        If lnQuerySeq.Equals(3) Then
            lcQuery = mcLdMasterdetails.getLDExchangecreation(moLdcommFunc, 1, "", gCCompName)
            Return lcQuery
        Else
        End If

    End Function

    Public Overrides Function GetOrderBy() As String
        ' vbNullString means no ordering text is supplied; the search dialog receives this value
        ' as its OrderBy.
        Return vbNullString
    End Function

    Private Sub FrmLdExchangeCreation_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
        GC.Collect()
        GC.SuppressFinalize(Me)
        Dispose(True)
        moLdcommFunc.gcConn.Dispose()
        Me.Close()
        ' Re-enabling the menu entry lets the user open this form again; it is the same menu name
        ' that GetOperationRole reports.
        frmMasterScreen.mnuexchangecreation.Enabled = True
    End Sub

#Region "FormLoadEvent"
    Private Sub FrmLdExchangeCreation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' All load-time setup is done by CommonFormLoad.
            CommonFormLoad()
        Finally
        End Try
    End Sub
#End Region

    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        Dim lcFindRow As String
        Dim lvValue As Object
        ' Negative row handles are not data rows in the DevExpress grid, so clicks on them are
        ' ignored.
        If e.RowHandle < 0 Then
            Exit Sub
        End If
        ' Object.Equals compares exactly with the text "False", so this test is not
        ' case-insensitive like the = tests under Option Compare Text.
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select_IND").Equals("False") Then
            Exit Sub
        End If
        ' Clicks do not move to another record while mCucat is UPDATE or DELETE, in any letter
        ' case.
        If mCucat = "UPDATE" Or mCucat = "DELETE" Then
            Exit Sub
        End If
        lvValue = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FIRM_NO")
        ' The filter uses the exchange code currently on screen, and the clicked firm number is
        ' passed as the value; for example, code EX1 and firm 7 give DOCUMENT_REF='EX1' with value
        ' 7.
        lcFindRow = String.Format("DOCUMENT_REF='{0}'", ctxtExchangeCode.Text)
        FindIndex(lcFindRow, lvValue, False, True)
    End Sub

#Region " KEY DOWN and Leave Events "

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 on the form itself opens the same help topic as the exchange name field.
            Help.ShowHelp(Me, Application.StartupPath & gChelpFileName, HelpNavigator.TopicId, "2091")
        End If
    End Sub

    Private Sub AnyControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        CtxtExchangeName.KeyDown, ctxtExchangeCode.KeyDown, chkCboEditFirmNo.KeyDown, cboSegmentPermitted.KeyDown, _
        cboDownloadCode.KeyDown, ntxtOrderPreference.KeyDown, ctxtWapOption.KeyDown, leOperationType.KeyDown, _
        ntxtMarginPreference.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                ' sender is typed Object, so .Name is late-bound; each control name is matched
                ' without regard to case and maps to its own help topic.
                If sender.Name = "CtxtExchangeName" Then
                    Help.ShowHelp(Me, Application.StartupPath & gChelpFileName, HelpNavigator.TopicId, "2091")
                    'Exchange Name
                ElseIf sender.Name = "ctxtExchangeCode" Then
                    Help.ShowHelp(Me, Application.StartupPath & gChelpFileName, HelpNavigator.TopicId, "2092")
                    'Exchange Code
                ElseIf sender.Name = "chkCboEditFirmNo" Then
                    'FIRM NO.
                    Help.ShowHelp(Me, Application.StartupPath & gChelpFileName, HelpNavigator.TopicId, "2093")
                ElseIf sender.Name = "cboSegmentPermitted" Then
                    'SEGMENT PERMITTED
                    Help.ShowHelp(Me, Application.StartupPath & gChelpFileName, HelpNavigator.TopicId, "2128")
                ElseIf sender.Name = "ctxtWapOption" Then
                    'WAP OPTION
                    Help.ShowHelp(Me, Application.StartupPath & gChelpFileName, HelpNavigator.TopicId, "2129")
                ElseIf sender.Name = "leOperationType" Then
                    'ORDER NATURE
                    Help.ShowHelp(Me, Application.StartupPath & gChelpFileName, HelpNavigator.TopicId, "2131")
                ElseIf sender.Name = "ntxtOrderPreference" Then
                    'ORDER PREFERENCE
                    Help.ShowHelp(Me, Application.StartupPath & gChelpFileName, HelpNavigator.TopicId, "2130")
                ElseIf sender.Name = "cboDownloadCode" Then
                    'DOWNLOAD CODE
                    Help.ShowHelp(Me, Application.StartupPath & gChelpFileName, HelpNavigator.TopicId, "2132")
                End If
        End Select
    End Sub
#End Region

#Region "Button Events"


#Region "Save Event"


    ''' <summary>
    ''' Create a New Exchange details in the system.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Frmsave()
        Dim lcMsg As String
        ' The answer held in mnuBarAutomate decides the path: Yes validates with FrmCheck before
        ' writing, No discards edits by resetting the screen, and Cancel leaves the form and its
        ' edits as they are.
        If mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Yes Then
            'if User's Selection is Yes, then save the Data
            If Not FrmCheck() Then Exit Sub
            lcMsg = String.Empty
            ' FrmSave with a message argument is a separate overload from this parameterless
            ' Frmsave, since VB treats names that differ only in case as the same name; it fills
            ' lcMsg, which is shown only on success.
            If FrmSave(lcMsg) Then
                ShowMessage(lcMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                CommonAfterOperation(grVwFirmDetails)
            End If
        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.No Then
            'if user's selection is MsgBoxResult No, then don'nt save the Data
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Cancel Then
            'if user's selection is Cancel, then retun control to the calling form.
            Exit Sub
        End If

    End Sub
#End Region

#Region "Add Event"
    ''' <summary>
    ''' clears all controls on the form.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Frmadd()

        ' Controls are enabled first, then the grid is unbound and the firm checklist cleared, so
        ' no values from a previously shown record remain.
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtExchangeCode.Enabled = True
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)

        chkCboEditFirmNo.Focus()
    End Sub

#End Region

#Region "Delete Event"
    ''' <summary>
    ''' Deletes the selected exchange details.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Frmdelete()
        Dim lcMsg As String
        lcMsg = String.Empty
        '------------------Begin modification for Bug-6475 Delete is not working when the application is runing in Server mode
        If FrmSave(lcMsg) Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        '------------------End modification for Bug-6475 Delete is not working when the application is runing in Server mode
        If Not lcMsg.Equals(String.Empty) Then
            ShowMessage(lcMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub
#End Region

#Region "Edit Event"

    ''' <summary>
    ''' Edit the exchange details.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FrmEdit()

        ' Exchange code and firm selection are locked during edit, while the grid becomes editable
        ' and focus moves to the exchange name.
        ctxtExchangeCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        CtxtExchangeName.Focus()
    End Sub

#End Region

#Region "Find Event"
    ''' <summary>
    ''' Finds the specified details.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub browse()

        Dim lcQuery As String
        ' Mode 2 supplies the browse query, the same mode that search uses.
        lcQuery = mcLdMasterdetails.getLDExchangecreation(moLdcommFunc, 2, "", gCCompName)

        Dim BrowseFrm As New FrmCommonBrowse
        With BrowseFrm
            .pcBrowFormCap = "Find :" & Me.Text
            .pcColWidth = "DOCUMENT_REF~EXCHANGE NAME"
            .pcBrowQuery = lcQuery
            ' Column captions and input fields are ~-separated lists in the same order, code then
            ' name.
            .pcBrowseInputString = "EXCHANGE_CODE~EXCHANGE_NAME"
            '------------------Begin modification for Multivalueoption during Find in Exch. CR-20441
            .mbmultivalue = True
            '------------------End modification for Multivalueoption during Find in Exch. CR-20441

            .ShowDialog(Me)

            ' A Nothing return string means the dialog closed without a pick.
            If (.pcBrowRetString Is Nothing) Then
                Exit Sub
            End If
        End With
        ' The return string is split on ~; element 0 is passed as the value and element 1 is used
        ' as the exchange code, so "A1~EX1" gives EXCHANGE_CODE='EX1' with value A1.
        Dim lcBrowseStr() As String = Split(BrowseFrm.pcBrowRetString, "~")
        If lcBrowseStr.Count > 0 Then
            Dim lcFindRowString As String
            lcFindRowString = "EXCHANGE_CODE='" & lcBrowseStr(1) & "'"
            FindIndex(lcFindRowString, lcBrowseStr(0), True, False)
        End If
    End Sub
#End Region

#Region "Search Event"

    ''' <summary>
    ''' Search the exchange details.
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub search()


        Dim strQuery As String = mcLdMasterdetails.getLDExchangecreation(moLdcommFunc, 2, "", gCCompName)
        Dim lcMsgString() As String
        ' For the SQL8 company name the built query is decrypted with gCrInst, and only the text
        ' before the first semicolon is kept, so "Q1;Q2" becomes "Q1".
        If gCCompName = "SQL8" Then
            strQuery = CCMService.Common.CommonCryptoEngine.DecryptSql(strQuery, gCrInst)
            lcMsgString = Split(strQuery, ";")
            strQuery = lcMsgString(0)
        End If

        Dim SearchDialog As New frmCommonSearch()

        SearchDialog.pcSearchFormCap = "Search by Exchange Name"
        SearchDialog.pcColWidth = "DOCUMENT_REF~EXCHANGE NAME"
        SearchDialog.Height = 348
        SearchDialog.Width = 1000
        SearchDialog.SearchSQL = strQuery
        ' GetOrderBy returns vbNullString, so no ordering is passed to the dialog.
        SearchDialog.OrderBy = GetOrderBy()
        SearchDialog.SearchFiledsList = "EXCHANGE_CODE~EXCHANGE_NAME"

        Dim lcResult As DialogResult = SearchDialog.ShowDialog(Me)

        ' Search results use %% as the separator rather than ~, and the Count > 1 test ensures
        ' element 1 exists; for example, "R1%%EX1" finds EXCHANGE_CODE='EX1' with value R1.
        Dim pcBrowseStr() As String = Split(SearchDialog.pcSearchRetString, "%%")

        If pcBrowseStr.Count > 1 Then
            Dim pcFindStr As String
            pcFindStr = "EXCHANGE_CODE='" & pcBrowseStr(1) & "'"
            FindIndex(pcFindStr, pcBrowseStr(0), True, False)
        End If
    End Sub
#End Region

#End Region

#Region "Operations"

    ''' <summary>
    ''' Each toolbar command maps to one private handler; frmFind opens the search dialog, while
    ''' frmBrowse opens the Find browse dialog.
    ''' </summary>
    Private Sub IZensatroOperation_frmSave() Implements IZensatroOperation.frmSave
        Frmsave()
    End Sub

    Private Sub IZensatroOperation_frmAdd() Implements IZensatroOperation.frmAdd
        Frmadd()
    End Sub

    Private Sub IZensatroOperation_frmBrowse() Implements IZensatroOperation.frmBrowse
        browse()
    End Sub

    Private Sub IZensatroOperation_frmDelete() Implements IZensatroOperation.frmDelete
        Frmdelete()
    End Sub

    Private Sub IZensatroOperation_frmEdit() Implements IZensatroOperation.frmEdit
        FrmEdit()
    End Sub

    Private Sub IZensatroOperation_frmFind() Implements IZensatroOperation.frmFind
        search()
    End Sub

    ''' <summary>
    ''' Excel, refresh and exit have no form-specific action on this screen.
    ''' </summary>
    Private Sub IZensatroOperation_frmExcel() Implements IZensatroOperation.frmExcel
    End Sub

    Private Sub IZensatroOperation_frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub

    Private Sub IZensatroOperation_frmExit() Implements IZensatroOperation.frmExit
    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' The role ties the form name, its caption and the mnuexchangecreation menu entry to this
        ' instance.
        Return New CCMRole("FrmLdExchangeCreation", "Exchange Creation", "mnuexchangecreation", Me)
    End Function

#End Region

End Class
