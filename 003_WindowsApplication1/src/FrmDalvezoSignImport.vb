' Lists client accounts from the database for a date range and lets the user tick rows. For each
' ticked row it fetches a TIFF signature from an FTP server, stores it through a database
' procedure, and shows the image and a status icon in the grid. OnRefresh loads the rows and seeds
' imgCache with signatures already stored; OnImport validates the settings, clears the status
' columns and starts a background task over the ticked rows. imgCache, keyed by data-source row
' index, is shared by that task, AddAndRaiseEvent and the unbound-column handler. Cache entries
' with status 2 mark rows in progress, which ImportInProgress uses to block edits, a second import
' and closing.
Option Compare Text
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Drawing.Imaging
Imports System.Configuration
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common
Public Class FrmDalvezoSignImport

#Region " Constructor "

    Public Sub New()

        InitializeComponent()

        OnInitialise()

        ' The import task hands its grid, table and cache steps to the UI thread, but its error
        ' messages (CatchOperations in FtpFileExistSize) still read this form from a thread-pool
        ' thread. These two settings stop WinForms and the DevExpress data controller from raising
        ' cross-thread errors for such calls.
        Control.CheckForIllegalCrossThreadCalls = False
        DevExpress.Data.CurrencyDataController.DisableThreadingProblemsDetection = True

    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' Takes a grid row handle, not a data-source index; OnImport passes the handle it got from
    ''' GetRowHandle. Calling ToString on a cell that holds Nothing throws, and the trim drops
    ''' padding from the code before it becomes part of the FTP file name.
    ''' </summary>
    Private ReadOnly Property ClientCode(ByVal rowIndex As Integer) As String
        Get
            Return grvwSignImport.GetRowCellValue(rowIndex, colClientCode).ToString().Trim()
        End Get
    End Property

    ''' <summary>
    ''' CStr turns the Common Client No cell into text for GetImageName; a DBNull cell makes CStr
    ''' throw instead of returning an empty string.
    ''' </summary>
    Private ReadOnly Property CommonClientNumber(ByVal rowIndex As Integer) As String
        Get
            Return CStr(grvwSignImport.GetRowCellValue(rowIndex, colCommonClientNo))
        End Get
    End Property

    ''' <summary>
    ''' Counts rows of the bound DataTable, not just the visible grid rows, whose Select cell equals
    ''' the string "1". Object.Equals checks type as well as value, so only string "1" counts. For
    ''' example, 5 rows with two ticked give 2. With no data source or no grid rows it returns 0.
    ''' </summary>
    Private Function SelectedClientCount() As Integer

        Dim lnCount As Integer = 0

        If Not grConSignImport.DataSource Is Nothing And grvwSignImport.RowCount > 0 Then
            lnCount = (From row As DataRow In TryCast(grConSignImport.DataSource, DataTable).Rows
                       Where row("Select").Equals("1")
                       Select row).Count()
        End If

        Return lnCount

    End Function

#End Region

#Region " Events "

#Region " Grid Validators Events "

    Private Sub FrmDalvezoSignImport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If ((e.KeyCode = Keys.Escape) And (but_Refresh.Enabled = False)) Then

            Dim ReturnResult As DialogResult
            ReturnResult = ZensatroShowMessage("Clear Form Details ? ", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me)
            If ReturnResult = Windows.Forms.DialogResult.No Then

                Exit Sub

            End If

            OnDalvezoSign_Load()

        ElseIf (e.Control) Then

            Select Case e.KeyCode
                Case Keys.E

                    Me.Close()

                Case Keys.R

                    OnRefresh()

                Case Keys.I

                    OnImport()

            End Select

        End If

    End Sub

    Private Sub barbut_Refresh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbut_Refresh.ItemClick
        OnRefresh()
    End Sub

    Private Sub FrmDalvezoSignImport_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub

    ''' <summary>
    ''' ImportInProgress returns False, after showing its own message, while any row is still at
    ''' status 2, so closing is refused during an import. Otherwise the user confirms, and a Yes
    ''' re-enables the menu entry that opens this form.
    ''' </summary>
    Private Sub FrmDalvezoSignImport_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If ImportInProgress() = False Then
            e.Cancel = True
            Exit Sub
        End If
        If DevExpress.XtraEditors.XtraMessageBox.Show(" Do You Want To Exit ?   ", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            frmMenu.mnuImpDalvezoSign.Enabled = True
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The check runs here first so the busy message appears once and Close is never called during
    ''' an import; FormClosing still asks for confirmation afterwards.
    ''' </summary>
    Private Sub barbut_Exit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbut_Exit.ItemClick

        If ImportInProgress() = False Then
            Exit Sub
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the Select, Sign and Info columns may open an editor; every other cell stays read-only.
    ''' </summary>
    Private Sub grvwSignImport_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grvwSignImport.ShowingEditor

        If grvwSignImport.FocusedColumn.FieldName = "Select" OrElse grvwSignImport.FocusedColumn.FieldName = "Sign" OrElse grvwSignImport.FocusedColumn.FieldName = "Info" Then

        Else

            e.Cancel = True

        End If


    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but_Refresh.Click

        OnRefresh()

    End Sub

    ''' <summary>
    ''' Cancelling keeps the selection panel, with its dates and buttons, from being closed by the
    ''' user.
    ''' </summary>
    Private Sub dckPnlSelection_ClosingPanel(sender As Object, e As DevExpress.XtraBars.Docking.DockPanelCancelEventArgs) Handles dckPnlSelection.ClosingPanel
        e.Cancel = True
    End Sub

    Private Sub grvwSignImport_CustomUnboundColumnData(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) Handles grvwSignImport.CustomUnboundColumnData
        OnCustomUnboundColumnData(e)
    End Sub

#End Region

#Region " Form Loading Events "

    Private Sub FrmDalvezoSignImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        OnDalvezoSign_Load()

    End Sub

