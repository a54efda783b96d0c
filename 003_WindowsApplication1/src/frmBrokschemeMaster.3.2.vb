' Exports the four brokerage grids (jobbing, delivery, turnover, extra) to pipe-delimited files in
' the local output folder, and handles the form's load, refresh and Escape-key behaviour.
' GenerateFile writes one grid at a time. Before each file it calls CheckExchcount, which uses
' VisibleRowCount to bound its scan; a failed check stops the export there, so files for earlier
' grids stay on disk. Load and refreshForm both end by refilling the DNFillDisplay navigator and
' calling showClientDetails, and refreshForm keeps the navigator position across the refill.
' Option Compare Text makes every "=" string test below ignore case, including the "Save"
' menu-name test and the exchange and book-type matches.
Option Compare Text
Imports System.IO
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data.Helpers
Imports DevExpress.Data.Mask
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.Utils
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports System.Text
Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Private Variable Declaration"

#End Region

#Region "Grid Current Row Get Value"
#End Region
#Region "Generate Csv file"
    ''' <summary>
    ''' Each data line holds nine fields joined by eight "|" characters, in this order: exchange,
    ''' book type, the grid's own brokerage code, valid-upto, product description, group code,
    ''' product code, the selected firm and row id. All four files share the one timestamp suffix in
    ''' ltmstring, so a single run produces files such as "jobbing" and "delivery" followed by the
    ''' same 12 digits and ".csv".
    ''' </summary>
    Private Sub GenerateFile()
        Dim lcjobfile As String
        Dim lcdelfile As String
        Dim lcturnfile As String
        Dim lcextrafile As String
        Dim writer As StreamWriter = Nothing
        Try
            'Initializing 
            lcjobfile = ""
            lcdelfile = ""
            lcturnfile = ""
            lcextrafile = ""
            'Description Filename
            ltmstring = Now.ToString("ddMMyyHHmmss") & ".csv"
            'Create File Name
            lcjobfile = "\jobbing" & ltmstring
            mfilejob = "jobbing" & ltmstring
            ' The module-level file name is set before this check, so it holds the new name even
            ' when the check fails and no jobbing file is written.
            If Not (CheckExchcount(grvwldjobbingbrokerage)) Then
                Exit Sub
            End If
            ' The second argument, False, overwrites any existing file with this name rather than
            ' appending to it.
            writer = New StreamWriter(gcLocalOutPutFolder & lcjobfile, False, System.Text.Encoding.Default)
            ' Closing and validating the active editor commits any cell still being typed, so that
            ' edit is included in the output.
            grvwldjobbingbrokerage.CloseEditor()
            grvwldjobbingbrokerage.ValidateEditor()
            With grvwldjobbingbrokerage
                For lnRow As Int32 = 0 To .RowCount - 1
                    ' The export stops at the first row whose exchange code is blank, so any rows
                    ' after that row are not written.
                    If .GetRowCellValue(lnRow, "CEXCHCODE").ToString.Trim = "" Then Exit For
                    lcgeneratefile = ""
                    lcgeneratefile &= .GetRowCellValue(lnRow, "CEXCHCODE") + "|"
                    lcgeneratefile &= .GetRowCellValue(lnRow, "CBOOKTYPE") + "|"
                    lcgeneratefile &= .GetRowCellValue(lnRow, "CJOBBINGBROKCODE") + "|"
                    lcgeneratefile &= .GetRowCellValue(lnRow, "DVALIDUPTO") + "|"
                    lcgeneratefile &= .GetRowCellValue(lnRow, "CPRODUCTDESCRIPTION") + "|"
                    lcgeneratefile &= .GetRowCellValue(lnRow, "CGROUPCODE") + "|"
                    lcgeneratefile += .GetRowCellValue(lnRow, "NPROUCTCODE").ToString + "|"
                    ' Every line carries the firm chosen in leFirm, not a value taken from the row
                    ' itself.
                    lcgeneratefile += leFirm.EditValue.ToString.Trim + "|"
                    lcgeneratefile += .GetRowCellValue(lnRow, "CROWID").ToString
                    writer.WriteLine(lcgeneratefile)
                Next
            End With
            ''Writing Last Line in File
            writer.WriteLine("||||")
            ' Each file is closed before the next grid is checked, so a failure on a later grid
            ' leaves this file complete on disk.
            writer.Close()

            lcdelfile = "\delivery" & ltmstring
            mfiledel = "delivery" & ltmstring

            ' If the delivery check fails, the jobbing file has already been written and the
            ' method returns without writing the delivery, turnover or extra files.
            If Not (CheckExchcount(grvwlddeliverybrokerage)) Then
                Exit Sub
            End If
            writer = New StreamWriter(gcLocalOutPutFolder & lcdelfile, False, System.Text.Encoding.Default)
            grvwlddeliverybrokerage.CloseEditor()
            grvwlddeliverybrokerage.ValidateEditor()
            With grvwlddeliverybrokerage
                For lnRow As Int32 = 0 To .RowCount - 1
                    ' Rows whose exchange cell returns Nothing are skipped here, and the loop
                    ' moves on to the next row.
                    If Not .GetRowCellValue(lnRow, "CEXCHCODE") Is Nothing Then
                        If .GetRowCellValue(lnRow, "CEXCHCODE").ToString.Trim = "" Then Exit For
                        lcgeneratefile = ""
                        lcgeneratefile &= .GetRowCellValue(lnRow, "CEXCHCODE") + "|"
                        lcgeneratefile &= .GetRowCellValue(lnRow, "CBOOKTYPE") + "|"
                        lcgeneratefile &= .GetRowCellValue(lnRow, "CDELIVERYBROKCODE") + "|"
                        lcgeneratefile &= .GetRowCellValue(lnRow, "DVALIDUPTO") + "|"
                        lcgeneratefile &= .GetRowCellValue(lnRow, "CPRODUCTDESCRIPTION") + "|"
                        lcgeneratefile &= .GetRowCellValue(lnRow, "CGROUPCODE") + "|"
                        lcgeneratefile += .GetRowCellValue(lnRow, "NPROUCTCODE").ToString + "|"
                        lcgeneratefile += leFirm.EditValue.ToString.Trim + "|"
                        lcgeneratefile += .GetRowCellValue(lnRow, "CROWID").ToString
                        writer.WriteLine(lcgeneratefile)
                    End If
                Next
            End With
            ''Writing Last Line in File
            writer.WriteLine("||||")
            writer.Close()

            ' The turnover file follows the same sequence as the first two: set the name, run the
            ' check, write the rows, then the trailer line.
            lcturnfile = "\turnover" & ltmstring
            mfileturn = "turnover" & ltmstring

            If Not (CheckExchcount(grvwldturnoverbrokerage)) Then
                Exit Sub
            End If
            writer = New StreamWriter(gcLocalOutPutFolder & lcturnfile, False, System.Text.Encoding.Default)
            grvwldturnoverbrokerage.CloseEditor()
            grvwldturnoverbrokerage.ValidateEditor()

            With grvwldturnoverbrokerage
                For lnRow As Int32 = 0 To .RowCount - 1
                    If .GetRowCellValue(lnRow, "CEXCHCODE").ToString.Trim = "" Then Exit For
                    lcgeneratefile = ""
                    lcgeneratefile &= .GetRowCellValue(lnRow, "CEXCHCODE") + "|"
                    lcgeneratefile &= .GetRowCellValue(lnRow, "CBOOKTYPE") + "|"
                    lcgeneratefile &= .GetRowCellValue(lnRow, "CTURNOVERBROKCODE") + "|"
                    lcgeneratefile &= .GetRowCellValue(lnRow, "DVALIDUPTO") + "|"
                    lcgeneratefile &= .GetRowCellValue(lnRow, "CPRODUCTDESCRIPTION") + "|"
                    lcgeneratefile &= .GetRowCellValue(lnRow, "CGROUPCODE") + "|"
                    lcgeneratefile += .GetRowCellValue(lnRow, "NPROUCTCODE").ToString + "|"
                    lcgeneratefile += leFirm.EditValue.ToString.Trim + "|"
                    lcgeneratefile += .GetRowCellValue(lnRow, "CROWID").ToString
                    writer.WriteLine(lcgeneratefile)
                Next
            End With
            ''Writing Last Line in File
            writer.WriteLine("||||")
            writer.Close()

            lcextrafile = "\extra" & ltmstring
            mfileextra = "extra" & ltmstring
            If Not (CheckExchcount(grvwextrabrokerage)) Then
                Exit Sub
            End If
            writer = New StreamWriter(gcLocalOutPutFolder & lcextrafile, False, System.Text.Encoding.Default)
            grvwextrabrokerage.CloseEditor()
            grvwextrabrokerage.ValidateEditor()
            With grvwextrabrokerage
                For lnRow As Int32 = 0 To .RowCount - 1
                    ' In the extra grid, a row whose exchange cell returns Nothing ends the loop,
                    ' just as a blank exchange code does.
                    If .GetRowCellValue(lnRow, "CEXCHCODE") Is Nothing Then
                        Exit For
                    End If
                    If .GetRowCellValue(lnRow, "CEXCHCODE").ToString.Trim = "" Then Exit For
                    lcgeneratefile = ""
                    lcgeneratefile &= .GetRowCellValue(lnRow, "CEXCHCODE") + "|"
                    lcgeneratefile &= .GetRowCellValue(lnRow, "CBOOKTYPE") + "|"
                    lcgeneratefile &= .GetRowCellValue(lnRow, "CEXTRACHARGESCODE") + "|"
                    lcgeneratefile &= .GetRowCellValue(lnRow, "DVALIDUPTO") + "|"
                    lcgeneratefile &= .GetRowCellValue(lnRow, "CPRODUCTDESCRIPTION") + "|"
                    lcgeneratefile &= .GetRowCellValue(lnRow, "CGROUPCODE") + "|"
                    lcgeneratefile += .GetRowCellValue(lnRow, "NPROUCTCODE").ToString + "|"
                    lcgeneratefile += leFirm.EditValue.ToString.Trim + "|"
                    lcgeneratefile += .GetRowCellValue(lnRow, "CROWID").ToString
                    writer.WriteLine(lcgeneratefile)
                Next
            End With
            ''Writing Last Line in File
            writer.WriteLine("||||")
            writer.Close()
            ''End Create file
        Catch ex As Exception
            ' On any error the open writer is closed so the file handle is released, and the error
            ' is passed to CatchOperations together with this form.
            If writer IsNot Nothing Then writer.Close()
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
#Region "Get Row Count"
    ''' <summary>
    ''' The count comes from copying the grid's DataView into a new table, so it is the number of
    ''' rows in that view. A grid with no data source counts as 0.
    ''' </summary>
    Private Function VisibleRowCount(ByRef logrid As GridView) As Integer
        Dim lndatatable As DataTable
        If logrid.DataSource IsNot Nothing Then
            lndatatable = (TryCast(logrid.DataSource, DataView)).ToTable()
            Return lndatatable.Rows.Count
        Else
            Return 0
        End If

    End Function
#End Region
#Region "Check Duplicate record Entry"
    ''' <summary>
    ''' Returns True when every row that is not dated 31/12/2999 has another row with the same
    ''' exchange, book type and product code that is dated 31/12/2999. If it returns False, a
    ''' message names the grid and the exchange and book type that were last examined.
    ''' </summary>
    Private Function CheckExchcount(ByRef logrid As GridView) As Boolean
        Dim lcexchangecode As String
        Dim lcbooktype As String
        Dim lncount As Int32
        Dim lnProduct As Int32
        Try
            lcexchangecode = ""
            lcbooktype = ""
            lncount = 0
            lnProduct = 0
            ' The result starts as True, so a grid with no rows passes the check.
            CheckExchcount = True
            ' The outer loop runs to VisibleRowCount, while the inner loop runs to the grid's
            ' RowCount.
            For lnsrow As Integer = 0 To VisibleRowCount(logrid) - 1

                ' Rows dated 31/12/2999 are the default rows described in the message below. They
                ' are not checked themselves; they only satisfy the other rows.
                If Not Format(logrid.GetRowCellValue(lnsrow, "DVALIDUPTO"), "dd/MM/yyyy") = "31/12/2999" Then
                    lcexchangecode = logrid.GetRowCellValue(lnsrow, "CEXCHCODE")
                    lcbooktype = logrid.GetRowCellValue(lnsrow, "CBOOKTYPE")
                    lnProduct = logrid.GetRowCellValue(lnsrow, "NPROUCTCODE")
                    lncount = 0
                    For lnerow As Integer = 0 To logrid.RowCount - 1
                        If Not lnerow = lnsrow Then
                            ' Example: a row with exchange A, book X, product 1 and an ordinary
                            ' date passes if another row with A, X, 1 is dated 31/12/2999. A
                            ' matching row with any other date does not satisfy it, and the search
                            ' continues.
                            If logrid.GetRowCellValue(lnerow, "CEXCHCODE") = lcexchangecode And logrid.GetRowCellValue(lnerow, "CBOOKTYPE") = lcbooktype And logrid.GetRowCellValue(lnerow, "NPROUCTCODE") = lnProduct Then
                                If Format(logrid.GetRowCellValue(lnerow, "DVALIDUPTO"), "dd/MM/yyyy") = "31/12/2999" Then
                                    CheckExchcount = True
                                    ' lncount is reset for each row, so it shows whether this row
                                    ' has its default row.
                                    lncount += 1
                                    Exit For
                                Else
                                    CheckExchcount = False
                                End If
                            Else
                                ' Reaching the last row with no default row found ends the inner
                                ' search as a failure.
                                If lnerow = logrid.RowCount - 1 And lncount = 0 Then
                                    CheckExchcount = False
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                    ' The first row that has no default row stops the whole scan, so the message
                    ' reports that row's exchange and book type.
                    If lncount = 0 Then
                        CheckExchcount = False
                        Exit For
                    End If
                End If
            Next
            ' A scan that ends after a successful match leaves lncount at 1, so no message is
            ' shown in that case.
            If CheckExchcount = False And lncount = 0 Then
                XtraMessageBox.Show("Default Date is not set for Exchange " + lcexchangecode + " and Book Type " + lcbooktype + " in " + logrid.Name, "ZENSATRO - LD Brokerage Default Date")
            End If
        Catch ex As Exception
            ' On an error the check is treated as failed and False is returned.
            CheckExchcount = False
            CatchOperations(ex, Nothing)
        End Try
        Return CheckExchcount
    End Function
