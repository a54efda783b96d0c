' Lets the user pick which columns of the LD program get a "Disable" flag, and sends those choices
' to the database. Refresh loads the column list into the grid. Save writes every grid row to a
' pipe-delimited file and transfers it with Ftptransfer. It then runs sp_setdummydisable with that
' file name. Toolbar clicks raise private events that the handlers below pick up. The form can
' only close through the Exit handler, because FormClosing cancels every close until IsExiting is
' set. Option Compare Text makes string comparisons such as e.Item.Name = "Save" case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Data
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views
Imports DevExpress.Data
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.LookAndFeel

Public Class frmSSLDummydisable
    Dim moLDToolBar As New LDToolBar
    Dim moDataTable As New DataTable
    Dim loldBenID As DataTable
    Dim movalidate As clsValidate
    Dim moLdcommFunc As New LDcommonFunctions
    Dim moccmToolTip As New CCMToolTipCtrl
    Dim mcUact As String
    ''' <summary>
    ''' Gate read by FormClosing; only the Exit handler sets it to True.
    ''' </summary>
    Dim IsExiting As Boolean
    Dim mbFormClose As Boolean
    Dim ltmstring As String = ""
    Dim lcfile As String = ""
    Dim lcgeneratefile As String = ""
    Dim mclstatus As Char = Nothing
    ''' <summary>
    ''' Declared As Object, so the With block in Load is bound late. Refresh attaches it to the
    ''' CDUMMYFIELD column.
    ''' </summary>
    Dim repochkld As Object = New RepositoryItemCheckEdit
#Region " Delegates "
    'Delegate for refresh event of form.
    Private Delegate Sub frmRefreshEventHandler()

    'Delegate for save event of form.
    Private Delegate Sub frmSaveEventHandler()

    'Delegate for exit event of form.
    Private Delegate Sub frmExitEventHandler()

    'Delegate for excel event of form.
    Private Delegate Sub frmExcelEventHandler()

    ''' <summary>
    ''' Raised synchronously from brMainMenu_ItemClick, so an exception in a handler that has no
    ''' Catch of its own reaches that method's Catch.
    ''' </summary>
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmExcel As frmExcelEventHandler
#End Region

#Region " Events "
    'This Event will rise on form closing 
    Private Sub frmSSLDummydisable_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Cancel close event until user click on exit tool bar button
        If IsExiting = False Then
            'If exit is true only then you can close form
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' IsExiting must be set before Me.Close, or FormClosing cancels the close. Answering No leaves
    ''' the form and its objects untouched.
    ''' </summary>
    Private Sub frmSSLDummydisable_frmExit() Handles Me.frmExit
        'This is used for asking exit form or not 
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
                  Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            mbFormClose = True
            frmMenu.mnuSetDummyFields.Enabled = True
            'Object close on exit
            moLdcommFunc = Nothing
            moLDToolBar = Nothing
            moDataTable = Nothing
            Me.Close()
        Else
            Return
        End If
    End Sub

    Private Sub frmSSLDummydisable_frmRefresh() Handles Me.frmRefresh
        Try
            Dim lcQuery As String = ""
            Dim lcfindstr As String = ""
            ' Kept only if the query returns rows; otherwise the grid keeps whatever source it
            ' already had.
            Dim dtgrd As New DataTable
            lcQuery = ""
            lcQuery = lcQuery & " Select Distinct tblcolumns.cControlcaption as CCONTROLCAPTION,tblcolumns.cControltype, "
            lcQuery = lcQuery & " tblcolumns.nColumnindex,tblcolumns.cdummyfield as cdummyfield "
            lcQuery = lcQuery & " from tblColumns tblColumns where tblcolumns.cProgramselected = 'LD'  "
            ' nvl turns a null control name into ' ', so nulls are dropped together with blank
            ' names and the two label controls.
            lcQuery = lcQuery & " and nvl(trim(ccontrolname),' ') not in (' ','lblChkEnt','lblNameEnt') "
            ' Rows for company '0000' sit beside rows for the current company code, and Distinct
            ' merges any that are identical.
            lcQuery = lcQuery & " and ccompcd in ('0000','" & gCompanyinfo(16) & "')"
            lcQuery = lcQuery & " Order by tblcolumns.cControlcaption "
            dtgrd = GetDataTable(lcQuery)
            If Not dtgrd Is Nothing Then
                If dtgrd.Rows.Count > 0 Then
                    GrConColumns.DataSource = dtgrd.DefaultView
                    grvwColumns.BestFitColumns()
                    ' Unquoted Oracle column names come back in upper case, so the grid lookups
                    ' here and in Save use the upper-case names.
                    grvwColumns.Columns("CDUMMYFIELD").Caption = "Disable"
                    grvwColumns.Columns("CCONTROLCAPTION").Caption = "Field Name"

                    grvwColumns.Columns("CCONTROLTYPE").Visible = False
                    grvwColumns.Columns("NCOLUMNINDEX").Visible = False
                    ' Every column is locked first, then Disable alone is reopened, so it is the
                    ' only column the user can edit.
                    For ln_Index As Integer = 0 To grvwColumns.Columns.Count - 1
                        grvwColumns.Columns(ln_Index).OptionsColumn.ReadOnly = True
                    Next
                    grvwColumns.Columns("CDUMMYFIELD").ColumnEdit = repochkld
                    grvwColumns.Columns("CDUMMYFIELD").OptionsColumn.ReadOnly = False
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmSSLDummydisable_frmSave() Handles Me.frmSave
        ' The ddMMyyHHmmss stamp adds twelve digits, so saves made in different seconds get
        ' different file names.
        Dim filename As String = "dummydisable" & Now.ToString("ddMMyyHHmmss") & ".csv"
        ' False means overwrite rather than append, and the file is written in the system's
        ' default ANSI encoding.
        Dim objWriter As New System.IO.StreamWriter(gcLocalOutPutFolder & "\" & filename, False, System.Text.Encoding.Default)
        Try
        Dim lcstr As String = ""
        For lnLoop As Integer = 0 To grvwColumns.RowCount - 1
            ' Each row yields a line in the order flag, type, index, each followed by a pipe. For
            ' example Y, TextBox and 12 give "Y|TextBox|12|".
            lcstr = lcstr & grvwColumns.GetRowCellValue(lnLoop, "CDUMMYFIELD").ToString.Trim & "|" & grvwColumns.GetRowCellValue(lnLoop, "CCONTROLTYPE").ToString.Trim & "|" & grvwColumns.GetRowCellValue(lnLoop, "NCOLUMNINDEX").ToString.Trim & "|"
            objWriter.WriteLine(lcstr)
            lcstr = ""
        Next
        ' A line with empty fields marks the end of the file.
        lcstr = "||||"
        objWriter.WriteLine(lcstr)
        Finally
            objWriter.Close()
        End Try
        ' If the transfer fails, the stored procedure is never called.
        If Not Ftptransfer(gcLocalOutPutFolder, filename) Then
            Exit Sub
        End If
        Dim loParr As New ArrayList
        loParr.Add("oresult¥O¥C¥")
        loParr.Add("icuact¥I¥C¥U")
        loParr.Add("icfilename¥I¥C¥" & filename & "")
        loParr.Add("icfiledir¥I¥C¥" & gcOutputfolder & "")
        ' The result string holds a two-character code followed by a message.
        Dim lcparr As String = LD_ExecProcedure("ZENSATRO.sp_setdummydisable", loParr, gcUserId, gcUserPass, gcDataString(0), 1)
        WaitForm.Instance("Loading...") = False
        ' Both branches show the same text after the code, so "99" and any other code produce the
        ' same dialog.
        If Not lcparr.Substring(0, 2) = "99" Then
            XtraMessageBox.Show(lcparr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        Else
            XtraMessageBox.Show(lcparr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub


    Private Sub frmSSLDummydisable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)           'Disable Close but on Right top 
        Dim findstr As String = ""
        ' The form is pinned to the top-left corner of its parent area.
        Me.Top = 0 : Me.Left = 0
        Try

            'Allow Form key perivew Method
            Me.KeyPreview = True
            ''[Toolbar]
            'Reference toolstrip image list into form toolstrip.
            brMainMenu.Images = ImgBankMaster
            Dim larrColhead As New ArrayList
            Dim lcColvalus As String = ""
            ' The & in each caption marks its access key.
            With larrColhead
                .Add("&Refresh$2")
                .Add("&Save$1")
                .Add("Ex&cel$6")
                .Add("E&xit$5")
            End With
            'Form Toolstrip
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar2, larrColhead)
            '[Toolbar]
            moLdcommFunc.LD_EnableChange(Me, False)

            ' "Y" is checked, while both unchecked and grayed store "N". A null value shows as
            ' unchecked with the text "N".
            With repochkld
                .ValueChecked = "Y"
                .ValueUnchecked = "N"
                .ValueGrayed = "N"
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                .NullText = "N"
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The toolbar's Excel, whose event no version handled: the fields listed, as the grid shows them, in the
    ''' spreadsheet window.
    ''' </summary>
    Private Sub frmSSLDummydisable_frmExcel() Handles Me.frmExcel
        Try
            ' Exports the grid view itself, so the hidden type and index columns and the current
            ' captions follow whatever that view does.
            FrmSpreadSheet.ShowDocument(grvwColumns, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#Region "Event on tool bar button click"
    ''' <summary>
    ''' The item name picks which event to raise. Names that match none of the four are ignored.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

End Class
'----------------------------------------------------------------------------------------------------------
'--                                    END OF PROGRAM 
'----------------------------------------------------------------------------------------------------------