#End Region

#Region " Controls Validation Events "

    ''' <summary>
    ''' Ticks or unticks every row at once. Adding a column with a DefaultValue to a table that
    ''' already has rows fills each existing row with that default. Removing and re-adding Select
    ''' with "1" or "0" therefore sets all rows and discards individual ticks. Rebinding makes the
    ''' grid pick up the new column.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAll.CheckedChanged

        Dim dt As DataTable = Nothing
        Dim dc As DataColumn = Nothing
        Dim checkValue = Nothing

        dt = TryCast(grConSignImport.DataSource, DataTable)

        If dt Is Nothing Then
            Exit Sub
        End If

        If dt.Rows.Count = 0 Then
            Exit Sub
        End If

        checkValue = IIf(chkSelectAll.Checked = True, "1", "0")

        dc = New DataColumn("Select", GetType(System.String))
        dc.DefaultValue = checkValue

        dt.Columns.Remove("Select")
        dt.Columns.Add(dc)
        grConSignImport.DataSource = dt

        SetSelectedCount()

        dt.Dispose()

    End Sub

    ''' <summary>
    ''' Refuses a change to the select-all box while any row is still being imported.
    ''' </summary>
    Private Sub chkSelectAll_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles chkSelectAll.EditValueChanging

        If ImportInProgress() = False Then
            e.Cancel = True
        End If

    End Sub

    Private Sub But_Import_Click(sender As Object, e As EventArgs) Handles but_Import.Click

        ' Do The Import........ 
        OnImport()
    End Sub

#End Region

#Region " Repository Events "


    ''' <summary>
    ''' Emptying the picture editor's context menu keeps the user from cutting, pasting or loading
    ''' an image into a Sign cell.
    ''' </summary>
    Private Sub repPicSign_BeforeShowMenu(sender As Object, e As DevExpress.XtraEditors.Controls.BeforeShowMenuEventArgs) Handles repPicSign.BeforeShowMenu
        CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Clear()
    End Sub

    ''' <summary>
    ''' PostEditor and UpdateCurrentRow push the tick into the DataTable at once, so
    ''' SetSelectedCount sees it. The two grid handlers are detached while the edit is committed so
    ''' the commit doesn't run them, then reattached.
    ''' </summary>
    Private Sub repChkSelect_CheckedChanged(sender As Object, e As EventArgs) Handles repChkSelect.CheckedChanged

        RemoveHandler grvwSignImport.CellValueChanged, AddressOf grvwSignImport_CellValueChanged
        RemoveHandler grvwSignImport.CustomUnboundColumnData, AddressOf grvwSignImport_CustomUnboundColumnData

        Me.grvwSignImport.PostEditor()
        Me.grvwSignImport.UpdateCurrentRow()

        AddHandler grvwSignImport.CellValueChanged, AddressOf grvwSignImport_CellValueChanged
        AddHandler grvwSignImport.CustomUnboundColumnData, AddressOf grvwSignImport_CustomUnboundColumnData

        SetSelectedCount()
    End Sub

    ''' <summary>
    ''' Same guard as for the select-all box: a row's tick can't change while any row has status 2.
    ''' </summary>
    Private Sub repChkSelect_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles repChkSelect.EditValueChanging

        If ImportInProgress() = False Then

            e.Cancel = True

            Exit Sub

        End If

    End Sub

#End Region

#Region " Grid View Events "

    ''' <summary>
    ''' Mirrors the StatusFlag cell into imgCache. When OnImport writes "2" here, AddAndRaiseEvent
    ''' creates or updates the row's cache entry with status 2 and the row's common client number;
    ''' later task steps read that entry. A "0" after a failure sets status 0 and, because Nothing
    ''' and "" are passed, also clears the stored image and path.
    ''' </summary>
    Private Sub grvwSignImport_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwSignImport.CellValueChanged

        If Not e.Column.Equals(colFlag) Then
            Exit Sub
        End If

        If e.Value = "1" Or e.Value = "0" Or e.Value = "2" Then

            AddAndRaiseEvent(grvwSignImport.GetDataSourceRowIndex(e.RowHandle), Nothing, e.Value, colStatus, grvwSignImport.GetRowCellValue(e.RowHandle, colCommonClientNo), "")

        End If

    End Sub

#End Region

#End Region

#Region " Private/Protected Functions "

