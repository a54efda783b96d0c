' Handles the document master form's keys, its New, Exit and Save toolbar actions, and its search.
' strTag holds the form's mode and every handler reads or sets it: LN_Save while adding, LN_Update
' while editing, LN_Cancel or empty while browsing. grvwCmMasterDetails holds the records, keyed
' by the id in column 0. Save reads that table to choose the row id, so FillGrid refreshes the
' table before a record is bound from it. Save checks the form, builds "~NAME:value" parameters
' and calls the save service. On success it reloads the grid and shows the saved row.
Option Compare Text

Imports CCMService.Authentication
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Common.CommonCryptoEngine
Imports DevExpress.XtraEditors
Imports Renci.SshNet
Imports System.Drawing.Printing
Imports TORVEDOR
Imports CCMService.Entity.ENV_PROOF_MASTER
Imports Oracle.ManagedDataAccess.Client
Imports System.ServiceModel
Imports TORVEDOR.clscommon

Partial Public Class frmCmMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Entity"
    ''' <summary>
    ''' Switches toolbar buttons between the adding state (LN_New) and the browsing state
    ''' (ME_AddNewMaster).
    ''' </summary>
    Private objTool As LDToolBar
    ''' <summary>
    ''' Column 0 holds each record's row id, which save, cancel and search all read; the row order
    ''' here is the position FindRowIndex returns.
    ''' </summary>
    Private grvwCmMasterDetails As DataTable

    Private objlocal As LDcommonFunctions
    ''' <summary>
    ''' Also sent to the service as the flag parameter, so the service sees LN_Save or LN_Update for
    ''' the same form.
    ''' </summary>
    Dim strTag As String
    Event objEXP1 As B1STestCriteria

    ''' <summary>
    ''' Sent with every save and cleared after a successful one, so the next record starts without
    ''' the previous comments.
    ''' </summary>
    Private strComments As String

    ''' <summary>
    ''' Supplies the SQL that the search dialog runs, through getDocumentMaster.
    ''' </summary>
    Private objClient2 As TORVEDOR.clsMasterother

#End Region

#Region "Load Event"
    Private Sub frmCmMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' The two mode checks exclude each other: Escape and F1 act only while adding or
            ' editing, and P and N page records only while browsing.
            If strTag = LN_Save Or strTag = LN_Update Then
                Select Case e.KeyCode
                    Case Keys.Escape
                        RaiseEvent objEXP1()
                    Case Keys.F1
                        ' Opens Help.chm from the application's start folder at topic id "0".
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "0")
                End Select
            End If

            If strTag <> LN_Save And strTag <> LN_Update Then
                Select Case e.KeyCode
                    Case Keys.P
                        ' DoClick moves the navigator exactly as clicking its Prev or Next button
                        ' would.
                        dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                    Case Keys.N
                        dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                End Select
            End If
        Catch ex As System.Exception
            CatchException(ex, Me)
        End Try
    End Sub

#End Region

#Region "ToolBar Events"
    Private Sub OpenToolbarevent() Handles Me.OpenEvent
        Dim UserName As String = LD_regUsername
        Dim Password As String = LD_RegPwd
        ' The rest of the method runs only if LD_SECURITY accepts the stored credentials;
        ' otherwise the form is left unchanged.
        If LD_SECURITY(UserName, Password) = True Then
            Try
                System.GC.Collect()
                objlocal.LD_ClearControls(Me)
                ' LN_Save makes the next save compute a fresh row id and turns on the edit-mode
                ' keys.
                strTag = LN_Save
                objlocal.LD_EnableChange(Me, True)
                objTool.LD_EnableDisableToolBar(brMainMenu, LN_New)

                For Each mnu As Object In brMainMenu.Items
                    If mnu.Name = ME_Others Then
                        mnu.Enabled = False
                    End If
                Next

                ' These three stay disabled even though LD_EnableChange has just enabled the
                ' form's controls.
                ctxtProofDescription.Enabled = False
                btnLoadDoc.Enabled = False
                pcDocument.Enabled = False
                dnFillDisplay.Enabled = True

                ResetDocumentTypeGrid()
                leDocumenttype.Focus()
            Catch ex As System.Exception
                CatchException(ex, Me)
            End Try
        End If

    End Sub

    Private Sub ExittoolbarEvent() Handles Me.ExitEvent
        Try
            System.GC.Collect()
            ' Yes discards the edits and returns to browsing; No puts the form back in the mode it
            ' was in.
            If XtraMessageBox.Show(MsgDocument_Cancel, ME_Caption & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                strTag = LN_Cancel
                objlocal.LD_ClearControls(Me)
                objlocal.LD_EnableChange(Me, False)
                ' While browsing, every menu item except ME_AddNewMaster is enabled.
                For Each Mnu As Object In brMainMenu.Items
                    If Mnu.Name = ME_AddNewMaster Then
                        Mnu.Enabled = False
                    Else
                        Mnu.Enabled = True
                    End If
                Next

                LoadDocumetTypeGrid()
                FillGrid()
                dnFillDisplay.Enabled = True
                ' With an empty table the controls stay cleared and nothing is bound.
                If grvwCmMasterDetails.Rows.Count <> 0 Then

                    BindControls(grvwCmMasterDetails.Rows(0).Item(0))
                End If
                btnLoadDoc.Text = ""
                pcDocument.Text = ""
            Else
                ' The mode is kept as it was; in update mode the document type stays locked so an
                ' existing record's type is not edited.
                If strTag = LN_Save Then
                    strTag = LN_Save
                    objlocal.LD_EnableChange(Me, True)
                    leDocumenttype.Focus()
                ElseIf strTag = LN_Update Then
                    strTag = LN_Update
                    objlocal.LD_EnableChange(Me, True)
                    leDocumenttype.Enabled = False
                End If
            End If
        Catch ex As System.Exception
            CatchException(ex, Me)
        End Try
    End Sub

    Private Sub SavetoolbarEvent() Handles Me.SaveEvent
        Try
            System.GC.Collect()
            Dim strCreateOurReturnValue As String
            ' Only the document type is trimmed, so a code or description made of spaces passes
            ' this check.
            If leDocumenttype.Text.Trim = "" Then
                Dim dlg As DialogResult = XtraMessageBox.Show(MsgDocument_Master, ME_Caption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leDocumenttype.Focus()
                Exit Sub
            ElseIf ctxtDocumentCode.Text = "" Then
                Dim dlg As DialogResult = XtraMessageBox.Show(MsgDocument_Code, ME_Caption & Me.Text, MessageBoxButtons.OK)
                ctxtDocumentCode.Focus()
                Exit Sub
            ElseIf ctxtDocumentDescription.Text = "" Then
                Dim dlg As DialogResult = XtraMessageBox.Show(MsgDocument_Desc, ME_Caption & Me.Text, MessageBoxButtons.OK)
                ctxtDocumentDescription.Focus()
                Exit Sub
            Else
                ' The DialogResult becomes its numeric text (Yes gives "6"), which matches vbYes
                ' after the same implicit conversion.
                strCreateOurReturnValue = XtraMessageBox.Show(MsgDocument_Save, ME_Caption & Me.Text, MessageBoxButtons.YesNoCancel)
                If strCreateOurReturnValue = vbYes Then
                    Dim varParam As New ArrayList()
                    Dim rowid As Integer = 0
                    Dim filepath As String
                    ' This must run before the row id is read below.
                    fillenv_Proof_master()

                    ' A new record sends one more than the highest row id in the grid.
                    ' An update sends the id from the first row, as fillenv_Proof_master left it.
                    If grvwCmMasterDetails.Rows.Count <> 0 Then
                        If strTag = LN_Save Then
                            ' Example: ids 3, 7 and 5 give MAX 7 and rowid 8; if every id is null,
                            ' Compute returns DBNull, Val("") is 0, and rowid is 1.
                            rowid = Val(grvwCmMasterDetails.Compute("MAX([" & grvwCmMasterDetails.Columns(0).ColumnName & "])", "").ToString) + 1
                        Else
                            rowid = grvwCmMasterDetails.Rows(0).Item(0)
                        End If
                    Else
                        rowid = 1
                    End If
                    ' The file is checked only when upload format is ticked; an empty path or a
                    ' failed CAN_UploadFile check stops the save before the service is called.
                    If chkUploadFormat.Checked = True Then

                        If btnLoadDoc.Text = "" Then
                            Dim dlg As DialogResult = XtraMessageBox.Show(MsgDocument_selection, ME_Caption & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        filepath = btnLoadDoc.Text
                        If CAN_UploadFile(filepath, MaxUploadSize, Nothing, Nothing, CInt(DefaultUploadSize), "Proofmaster") = False Then
                            Dim dialog As DialogResult = MessageBox.Show(MsgERR_File_Chk_PrfMaster)
                            Exit Sub
                        End If

                    End If

                    With varParam
                        ' The first entry names the operation and the rest are "~NAME:value"
                        ' pairs.
                        .Add("SAVE")
                        .Add("~flag:" & strTag)
                        .Add("~DOCUMENT_TYPE_DESC:" & leDocumenttype.Text.ToString)
                        .Add("~DOCUMENT_CODE:" & ctxtDocumentCode.Text.ToString)
                        .Add("~DOCUMENT_DESC:" & ctxtDocumentDescription.Text.ToString)
                        .Add("~ROW_ID:" & rowid)
                        .Add("~UploadedFormat:" & IIf(chkUploadFormat.Checked = True, Types.UploadedFormat.Enabled, Types.UploadedFormat.Disabled))
                        .Add("~comments:" & strComments)
                    End With
                    ' The first two characters of the reply are a status code; a reply shorter
                    ' than two characters makes Substring throw, which CatchException then
                    ' handles.
                    Dim Server_Return As String = LD_ExecuteService("save_env_proof_master1", varParam, ServiceUrl, ServiceToken, ServiceKeys(0), 1L)

                    If Server_Return.Substring(0, 2) <> MessageType.msgSuccess Then

                        Dim dlg As DialogResult = XtraMessageBox.Show(Server_Return.Substring(7), ME_Caption & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        Dim dlg As DialogResult = XtraMessageBox.Show(Server_Return.Substring(2), ME_Caption & Me.Text, MessageBoxButtons.OK)
                        varParam.Clear()
                        ' FillGrid runs before BindControls so the saved rowid can be found in the
                        ' reloaded table.
                        FillGrid()

                        LoadDocumetTypeGrid()
                        BindControls(rowid)
                        objTool.LD_EnableDisableToolBar(brMainMenu, ME_AddNewMaster)
                        objlocal.LD_EnableChange(Me, False)
                        dnFillDisplay.Enabled = True
                        ' Clearing strTag, the file path and the comments returns the form to
                        ' browsing with nothing left over from this save.
                        strTag = ""
                        btnLoadDoc.Text = ""
                        strComments = ""
                    End If
                ElseIf strCreateOurReturnValue = vbNo Then
                    objlocal.LD_EnableChange(Me, True)
                    If strTag = LN_Update Then leDocumenttype.Enabled = False
                    ' strTag keeps its mode here, so after No the keys behave as in edit mode.
                ElseIf strCreateOurReturnValue = vbCancel Then
                    ' Cancel acts like a confirmed exit, except that an empty table also clears
                    ' and disables the controls.
                    strTag = ""
                    objlocal.LD_EnableChange(Me, False)
                    For Each Mnu As Object In brMainMenu.Items
                        If Mnu.Name = ME_AddNewMaster Then
                            Mnu.Enabled = False
                        Else
                            Mnu.Enabled = True
                        End If
                    Next

                    LoadDocumetTypeGrid()
                    FillGrid()
                    If grvwCmMasterDetails.Rows.Count <> 0 Then
                        BindControls(grvwCmMasterDetails.Rows(0).Item(0))
                    Else
                        objlocal.LD_ClearControls(Me)
                        objlocal.LD_EnableChange(Me, False)
                    End If
                    dnFillDisplay.Enabled = True
                End If

            End If
        Catch ex As System.Exception
            CatchException(ex, Me)
        End Try
    End Sub
#End Region

    Private Sub SearchToolbarEvent() Handles Me.SearchEvent
        Try
            ' Search runs only when a document code has been entered; otherwise a message is shown
            ' and nothing changes.
            If ctxtDocumentCode.Text.Trim <> "" Then
                Dim frmCommonSearchobj As New frmCommonSearch()
                Dim str() As String
                Dim searchsql As String
                ' Clearing strTag first means a search always leaves add or edit mode.
                strTag = ""
                searchsql = objClient2.getDocumentMaster(LoginUserId, 1, "", 0, "", strTag, ProcessMode)
                ' In ENUMPRservice mode the SQL arrives encrypted; once decrypted, only the text
                ' before the first "@@" is kept.
                If ProcessMode = ENUMPRservice Then
                    searchsql = CCMService.Common.CommonCryptoEngine.DecryptSql(searchsql, "<SQL_DECRYPTION_KEY>")
                    Dim proofMaster() As String = Split(searchsql, "@@", , CompareMethod.Text)
                    searchsql = proofMaster(0)
                End If
                With frmCommonSearchobj
                    pcSearchRetString = ""
                    .Text = "Search Document Code"
                    .StartPosition = FormStartPosition.CenterParent
                    ' Gives the search dialog the columns to show, separated by commas.
                    .SearchFiledsList = "Row_ID  ," & _
                                        "Document_Type    ," & _
                                        "CODE    ," & _
                                        "Name    ," & _
                                        "module_name    ," & _
                                        "systems_name    ," & _
                                        "COMMENTS    "
                    .SearchSQL = searchsql
                    Dim varcode As String = .ctxtSreachText.Text.ToUpper()
                    Dim Result As DialogResult = .ShowDialog()
                    ' An empty ResultList means nothing was picked, so the current record stays as
                    ' it is.
                    If .ResultList.Trim = "" Then Return
                    ' The first "~" field of the pick is the record id. The navigator position
                    ' and the grid row handle move to the row that holds that id.
                    str = Split(frmCommonSearchobj.pcSearchRetString, "~", , CompareMethod.Text)
                    BindControls(str(0))
                    Dim rowIndex As Integer = FindRowIndex(str(0))
                    ' If the id is not in the table, the navigator and the grid keep their
                    ' position even though BindControls has already run.
                    If rowIndex >= 0 Then
                        dnFillDisplay.Position = rowIndex
                        grvwCmMaster.FocusedRowHandle = rowIndex
                    End If
                End With
            Else
                XtraMessageBox.Show("Document CODE is to be entered", ME_Caption & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As System.Exception
            CatchException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Compares the trimmed text of column 0 with the trimmed id, so " 12" matches a cell holding
    ''' 12; the first match wins when ids repeat, and -1 means the id was not found.
    ''' </summary>
    Private Function FindRowIndex(ByVal id As String) As Integer
        For i As Integer = 0 To grvwCmMasterDetails.Rows.Count - 1
            If grvwCmMasterDetails.Rows(i).Item(0).ToString().Trim() = id.Trim() Then Return i
        Next
        Return -1
    End Function

End Class
