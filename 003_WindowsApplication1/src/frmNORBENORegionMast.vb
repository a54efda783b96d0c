' Maintains region records, each a code and a name, on one form. A grid lists the regions, and
' toolbar buttons or Ctrl shortcuts switch the form into add, edit, delete or list mode; mbtSave
' then sends the fields to a stored procedure, rebinds the grid and refocuses the saved code.
' FormState holds the current mode and decides how validation, Escape, grid focus changes and save
' behave. Every query starts as constEN01 & gstrEntryDate & constStrF; when gstrSecurityid equals
' constU001 a random suffix is added and the text is passed through CommonCryptoEngine.EncryptSql
' before ClsADODB runs it. Option Compare Text makes the FormState and item-name comparisons below
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports CCMService.Common

Public Class frmNORBENORegionMast
    ''' <summary>
    ''' Current mode, set to constStr when idle and to constAdd, constEdit, constDelete or constList
    ''' by the toolbar actions; most handlers treat a blank trimmed value as the idle state.
    ''' </summary>
    Dim FormState As String = constStr 'For setting the Form State
    Dim OBLDToolBar As LDToolBar
    Dim DtDisp As DataTable
    Dim LDCFunc As LDcommonFunctions
    ''' <summary>
    ''' Code of the row last copied from the grid or last saved; mbtModify puts it back into the
    ''' code box.
    ''' </summary>
    Dim LastRegionCode As String
    ''' <summary>
    ''' FormClosing cancels every close while this is False, including Me.Close from Ctrl+Q; only
    ''' the toolbar item with ImageIndex 7 sets it.
    ''' </summary>
    Dim SegFlg As Boolean = False

    ''' <summary>
    ''' One report instance kept for the form's lifetime and filled by mbtPreview.
    ''' </summary>
    Dim ObjReportIDBIREGIONMAST As New ReportIDBIREGIONMAST

    Public Sub New()
        ' The wait form is raised before the controls are built, and frmNORBENORegionMast_Load
        ' lowers it on both its success and its Catch path.
        WaitForm.Instance("Please Wait...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmNORBENORegionMast_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Cleared on activation; FormClosing sets it back to True only when a close is allowed.
        WindowsApplication1.Common.IsFromActivatedEvent = False

    End Sub

    Private Sub frmNORBENORegionMast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If SegFlg = False Then
            e.Cancel = True
        Else
            Common.IsFromActivatedEvent = True
        End If
    End Sub

    Private Sub frmNORBENORegionMast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            '---------For Alt Key
            If e.KeyCode = Keys.Escape Then
                ' Select Case 1 always takes Case 1, so this block simply runs.
                Select Case 1
                    Case 1

                        ' Escape does nothing in the idle state; in any other mode it asks first,
                        ' then mGoBack discards the entry without saving.
                        If Trim(FormState) = "" Then 'common to All form
                            Exit Sub
                        Else
                            If XtraMessageBox.Show("Close this Window", "NORBENO Region Master", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                Call mGoBack()
                            Else
                            End If

                        End If
                End Select

            ElseIf e.Control Then
                ' These branches run when Control is held with the key; 65, 81, 83 and 69 are the
                ' key values of A, Q, S and E.
                If e.KeyValue = 65 Then   'alt a Add
                    Call mbtAdd()
                ElseIf e.KeyValue = 81 Then  ' alt q Quit To Pervious Form
                    Me.Close()
                ElseIf e.KeyValue = 83 Then  ' Alt s Save
                    Call mbtSave()
                ElseIf e.KeyValue = 69 Then  'Alt E edit
                    Call mbtModify()
                End If
            ElseIf e.KeyCode = Keys.F1 Then     'Help... on F1
                ' Opens the help topic for the whole form; the text boxes' own KeyDown handler
                ' opens field-level topics.
                Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\" & "MyHelp.chm", HelpNavigator.TopicId, constREGION_MST)
            End If
        Catch ex As Exception
            Call Common.ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub frmNORBENORegionMast_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim MyBarArray As New ArrayList
        Dim MyAxsBarArray As New ArrayList
        Dim DSql As String = ""
        Dim ErrStr As String = ""

        Me.Top = 0
        Me.Left = 0
        Try
            Common.CloseP1()
            OBLDToolBar = New LDToolBar

            ' Item names given to LD_ToolBar; the visibility loops below match bar items against
            ' these same constants.
            With MyBarArray
                .Add(constEdit)
                .Add(constAdd)
                .Add(constList)
                .Add(constSave)
                .Add(constCancel)
                .Add(constUndo)
                .Add(constQuit)
                .Add(constDelete)

            End With

            OBLDToolBar = New LDToolBar
            OBLDToolBar.LD_ToolBar(Me, barmgridbiregion, Bar1, MyBarArray)
            ' The list query is built, suffixed and encrypted the same way in every method that
            ' reads regions.
            DSql = constEN01 & gstrEntryDate & constStrF
            If gstrSecurityid = constU001 Then
                gTempData1 = CStr(Rnd())
                DSql = DSql & constEN02 & gTempData1
                Logger.WriteLog(LogCategory.Debug, constR52 & DSql)
                DSql = CommonCryptoEngine.EncryptSql(DSql, constEnLock001) 'Call Encription Function
                Logger.WriteLog(LogCategory.Debug, constR5 & DSql)
            End If
            DtDisp = New DataTable

            DtDisp = ClsADODB.FillWithDataAdapter(DSql, gstrConnection, gstrDBLogic, gstrTempCompCode(0), ErrStr, gstrSecurityid)

            ' The grid binds to the table's DefaultView, and that view keeps its table, so
            ' clearing DtDisp afterwards only drops the field reference.
            grConMaindata.DataSource = DtDisp.DefaultView
            DtDisp = Nothing
            cTxtRegionCode.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
            ' Caps the code at 10 characters and the name at 50.
            cTxtRegionCode.Properties.MaxLength = 10
            cTxtRegionName.Properties.MaxLength = 50

            With grVwmaindata
                .OptionsBehavior.Editable = False
                ' Captions and widths go by position, so the query must return the code first and
                ' the name second; other handlers read those cells by the names RegionCode and
                ' RegionName.
                .Columns(0).Caption = " Code"
                .Columns(0).Width = 10
                .OptionsCustomization.AllowColumnMoving = False
                .OptionsCustomization.AllowGroup = False
                .Columns(1).Caption = "       Name"
                .Columns(1).Width = 50
            End With
            LDCFunc = New LDcommonFunctions
            ' LD_EnableChange is called with False here, in mGoBack, in mbtDelete and after a
            ' successful save, and with True in mbtAdd and mbtModify.
            LDCFunc.LD_EnableChange(Me, False)
            LDCFunc = Nothing


            ' Browse toolbar: every named item is shown except the list item; items with a blank
            ' name are left as they are.
            For Each eachitem In barmgridbiregion.Items
                If Not eachitem.Name.ToString = "" Then
                    If eachitem.Name = constList Then
                        eachitem.Visible = False
                    Else
                        eachitem.Visible = True
                    End If
                End If
            Next

            WaitForm.Instance("Please Wait...", Nothing) = False
        Catch ex As Exception
            WaitForm.Instance("Please Wait...", Nothing) = False
            Call Common.ErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to the idle state by clearing both boxes, calling LD_EnableChange with
    ''' False and restoring the browse toolbar; nothing is written.
    ''' </summary>
    Private Sub mGoBack()
        Try
            FormState = constStr
            Me.cTxtRegionCode.Text = constStr
            Me.cTxtRegionName.Text = constStr
            LDCFunc = New LDcommonFunctions
            LDCFunc.LD_EnableChange(Me, False)
            LDCFunc = Nothing

            For Each eachitem In barmgridbiregion.Items
                If Not eachitem.Name.ToString = "" Then
                    If eachitem.Name = constList Then
                        eachitem.Visible = False
                    Else
                        eachitem.Visible = True
                    End If
                End If
            Next

        Catch ex As Exception
            Call Common.ErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Actions are chosen by the item's ImageIndex, not its name: 0 add, 1 modify, 2 delete, 3
    ''' save, 4 list, 5 search, 6 print, 7 quit. Any other index does nothing.
    ''' </summary>
    Private Sub barmgridbiregion_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barmgridbiregion.ItemClick
        Try
            If e.Item.ImageIndex = 7 Then
                ' Setting SegFlg first lets the FormClosing triggered by Me.Close below go
                ' through; the menu entries are re-enabled on the shared frmMenu instance.
                SegFlg = True
                Dim MenuFrm As frmMenu
                MenuFrm = My.Forms.frmMenu
                MenuFrm.mnucompparameter.Enabled = True
                MenuFrm.mnCompany.Enabled = True
                MenuFrm.mnumandatory.Enabled = True
                MenuFrm.mnuResetDisplay.Enabled = True
                MenuFrm.mnuNorbenoRegion.Enabled = True
                MenuFrm = Nothing
                Me.Close()
            Else
                If e.Item.ImageIndex = 0 Then
                    Call mbtAdd()
                ElseIf e.Item.ImageIndex = 1 Then
                    Call mbtModify()
                ElseIf e.Item.ImageIndex = 2 Then
                    Call mbtDelete()
                ElseIf e.Item.ImageIndex = 3 Then
                    Call mbtSave()
                ElseIf e.Item.ImageIndex = 4 Then
                    Call mbtList()
                ElseIf e.Item.ImageIndex = 5 Then
                    Call mbtSearchEMPNO()
                ElseIf e.Item.ImageIndex = 6 Then
                    Call mbtprint()

                End If
            End If
        Catch ex As Exception
            Call Common.ErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The boxes follow the grid focus only in a non-idle mode, for example after mbtList moves
    ''' focus to a search hit; in browse mode RowClick fills them instead.
    ''' </summary>
    Private Sub grVwmaindata_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwmaindata.FocusedRowChanged
        Try
            If FormState.Trim = "" Then
                Exit Sub
            End If
            ' GetFocusedRowCellValue returns Object, and the value is converted to text on
            ' assignment.
            cTxtRegionCode.Text = grVwmaindata.GetFocusedRowCellValue("RegionCode")
            cTxtRegionName.Text = grVwmaindata.GetFocusedRowCellValue("RegionName")
            LastRegionCode = cTxtRegionCode.Text
        Catch ex As Exception
            Call Common.ErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared search dialog on the same region query. Because FormState becomes constList
    ''' first, moving the grid focus to the chosen row also fills the text boxes through
    ''' FocusedRowChanged.
    ''' </summary>
    Private Sub mbtList()
        Dim clsSrch As New frmCommonSearch
        Dim SearchRow() As String
        Dim FocPosition As Integer
        Dim SearchSQL As String = ""
        Try

            FormState = constList

            SearchSQL = constEN01 & gstrEntryDate & constStrF
            If gstrSecurityid = constU001 Then
                gTempData1 = CStr(Rnd())
                SearchSQL = SearchSQL & constEN02 & gTempData1
                Logger.WriteLog(LogCategory.Debug, constR52 & SearchSQL)
                SearchSQL = CommonCryptoEngine.EncryptSql(SearchSQL, constEnLock001) 'Call Encription Function
                Logger.WriteLog(LogCategory.Debug, constR5 & SearchSQL)
            End If
            With clsSrch
                .Text = "NORBENO Region Master"
                .StartPosition = FormStartPosition.CenterParent
                ' Two search fields, Code and Name, separated by the ¥ character.
                .SearchFiledsList = " Code¥ Name"
                .SearchSQL = SearchSQL
                Dim strSearchText As String = .ctxtSreachText.Text.ToUpper()
                clsSrch.ShowDialog()

                ' An empty ResultList ends the method with FormState still constList; the Finally
                ' block disposes the dialog even on this early exit.
                If .ResultList.Trim = "" Then
                    Exit Sub
                End If
                SearchRow = .ResultList.Split(constChrSeperator)
                FocPosition = .Position
            End With

            ' Focus moves only when the result contains constRowAffact, and the dialog's Position
            ' is used directly as the grid row handle.
            If InStr(clsSrch.ResultList, constRowAffact, CompareMethod.Text) > 0 Then
                grVwmaindata.FocusedRowHandle = FocPosition  'Position of the Selected Record i.e the Focused record
            End If

        Catch ex As Exception
            Call Common.ErrorHandler(ex, Me)
        Finally
            clsSrch.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Same dialog flow as mbtList, reached through the toolbar item with ImageIndex 5.
    ''' </summary>
    Private Sub mbtSearchEMPNO()
        Dim clsSrch As New frmCommonSearch
        Dim SearchRow() As String
        Dim FocPosition As Integer
        Dim SearchSQL As String = ""
        Dim strSearchText As String
        Dim result As DialogResult
        Try

            FormState = constList


            SearchSQL = constEN01 & gstrEntryDate & constStrF
            If gstrSecurityid = constU001 Then
                gTempData1 = CStr(Rnd())
                SearchSQL = SearchSQL & constEN02 & gTempData1
                Logger.WriteLog(LogCategory.Debug, constR52 & SearchSQL)

                SearchSQL = CommonCryptoEngine.EncryptSql(SearchSQL, constEnLock001) 'Call Encription Function
                Logger.WriteLog(LogCategory.Debug, constR5 & SearchSQL)
            End If


            With clsSrch

                .Text = "NORBENO Region Master"
                .StartPosition = FormStartPosition.CenterParent

                .SearchFiledsList = " Code¥ Name"

                .SearchSQL = SearchSQL
                strSearchText = .ctxtSreachText.Text.ToUpper()
                result = clsSrch.ShowDialog()

                If .ResultList.Trim = "" Then
                    Exit Sub
                End If

                SearchRow = .ResultList.Split(constChrSeperator)

                FocPosition = .Position

            End With


            If InStr(clsSrch.ResultList, constRowAffact, CompareMethod.Text) > 0 Then

                grVwmaindata.FocusedRowHandle = FocPosition  'Position of the Selected Record i.e the Focused record
            End If


        Catch ex As Exception
            Call Common.ErrorHandler(ex, Me)
        Finally
            clsSrch.Dispose()
        End Try
    End Sub



    ''' <summary>
    ''' Entry toolbar: only the list and cancel items stay visible until a save or mGoBack restores
    ''' the browse set.
    ''' </summary>
    Private Sub mbtAdd()
        Try
            For Each eachitem In barmgridbiregion.Items
                If Not eachitem.Name.ToString = "" Then
                    If eachitem.Name = constList Or eachitem.Name = constCancel Then
                        eachitem.Visible = True
                    Else
                        eachitem.Visible = False
                    End If
                End If
            Next
            FormState = constAdd
            LDCFunc = New LDcommonFunctions
            ' The controls are cleared before they are enabled, so a new record never starts with
            ' the previous row's values.
            LDCFunc.LD_ClearControls(Me)
            LDCFunc = Nothing

            LDCFunc = New LDcommonFunctions
            LDCFunc.LD_EnableChange(Me, True)
            LDCFunc = Nothing

            ' Focusing the code box means leaving it fires cTxtRegionCode_Validating, which checks
            ' the code against the database in add mode.
            cTxtRegionCode.Focus()

        Catch ex As Exception
            Call Common.ErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The steps run in this order: skip when idle, validate code then name, confirm for the
    ''' current mode, call the stored procedure, show its message, go back to idle, and on success
    ''' rebind the grid and refocus the saved code.
    ''' </summary>
    Private Sub mbtSave()
        Dim arrFldList As New ArrayList ' For Storing Field details 
        Dim DSql As String
        Dim Diatotal As Int32
        Dim ErrStr As String = ""
        Dim idRegionCode As String
        Dim ErrMsg As String = constStr
        Try

            If FormState = constStr Then
                Exit Sub
            End If
            ' In add or edit mode MandatoryCheck also queries the database, so a duplicate code in
            ' add mode or an unknown code in edit mode stops the save here.
            ErrMsg = MandatoryCheck(cTxtRegionCode, ErrMsg)
            If ErrMsg.Trim <> "" Then
                cTxtRegionCode.ErrorIconAlignment = System.Windows.Forms.ErrorIconAlignment.BottomRight
                cTxtRegionCode.ErrorText = ErrMsg.Trim
                cTxtRegionCode.Focus()
                Exit Sub
            End If
            ' Clears any error text left on the code box by an earlier failed check once the code
            ' passes.
            If cTxtRegionCode.ErrorText.Trim <> "" Then
                cTxtRegionCode.ErrorIconAlignment = System.Windows.Forms.ErrorIconAlignment.BottomRight
                cTxtRegionCode.ErrorText = ""
            End If
            ErrMsg = MandatoryCheck(cTxtRegionName, ErrMsg)
            If ErrMsg.Trim <> "" Then
                cTxtRegionName.ErrorIconAlignment = System.Windows.Forms.ErrorIconAlignment.BottomRight
                cTxtRegionName.ErrorText = ErrMsg.Trim
                cTxtRegionName.Focus()
                Exit Sub
            End If
            If Trim(cTxtRegionCode.Text) = "" Then
                XtraMessageBox.Show("Check Records")
                Me.cTxtRegionCode.Focus()
                Exit Sub
            End If

            idRegionCode = cTxtRegionCode.Text
            'Insert / Edit  the relevent data into the TABLE
            Select Case FormState

                Case constAdd
                    Diatotal = XtraMessageBox.Show(Me, "Do you want to Save The Changes ?", constMsg, MessageBoxButtons.OKCancel)
                Case constEdit
                    Diatotal = XtraMessageBox.Show(Me, "Do you Want to Modify The Changes ?", constMsg, MessageBoxButtons.OKCancel)
                Case constDelete
                    Diatotal = XtraMessageBox.Show(Me, "Do you Want to Delete this Record?", constMsg, MessageBoxButtons.OKCancel)
            End Select

            ' DialogResult.OK has the value 1, so Cancel (2) or no prompt at all skips the save,
            ' including the toolbar reset.
            If Diatotal = 1 Then
                WaitForm.Instance("Saving...", Me) = True
                arrFldList = New ArrayList
                ' Parameters for the stored procedure: the transaction code, the mode appended to
                ' constTrnValue, then the region code and name, each prefixed by its constant.
                With arrFldList
                    .Add(constTrnCode)
                    .Add(constTrnValue & FormState)
                    .Add(constEnL001 & cTxtRegionCode.Text)
                    .Add(constEnL002 & cTxtRegionName.Text)

                End With
                WaitForm.Instance("Please Wait...", Nothing) = False
                ErrStr = ClsADODB.ExecSupStoredprocWithMsgResultTrans(constREGION_MST, arrFldList, gstrConnection, gstrDBLogic, gstrTempCompCode(0), 1)
                ' The first two characters of the result are a status and are not shown. A
                ' 14-character result shows characters 3 through 14. A result shorter than two
                ' characters gives Mid a negative length, which throws and is reported by the
                ' Catch.
                XtraMessageBox.Show(Mid(ErrStr.Trim, 3, Len(ErrStr.Trim) - 2))
                ' The mode is reset whether or not the save succeeded; on failure the controls
                ' keep their enabled state, but the toolbar below still goes back to the browse
                ' set.
                FormState = constStr
                ' Only a result whose first two characters, upper-cased, equal constErrF01 counts
                ' as success and triggers the reload.
                If UCase(Mid(ErrStr, 1, 2)) = constErrF01 Then
                    'After Successfull Saving Record Should Be updated in The GRID
                    LastRegionCode = Me.cTxtRegionCode.Text

                    DSql = constEN01 & gstrEntryDate & constStrF
                    If gstrSecurityid = constU001 Then
                        gTempData1 = CStr(Rnd())
                        DSql = DSql & constEN02 & gTempData1
                        Logger.WriteLog(LogCategory.Debug, constR52 & DSql)
                        DSql = CommonCryptoEngine.EncryptSql(DSql, constEnLock001) 'Call Encription Fun
                        Logger.WriteLog(LogCategory.Debug, constR5 & DSql)
                    End If

                    DtDisp = New DataTable
                    DtDisp = ClsADODB.FillWithDataAdapter(DSql, gstrConnection, gstrDBLogic, gstrTempCompCode(0), ErrStr, gstrSecurityid)

                    grConMaindata.DataSource = DtDisp.DefaultView
                    DtDisp = Nothing

                    ' Locate returns a row handle, or a negative value when the code is missing.
                    ' MoveBy shifts focus by a number of rows, so the found handle is used as an
                    ' offset; MoveBy(0) leaves focus where rebinding put it.
                    If grVwmaindata.LocateByDisplayText(0, grVwmaindata.Columns(0), idRegionCode) >= 0 Then
                        grVwmaindata.MoveBy(grVwmaindata.LocateByValue(0, grVwmaindata.Columns(0), idRegionCode))
                    Else
                        grVwmaindata.MoveBy(0)
                    End If

                    LDCFunc = New LDcommonFunctions
                    LDCFunc.LD_EnableChange(Me, False)
                    LDCFunc = Nothing
                End If

                ' Runs after every confirmed save, whether it succeeded or failed.
                For Each eachitem In barmgridbiregion.Items
                    If Not eachitem.Name.ToString = "" Then
                        If eachitem.Name = constList Then
                            eachitem.Visible = False
                        Else
                            eachitem.Visible = True
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            Call Common.ErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Edit mode reloads the last selected code and disables its box, so only the name can change
    ''' and the key sent to the stored procedure stays the one chosen in the grid.
    ''' </summary>
    Private Sub mbtModify()
        Try
            For Each eachitem In barmgridbiregion.Items
                If Not eachitem.Name.ToString = "" Then
                    If eachitem.Name = constList Or eachitem.Name = constCancel Then
                        eachitem.Visible = True
                    Else
                        eachitem.Visible = False
                    End If
                End If
            Next

            FormState = constEdit
            LDCFunc = New LDcommonFunctions
            LDCFunc.LD_EnableChange(Me, True)
            LDCFunc = Nothing
            cTxtRegionCode.Text = LastRegionCode
            cTxtRegionCode.Enabled = False

        Catch ex As Exception
            Call Common.ErrorHandler(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Delete only changes the mode and keeps the controls locked; the row shown in the boxes is
    ''' removed when the user saves and confirms the delete prompt.
    ''' </summary>
    Private Sub mbtDelete()
        Try
            For Each eachitem In barmgridbiregion.Items
                If Not eachitem.Name.ToString = "" Then
                    If eachitem.Name = constList Or eachitem.Name = constCancel Then
                        eachitem.Visible = True
                    Else
                        eachitem.Visible = False
                    End If
                End If
            Next

            FormState = constDelete
            LDCFunc = New LDcommonFunctions
            LDCFunc.LD_EnableChange(Me, False)
            LDCFunc = Nothing
        Catch ex As Exception
            Call Common.ErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the shared report with the region query and with company header text from the
    ''' gTempData2 to gTempData8 globals, binds the two detail cells to RegionCode and RegionName,
    ''' and opens a preview.
    ''' </summary>
    Private Sub mbtPreview()
        Dim SearchSQL As String = ""
        Dim Building As String = ""
        Dim ErrStr As String = ""
        Dim ds As New DataSet        'DataBase Access to the Print files

        Try
            SearchSQL = constEN01 & gstrEntryDate & constStrF

            If gstrSecurityid = constU001 Then
                gTempData1 = CStr(Rnd())
                SearchSQL = SearchSQL & constEN02 & gTempData1
                Logger.WriteLog(LogCategory.Debug, constR52 & SearchSQL)

                SearchSQL = CommonCryptoEngine.EncryptSql(SearchSQL, constEnLock001) 'Call Encription Function
                Logger.WriteLog(LogCategory.Debug, constR5 & SearchSQL)
            End If

            DtDisp = New DataTable

            DtDisp = ClsADODB.FillWithDataAdapter(SearchSQL, gstrConnection, gstrDBLogic, gstrTempCompCode(0), ErrStr, gstrSecurityid)

            'Company Detail At Header
            With ObjReportIDBIREGIONMAST
                .logoReportHeader.ImageUrl = "LDLogo10.png"
                .logoPageHeader.ImageUrl = "LDLogo10.png"
                .ctxtReportCompanyName.Text = gTempData2
                .ctxtPageCompanyName.Text = gTempData2
                ' The address lines are joined with constStr between the parts.
                .ctxtAddress123.Text = gTempData3.Trim & constStr & gTempData4.Trim & constStr & gTempData5.Trim
                .ctxtCityPinCode.Text = gTempData6.Trim & constStr & gTempData7.Trim
                .ctxtState.Text = gTempData8.Trim
                .DataSource = DtDisp 'Here DtDisp Is my Main Datasource 
                .XrTableCell1.DataBindings.Add("Text", DtDisp, "RegionCode")
                .XrTableCell2.DataBindings.Add("Text", DtDisp, "RegionName")
            End With

            DtDisp = Nothing

            ObjReportIDBIREGIONMAST.ShowPreview()

        Catch ex As Exception
            Call Common.ErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike FocusedRowChanged, a click copies the row in any mode, and it records the code that
    ''' mbtModify will reuse.
    ''' </summary>
    Private Sub grVwmaindata_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwmaindata.RowClick
        Try


            cTxtRegionCode.Text = grVwmaindata.GetFocusedRowCellValue("RegionCode")
            cTxtRegionName.Text = grVwmaindata.GetFocusedRowCellValue("RegionName")
            LastRegionCode = cTxtRegionCode.Text


        Catch ex As Exception
            Call Common.ErrorHandler(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Shared by both text boxes; sender.Name picks the help topic for the box that had focus.
    ''' </summary>
    Private Sub cTxtRegionCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cTxtRegionCode.KeyDown, cTxtRegionName.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then     'Help... on F1
                Select Case sender.Name
                    Case "cTxtRegionCode"
                        Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\" & "MyHelp.chm", HelpNavigator.TopicId, ColRegionCode)
                    Case "cTxtRegionName"
                        Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\" & "MyHelp.chm", HelpNavigator.TopicId, ColRegionName)
                End Select
            End If
        Catch ex As Exception
            Call Common.ErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run only outside the idle state; setting e.Cancel to True keeps focus in the box
    ''' until the code passes MandatoryCheck.
    ''' </summary>
    Private Sub cTxtRegionCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtRegionCode.Validating
        Dim ErrStr As String = ""

        If FormState.Trim = "" Then
        Else
            ErrStr = MandatoryCheck(cTxtRegionCode, ErrStr)
            If ErrStr.Trim = "" Then
                e.Cancel = False
            Else
                cTxtRegionCode.ErrorIconAlignment = System.Windows.Forms.ErrorIconAlignment.BottomRight
                cTxtRegionCode.ErrorText = ErrStr.Trim
                e.Cancel = True
                cTxtRegionCode.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns an error message or an empty string; Ret is only overwritten and returned. The
    ''' control is used late-bound through its name and text, and only cTxtRegionCode and
    ''' cTxtRegionName are checked.
    ''' </summary>
    Private Function MandatoryCheck(ByVal Ctrl As Object, ByVal Ret As String) As Object
        Dim DtTemp1 As New DataTable
        Dim DSQL As String

        Dim Msg As String = ""
        If DirectCast(Ctrl, Object).name = "cTxtRegionCode" Then
            If DirectCast(Ctrl, Object).text.Trim = "" Then
                Ret = constRegionCodeNotvalid
                Return Ret
            End If
            If FormState = constAdd Or FormState = constEdit Then
                ' The typed code is added to the lookup query with single quotes doubled, so
                ' O'NEIL is sent as O''NEIL, followed by constqt.
                DSQL = constEN01 & gstrEntryDate & constStrF & cTxtRegionCode.Text.Replace("'", "''") & constqt
                If gstrSecurityid = constU001 Then
                    gTempData1 = CStr(Rnd())
                    DSQL = DSQL & constEN02 & gTempData1
                    Logger.WriteLog(LogCategory.Debug, constR52 & DSQL)
                    DSQL = CommonCryptoEngine.EncryptSql(DSQL, constEnLock001) 'Call Encription Function
                    Logger.WriteLog(LogCategory.Debug, constR5 & DSQL)
                End If

                DtTemp1 = ClsADODB.FillWithDataAdapter(DSQL, gstrConnection, gstrDBLogic, gstrTempCompCode(0), Msg, gstrSecurityid)

                ' In add mode exactly one matching row means the code already exists; in edit mode
                ' zero rows means it does not exist. Other counts pass.
                If DtTemp1.Rows.Count = 1 And FormState = constAdd Then

                    Ret = constRegionCodeExists
                    Return Ret
                ElseIf DtTemp1.Rows.Count = 0 And FormState = constEdit Then

                    Ret = constRegionCodeNotExists
                    Return Ret
                End If
            End If
        End If
        ' The name is only checked for being blank; it is never looked up.
        If DirectCast(Ctrl, Object).name = "cTxtRegionName" Then
            If DirectCast(Ctrl, Object).text.Trim = "" Then
                Ret = constRegionNameNotvalid
                Return Ret
            End If
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Same pattern as the code box's Validating handler, with only the blank-name check.
    ''' </summary>
    Private Sub cTxtRegionName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtRegionName.Validating
        Dim ErrStr As String = ""

        If FormState.Trim = "" Then
            Exit Sub
        Else
            ErrStr = MandatoryCheck(cTxtRegionName, ErrStr)
            If ErrStr.Trim = "" Then
                e.Cancel = False
            Else
                cTxtRegionName.ErrorIconAlignment = System.Windows.Forms.ErrorIconAlignment.BottomRight
                cTxtRegionName.ErrorText = ErrStr.Trim
                e.Cancel = True
                cTxtRegionName.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the region list through GetDataTable and sends it to clsReport.PrintDataTable; a null
    ''' or empty table prints nothing and shows no message.
    ''' </summary>
    Private Sub mbtprint()
        Try
            Dim dtDispPrint As DataTable
            Dim SearchSQL As String = ""
            Dim ErrStr As String = ""
            SearchSQL = "" 'define the Search Sql in case of printing, insead of the Same ID 
            SearchSQL = constEN01 & gstrEntryDate & constStrF

            If gstrSecurityid = constU001 Then
                gTempData1 = CStr(Rnd())
                SearchSQL = SearchSQL & constEN02 & gTempData1
                Logger.WriteLog(LogCategory.Debug, constR52 & SearchSQL)

                SearchSQL = CommonCryptoEngine.EncryptSql(SearchSQL, constEnLock001) 'Call Encription Function
                Logger.WriteLog(LogCategory.Debug, constR5 & SearchSQL)
            End If

            dtDispPrint = GetDataTable(SearchSQL, gstrSecurityid)
            'Records are not Found..
            If Not dtDispPrint Is Nothing Then
                If dtDispPrint.Rows.Count > 0 Then
                    Call clsReport.PrintDataTable(dtDispPrint, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If


        Catch ex As Exception
            Call Common.ErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When the form is maximized, the menu form's logo, logo panel and motto label are sent to the
    ''' back.
    ''' </summary>
    Private Sub frmNORBENORegionMast_SizeChanged(sender As System.Object, e As System.EventArgs) Handles MyBase.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            Dim frm As frmMenu
            frm = My.Forms.frmMenu
            frm.PicApexLogo.SendToBack()
            frm.PnlCntrApexlogo.SendToBack()
            frm.lblapexMoto.SendToBack()
            frm = Nothing
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            Dim frm As frmMenu
            frm = My.Forms.frmMenu
            frm = Nothing
        End If
    End Sub

End Class