#Region " Function Declaration "

    ''' <summary>
    ''' Cache status values: 0 and 1 are used as ImageList1 indexes for the status icon, and 2 shows
    ''' the loading image. OnRefresh also stores -1 for signatures already in the database, which
    ''' shows no icon.
    ''' </summary>
    Private Enum Status
        Failed = 0
        Success = 1
        Loading = 2
    End Enum

    ''' <summary>
    ''' Url1 and LocalSignPath come from the application config, and the Sign* fields come from the
    ''' parameter table. All are filled by ValidateOnImport before the import task reads them.
    ''' </summary>
    Dim Url1 As String = String.Empty
    Dim LocalSignPath As String = String.Empty
    Dim SignHostname As String = String.Empty
    Dim SignLoginUser As String = String.Empty
    Dim SignPassword As String = String.Empty
    Dim SignPortNo As String = String.Empty
    Dim ExtraPath As String = Nothing
    ''' <summary>
    ''' Maps a data-source row index (the grid's ListSourceRowIndex) to a SignStruct. It is Nothing
    ''' until a load or an import creates it.
    ''' </summary>
    Dim imgCache As Hashtable = Nothing
    ''' <summary>
    ''' While False, OnCustomUnboundColumnData returns at once, so the Sign and Status columns stay
    ''' empty.
    ''' </summary>
    Dim lbFlag As Boolean = False
    Private ReadOnly LockObject As New Object

#End Region

#Region " Selected Count Function "

    ''' <summary>
    ''' Unselected is the table's row count minus SelectedClientCount. For example, 10 rows with 3
    ''' ticked read "Selected : 3 , UnSelected : 7".
    ''' </summary>
    Private Sub SetSelectedCount()

        Dim lnTotalCount As Integer = TryCast(grConSignImport.DataSource, DataTable).Rows.Count
        Dim lnSelectedCount As Integer = SelectedClientCount()
        Dim lnUnSelectedCount As Integer = lnTotalCount - lnSelectedCount

        lblSelectedCount.Text = String.Format("Selected : {0} , UnSelected : {1} ", lnSelectedCount, lnUnSelectedCount)

    End Sub

#End Region

#Region " Initialise Function "

    Private Sub OnInitialise()

    End Sub

#End Region

#Region " Query To Get Holder Data "

    ''' <summary>
    ''' Builds a query for the holder numbers of one client code, matching a merged account by its
    ''' merge code. Single quotes in the code are doubled so the value stays inside its SQL literal,
    ''' and Nothing becomes an empty string. A holder of 1 comes back as "01".
    ''' </summary>
    Private Function GetHolderData(ByVal pcClientCode As String)

        Return "select kra.ncommonclientnumber, " & _
               "       decode(clmast.caccountmerged,'Y',clmast.cmergeclientcode,clmast.cclientcode) as cclientcode, " & _
               "       lpad(kra.nholder, 2, '0') as ""Holder"" " & _
               "  from tblccmkracldetails kra " & _
               " inner join tblclmast clmast on kra.ncommonclientnumber = " & _
               "                                clmast.ncommonclientnumber " & _
               " where decode(clmast.caccountmerged,'Y',clmast.cmergeclientcode,clmast.cclientcode) = '" & If(pcClientCode, String.Empty).Replace("'", "''") & "' "

    End Function

#End Region