#End Region
#Region "Preocedure for refresh the form"
    ''' <summary>
    ''' Puts the form back into browse mode: it clears and locks the controls, enables every menu
    ''' item except Save, and reloads the navigator and the details for mcSchemecode.
    ''' </summary>
    Private Sub refreshForm()
        Dim loCtl As Object
        Try

            mcUact = ""
            ' The controls are cleared first and then locked, so no stale values remain editable.
            moLdcommFunc.LD_ClearControls(Me) 'calling clearcontrol here 
            moLdcommFunc.LD_EnableChange(Me, False) 'calling enablechage
            ' Menu items are compared by their name property. Under Option Compare Text, "save"
            ' would also match.
            For Each loCtl In brMainMenu.Items 'Menu items
                If loCtl.name = "Save" Then
                    loCtl.enabled = False
                Else
                    loCtl.enabled = True
                End If
            Next
            ' The navigator position is saved before FillDNFillDisplay and restored afterwards, so
            ' the user stays on the same record after the refill.
            mnrecpos = DNFillDisplay.Position
            FillDNFillDisplay()
            DNFillDisplay.Position = mnrecpos
            showClientDetails(mcSchemecode)
            DNFillDisplay.Enabled = True
        Catch LO_exc As Exception
            CatchOperations(LO_exc, Me)
        End Try
    End Sub
