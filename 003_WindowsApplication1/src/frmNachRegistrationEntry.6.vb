' Drives a read-only NACH bank authorisation form. On load it fills the status list by company
' type, builds the toolbar and reads Nach_Bank_Auth_Master. It shows the first row through
' fillmasterdata, then locks the editors by walking the control tree recursively. Toolbar clicks
' are routed by item name to private events. F2 in the UCC box opens a search dialog whose first
' returned field fills that box. Option Compare Text makes the string tests below (type names,
' tags, Select Case) case-insensitive.
Option Compare Text

Partial Public Class frmNachRegistrationEntry
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Walks the control tree from e. The four editor types are matched by exact FullName, so a
    ''' subclass of one of them is not locked here and is only searched for child controls. Because
    ''' e is Object, the properties and Controls calls are late bound. An object with no Controls
    ''' member throws, and the empty Catch ends that branch quietly.
    ''' </summary>
    Public Sub LD_ReadOnly_new(ByVal e As Object, ByVal p_ReadOnly As Boolean)
        Try
            If e.GetType().FullName = "DevExpress.XtraEditors.DateEdit" Then
                e.properties.ReadOnly = p_ReadOnly
                Return
            End If
            If e.GetType().FullName = "DevExpress.XtraEditors.TextEdit" Then
                e.properties.ReadOnly = p_ReadOnly
                Return
            End If
            If e.GetType().FullName = "DevExpress.XtraEditors.ComboBoxEdit" Then
                e.properties.ReadOnly = p_ReadOnly
                Return
            End If
            If e.GetType().FullName = "DevExpress.XtraEditors.LookUpEdit" Then
                e.properties.ReadOnly = p_ReadOnly
                Return
            End If
            ' Data objects may turn up as items and have no Controls to walk, so they are skipped
            ' before the loop.
            If TypeOf e Is DataTable Or TypeOf e Is DataSet Or TypeOf e Is DataRow Then
                Return
            End If
            Dim i As Object
            For Each i In e.Controls
                LD_ReadOnly_new(i, p_ReadOnly)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Dim ToolBar As LDToolBar
    ''' <summary>
    ''' Holds the master query result.
    ''' </summary>
    Dim msDs As DataTable
    ''' <summary>
    ''' Stays 0 when the query returns no rows.
    ''' </summary>
    Dim mP_NachBankAuth_Slno As Integer
    Dim commonFunctions As LDcommonFunctions

    Private Sub frmNachRegistrationEntry_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The close box is disabled, so the window is meant to be left through the toolbar's Exit
        ' item.
        commonFunctions.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0

        ' Type1 offers only Active, while Type2 also offers Reject and Response Awaited.
        If G_CompanyCode = Company_Generalise.Type1 Then
            CboStatus.Properties.Items.Add(PS_Active)
        End If

        If G_CompanyCode = Company_Generalise.Type2 Then

            Dim loc1 As Integer, Loc2 As Integer, loc3 As Integer


            loc1 = Me.CboStatus.Properties.Items.Add(PS_Active)
            Loc2 = Me.CboStatus.Properties.Items.Add(PS_Reject)
            loc3 = Me.CboStatus.Properties.Items.Add(PS_Response_Awaited)
        End If


        Try
            Me.KeyPreview = True

            Dim mToolBarList As New ArrayList

            Dim mVari As String
            Dim mLoc_Msg As String = ""

            ' Save is never added to this list. The loop further down still hides any bar item
            ' tagged PS_Save.
            With mToolBarList
                Dim loc1 As Integer
                loc1 = .Add(PS_Cancel)
                loc1 = .Add(PS_Authorize)
                .Add(PS_Reject)

                loc1 = .Add(PS_Return)
                loc1 = .Add(PS_Refresh)
                loc1 = .Add(PS_Exit)

            End With

            ToolBar.LD_ToolBar(Me, brMainMenu, Bar2, mToolBarList)
            mVari = "Select NB_Slno, NB_Bank_Account_Name, NB_Bank_Name, "
            mVari &= "nb_Debit_Type, nb_Frequency, nb_Start_Date, NB_No_Of_Installments,  nb_Until_Cancelled, NB_Status, NB_Narration from Nach_Bank_Auth_Master M "

            ' In maintenance mode a random slno filter is appended. The SQL is logged, encrypted
            ' with a fixed key, and logged again before it runs.
            If G_DebugMode = MaintenanceMode.Yes Then
                Rn = Rnd()
                mVari &= " where nb_slno  = " & Rn
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Test Before Encrypt----" & mVari)
                mVari = CCMService.Common.CommonCryptoEngine.EncryptSql(mVari, "<SQL_ENCRYPTION_KEY>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Test After Encrypt----" & mVari)
            End If

            msDs = dbFunctions.ExecuteQuery(mVari, G_WorkConStr, G_EmployeeCode, G_ServerDetails(0), mLoc_Msg, G_DebugMode)

            If msDs.Rows.Count > 0 Then
                ' The trimmed text is converted implicitly to Integer, so "42 " becomes 42.
                mP_NachBankAuth_Slno = msDs.Rows(0).Item("NB_Slno").ToString.Trim
                fillmasterdata(mP_NachBankAuth_Slno)
            End If

            fillmasterdata(mP_NachBankAuth_Slno)

            ' Locks every matched editor in the form. The lines after it set ReadOnly on named
            ' controls directly, whatever type the recursive pass matched.
            LD_ReadOnly_new(Me, True)
            ctxtAmount.Properties.ReadOnly = True
            leFrequency.Properties.ReadOnly = True
            ddpstartdate.Properties.ReadOnly = True
            dModdate.Properties.ReadOnly = True

            ' Both the value and the display text are set to today.
            dModdate.DateTime = Date.Today
            ' Uses the current-culture short date text.
            dModdate.Text = Date.Today.ToShortDateString()

            ctxtNoOfinstallments.Properties.ReadOnly = True
            chkUntilcancel.Properties.ReadOnly = True
            leDebitType.Properties.ReadOnly = True
            CboStatus.Properties.ReadOnly = True
            ctxtRemark.Properties.ReadOnly = True

            Dim mToolBarItem As Object
            For Each mToolBarItem In Me.brMainMenu.Items
                If mToolBarItem.Tag = PS_Save Then
                    mToolBarItem.visible = False
                Else
                    mToolBarItem.visible = True
                End If

                ' Each caption is overwritten with its Tag, so the Tag text is what the user sees.
                mToolBarItem.Caption = mToolBarItem.Tag
            Next

            ctxtUMRN.Enabled = False

            WaitForm.Instance.Visible = False
        Catch ex As Exception
            G_ErrorHandle(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Dispatches on the item's Name rather than its Tag or caption. A name that matches none of
    ''' the cases does nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name

                Case PS_Refresh
                    RaiseEvent RefreshClicked()
                Case PS_Exit
                    RaiseEvent ExitClicked()
                Case PS_Save
                    RaiseEvent SaveClicked()
                Case PS_Authorize
                    RaiseEvent AuthorizeClicked()
                Case PS_Return
                    RaiseEvent ReturnClicked()
                Case PS_Cancel
                    RaiseEvent CancelClicked()
                Case PS_Reject
                    RaiseEvent RejectClicked()

            End Select

        Catch ex As Exception
            G_ErrorHandle(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Only F2 does anything. AmcSearchForm is created on every key press and disposed in Finally;
    ''' the dialog actually shown is mSearchForm.
    ''' </summary>
    Private Sub ctxtUCC_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtUCC.KeyDown
        Dim AmcSearchForm As New frmCommonSearch

        Try

            If e.KeyCode = Keys.F2 Then

                Using mSearchForm As New frmCommonSearch
                Dim mDataSetResult As String()
                Dim mVari As String

                mVari = ""
                mVari = ""
                mVari &= " Select Distinct CCM_COMPANY_CODE as CompanyCode "
                mVari &= ", CCM_UNIQUE_CLIENT_CODE as UCC "
                mVari &= ", CCM_NAME1 || CCM_NAME2 || CCM_NAME3 as ClientName "
                mVari &= ", CCM_PANNO as PANNumber "
                mVari &= ", NBD_SCH_DebitAmount as AmountNumber "
                mVari &= ", NBD_SCH_Sno as SearchSNo "
                mVari &= ", '" & CCMService.Common.LEDateFormat.YYYYMMDD & "' as SortColumns "

                mVari &= " from Client_Master "

                mVari &= " from TATransaction where "
                ' The user-access condition on NBD_SCH_ClientCode is appended only for Type1
                ' companies.
                If G_CompanyCode = Company_Generalise.Type1 Then
                    mVari &= UserCheck_Condition("NBD_SCH_ClientCode", "")
                End If

                With mSearchForm
                    ' The global result is cleared first, so a stale selection cannot carry over.
                    G_SearchResult = ""
                    .pcSearchFormCap = "Search Client "
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "CompanyCode,UCC,ClientName,NBD_SCH_ClientCode,PANNumber,AmountNumber"
                    .SearchSQL = mVari
                    Dim result As DialogResult = .ShowDialog()

                    ' If the dialog returns nothing, the sub exits. The Using block and Finally
                    ' still dispose both forms.
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    ' The return string is split on pc_Delimiter4, and only the first field (the
                    ' first search column) is written back.
                    mDataSetResult = Split(mSearchForm.pcSearchRetString, pc_Delimiter4)

                    ctxtUCC.Text = mDataSetResult(0).ToString.Trim


                End With
                End Using
            End If
        Catch ex As Exception
            G_ErrorHandle(ex, Nothing)
        Finally
            AmcSearchForm.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' These events are Private, so only handlers inside this class can subscribe. Each is raised
    ''' solely from brMainMenu_ItemClick.
    ''' </summary>
    Private Event ExitClicked As ExitClickedEventHandler
    Private Event RefreshClicked As RefreshClickedEventHandler
    Private Event ReturnClicked As ReturnClickedEventHandler

    Private Event SaveClicked As SaveClickedEventHandler
    Private Event CancelClicked As CancelClickedEventHandler

    Private Event AuthorizeClicked As AuthorizeClickedEventHandler
    Private Event RejectClicked As RejectClickedEventHandler

End Class