#Region " Import Signatures , it calls the method ds dowanload signatures "

    ''' <summary>
    ''' ValidateOnImport runs first because it also loads the FTP settings the task reads.
    ''' ImportInProgress then refuses a second import while one is running. The new, empty imgCache
    ''' drops the signatures shown after the last refresh, and ClearGrid blanks the stored image,
    ''' status and message columns of every row.
    ''' </summary>
    Private Sub OnImport()

        If ValidateOnImport() = False Then

            Exit Sub

        End If

        If ImportInProgress() = False Then
            Exit Sub
        End If

        imgCache = New System.Collections.Hashtable

        ClearGrid()

        lbFlag = True

        ' Captured by every lambda in the task. Each Invoke runs synchronously, so each reads the
        ' handle set for the current iteration.
        Dim pcCurrentRowIndex As Integer = -1

        ' The task runs on a thread-pool thread and handles the selected rows one after another.
        ' Each step that reads or sets the grid, its DataTable or imgCache runs on the UI thread
        ' through Invoke; only the FTP and procedure calls stay on the task's thread. OnImport
        ' returns at once, so the busy state is tracked only through the status 2 entries in
        ' imgCache.
        Task.Factory.StartNew(Sub()

                                  ' query is deferred, so it is re-evaluated on every Count and
                                  ' every query(i). Both happen inside Invoke, so the table is
                                  ' read on the UI thread, and ticks can't change while a row sits
                                  ' at status 2.
                                  Dim dt = TryCast(grConSignImport.DataSource, DataTable)

                                  Dim query = From row As DataRow In dt.Rows
                                              Where row("Select") = "1"
                                              Select row

                                  ' The loop bound is read once, when the loop starts.
                                  For i As Integer = 0 To CInt(Me.Invoke(New Func(Of Object)(Function() query.Count))) - 1

                                      ' First finds the i-th ticked DataRow's index in the table,
                                      ' which is the imgCache key, then the grid row handle used
                                      ' for cell writes. The two can differ when the grid is
                                      ' grouped or sorted.
                                      Dim pnListIndex As Integer = CInt(Me.Invoke(New Func(Of Object)(Function() dt.Rows.IndexOf(query(i)))))
                                      pcCurrentRowIndex = CInt(Me.Invoke(New Func(Of Object)(Function() grvwSignImport.GetRowHandle(pnListIndex))))

                                      ' Writing "2" to colFlag runs
                                      ' grvwSignImport_CellValueChanged, which creates the row's
                                      ' status 2 cache entry. That entry is what ImportInProgress
                                      ' sees and what the later TryCast(imgCache(pnListIndex))
                                      ' steps read.
                                      Me.Invoke(New Action(Sub() grvwSignImport.SetRowCellValue(pcCurrentRowIndex, colFlag, "2")))
                                      Me.Invoke(New Action(Sub() grvwSignImport.SetRowCellValue(pcCurrentRowIndex, colInfo, "Processing...")))

                                      Try

                                          ' Holder arrives as the two-digit text from the client
                                          ' list query, for example "01".
                                          Dim pnHolder As Object = Me.Invoke(New Func(Of Object)(Function() grvwSignImport.GetRowCellValue(pcCurrentRowIndex, "Holder")))

                                          ' Validate If Remote URL Exists

                                          Dim lcFileName As String = CStr(Me.Invoke(New Func(Of Object)(Function() String.Format("{0}_{1}", Me.ClientCode(pcCurrentRowIndex), pnHolder))))

                                          ' SignHostname had its leading and trailing slashes
                                          ' trimmed in ValidateOnImport, so exactly one slash
                                          ' joins it to the name. Client code ABC with holder 01
                                          ' gives SignHostname followed by "/ABC_01.TIFF".
                                          Dim lcFtpFileUri = String.Format("{0}/{1}.TIFF", SignHostname, lcFileName)
                                          Logger.WriteLog(LogCategory.Log, "lcFtpFileUri : - " & lcFtpFileUri)
                                          ' The SIZE request serves only as an existence check;
                                          ' the returned size is not used. On failure, Item3
                                          ' carries the message shown in the Info cell.
                                          Dim resRemoteSize As Tuple(Of Boolean, Integer, String) = FtpFileExistSize(lcFtpFileUri)

                                          ' The downloaded copy goes to gcLocalOutPutFolder under
                                          ' the same name and is deleted once the procedure has
                                          ' been called.
                                          Dim lcOutpath = String.Format("{0}\{1}.TIFF", gcLocalOutPutFolder, lcFileName)

                                          If resRemoteSize.Item1 Then

                                              ' Download The File From URL To Local

                                              If Ftp_Download(lcOutpath, SignHostname, SignLoginUser, SignPassword, SignPortNo, ExtraPath, False) = True Then

                                                  ' The download succeeded; the image is re-encoded
                                                  ' for display and then passed to the database.
                                                  Logger.WriteLog(LogCategory.Log, "In Ftp Download ")

                                                  ' Read through a stream: Image.FromFile hands the path to GDI+ as it is, and under
                                                  ' Mono GDI+ does not take this backslash path ("Not enough memory").
                                                  Dim img As Image = Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(lcOutpath)))
                                                  ' Re-saving as TIFF bytes puts the image into the
                                                  ' cache entry that feeds the Sign column.
                                                  Using ms As New IO.MemoryStream()
                                                      img.Save(ms, ImageFormat.Tiff)
                                                      Dim b() As Byte = ms.ToArray

                                                      Me.Invoke(New Action(Sub() TryCast(imgCache(pnListIndex), SignStruct).Sign = b))

                                                  End Using

                                                  ' Both the image and the bytes copied from it are
                                                  ' done with here; only the byte array stays in the
                                                  ' cache.
                                                  img.Dispose()

                                                  'Call The Procedure To Upload The File To DB

                                                  Dim result As String = String.Empty

                                                  Logger.WriteLog(LogCategory.Log, "Got Image ")

                                                  ' The path is kept with the entry so
                                                  ' AddAndRaiseEvent can pass it back unchanged when
                                                  ' it sets the success status.
                                                  Me.Invoke(New Action(Sub() TryCast(imgCache(pnListIndex), SignStruct).SignPath = lcOutpath))

                                                  ' The procedure receives the local file path, not
                                                  ' the bytes. The common client number comes from the
                                                  ' cache entry that the status 2 write filled from
                                                  ' the Common Client No cell.
                                                  If CallProcedure(result, CLng(Me.Invoke(New Func(Of Object)(Function() TryCast(imgCache(pnListIndex), SignStruct).CommonClientNumber))), lcOutpath, pnHolder) = True Then

                                                      Logger.WriteLog(LogCategory.Log, "Procedure Called ")

                                                      Using mstream As New IO.MemoryStream(CType(Me.Invoke(New Func(Of Object)(Function() TryCast(imgCache(pnListIndex), SignStruct).Sign)), Byte()))
                                                          ' Status 1 replaces 2, so the row stops counting as
                                                          ' in progress, shows the success icon and keeps its
                                                          ' image; RefreshRow inside AddAndRaiseEvent redraws
                                                          ' it.
                                                          Me.Invoke(New Action(Sub() AddAndRaiseEvent(pnListIndex, TryCast(imgCache(pnListIndex), SignStruct).Sign, Status.Success, colSign, TryCast(imgCache(pnListIndex), SignStruct).CommonClientNumber, TryCast(imgCache(pnListIndex), SignStruct).SignPath)))
                                                      End Using

                                                      Me.Invoke(New Action(Sub() grvwSignImport.SetRowCellValue(pcCurrentRowIndex, colInfo, "Success.")))

                                                  Else

                                                      ' Writing "0" goes through CellValueChanged, which
                                                      ' sets status 0 and clears the entry's image. The
                                                      ' procedure's returned text follows "Failed." in the
                                                      ' Info cell.
                                                      Me.Invoke(New Action(Sub() grvwSignImport.SetRowCellValue(pcCurrentRowIndex, colFlag, "0")))
                                                      Me.Invoke(New Action(Sub() grvwSignImport.SetRowCellValue(pcCurrentRowIndex, colInfo, "Failed." & result)))

                                                  End If

                                                  ' The local copy is removed on this path whether the
                                                  ' procedure reported success or not.
                                                  If IO.File.Exists(lcOutpath) Then
                                                      System.IO.File.Delete(lcOutpath)
                                                  End If

                                              Else

                                                  ' Not Uploaded , Set The Status To Failed .....

                                                  Me.Invoke(New Action(Sub() grvwSignImport.SetRowCellValue(pcCurrentRowIndex, colFlag, "0")))

                                                  ' FTP download returned False, so the row fails with
                                                  ' a fixed message and no file is processed.
                                                  Dim pcErrMsg As String = "Unable to download signature file."
                                                  Me.Invoke(New Action(Sub() grvwSignImport.SetRowCellValue(pcCurrentRowIndex, colInfo, String.Format("Failed. {0}", pcErrMsg))))

                                              End If

                                          Else '  remote file not there 

                                              ' Not Uploaded , Set The Status To Failed .....

                                              Me.Invoke(New Action(Sub() grvwSignImport.SetRowCellValue(pcCurrentRowIndex, colFlag, "0")))

                                              ' For a server "file unavailable" reply this reads
                                              ' "Signature file not available."; otherwise it is
                                              ' the exception text.
                                              Dim pcErrMsg As String = resRemoteSize.Item3
                                              Me.Invoke(New Action(Sub() grvwSignImport.SetRowCellValue(pcCurrentRowIndex, colInfo, String.Format("Failed. {0}", pcErrMsg))))

                                          End If

                                      Catch ex As Exception

                                          ' An exception fails only the current row; the loop goes
                                          ' on with the next ticked row.
                                          Logger.WriteLog(LogCategory.Log, "Exception =" & ex.Message)

                                          ' CatchOperations receives the form, so it runs on the
                                          ' UI thread through Invoke.
                                          Me.Invoke(New Action(Sub() CatchOperations(ex, Me)))

                                          Me.Invoke(New Action(Sub() grvwSignImport.SetRowCellValue(pcCurrentRowIndex, colInfo, "Failed. " & ex.Message)))

                                          ' The flag is written last, so the row leaves status 2
                                          ' only after its Info message is set.
                                          Me.Invoke(New Action(Sub() grvwSignImport.SetRowCellValue(pcCurrentRowIndex, colFlag, "0")))

                                      End Try

                                  Next

                              End Sub)

        ' Process All Rows One By One At Task Level 

    End Sub

    ''' <summary>
    ''' Replaces SignTemp, StatusFlag and Info with new, empty columns of the same name and type.
    ''' This blanks the stored image, status and message of every row in one step instead of looping
    ''' over rows. Rebinding lets the grid see the new columns.
    ''' </summary>
    Private Sub ClearGrid()

        Dim dt = TryCast(grConSignImport.DataSource, DataTable)

        Dim dcSignTemp As New DataColumn(dt.Columns("SignTemp").ColumnName, dt.Columns("SignTemp").DataType)
        Dim dcFlag As New DataColumn(dt.Columns("StatusFlag").ColumnName, dt.Columns("StatusFlag").DataType)
        Dim dcInfo As New DataColumn(dt.Columns("Info").ColumnName, dt.Columns("Info").DataType)

        dt.Columns.Remove("SignTemp")
        dt.Columns.Remove("StatusFlag")
        dt.Columns.Remove("Info")

        dt.Columns.AddRange(New DataColumn() {dcSignTemp, dcFlag, dcInfo})

        grConSignImport.DataSource = dt

        dt.Dispose()

    End Sub

    ''' <summary>
    ''' Updates the cache entry for a data-source row index, or creates it. An update overwrites all
    ''' four fields, so passing Nothing or "" clears an earlier image or path. Nothing happens while
    ''' imgCache is Nothing, for example right after the form is reset.
    ''' </summary>
    Private Sub AddAndRaiseEvent(ByVal pRowIndex As Integer, ByVal pSign() As Byte, ByVal pStatus As Integer, ByVal pCol As GridColumn, ByVal pCommonClientNumber As Long, ByVal pImgPath As String)

        If imgCache Is Nothing Then
            Exit Sub
        End If

        If imgCache.ContainsKey(pRowIndex) Then

            TryCast(imgCache(pRowIndex), SignStruct).CommonClientNumber = pCommonClientNumber
            TryCast(imgCache(pRowIndex), SignStruct).Sign = pSign
            TryCast(imgCache(pRowIndex), SignStruct).SignPath = pImgPath

            TryCast(imgCache(pRowIndex), SignStruct).Status = pStatus

        Else

            Dim ps = New SignStruct(pSign, pStatus, pImgPath, pCommonClientNumber)

            imgCache.Add(pRowIndex, ps)

        End If

        grvwSignImport_CustomUnboundColumnData(grvwSignImport, New DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs(pCol, pRowIndex, pStatus, True))

        ' RefreshRow makes the grid ask again for the row's unbound Sign and Status values, which
        ' OnCustomUnboundColumnData reads from the cache just updated.
        grvwSignImport.RefreshRow(grvwSignImport.GetRowHandle(pRowIndex))

    End Sub