#End Region

#Region "Form Activate"
    Private Sub frmSHCILschemeMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window's close button is disabled, so the form is closed through the menu's Exit
        ' item or by other code.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Dim lctagtype As String = ""
        Me.Top = 0
        Me.Left = 0
        Try
            'allow key preview
            Me.KeyPreview = True

            ''Add tool bar 
            brMainMenu.Images = imgBrokSchemeMaster
            Dim newList As New ArrayList
            Dim lcsql As String
            Dim lcerror As String
            lcerror = ""
            ' These six entries are passed to LD_ToolBar, which builds the items of brMainMenu.
            With newList
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("&Browse$4")
                .Add("E&xit$5")
            End With

            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar3, newList)

            moLdcommFunc.LD_EnableChange(Me, False)
            lcsql = ""
            Dim lotable As New DataTable

            lcsql = ""
            lcsql += " SELECT tblbrokscheme.CSCHEMECODE from tblbrokscheme "

            ' Only the first scheme code returned is used. If the query returns no rows,
            ' lcSchemecode keeps its existing value before showClientDetails is called.
            lotable = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcerror)
            If lotable.Rows.Count > 0 Then
                lcSchemecode = lotable.Rows(0)("CSCHEMECODE")
            End If
            showClientDetails(lcSchemecode)
            ''Disable the Save Menu
            For Each loCtl As Object In brMainMenu.Items
                If loCtl.name = "Save" Then
                    loCtl.enabled = False
                Else
                    loCtl.enabled = True
                End If
                ' Each menu item's hint is set to its own name.
                loCtl.hint = loCtl.name
            Next

            ''Set Blank in each grid reload
            repoleldjobbbrok.NullText = " "
            repoleldturnbrok.NullText = " "
            repoleldextrabrok.NullText = " "
            repolelddelbrok.NullText = " "
            ' The lookup editors above show a single space for empty cells, and the navigator is
            ' filled before the grids are locked for browsing.
            FillDNFillDisplay()
            EnableDisablegrids(False)
            ' The "Loading..." wait form is closed once the grids are filled and locked.
            WaitForm.Instance("Loading...", Nothing) = False
            ''Set Workingset

            SetWorkingSet()


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Only Escape is handled. The user is asked to confirm before the form is cleared.
    ''' </summary>
    Private Sub frmSHCILschemeMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim litest As Object
        Dim lcresult As String
        Dim lcsql As String = ""
        Dim lotable As New DataTable
        Dim lcerror As String = ""
        Try
            litest = Keys.ControlKey
            Select Case e.KeyCode
                Case Keys.Escape
                    lcresult = XtraMessageBox.Show("Clear Form Details", "ZENSATRO - Client Brokerage Updation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    Select Case lcresult
                        ' A Yes answer runs refreshForm, which discards unsaved edits and returns
                        ' the form to browse mode; No leaves the form unchanged.
                        Case vbYes
                            '''Refresh the form

                            refreshForm()
                        Case vbNo
                            Exit Select
                    End Select
            End Select
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
End Class
