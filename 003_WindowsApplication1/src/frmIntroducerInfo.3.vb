' The form browses and maintains introducer master records, on a DevExpress form driven by a
' toolbar and a data navigator. LD_CreateGrid fills the shared mdtIntroduceInfo table and binds
' its default view to dnFillDisplay, and the Load, Save and Find handlers then call LD_DataBinding
' and show the first row's details. mstrFormMode holds the editing state shared by the handlers:
' Add or Edit lets Escape raise FindData, and any other value enables P/N navigation. Option
' Compare Text makes every string comparison here case-insensitive, including the toolbar Tag
' checks and the Select Case on the mode.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmIntroducerInfo
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private mToolBar As LDToolBar
    ''' <summary>
    ''' Nothing until the first LD_CreateGrid call, so the row-count checks in the handlers only
    ''' work after that call succeeds.
    ''' </summary>
    Private mdtIntroduceInfo As DataTable
    Private mcommonFunctions As LDcommonFunctions
    ''' <summary>
    ''' Set to "Display", "", CONST_ADD or CONST_EDIT. KeyDown reads it to decide whether Escape or
    ''' P/N is handled.
    ''' </summary>
    Private mstrFormMode As String
    Private mIntroducerInfo As TORVEDOR.clsMasterother

#Region "IMenuDetails"
    ''' <summary>
    ''' Raised by the KeyDown handler on Escape and handled by frmIntroducerInfo_FindData in this
    ''' class.
    ''' </summary>
    Public Event FindData As FindDataEventHandler

    Private Sub frmIntroducerInfo_SaveData() Handles Me.SaveData
        Try
            GC.Collect()
            ' On Yes, the form returns to display mode with a freshly loaded grid. On No, it stays
            ' in the current Add or Edit mode with editing re-enabled.
            If XtraMessageBox.Show(M_Save_Record, Application_Name & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mstrFormMode = "Display"
                mcommonFunctions.LD_ClearControls(Me)
                mcommonFunctions.LD_EnableChange(Me, False)

                ' Toolbar items tagged AddNew are disabled and every other item is enabled.
                ' Because of Option Compare Text, a tag of "addnew" also matches.
                For Each mitem As Object In Me.brMainMenu.Items
                    If mitem.Tag = "AddNew" Then
                        mitem.Enabled = False
                    Else
                        mitem.Enabled = True
                    End If
                Next
                Me.LD_CreateGrid()
                Me.LD_DataBinding()
                Me.dnFillDisplay.Enabled = True
                If mdtIntroduceInfo.Rows.Count <> 0 Then
                    ' Takes the first column of the first row, unlike the other handlers, which
                    ' read the row by CONST_INTRODUCER_CODE.
                    Me.LD_ShowMasterDetails(mdtIntroduceInfo.Rows(0)(0).ToString)
                End If
            Else
                ' A mode other than Add or Edit, such as "Display" or "", falls through, leaving
                ' the controls as they are.
                Select Case mstrFormMode
                    Case CONST_ADD
                        mstrFormMode = CONST_ADD
                        mcommonFunctions.LD_EnableChange(Me, True)
                        Me.ctxtIntroducerCode.Focus()
                    Case CONST_EDIT
                        mstrFormMode = CONST_EDIT
                        mcommonFunctions.LD_EnableChange(Me, True)
                        Me.ctxtIntroducerCode.Enabled = False
                End Select
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub frmIntroducerInfo_FindData() Handles Me.FindData
        Dim lstring As String
        Try
            ' The three answers choose the three branches below: Yes searches, No reloads and
            ' leaves editing, and Cancel resumes the current mode.
            lstring = XtraMessageBox.Show(M_Find_Record, Application_Name & Me.Text, MessageBoxButtons.YesNoCancel)
            If lstring = vbYes Then
                WaitForm.Instance.Visible = True
                Dim lstrsql As ArrayList = New ArrayList
                ' The query is passed as fragments: every column but the last ends with ", ", and
                ' the FROM clause is appended last.
                lstrsql.Add("SELECT ")
                lstrsql.Add(CONST_COLUMN_INTRODUCER_CODE & ", ")
                lstrsql.Add(CONST_COLUMN_INTRODUCER_NAME & ", ")
                lstrsql.Add(CONST_COLUMN_INTRODUCER_ADDRESS1 & ", ")
                lstrsql.Add(CONST_COLUMN_INTRODUCER_ADDRESS2 & ", ")
                lstrsql.Add(CONST_COLUMN_INTRODUCER_ADDRESS3 & ", ")
                lstrsql.Add(CONST_COLUMN_INTRODUCER_COUNTRY & ", ")
                lstrsql.Add(CONST_COLUMN_INTRODUCER_STATE & ", ")
                lstrsql.Add(CONST_COLUMN_INTRODUCER_CITY & ", ")
                lstrsql.Add(CONST_COLUMN_INTRODUCER_PINCODE & ", ")
                lstrsql.Add(CONST_COLUMN_INTRODUCER_PHONENO & ", ")
                lstrsql.Add(CONST_COLUMN_INTRODUCER_MOBILENO & ", ")
                lstrsql.Add(CONST_COLUMN_INTRODUCER_FAXNO & ", ")
                lstrsql.Add(CONST_COLUMN_INTRODUCER_PANNO & ", ")
                lstrsql.Add(CONST_COLUMN_INTRODUCER_EMAILID & ", ")
                lstrsql.Add(CONST_COLUMN_INTRODUCER_COMMISSION & " ")
                lstrsql.Add(" from " & CONST_TABLE_INTRODUCE & " ")
                WaitForm.Instance.Visible = False
                Dim lstrResult As String = LD_Search(lstrsql, LD_Datatable_Connection_String, mcommonFunctions.LD_Datatable_Connection_Type)

                Me.LD_DataBinding()

                ' The first two characters of the result act as a status code, and the rest is the
                ' message shown. A result shorter than two characters throws here and is reported
                ' by the Catch.
                If lstrResult.Substring(0, 2) = M_No_Record Then
                    XtraMessageBox.Show(lstrResult.Substring(2), Application_Name & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    XtraMessageBox.Show(lstrResult.Substring(2), Application_Name & Me.Text, MessageBoxButtons.OK)
                    lstrsql.Clear()
                    Me.LD_CreateGrid()
                    Me.LD_DataBinding()
                    ' Grid and binding are rebuilt before the details are shown, so the code read
                    ' from ctxtIntroducerCode is the one in the freshly bound record.
                    Me.LD_ShowMasterDetails(ctxtIntroducerCode.Text.ToString)
                    mToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "AddNew")
                    mcommonFunctions.LD_EnableChange(Me, False)
                    Me.dnFillDisplay.Enabled = True
                    ' An empty mode counts as display mode, so P/N navigation works again in
                    ' KeyDown.
                    mstrFormMode = ""
                End If
            ElseIf lstring = vbNo Then
                mstrFormMode = "" 'Display
                mcommonFunctions.LD_EnableChange(Me, False)
                For Each mitem As Object In Me.brMainMenu.Items
                    If mitem.Tag = "AddNew" Then
                        mitem.Enabled = False
                    Else
                        mitem.Enabled = True
                    End If
                Next
                Me.LD_CreateGrid()
                Me.LD_DataBinding()
                ' With an empty table the controls are cleared instead, because there is no first
                ' row to show.
                If mdtIntroduceInfo.Rows.Count <> 0 Then
                    Me.LD_ShowMasterDetails(mdtIntroduceInfo.Rows(0)(CONST_INTRODUCER_CODE).ToString)
                Else
                    Call mcommonFunctions.LD_ClearControls(Me)
                End If
                Me.dnFillDisplay.Enabled = True
            ElseIf lstring = vbCancel Then
                Select Case mstrFormMode
                    Case CONST_ADD
                        mstrFormMode = CONST_ADD
                        mcommonFunctions.LD_EnableChange(Me, True)
                        Me.ctxtIntroducerCode.Focus()
                    Case CONST_EDIT
                        mstrFormMode = CONST_EDIT
                        mcommonFunctions.LD_EnableChange(Me, True)
                        Me.ctxtIntroducerCode.Enabled = False
                End Select
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try

    End Sub

    Private Sub frmIntroducerInfo_DeleteData() Handles Me.DeleteData
        Try
            ' Runs only when a code is present in the code box; otherwise the user is asked to
            ' select one.
            If ctxtIntroducerCode.Text.Trim <> "" Then
                Dim lfrmSearch As New frmCommonSearch
                Dim larrSearchResult() As String
                Dim lstrsql As String = mIntroducerInfo.getIntroducerInfo(LD_CompanyCode, 1, "", "", LD_Datatable_Connection_String)
                With lfrmSearch
                    ' The shared return string is reset before the dialog opens, so a value left
                    ' over from an earlier search is not reused.
                    LD_SearchReturnString = ""
                    .Text = "Introducer Search"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "Code,Name"
                    .SearchSQL = lstrsql
                    .ctxtSreachText.Text.ToUpper()
                    .OrderBy = "Code"
                    .ShowDialog()
                    ' An empty ResultList means nothing was chosen in the dialog, so the handler
                    ' stops without moving the form.
                    If .ResultList.Trim = "" Then Exit Sub
                    ' The return string is pipe-separated, and its first field is the introducer
                    ' code passed to LD_ShowMasterDetails.
                    larrSearchResult = Split(lfrmSearch.pcSearchRetString, "|", -1, CompareMethod.Text)
                    Me.LD_ShowMasterDetails(larrSearchResult(0).ToString)
                    ' The navigator and the grid's focused row are set to the same position so
                    ' both point at the selected record.
                    Me.dnFillDisplay.Position = lfrmSearch.pnNetPosition
                    Me.grvwIntroducerMaster.FocusedRowHandle = lfrmSearch.pnNetPosition
                End With
            Else
                XtraMessageBox.Show("Please select an introducer.", Application_Name & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

#End Region

    Private Sub frmIntroducerInfo_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim mlng As Integer
        Try
            mlng = Me.dnFillDisplay.Position
            ' While adding or editing, Escape routes through the Find prompt. In any other mode, P
            ' and N click the navigator's Prev and Next buttons.
            Select Case mstrFormMode
                Case "Add", "Edit"
                    If e.KeyCode = Keys.Escape Then
                        RaiseEvent FindData()
                    End If
                Case Else

                    If e.KeyCode = Keys.P Then
                        Me.dnFillDisplay.Buttons.DoClick(Me.dnFillDisplay.Buttons.Prev)
                    ElseIf e.KeyCode = Keys.N Then
                        Me.dnFillDisplay.Buttons.DoClick(Me.dnFillDisplay.Buttons.Next)
                    End If

            End Select
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub frmIntroducerInfo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The close button is disabled before the try block, so this also happens when later setup
        ' fails.
        mcommonFunctions.LD_DisableCloseButton(Me.Handle)

        Dim larrFormrights As ArrayList
        Try
            Me.Top = 0
            Me.Left = 0
            ' These right names are passed to LD_ToolBar with the bar controls to build the form's
            ' toolbar.
            larrFormrights = New ArrayList
            larrFormrights.Add("New")
            larrFormrights.Add("Save")
            larrFormrights.Add("Search")
            larrFormrights.Add("Save & New")
            larrFormrights.Add("Refresh")
            larrFormrights.Add("Edit")
            larrFormrights.Add("Delete")

            Call mToolBar.LD_ToolBar(Me, Me.brMainMenu, Me.BarMainMenu, larrFormrights)
            ' The grid must be created before binding and before the row-count check, because
            ' mdtIntroduceInfo is only assigned there.
            Me.LD_CreateGrid()
            Me.LD_DataBinding()
            ' An empty table leaves the form with cleared, locked controls and no record shown.
            If mdtIntroduceInfo.Rows.Count <> 0 Then
                Me.LD_ShowMasterDetails(mdtIntroduceInfo.Rows(0)(CONST_INTRODUCER_CODE).ToString)
            Else
                mcommonFunctions.LD_ClearControls(Me)
                mcommonFunctions.LD_EnableChange(Me, False)
            End If
            For Each mitem As Object In Me.brMainMenu.Items
                If mitem.Tag = "AddNew" Then
                    mitem.Enabled = False
                Else
                    mitem.Enabled = True
                End If
            Next

            mcommonFunctions.LD_DisableCloseButton(Me.Handle)
            WaitForm.Instance.Visible = False

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

#Region "Public Methods"
    Private Sub LD_CreateGrid()
        Dim lstrsql As String
        Try
            lstrsql = ""
            ' The SQL is built for LD_CompanyCode, starting from an empty string, and is then
            ' executed by LD_Datatable.
            lstrsql = mIntroducerInfo.getIntroducerInfo(LD_CompanyCode, 1, lstrsql, "", LD_Datatable_Connection_String)
            mdtIntroduceInfo = LD_Datatable(lstrsql, LD_Datatable_Connection_String)
            ' Binding the default view means the navigator position indexes rows of that view. If
            ' any step fails, the error is shown and mdtIntroduceInfo keeps its previous table.
            dnFillDisplay.DataSource = mdtIntroduceInfo.DefaultView
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
#End Region

End Class