#End Region

#Region " Function To Refresh Grid When Refresh Button Is Clicked  "

    ''' <summary>
    ''' ValidateOnRefresh refuses while the Refresh button is disabled, so only one list is loaded
    ''' until Escape resets the form. Any exception closes the wait form before CatchOperations
    ''' reports it.
    ''' </summary>
    Private Sub OnRefresh()

        Try

            If ValidateOnRefresh() = False Then
                Exit Sub
            End If

            WaitForm.Instance("Refreshing...", Me) = True

            Dim dt As DataTable = GetDataTable(GetClientListQuery())
            grConSignImport.DataSource = dt

            ' Seeds a new cache with each stored signature at status -1 and common client number
            ' -1, so the Sign column shows existing images without a status icon. For example, row
            ' 3 with bytes gets imgCache(3) = (bytes, -1, "", -1); rows whose SignTemp is DBNull
            ' get no entry.
            If dt.Columns.Contains("SignTemp") Then
                imgCache = New Hashtable
                lbFlag = True
                For i As Integer = 0 To dt.Rows.Count - 1

                    Dim signImg = dt.Rows(i)("SignTemp")

                    Dim b() As Byte
                    b = Nothing

                    If Not IsDBNull(signImg) Then

                        b = dt.Rows(i).Field(Of Byte())("SignTemp")

                        AddAndRaiseEvent(i, b, -1, colSign, -1, "")

                    End If

                Next
            End If

            WaitForm.Instance("Loading...", Nothing) = False


            ' This only raises CheckedChanged when the box was checked. Otherwise the query's
            ' Select values stay, where accounts opened today come ticked.
            chkSelectAll.Checked = False

            If Not dt Is Nothing Then

                If dt.Rows.Count > 0 Then

                    grvwSignImport.ExpandAllGroups()

                    SetSelectedCount()

                    ' Refresh is locked only when rows came back, so an empty result can be
                    ' refreshed again with other dates.
                    but_Refresh.Enabled = False
                    barbut_Refresh.Enabled = False
                    but_Import.Enabled = True

                End If

                dt.Dispose()

            End If

        Catch ex As Exception

            WaitForm.Instance("Loading...", Nothing) = False

            CatchOperations(ex, Me)

        End Try

    End Sub

#End Region

#Region " Form Loading Function "

    ''' <summary>
    ''' Puts the form back in its starting state. Clearing imgCache and lbFlag makes
    ''' ImportInProgress return True and empties the unbound columns, and both dates are set to
    ''' today, which the refresh query then uses as its range.
    ''' </summary>
    Private Sub OnDalvezoSign_Load()

        but_Refresh.Enabled = True
        barbut_Refresh.Enabled = True
        but_Import.Enabled = False

        chkAlreadyImported.Checked = False

        grConSignImport.DataSource = Nothing

        imgCache = Nothing
        lbFlag = False

        chkSelectAll.Checked = False

        lblSelectedCount.Text = "Selected : 0 , UnSelected : 0 "

        dte_Todate.DateTime = Date.Today
        dte_Fromdate.DateTime = Date.Today

    End Sub

