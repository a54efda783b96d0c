' Lets the user pick a CSV of brokerage updates, copy it to the local output folder and send it
' with Ftptransfer, then run zensatro.sp_upbulkbrok twice: once with ictransmittoLD = N, which
' returns rows shown in the grid, and once with Y from the Transmit button. Toolbar clicks are
' turned into private events (frmFile, frmImport, frmExcel, frmExit) by brMainMenu_ItemClick. The
' handlers share mcfilename, the enabled state of the "Import" toolbar item and cmdTransmittold,
' which File, Import, Escape and Transmit switch on and off. Closing is blocked until Exit sets
' mbFormClose. Option Compare Text makes every "=" string test here, such as item names,
' case-insensitive.
Option Compare Text

Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.IO
Imports DevExpress.XtraGrid

Public Class frmLDBulkBrokUpdate
    Dim moLDToolBar As New LDToolBar
    Dim moDatatable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Stays False until the user confirms Exit, so FormClosing cancels every other close attempt.
    ''' </summary>
    Dim mbFormClose As Boolean
    Private Event frmImport()
    Private Event frmExcel()
    Private Event frmExit()
    Private Event frmFile()
    Dim mcfilename As String
    ''' <summary>
    ''' The wait form shown here is hidden again at the end of Load.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        WaitForm.Instance("Loading...", Me) = True
    End Sub

    Private Sub frmLDBulkBrokUpdate_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not mbFormClose Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Only a null DataSource is refused, so an imported table with zero rows is still exported.
    ''' </summary>
    Private Sub frmLDBulkBrokUpdate_frmExcel() Handles Me.frmExcel
        If grConImpDet.DataSource Is Nothing Then
            XtraMessageBox.Show("No details to export", Me.Text)
            Exit Sub
        End If
        Try
            FrmSpreadSheet.ShowDocument(grvwImpDet, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmLDBulkBrokUpdate_frmExit() Handles Me.frmExit
        Try
            ' Confirming is the only path in this form that sets mbFormClose, so Me.Close below is
            ' the one close that FormClosing lets through.
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mbFormClose = True
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDatatable = Nothing

                ' Re-enables these main menu entries, including the one for this form, once it is
                ' gone.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuldBulkBrokUpdate.Enabled = True
                End With
                Me.Close()


            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' The dialog is frmMenu's shared Cmdlg, so settings left on it by hylnkSampleFile_OpenLink
    ''' (title, folder, CheckFileExists) carry over to this pick.
    ''' </summary>
    Private Sub frmLDBulkBrokUpdate_frmFile() Handles Me.frmFile
        Dim mlocalpath As String = ""
        Dim moutputfile As String = ""
        If frmMenu.Cmdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If frmMenu.Cmdlg.FileName = "" Then
                Exit Sub
            End If
            ' SafeFileName is only the name and extension; the full path is read from FileName
            ' further down for the copy.
            mcfilename = frmMenu.Cmdlg.SafeFileName
            ' Import and Transmit are switched off as soon as a file is chosen and are switched on
            ' again only when the transfer at the end succeeds.
            cmdTransmittold.Enabled = False
            For Each lsitem In brMainMenu.Items
                If lsitem.name = "Import" Then
                    lsitem.enabled = False
                End If
            Next
        Else
            ' On Cancel, mcfilename and both buttons keep whatever state the last pick left them
            ' in.
            PictureEdit1.Visible = False
            Exit Sub
        End If
        ' The extension is taken from the first dot, so "trades.csv" gives ".csv" and passes after
        ' UCase, while "a.b.csv" gives ".b.csv" and is rejected, as is a name with no dot.
        If mcfilename.IndexOf(".") < 0 OrElse UCase(mcfilename.Substring(mcfilename.IndexOf("."), mcfilename.Length - mcfilename.IndexOf("."))) <> ".CSV" Then
            XtraMessageBox.Show("Incorrect File Format, Please Select .CSV File", Me.Text)
            PictureEdit1.Visible = False
            Exit Sub
        End If
        mlocalpath = frmMenu.Cmdlg.FileName
        ' The copy goes into gcLocalOutPutFolder under the same name, and that copy is what
        ' Ftptransfer sends; the procedure calls later receive only the name and gcOutputfolder.
        moutputfile = gcLocalOutPutFolder & "\" & mcfilename
        FileCopy(mlocalpath, moutputfile)
        ' If the transfer fails, Import stays disabled and the Transmit button stays disabled.
        If Not Ftptransfer(gcLocalOutPutFolder, mcfilename) Then
            Exit Sub
        End If
        For Each lsitem In brMainMenu.Items
            If lsitem.name = "Import" Then
                lsitem.enabled = True
            End If
        Next
        cmdTransmittold.Enabled = True
    End Sub

    Private Sub frmLDBulkBrokUpdate_frmImport() Handles Me.frmImport
        Try
            ' mcfilename is assigned only in frmFile after the dialog returns OK.
            If mcfilename.ToString.Trim = "" Then
                XtraMessageBox.Show("Please select File", Me.Text)
                Exit Sub
            End If
            If leBrokType.Text.Trim = "" Then
                XtraMessageBox.Show("Please select Brokerage Type", Me.Text)
                leBrokType.Focus()
                Exit Sub
            End If
            If leFirmnumber.Text.Trim = "" Then
                XtraMessageBox.Show("Please select Firm Number", Me.Text)
                leFirmnumber.Focus()
                Exit Sub
            End If
            PictureEdit1.Visible = True
            Dim strStoreProc As String = ""
            Dim ErrorCode As String = ""
            Dim LdDs As New DataSet
            ' The column aliases become the grid headers for the rows the procedure returns in
            ' LdDs.Tables(0).
            strStoreProc = "Select CCLIENTCODE as ""Client Code"",CTERMINALID as ""Terminal ID"",CFIRMNUMBER as ""Firm number"",CBROKCODE as ""Brokerage Code"",CEXCHANGE as ""Exchange"",CBOOKTYPE as ""Book Type"",CCUTOFFDATE as ""Cut Off Date"",CPRODCODE as ""Product Code"",cstatus as ""Status"" from  TBLTEMPBULKBROK¥FailTrades"

            Dim Sender_List As New ArrayList
            Dim Value_List As New ArrayList

            ' These six entries match those in cmdTransmittold_Click except ictransmittoLD, which
            ' is N here, so this run returns rows for the grid.
            With Sender_List
                .Add("oresult¥O¥C¥")
                .Add("icbroktype¥I¥C¥" & leBrokType.EditValue)
                .Add("icfirmnumber¥I¥C¥" & leFirmnumber.EditValue)
                ' N is the flag that makes this call a preview; the Transmit button sends the same
                ' parameters with Y.
                .Add("ictransmittoLD¥I¥C¥N")
                .Add("icfilename¥I¥C¥" & mcfilename)
                .Add("icfiledir¥I¥C¥" & gcOutputfolder)
            End With
            Value_List.Add(strStoreProc)
            LdDs = ModDataCall.LD_ExecProcedureTemp("zensatro.sp_upbulkbrok", Sender_List, 1, Value_List, ErrorCode)
            ' A reply starting with "99" counts as success and the text after those two characters
            ' is shown; for example "99Done" shows "Done". Any other reply is shown from its
            ' eighth character on, and the grid is left unchanged.
            If ErrorCode.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(ErrorCode.Substring(7), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                PictureEdit1.Visible = False
                Exit Sub
            Else
                XtraMessageBox.Show(ErrorCode.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                grConImpDet.DataSource = Nothing
                grConImpDet.DataSource = LdDs.Tables(0)
                grvwImpDet.OptionsBehavior.Editable = False
                ' The first column's DisplayFormat has no {0}, so its footer shows only the word
                ' "Records", while the second column's footer shows the row count, giving "Records
                ' | 25" for 25 rows.
                CType(grvwImpDet.Columns(0), DevExpress.XtraGrid.Columns.GridColumn).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                CType(grvwImpDet.Columns(0), DevExpress.XtraGrid.Columns.GridColumn).SummaryItem.DisplayFormat = "Records"
                CType(grvwImpDet.Columns(1), DevExpress.XtraGrid.Columns.GridColumn).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                CType(grvwImpDet.Columns(1), DevExpress.XtraGrid.Columns.GridColumn).SummaryItem.DisplayFormat = "{0}"
            End If
            ' After a successful import, Import stays off until a new file is picked, even though
            ' Transmit is still available.
            For Each lsitem In brMainMenu.Items
                If lsitem.name = "Import" Then
                    lsitem.enabled = False
                End If
            Next

            PictureEdit1.Visible = False
        Catch ex As Exception
            PictureEdit1.Visible = False
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Load sets KeyPreview, so Escape reaches this handler even while a lookup or the grid has
    ''' focus.
    ''' </summary>
    Private Sub frmLDBulkBrokUpdate_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ' Only the lookups and grid are cleared; mcfilename and cmdTransmittold keep
                    ' their state, and Import can come back only through another File pick.
                    leBrokType.Text = String.Empty
                    leFirmnumber.Text = String.Empty
                    grConImpDet.DataSource = Nothing
                    For Each lsitem In brMainMenu.Items()
                        If lsitem.name = "Import" Then
                            lsitem.enabled = False
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmLDBulkBrokUpdate_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.KeyPreview = True
        Dim TBar As New ArrayList
        Dim moBarName As New ArrayList
        Try
            With TBar
                ' brMainMenu_ItemClick and the enable loops compare against the names File,
                ' Import, Excel and Exit, so these entries and those checks must change together.
                .Add("&File$4")
                .Add("&Import$1")
                .Add("&Excel$2")
                .Add("E&xit$3")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, TBar)
            picedit.Visible = False
            WaitForm.Instance("Loading...") = False
            For Each lsitem In brMainMenu.Items
                ' Items with blank names are left alone. Every other item is enabled except
                ' Import, which needs a successful File step first.
                If Not lsitem.name.Trim = "" Then
                    If lsitem.name = "Import" Then
                        lsitem.enabled = False
                    Else
                        lsitem.enabled = True
                    End If
                End If
            Next
            cmdTransmittold.Enabled = False
            ' Together with the FormClosing cancel, this leaves the Exit toolbar item as the way
            ' to close the window.
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "File" Then
                RaiseEvent frmFile()
            ElseIf e.Item.Name = "Import" Then
                RaiseEvent frmImport()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub lefirmnumber_HandleCreated(sender As Object, e As System.EventArgs) Handles leFirmnumber.HandleCreated
        Dim msbinderror As String = ""
        Dim mstrsql As String = ""
        Try
            With leFirmnumber
                ' The DataSource check makes the query and column setup run once, even if
                ' HandleCreated fires again for a recreated handle; without it the columns would
                ' be added twice.
                If .Properties.DataSource Is Nothing Then
                    mstrsql = mstrsql & "Select  ldbo.tblfirmcreation.CFIRMNAME as ""CFIRMNAME"" ,ldbo.tblfirmcreation.CUSERFIRMCODE as ""CFIRMNUMBER"" from ldbo.tblfirmcreation@cmldlink "
                    mstrsql = mstrsql & "order by ldbo.tblfirmcreation.CFIRMNAME "
                    ' The query goes through the link named cmldlink, and any bind error is
                    ' written into msbinderror, which is not checked here.
                    .Properties.DataSource = ModDataCall.LD_DataTable(mstrsql, gcUserId, gcUserPass, gcDataString(0), msbinderror).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNAME", 20, "Firm Name"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNUMBER", 10, "Firm Code"))
                    .Properties.DisplayMember = "CFIRMNAME"
                    ' The name is displayed but the firm code is the value, so EditValue passed as
                    ' icfirmnumber is CUSERFIRMCODE, not the name.
                    .Properties.ValueMember = "CFIRMNUMBER"
                    .Properties.Columns("CFIRMNUMBER").Visible = False
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub leBrokType_HandleCreated(sender As Object, e As System.EventArgs) Handles leBrokType.HandleCreated
        Dim msbinderror As String = ""
        Dim mstrsql As String = ""
        Try
            With leBrokType
                If .Properties.DataSource Is Nothing Then
                    ' The four fixed values come from dual with union all, so the list order is
                    ' JOBBING, DELIVERY, TURNOVER, EXTRA.
                    mstrsql = mstrsql & "Select  'JOBBING' as ""CBROKTYPE"" from dual union all Select  'DELIVERY' as ""CBROKTYPE"" from dual "
                    mstrsql = mstrsql & "union all Select  'TURNOVER' as ""CBROKTYPE"" from dual union all Select  'EXTRA' as ""CBROKTYPE"" from dual"
                    .Properties.DataSource = ModDataCall.LD_DataTable(mstrsql, gcUserId, gcUserPass, gcDataString(0), msbinderror).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CBROKTYPE", 20, "Brokerage Type"))
                    ' Display and value are the same column, so EditValue sent as icbroktype
                    ' equals the text shown.
                    .Properties.DisplayMember = "CBROKTYPE"
                    .Properties.ValueMember = "CBROKTYPE"
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cmdTransmittold_Click(sender As System.Object, e As System.EventArgs) Handles cmdTransmittold.Click

        ' These checks repeat those in frmImport, because the button is enabled once File
        ' succeeds, whether or not Import has run.
        If mcfilename.ToString.Trim = "" Then
            XtraMessageBox.Show("Please select File", Me.Text)
            Exit Sub
        End If
        If leBrokType.Text.Trim = "" Then
            XtraMessageBox.Show("Please select Brokerage Type", Me.Text)
            leBrokType.Focus()
            Exit Sub
        End If
        If leFirmnumber.Text.Trim = "" Then
            XtraMessageBox.Show("Please select Firm Number", Me.Text)
            leFirmnumber.Focus()
            Exit Sub
        End If
        Dim strStoreProc As String = ""
        Try
            Dim Value_list As New ArrayList
            With Value_list
                .Add("oresult¥O¥C¥")
                .Add("icbroktype¥I¥C¥" & leBrokType.EditValue)
                .Add("icfirmnumber¥I¥C¥" & leFirmnumber.EditValue)
                ' Y is the only difference from the Import call's parameter list.
                .Add("ictransmittoLD¥I¥C¥Y")
                .Add("icfilename¥I¥C¥" & mcfilename)
                .Add("icfiledir¥I¥C¥" & gcOutputfolder)

            End With
            ' This call uses LD_ExecProcedure and gets back only the reply string, with no rows.
            ' The reply uses the same "99" prefix test as frmImport.
            strStoreProc = ModDataCall.LD_ExecProcedure("ZENSATRO.sp_upbulkbrok", Value_list, gcUserId, gcUserPass, gcDataString(0), 1)
            If strStoreProc.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(strStoreProc.Substring(7), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            XtraMessageBox.Show(strStoreProc.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            ' Only a successful transmit disables the button; a failed one leaves it enabled for
            ' another try.
            cmdTransmittold.Enabled = False


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub hylnkSampleFile_OpenLink(sender As System.Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hylnkSampleFile.OpenLink
        Try
            ' This local mcfilename hides the field, so making a sample does not change the file
            ' chosen for import.
            Dim mcfilename As String = ""
            Dim mcHeader As String = ""
            Dim mclocalfilepath As String = ""
            Dim mcfiledestpath As String = ""
            mcfilename = "Sample_BrokUpdate.csv"
            ' Header only, with a trailing comma; no data rows are written.
            mcHeader = "Terminal Code,Brokerage Code,Exchange,Book Type Code,Valid Up to date,Default Product,"

            mclocalfilepath = gcLocalOutPutFolder & "/" & mcfilename
            ' The StreamWriter below opens with append False, so it would overwrite anyway; the
            ' delete just clears any leftover sample first.
            If File.Exists(mclocalfilepath) Then
                File.Delete(mclocalfilepath)
            End If
            Dim objwrite As New IO.StreamWriter(mclocalfilepath, False)
            objwrite.WriteLine(mcHeader)
            objwrite.Close()
            With frmMenu.Cmdlg
                .Title = "Bulk Import"
                .InitialDirectory = gcOutputfolder
                .FileName = mcfilename
                ' CheckFileExists False lets the user type a new file name for the sample; only
                ' the folder must already exist.
                .CheckFileExists = False
                .CheckPathExists = True
                If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            End With
            If frmMenu.Cmdlg.FileName = "" Then
                Exit Sub
            End If
            mcfiledestpath = frmMenu.Cmdlg.FileName
            If File.Exists(mcfiledestpath) Then
                File.Delete(mcfiledestpath)
            End If
            ' File.Copy does not overwrite, which is why an existing destination is deleted first.
            ' The temporary local copy is removed after it is copied.
            File.Copy(mclocalfilepath, mcfiledestpath)
            File.Delete(mclocalfilepath)
            ' Opens the saved sample with whatever application the system associates with .csv
            ' files.
            Process.Start(mcfiledestpath)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