#End Region

#Region " Custom Unbound Column Data Function "

    ''' <summary>
    ''' Supplies the unbound Sign and Status cells from imgCache by ListSourceRowIndex. Sign gets
    ''' the stored bytes. Status gets the loading image for 2, nothing for -1, and otherwise the
    ''' ImageList1 image at the status value (0 failed, 1 success). Set-data calls, rows without an
    ''' entry and an empty cache leave the cell empty.
    ''' </summary>
    Private Sub OnCustomUnboundColumnData(e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs)
        If lbFlag = False Then
            Exit Sub
        End If

        If Not e.Column.Equals(colSign) AndAlso Not e.Column.Equals(colStatus) Then
            Exit Sub
        End If

        If imgCache Is Nothing Then
            Exit Sub
        End If

        If Not (imgCache.Count = 0) Then

            If imgCache.ContainsKey(e.ListSourceRowIndex) Then

                If e.IsGetData Then

                    If e.Column.Equals(colSign) Then
                        e.Value = TryCast(imgCache(e.ListSourceRowIndex), SignStruct).Sign

                    Else

                        If (TryCast(imgCache(e.ListSourceRowIndex), SignStruct).Status = "2") Then

                            e.Value = My.Resources.Loading1

                        ElseIf (TryCast(imgCache(e.ListSourceRowIndex), SignStruct).Status = "-1") Then

                            e.Value = Nothing

                        Else

                            e.Value = Me.ImageList1.Images(TryCast(imgCache(e.ListSourceRowIndex), SignStruct).Status)

                        End If

                    End If

                End If

            End If

        End If

    End Sub

#End Region

#Region " Query To Get Signature FTP Setup Information"

    ''' <summary>
    ''' Reads the FTP settings from tblparameter; ValidateOnImport uses only the first row. The
    ''' password column comes back encrypted and is decrypted there.
    ''' </summary>
    Private Function GetSignFtpQuery() As String

        Return " select CSIGNHOSTNAME      as ""SignHostname"", " & _
               "         CSIGNLOGINUSER     as ""SignLoginUser"", " & _
               "        CSIGNLOGINPASSWORD as ""SignPassword"", " & _
               "          NSIGNPORTNUMBER    as ""SignPortNo"" " & _
               "    from tblparameter      "

    End Function

#End Region

#Region " Validate On Import "

    ''' <summary>
    ''' Checks, in order, that rows are loaded, that at least one is ticked, the two config keys,
    ''' and the FTP settings. It fills the Sign* and config fields as a side effect, and the first
    ''' failing check shows its message and returns False.
    ''' </summary>
    Private Function ValidateOnImport() As Boolean

        If IsNothing(grConSignImport.DataSource) Then

            ZensatroShowMessage("No Client(s) present for signature importing. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)

            Return False

        ElseIf Not IsNothing(grConSignImport.DataSource) And (TryCast(grConSignImport.DataSource, DataTable).Rows.Count = 0) Then

            ZensatroShowMessage("No Client(s) present for signature importing. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)

            Return False

        End If

        Dim lnSelectedCount As Integer = (From row As DataRow In TryCast(grConSignImport.DataSource, DataTable).Rows
                                          Where row("Select") = "1"
                                          Select row("Select")).Count()

        If lnSelectedCount = 0 Then

            ZensatroShowMessage("No Client selected for signature importing. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)

            Return False

        End If

        Dim dt As DataTable

        Url1 = ConfigurationManager.AppSettings("DalvezoUrl1")
        LocalSignPath = ConfigurationManager.AppSettings("DalvezoSignLocalPath")

        ' Only a missing key gives Nothing here; an empty value passes this check.
        If LocalSignPath Is Nothing Then
            ZensatroShowMessage("Local path 'DalvezoSignLocalPath' not set in config file.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If

        dt = GetDataTable(GetSignFtpQuery())

        If dt IsNot Nothing Then

            If dt.Rows.Count > 0 Then

                SignHostname = CheckForNull(Of String)(dt.Rows(0)("SignHostname"))
                SignLoginUser = CheckForNull(Of String)(dt.Rows(0)("SignLoginUser"))
                SignPassword = CheckForNull(Of String)(dt.Rows(0)("SignPassword"))

                ' An empty password is left as it is and then fails the password check below.
                If Not String.IsNullOrEmpty(Me.SignPassword) Then Me.SignPassword = CryptingEngine.Decrypt(Me.SignPassword)

                SignPortNo = CheckForNull(Of Integer)(dt.Rows(0)("SignPortNo"))

            End If

        End If

        If String.IsNullOrEmpty(Url1) Then
            ZensatroShowMessage("URL1 not set in the configuration File. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If

        If String.IsNullOrEmpty(SignHostname) Then
            ZensatroShowMessage("Sign Hostname not set in the parameter table. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If

        ' Strips slashes at both ends, so "host/dir/" becomes "host/dir" and the file name can be
        ' added with a single slash.
        Me.SignHostname = Me.SignHostname.TrimEnd("/"c).TrimStart("/"c)

        If String.IsNullOrEmpty(SignLoginUser) Then
            ZensatroShowMessage("Sign LoginUser not set in the parameter table. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If

        If String.IsNullOrEmpty(SignPassword) Then
            ZensatroShowMessage("Sign Password not set in the parameter table. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If

        ' A port of 0 from the parameter table is passed on to Ftp_Download as -1.
        If SignPortNo = 0 Then
            SignPortNo = -1
        End If

        Return True

    End Function

#End Region

#Region " Validate On Refresh "

    ''' <summary>
    ''' The dates must be both set or both empty, and From may not be after To. For example, From on
    ''' the 10th and To on the 5th shows the tooltip on From. With both empty the list query has no
    ''' date filter.
    ''' </summary>
    Private Function ValidateOnRefresh() As Boolean

        If but_Refresh.Enabled = False Then
            Return False
        End If

        If (String.IsNullOrEmpty(dte_Fromdate.Text) And Not String.IsNullOrEmpty(dte_Todate.Text)) Then

            tooltipSign.ShowToolTip(dte_Fromdate, "Select from date to proceed .", SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False

        End If

        If (Not String.IsNullOrEmpty(dte_Fromdate.Text) And String.IsNullOrEmpty(dte_Todate.Text)) Then

            tooltipSign.ShowToolTip(dte_Todate, "Select To date to proceed .", SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False

        End If

        If (Not String.IsNullOrEmpty(dte_Fromdate.Text) And Not String.IsNullOrEmpty(dte_Todate.Text)) And dte_Fromdate.DateTime > dte_Todate.DateTime Then

            tooltipSign.ShowToolTip(dte_Fromdate, "From Date cannot be greater than To Date .", SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False

        End If

        Return True

    End Function

#End Region

#Region " Query To Get Client List "

    ''' <summary>
    ''' Returns one row per holder because of the inner join on holder details, so a client with two
    ''' holders gets two rows. The left join leaves SignTemp null where no signature is stored.
    ''' StatusFlag starts at '-1' and Info empty, and Select is '1' only for accounts opened today.
    ''' Merged accounts show their merge code.
    ''' </summary>
    Private Function GetClientListQuery() As String

        Dim lcQuery As String = String.Empty

        lcQuery = "select '-1' as ""StatusFlag"", " & _
                  "       '' as ""Info"", " & _
                  "       case trunc(tblclmast.daccountopendon) " & _
                  "         when trunc(sysdate) then " & _
                  "          '1' " & _
                  "         else " & _
                  "          '0' " & _
                  "       end ""Select"", " & _
                  "       TBLCLMAST.NCOMMONCLIENTNUMBER as ""CommonClientNumber"", " & _
                  "       decode(tblclmast.caccountmerged,'Y',tblclmast.cmergeclientcode,tblclmast.cclientcode) as ""ClientCode"", " & _
                  "       trunc(tblclmast.daccountopendon) as ""AcOpeningDate"", " & _
                  "       tblldclsignature.pscannedimage as ""SignTemp"", " & _
                  "       lpad(tblccmkracldetails.nholder, 2, '0') as ""Holder"" " & _
                  "  from TBLCLMAST " & _
                  "  left outer join tblldclsignature on TBLCLMAST.NCOMMONCLIENTNUMBER = " & _
                  "                                      tblldclsignature.ncommonclientnumber " & _
                  " inner join tblccmkracldetails on TBLCLMAST.NCOMMONCLIENTNUMBER = " & _
                  "                                  tblccmkracldetails.ncommonclientnumber " & _
                  " where 1 = 1 " & _
                  " and (TBLCLMAST.Cclientstatus = 'A' or (TBLCLMAST.Cclientstatus = 'T' AND UPPER(tblclmast.caccountmerged) = 'Y'))"


        ' Unless "already imported" is ticked, only clients with at least one of the three scanned
        ' flags still 'N' are listed.
        If chkAlreadyImported.Checked = False Then
            lcQuery += " and (TBLCLMAST.CLDSIGNSCANNED = 'N' or TBLCLMAST.CCDSLSIGNSCANNED = 'N' or TBLCLMAST.CNSDLSIGNSCANNED = 'N') "
        End If

        If Not String.IsNullOrEmpty(dte_Fromdate.Text) AndAlso Not String.IsNullOrEmpty(dte_Todate.Text) Then
            ' Both dates are written with the invariant dd/MM/yyyy format and read by to_date with
            ' the same mask, so the filter does not depend on the machine's locale.
            lcQuery += " and  trunc(tblclmast.daccountopendon) between to_date('" + dte_Fromdate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) + "','dd/MM/yyyy') and to_date('" + dte_Todate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) + "','dd/MM/yyyy') "
        End If

        lcQuery += "  order by trunc(tblclmast.daccountopendon),decode(tblclmast.caccountmerged,'Y',tblclmast.cmergeclientcode,tblclmast.cclientcode), tblccmkracldetails.nholder "

        Return lcQuery

    End Function

#End Region

#Region " Get Image Name Function "

    ''' <summary>
    ''' Joins the common client number, a GUID with its hyphens removed (32 hex digits) and ".tif".
    ''' For example, number 1234 gives "1234" followed by 32 hex digits and ".tif".
    ''' </summary>
    Private Function GetImageName(ByVal RowIndex As Integer) As String

        Dim CommonClientNumber As String = Me.CommonClientNumber(RowIndex)
        Dim RandomGuid As String = System.Guid.NewGuid().ToString().Replace("-", "")
        Return CommonClientNumber & RandomGuid & ".tif"

    End Function

#End Region

#Region " Calling Procedure Function "

    ''' <summary>
    ''' Packs each parameter as one ¥-separated string of name, direction, type and value for
    ''' LD_ExecProcedure. The output parameter carries the incoming result text. result is then
    ''' replaced by the procedure's reply, which OnImport shows after "Failed." when the call
    ''' returns False.
    ''' </summary>
    Private Function CallProcedure(ByRef result As String, ByVal commonClientNumber As Integer, ByVal imgFilePath As String, ByVal pcHolder As Integer) As Boolean

        Dim objParam As New ArrayList

        With objParam

            .Add("oresult¥O¥C¥" + result)
            .Add("inCommonClientNumber¥I¥N¥" + CStr(commonClientNumber))
            .Add("inHolder¥I¥N¥" + CStr(pcHolder))
            .Add("ibSign¥I¥B¥" + imgFilePath)


        End With


        result = LD_ExecProcedure("zensatro.sp_DalvezoSignImport", objParam, gcUserId, gcUserPass, gcDataString(0), 1)

        ' Only a reply starting with "99" counts as success; any other reply, including an empty
        ' one, returns False.
        If result.ToUpper.StartsWith("99") Then
            Return True
        End If

        Return False

    End Function

#End Region

#Region " Validate Import In Progress Or Not "

    ''' <summary>
    ''' Returns True when the user may proceed: imgCache is Nothing, empty, or has no entry at
    ''' status 2. If any entry has status 2, it shows the busy message and returns False.
    ''' </summary>
    Private Function ImportInProgress() As Boolean

        If imgCache Is Nothing Then
            Return True
        End If

        If imgCache.Count > 0 Then

            Dim lnCount As Integer = (From row In imgCache.Values
                                      Where TryCast(row, SignStruct).Status = "2"
                                      Select row).Count()

            If lnCount > 0 Then

                ZensatroShowMessage("Signature Importing tasks already in process.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)

                Return False

            End If

        End If

        Return True

    End Function

#End Region

#Region " Get Filename From FTP Function "

    ''' <summary>
    ''' Sends an FTP LIST request and takes the last space-separated word of the first line before a
    ''' carriage return. For example, a line ending in "ABC_01.TIFF" gives that name. An empty
    ''' listing and a server "file unavailable" reply each return False with their own message.
    ''' Other WebExceptions return their text, and any other exception reaches the caller.
    ''' </summary>
    Private Function FtpFileExistName(ByVal fileUri As String) As Tuple(Of Boolean, String, String)

        Logger.WriteLog(LogCategory.Log, "fileUri =" & fileUri)

        Dim request As FtpWebRequest = WebRequest.Create(fileUri)

        Logger.WriteLog(LogCategory.Log, "SignLoginUser =" & SignLoginUser)
        Logger.WriteLog(LogCategory.Log, "SignPassword = ********")

        request.Credentials = New NetworkCredential(SignLoginUser, SignPassword)
        request.Method = "LIST"
        request.UseBinary = True
        request.Proxy = Nothing
        Try
            Dim FileNames As String = String.Empty
            Dim FileName As String = String.Empty
            Using stream = CType(request.GetResponse(), FtpWebResponse).GetResponseStream(), sr = New StreamReader(stream)
                FileNames = sr.ReadToEnd()

            End Using
            Logger.WriteLog(LogCategory.Log, "FileNames =" & FileNames)

            If Not String.IsNullOrEmpty(FileNames) Then
                Dim filesArray As String() = FileNames.Split(ControlChars.Cr)
                For Each file As String In filesArray
                    Dim data As String() = file.Split(" "c)
                    FileName = data(data.Length() - 1)
                    Exit For

                Next
                Return New Tuple(Of Boolean, String, String)(True, FileName, String.Empty)
            Else
                Return New Tuple(Of Boolean, String, String)(False, String.Empty, "Signature directory not found or file not available.")
            End If
        Catch webEx As WebException

            Dim response As FtpWebResponse = CType(webEx.Response, FtpWebResponse)

            If response IsNot Nothing AndAlso FtpStatusCode.ActionNotTakenFileUnavailable = response.StatusCode Then

                Return New Tuple(Of Boolean, String, String)(False, String.Empty, "Signature file not available.")

            End If

            Return New Tuple(Of Boolean, String, String)(False, String.Empty, webEx.Message)

        End Try

    End Function

#End Region

#Region " Get Filesize From FTP Function "

    ''' <summary>
    ''' Sends an FTP SIZE request; a reply means the file exists, and its length comes back as
    ''' Item2. A "file unavailable" reply returns False quietly, while any other error is also
    ''' reported through CatchOperations before False and the message are returned.
    ''' </summary>
    Private Function FtpFileExistSize(ByVal fileUri As String) As Tuple(Of Boolean, Integer, String)

        Dim request As FtpWebRequest = WebRequest.Create(fileUri)
        request.Credentials = New NetworkCredential(SignLoginUser, SignPassword)
        request.Method = "SIZE"
        request.UseBinary = True
        request.Proxy = Nothing

        Try

            Dim response As FtpWebResponse = CType(request.GetResponse(), FtpWebResponse)
            Dim length As Long = response.ContentLength
            ' The response is closed at once because only its ContentLength is needed.
            response.Close()
            Return New Tuple(Of Boolean, Integer, String)(True, CInt(length), String.Empty)

        Catch webEx As WebException

            Dim response As FtpWebResponse = CType(webEx.Response, FtpWebResponse)

            If response IsNot Nothing AndAlso FtpStatusCode.ActionNotTakenFileUnavailable = response.StatusCode Then

                Return New Tuple(Of Boolean, Integer, String)(False, 0, "Signature file not available.")

            Else

                CatchOperations(webEx, Me)
                Return New Tuple(Of Boolean, Integer, String)(False, 0, webEx.Message)

            End If

        Catch ex As Exception

            CatchOperations(ex, Me)
            Return New Tuple(Of Boolean, Integer, String)(False, 0, ex.Message)

        End Try

    End Function

#End Region

#End Region

End Class
