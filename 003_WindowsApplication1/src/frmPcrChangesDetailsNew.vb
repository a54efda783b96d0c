' Shows a client's PCR change records in read-only DevExpress grids spread over tabs for the
' changes, bank details, DP details and segment details. In the re-KYC case it also shows tabs for
' e-KYC PDF documents and images. On load, gobjConst(16) and the shared boolrekyc flag decide
' which calling form supplies the client and transaction keys, and which query mode (1 or 2) is
' sent to m_clsClientPCR. Each result string becomes a DataTable, and a grid tab is made visible
' only when its table has rows. The document tabs are filled on first click through
' fndisplaypcrchangeData, which stores the PDF and image rows in fields that the next buttons then
' cycle through. Toolbar items, dispatched by image index, export the current grid, close the
' form, or open the filter and grid-option dialogs, while right-click menus on the two main grids
' pass layout saving to clsShortCutMenu.
Option Compare Text
Imports System.IO
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils.Behaviors
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base

Public Class frmPcrChangesDetailsNew
    Private mblnflag As Boolean
    ''' <summary>
    ''' Holds the raw result string of each data call in the load handler and is cleared before each
    ''' section, so a section whose branches all fail to match leaves it empty.
    ''' </summary>
    Private strResult As String = String.Empty
    ''' <summary>
    ''' Table bound to the main PCR changes grid, built from the first query in the load handler.
    ''' </summary>
    Private mdtpcrchange As New DataTable
    Private mdtekycdocs As New DataTable
    Private mintdoccount As Integer = 0
    ''' <summary>
    ''' Bytes of the PDF currently in the viewer, set by fndisplaypcrchangeData and cmdnext_Click
    ''' and written out unchanged by cmdpdfsave_Click.
    ''' </summary>
    Private mbytdocpdf As Byte()
    ''' <summary>
    ''' Set to True just before the toolbar Close action calls Me.Close.
    ''' </summary>
    Private BoolCloseScreen As Boolean = False
    ''' <summary>
    ''' Image rows (doc_type 'I') for the client; row 0 is shown first and cmdNextImage_Click walks
    ''' the rest using mintimagecount.
    ''' </summary>
    Private mdtdocsimage As New DataTable
    ''' <summary>
    ''' Index of the next image row to show; chknextimage stays False until the first click, so that
    ''' click steps past row 0, which is already on screen.
    ''' </summary>
    Private mintimagecount As Integer = 0
    Private chknextimage As Boolean = False
    ''' <summary>
    ''' Becomes True after the first visit to either document tab, so the document query runs at
    ''' most once per form instance.
    ''' </summary>
    Private chkpagevisible As Boolean = False
    ''' <summary>
    ''' PDF rows (doc_type 'P'); cmdnext_Click cycles through them with mintpdfcount and chknextpdf,
    ''' using the same pattern as the image counters.
    ''' </summary>
    Private mdtdocspdf As New DataTable
    Private mintpdfcount As Integer = 0
    Private chknextpdf As Boolean = False
    ''' <summary>
    ''' Separate shortcut-menu helpers for the PCR changes grid and the bank grid; NewcolumnName is
    ''' handled here only for the first one.
    ''' </summary>
    Private WithEvents moShortCutMenu As New clsShortCutMenu
    Private WithEvents moShortCutMenubank As New clsShortCutMenu
    Public m_clsClientPCR As New TORVEDOR.clsClientPCR
    Public Shared strzoomformclose As String = ""
    ''' <summary>
    ''' Shared flag set before the form opens; when True, the load handler reads its keys from the
    ''' re-KYC report form, uses query mode 2 and shows the bank, PDF and document tabs.
    ''' </summary>
    Public Shared boolrekyc As Boolean = False
#Region "LoadingEvent"
    ''' <summary>
    ''' Fills the tabs in a fixed order: PCR changes, bank, DP, segment, each from its own call on
    ''' m_clsClientPCR. Every tab starts hidden with an unbound grid, so a grid tab appears only if
    ''' its query returns at least one row.
    ''' </summary>
    Private Sub frmPcrChangesDetailsNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '==============================Activation of ToolBarButtons==========================================================
        Me.ctxtEkycDocId.ReadOnly = True
        Me.ctxtpdfdesc.ReadOnly = True
        ' BarManagerRptAll_ItemClick dispatches on image indexes 0 to 3 as Save, Close, Filter
        ' Condition and Grid Options, which matches the order of this list.
        Dim loToolBar As New LDToolBar
        Dim larrayList As New ArrayList
        larrayList.Add("Save")
        larrayList.Add("Close")
        larrayList.Add("Filter Condition")
        larrayList.Add("Grid Options")
        loToolBar.LD_ToolBar(Me, Me.BarManagerRptAll, Me.Bar1, larrayList)
        '========================================================================================================================
        tbpagPCRChanges.PageVisible = False
        tbpagBank.PageVisible = False
        tbpagDPdetails.PageVisible = False
        tbpagSegment.PageVisible = False
        tbpagepdf.PageVisible = False
        tbpagedocument.PageVisible = False
        Me.PdfViewer1.Visible = False
        tabmain.SelectedTabPage = tbpagPCRChanges
        grconpcrchangesdt.DataSource = Nothing
        Me.GrconBankdetails.DataSource = Nothing
        Me.grconDPdetails.DataSource = Nothing
        Me.grconSegment.DataSource = Nothing
        ' Option Compare Text makes these string tests case-insensitive. Mode 1 queries by the
        ' common client number and transaction number held by the PCR form, and passes empty
        ' client code and firm arguments.
        If gobjConst(16) = "pcrchange" And boolrekyc = False Then
            Me.Text = "PCR Changes Details"
            strResult = ""
            strResult &= m_clsClientPCR.getpcrchangesdetails(1, FrmDalvezoPCR.CurrentCommonClientNumber, FrmDalvezoPCR.CurrentTransNumber, "", "", strnowtiming)
        ElseIf gobjConst(16) = "analysispcrchanged" And boolrekyc = False Then
            Me.Text = "PCR Changes Details (Analysis)"
            Me.BringToFront()
            strResult = ""
            strResult &= m_clsClientPCR.getpcrchangesdetails(1, frmClmastModification.CurrentCommonClientNumber, frmClmastModification.CurrentTransNumber, "", "", strnowtiming)
            Me.tbpagPCRChanges.Text = "Previous PCR Changes"
        ElseIf boolrekyc = True Then
            Me.BringToFront()
            strResult = ""
            strResult &= m_clsClientPCR.getpcrchangesdetails(2, "", frmREKYCMISReport.mnekycdoucmentno, frmREKYCMISReport.mcclientcode, frmREKYCMISReport.mcfirmnumber, strnowtiming)
            ' Shows the header group with client code, name and document id, all locked against
            ' editing.
            Me.LayoutControlGroup1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Me.ctxtclientcode.Text = frmREKYCMISReport.mcclientcode
            Me.ctxtclientname.Text = frmREKYCMISReport.mcclientname
            Me.ctxtEkycDocId.Text = frmREKYCMISReport.mnekycdoucmentno

            Me.ctxtclientcode.ReadOnly = True
            Me.ctxtclientname.ReadOnly = True
            Me.tbpagPCRChanges.Text = "Previous PCR Changes"
            Me.tbpagBank.PageVisible = True
            Me.tbpagepdf.PageVisible = True
            Me.tbpagedocument.PageVisible = True
        End If
        ' Conversion runs whichever branch was taken; if the table is Nothing or has no rows, the
        ' grid stays unbound and the tab stays hidden.
        mdtpcrchange = fndatatblnotencrypted(strResult, strnowtiming)
        If mdtpcrchange IsNot Nothing Then
            If mdtpcrchange.Rows.Count > 0 Then
                grconpcrchangesdt.DataSource = mdtpcrchange
                tbpagPCRChanges.PageVisible = True
                Me.grvwpcrchangesdt.OptionsView.ShowAutoFilterRow = True
                ' An auto-filter row is shown above the data, but the filter panel is never shown.
                Me.grvwpcrchangesdt.OptionsView.ShowFilterPanelMode = ShowFilterPanelMode.Never
                Me.grvwpcrchangesdt.OptionsBehavior.Editable = False
                grvwpcrchangesdt.OptionsView.ColumnAutoWidth = True
                '===== Set The Background Color Based On Shelter Or Oasis =============================================================
                fnAssignShelterOasisGridColour(grvwpcrchangesdt)
                '====================================================================================================================================

                '=====This is not belongs to shelter = so reverting back Multi Select Row Mode ====================================================
                Me.grvwpcrchangesdt.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
                '====================================================================================================================================

                '===================Show Column Footer Summary==============================================================================
                If Me.grvwpcrchangesdt.Columns.Count > 0 Then
                    ' The count summary on the first column needs care with one row: it is added
                    ' only when that row's first cell is non-blank, so a single row with an empty
                    ' key gets no count. With two or more rows it is always added.
                    If grvwpcrchangesdt.RowCount = 1 Then
                        If CType(Me.grvwpcrchangesdt.GetRowCellValue(0, Me.grvwpcrchangesdt.Columns(0)), System.Object).ToString.Trim <> "" Then
                            Me.grvwpcrchangesdt.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "{0:n2}")
                        End If
                    ElseIf grvwpcrchangesdt.RowCount > 1 Then
                        Me.grvwpcrchangesdt.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "{0:n2}")
                    End If
                End If
                ' Brings the form forward once the grid is populated.
                Me.BringToFront()
                ' Column moving is turned on before fnLoadSavedLayOut applies any saved layout.
                Me.grvwpcrchangesdt.OptionsCustomization.AllowColumnMoving = True
                'loads the saved layout, if any, in the grid
                fnLoadSavedLayOut()
            End If
        End If
        '=============================BankDetails===============================================================================
        strResult = ""
        ' Bank details follow the same three-way branching as the first section, with the same key
        ' sources and query modes.
        If gobjConst(16) = "pcrchange" And boolrekyc = False Then
            strResult = ""

            strResult &= m_clsClientPCR.getpcrchangesbankdetails(1, FrmDalvezoPCR.CurrentCommonClientNumber, FrmDalvezoPCR.CurrentTransNumber, "", "", strnowtiming)
        ElseIf gobjConst(16) = "analysispcrchanged" And boolrekyc = False Then
            ' The analysis branch sets the caption again here; it does not depend on the first
            ' section having run.
            Me.Text = "PCR Changes Details (Analysis)"
            Me.BringToFront()
            strResult = ""

            strResult &= m_clsClientPCR.getpcrchangesbankdetails(1, frmClmastModification.CurrentCommonClientNumber, frmClmastModification.CurrentTransNumber, "", "", strnowtiming)

        ElseIf boolrekyc = True Then
            Me.BringToFront()
            strResult = ""
            strResult &= m_clsClientPCR.getpcrchangesbankdetails(2, "", frmREKYCMISReport.mnekycdoucmentno, frmREKYCMISReport.mcclientcode, frmREKYCMISReport.mcfirmnumber, strnowtiming)

        End If
        Dim dtBankdetailsnew As DataTable
        ' An empty result skips conversion. The grid is bound once before the row check and again
        ' inside it, so a non-Nothing table with no rows stays bound while its tab stays hidden.
        If strResult <> "" Then

            dtBankdetailsnew = New DataTable
            dtBankdetailsnew = fndatatblnotencrypted(strResult, strnowtiming)
            Me.GrconBankdetails.DataSource = dtBankdetailsnew
            If dtBankdetailsnew IsNot Nothing Then
                If dtBankdetailsnew.Rows.Count > 0 Then
                    Me.GrconBankdetails.DataSource = dtBankdetailsnew
                    Me.tbpagBank.PageVisible = True
                    grvwbankdetails.OptionsView.ShowAutoFilterRow = True
                    grvwbankdetails.OptionsView.ShowFilterPanelMode = ShowFilterPanelMode.Never
                    grvwbankdetails.OptionsBehavior.Editable = False

                    '===== Set The Background Color Based On Shelter Or Oasis =============================================================
                    fnAssignShelterOasisGridColour(grvwbankdetails)
                    '====================================================================================================================================

                    '=====This is not belongs to shelter = so reverting back Multi Select Row Mode ====================================================
                    Me.grvwbankdetails.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
                    '====================================================================================================================================

                    '===================Show Column Footer Summary==============================================================================
                    If Me.grvwbankdetails.Columns.Count > 0 Then
                        ' With one row, the count is added only when that row's second cell (index
                        ' 1) is non-blank. The count itself always goes on column 0, and with more
                        ' rows it is added without the check.
                        If grvwbankdetails.RowCount = 1 Then
                            If CType(Me.grvwbankdetails.GetRowCellValue(0, Me.grvwbankdetails.Columns(1)), System.Object).ToString.Trim <> "" Then
                                Me.grvwbankdetails.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "{0:n2}")
                            End If
                        ElseIf grvwbankdetails.RowCount > 1 Then
                            Me.grvwbankdetails.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "{0:n2}")
                        End If
                    End If
                    Me.BringToFront()
                    grvwbankdetails.OptionsCustomization.AllowColumnMoving = True
                    'loads the saved layout, if any, in the grid
                    fnLoadSavedLayOut()
                End If
            End If
        End If

        '=============================DPdetails===========================================================================

        strResult = ""
        ' The DP and segment queries have no re-KYC branch and ignore boolrekyc, so gobjConst(16)
        ' alone decides whether they run.
        If gobjConst(16) = "pcrchange" Then
            strResult = ""

            ' These calls take four arguments and assign the result directly instead of appending.
            strResult = m_clsClientPCR.getpcrchangesdpdetails(1, FrmDalvezoPCR.CurrentCommonClientNumber, FrmDalvezoPCR.CurrentTransNumber, strnowtiming)
        ElseIf gobjConst(16) = "analysispcrchanged" Then
            Me.Text = "PCR Changes Details (Analysis)"
            Me.BringToFront()
            strResult = ""
            strResult = m_clsClientPCR.getpcrchangesdpdetails(1, frmClmastModification.CurrentCommonClientNumber, frmClmastModification.CurrentTransNumber, strnowtiming)
        End If
        Dim dtDpdetailsnew As DataTable
        If strResult <> "" Then

            dtDpdetailsnew = New DataTable
            dtDpdetailsnew = fndatatblnotencrypted(strResult, strnowtiming)
            ' As in the bank section, the grid is bound before the row check; the tab is shown
            ' only when rows exist.
            Me.grconDPdetails.DataSource = dtDpdetailsnew
            If dtDpdetailsnew IsNot Nothing Then
                If dtDpdetailsnew.Rows.Count > 0 Then
                    Me.grconDPdetails.DataSource = dtDpdetailsnew
                    Me.tbpagDPdetails.PageVisible = True
                    grvwDPdetails.OptionsView.ShowAutoFilterRow = True
                    grvwDPdetails.OptionsView.ShowFilterPanelMode = ShowFilterPanelMode.Never
                    grvwDPdetails.OptionsBehavior.Editable = False
                    grvwDPdetails.OptionsView.ColumnAutoWidth = True
                    '===== Set The Background Color Based On Shelter Or Oasis =============================================================
                    fnAssignShelterOasisGridColour(grvwDPdetails)
                    '====================================================================================================================================

                End If
            End If
        End If
        ' Segment details follow the same pattern as the DP section.
        strResult = ""
        If gobjConst(16) = "pcrchange" Then
            strResult = ""

            strResult = m_clsClientPCR.getpcrchangessegmentdetails(1, FrmDalvezoPCR.CurrentCommonClientNumber, FrmDalvezoPCR.CurrentTransNumber, strnowtiming)
        ElseIf gobjConst(16) = "analysispcrchanged" Then
            Me.Text = "PCR Changes Details (Analysis)"
            Me.BringToFront()
            strResult = ""
            strResult = m_clsClientPCR.getpcrchangessegmentdetails(1, frmClmastModification.CurrentCommonClientNumber, frmClmastModification.CurrentTransNumber, strnowtiming)
        End If
        Dim dtSegmentdetailsnew As DataTable
        If strResult <> "" Then

            dtSegmentdetailsnew = New DataTable
            dtSegmentdetailsnew = fndatatblnotencrypted(strResult, strnowtiming)
            Me.grconSegment.DataSource = dtSegmentdetailsnew
            If dtSegmentdetailsnew IsNot Nothing Then
                If dtSegmentdetailsnew.Rows.Count > 0 Then
                    Me.grconSegment.DataSource = dtSegmentdetailsnew
                    Me.tbpagSegment.PageVisible = True
                    grvwSegment.OptionsView.ShowAutoFilterRow = True
                    grvwSegment.OptionsView.ShowFilterPanelMode = ShowFilterPanelMode.Never
                    grvwSegment.OptionsBehavior.Editable = False
                    grvwSegment.OptionsView.ColumnAutoWidth = True
                    '===== Set The Background Color Based On Shelter Or Oasis =============================================================
                    fnAssignShelterOasisGridColour(grvwSegment)
                    '====================================================================================================================================

                End If
            End If
        End If


        ' Ends with the PCR changes tab selected, as it was at the start.
        tabmain.SelectedTabPage = tbpagPCRChanges
    End Sub
#End Region

    ' shows the e-KYC documents and images of the client
    Private Sub fndisplaypcrchangeData()
        ' Loads all e-KYC documents for the re-KYC client in one mode-3 call and splits them by
        ' doc_type into the PDF and image tables kept in fields. It is called only from
        ' tabmain_Click, on the first visit to a document tab.
        Dim strResult As String = String.Empty
        Dim dt As New DataTable
        Dim trnumber As String = String.Empty

        Dim ekycdocstream As New MemoryStream
        Dim ImageBytes As Byte()
        Try
            Dim clientcodenew As String = frmREKYCMISReport.mcclientcode
            Dim firmnumbernew As String = frmREKYCMISReport.mcfirmnumber
            ' The document number from the report form is converted implicitly to Integer here.
            Dim ekycdocumentidnew As Integer = frmREKYCMISReport.mnekycdoucmentno

            strResult = ""
            dt = Nothing
            strResult = m_clsClientPCR.getpcrchangesdetails(3, "", ekycdocumentidnew, clientcodenew, firmnumbernew, strnowtiming)
            ' This result is decrypted with the common key and IV. The status comes back in
            ' trnumber: its first two characters are a code, and any code other than '00' shows
            ' the remaining text and stops loading.
            dt = clsUtilityXtra.DecryptXmaslData(strResult, CommonKey, CommonIV, mnWebServiceCtry(0), trnumber, strnowtiming)
            Dim Chkstatus As String = trnumber.Substring(0, 2)
            If Chkstatus <> "00" Then
                XtraMessageBox.Show(trnumber.Substring(2), Me.Text)
                Exit Try
            End If
            ' CopyToDataTable throws on an empty row set, so it is reached only after the Select
            ' has found at least one PDF row.
            Dim drpdfdocs() As DataRow = dt.Select("doc_type = 'P'")
            If drpdfdocs.Count > 0 Then
                mdtdocspdf = dt.Select("doc_type = 'P'").CopyToDataTable
                For intrawcnt = 0 To mdtdocspdf.Rows.Count - 1
                    ' Every PDF row is checked. Each row whose doc_descri converts to 99 is loaded
                    ' into the viewer with its name shown, so if several match, the last one stays
                    ' on screen. A non-numeric doc_descri makes CDbl throw, which ends the load in
                    ' the Catch.
                    If CDbl(mdtdocspdf.Rows(intrawcnt)("doc_descri").ToString.Trim) = 99 Then
                        If Not IsDBNull(mdtdocspdf.Rows(intrawcnt)("ekyc_doc")) Then
                            mbytdocpdf = mdtdocspdf.Rows(intrawcnt)("ekyc_doc")
                            ekycdocstream = New MemoryStream(mbytdocpdf)
                            PdfViewer1.LoadDocument(ekycdocstream)
                        End If
                        Me.ctxtpdfdesc.Text = (mdtdocspdf.Rows(intrawcnt)("doc_visible_name").ToString.Trim)
                    End If
                Next
            End If
            ' When no image rows match, mdtdocsimage keeps its earlier content (empty at first),
            ' and the picture is left unchanged.
            If dt.Rows.Count > 0 Then
                Dim drimagedocs() As DataRow = dt.Select("doc_type = 'I'")
                If drimagedocs.Count > 0 Then
                    mdtdocsimage = dt.Select("doc_type = 'I'").CopyToDataTable
                End If
                If mdtdocsimage.Rows.Count > 0 Then
                    If Not IsDBNull(mdtdocsimage.Rows(0)("ekyc_doc")) Then
                        ImageBytes = mdtdocsimage.Rows(0)("ekyc_doc")
                        ekycdocstream = New MemoryStream(ImageBytes)
                        ' The stream is not disposed here; GDI+ needs it to stay open for as long
                        ' as the image created from it is in use.
                        PctImage.Image = Image.FromStream(ekycdocstream)
                    Else
                        PctImage.Image = Nothing
                    End If
                End If
            Else
                ' With no documents at all, the picture is cleared.
                PctImage.Image = Nothing
            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try

    End Sub

#Region "savetoExcel"
    ''' <summary>
    ''' Returns the chosen .xls path, or an empty string if the dialog is cancelled.
    ''' </summary>
    Private Function fnbrowsefilename(ByVal strFileTitle As String) As String

        Dim sfd As SaveFileDialog = New SaveFileDialog()
        sfd.Filter = "(*.Xls)|*.xls"
        sfd.FileName = "PcrChangeDetailsdata"
        If (sfd.ShowDialog() = DialogResult.OK) Then
            Return sfd.FileName
        Else
            Return ""
        End If

    End Function
    ''' <summary>
    ''' Exports the grid on the selected tab, but only for the PCR changes or bank tab; other tabs
    ''' export nothing.
    ''' </summary>
    Private Sub savetoexcel()
        Dim sw As StreamWriter = Nothing
        Try

            Dim strFileTitle As String
            If tabmain.SelectedTabPage.Name = "tbpagPCRChanges" Then
                strFileTitle = "PcrChanges"
                ' Above 60,000 rows, it asks for a path, passes it to
                ' fnExportToExcelInBoundScenario, and then shows the row-limit message. Otherwise
                ' fnExportToExcel handles the whole export.
                If Me.grvwpcrchangesdt.RowCount > 60000 Then
                    Dim strPath As String
                    Dim bUpdate As Boolean
                    strPath = fnbrowsefilename(strFileTitle)
                    bUpdate = fnExportToExcelInBoundScenario(Me.grvwpcrchangesdt, strPath, "")
                    Dim msgresult As DialogResult = XtraMessageBox.Show(Me, "Rows Exceeds 60,000 Hence Excel Is Doesn't Support", "Cannot Export " & Text, MessageBoxButtons.OK)
                Else
                    fnExportToExcel(Me.grvwpcrchangesdt, Me, True, strFileTitle, strFileTitle, False, True, False)


                End If
            End If
            If tabmain.SelectedTabPage.Name = "tbpagBank" Then
                strFileTitle = "Bankdetails"
                ' The bank tab uses the same 60,000-row split as the PCR changes tab.
                If Me.grvwbankdetails.RowCount > 60000 Then
                    Dim strPath As String
                    Dim bUpdate As Boolean
                    strPath = fnbrowsefilename(strFileTitle)
                    bUpdate = fnExportToExcelInBoundScenario(Me.grvwbankdetails, strPath, "")
                    XtraMessageBox.Show(Me, "Rows Exceeds 60,000 Hence Excel Is Doesn't Support", "Cannot Export " & Text, MessageBoxButtons.OK)

                Else
                    fnExportToExcel(Me.grvwbankdetails, Me, True, strFileTitle, strFileTitle, False, True, False)


                End If
            End If


        Catch ex As Exception
            If sw IsNot Nothing Then sw.Close()
            ShowError(ex, Me)
        End Try
    End Sub
#End Region


#Region "Filter"
    ''' <summary>
    ''' Opens the filter-expression dialog for a grid. The choice depends on PageEnabled, not on the
    ''' selected tab, and when both pages are enabled the bank grid, assigned second, is the one
    ''' passed.
    ''' </summary>
    Private Sub fnFilterCondition()
        Dim frm As FrmExpression = New FrmExpression()
        ' Places the dialog 50 pixels right and 100 pixels below the form's top-left corner.
        frm.Location = New Point(MyBase.Location.X + 50, MyBase.Location.Y + 100)
        If tbpagPCRChanges.PageEnabled = True Then
            frm.ExpressionGridView = Me.grvwpcrchangesdt
        End If
        If tbpagBank.PageEnabled = True Then
            frm.ExpressionGridView = Me.grvwbankdetails
        End If

        Dim result As DialogResult = frm.ShowDialog(Me)
    End Sub
#End Region
#Region "GridOptions"
    ''' <summary>
    ''' Picks the grid for the options dialog in the same way as fnFilterCondition, with the same
    ''' placement.
    ''' </summary>
    Private Sub fngridoptions()
        Dim frm As FrmGridOptions = New FrmGridOptions()
        frm.Location = New Point(MyBase.Location.X + 50, MyBase.Location.Y + 100)
        If tbpagPCRChanges.PageEnabled = True Then
            frm.grvOption = Me.grvwpcrchangesdt
        End If
        If tbpagBank.PageEnabled = True Then
            frm.grvOption = Me.grvwbankdetails
        End If

        Dim result As DialogResult = frm.ShowDialog(Me)
    End Sub
#End Region
#Region "ToolBariTem"
    ''' <summary>
    ''' Routes toolbar clicks by the clicked item's image index, in the order the load handler built
    ''' the toolbar.
    ''' </summary>
    Private Sub BarManagerRptAll_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerRptAll.ItemClick
        Select Case e.Item.ImageIndex
            Case 0
                savetoexcel()
            Case 1
                ' Closing needs a Yes in the confirmation box; any other answer leaves the form
                ' open.
                If XtraMessageBox.Show("Do you want to close the Screen", "Close " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    BoolCloseScreen = True
                    Me.Close()
                End If
            Case 2
                fnFilterCondition()

            Case 3
                fngridoptions()
        End Select
    End Sub
#End Region
    'Saves the displayed e-KYC PDF document
    Private Sub cmdpdfsave_Click(sender As Object, e As EventArgs) Handles cmdpdfsave.Click
        ' Writes mbytdocpdf, the document currently in the viewer, to the chosen path. The form
        ' caption is replaced with that path and then read back as the write target.
        Using saveDialog As New SaveFileDialog
            Dim result As DialogResult

            saveDialog.Title = "Save As"
            saveDialog.Filter = "Adobe Acrobat Document(*.pdf)|*.pdf"

            result = saveDialog.ShowDialog
            If result = DialogResult.OK Then
                Me.Text = saveDialog.FileName
                Me.Cursor = Cursors.WaitCursor
                Try
                    Dim strPath As String = Me.Text
                    ' If no PDF has been loaded, mbytdocpdf is Nothing; WriteAllBytes then throws,
                    ' and the Catch shows the exception message.
                    File.WriteAllBytes(strPath, mbytdocpdf)
                Catch ex As Exception
                    Dim msgresult As DialogResult = MessageBox.Show(ex.Message)
                Finally
                    ' The wait cursor is reset whether or not the write succeeds.
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Using
    End Sub
    'Control the Click event to load the next PDF file
    Private Sub cmdnext_Click(sender As Object, e As EventArgs) Handles cmdnext.Click
        ' Does nothing when there are fewer than two PDF rows. With three rows: the first click
        ' moves mintpdfcount from 0 to 1 and sets chknextpdf, shows row 1 and advances to 2. The
        ' next click shows row 2 and wraps to 0, and the one after shows row 0 and moves to 1. The
        ' cycle always starts from row 1, whichever row was loaded first.
        Dim setimage As Image
        If mdtdocspdf.Rows.Count > 1 Then
            If chknextpdf = False Then
                mintpdfcount = mintpdfcount + 1
            End If
            If mintpdfcount < mdtdocspdf.Rows.Count Then
                chknextpdf = True
                Dim ekycdocstream As New MemoryStream

                ' A null ekyc_doc leaves the previous PDF and bytes in place, but the description
                ' still changes to this row's name.
                If Not IsDBNull(mdtdocspdf.Rows(mintpdfcount)("ekyc_doc")) Then
                    mbytdocpdf = mdtdocspdf.Rows(mintpdfcount)("ekyc_doc")
                    ekycdocstream = New MemoryStream(mbytdocpdf)
                    PdfViewer1.LoadDocument(ekycdocstream)
                End If
                Me.ctxtpdfdesc.Text = mdtdocspdf.Rows(mintpdfcount)("doc_visible_name").ToString.Trim
                If mintpdfcount = (mdtdocspdf.Rows.Count - 1) Then
                    mintpdfcount = 0
                Else
                    mintpdfcount = mintpdfcount + 1
                End If

            End If
        End If
    End Sub

#Region "ImageUploads"
    Private Sub ZoomTrackBarControl1_EditValueChanged(sender As Object, e As EventArgs) Handles ZoomTrackBarControl1.EditValueChanged
        ' The trackbar value times ten gives the zoom percent; for example, 15 gives 150 percent.
        Me.PctImage.Properties.ZoomPercent = Me.ZoomTrackBarControl1.Value * 10
    End Sub
    ''' <summary>
    ''' Cycles images the same way cmdnext_Click cycles PDFs. With two rows, the first click shows
    ''' row 1 and wraps the index to 0, and the second click shows row 0 and sets it to 1.
    ''' </summary>
    Private Sub cmdNextImage_Click(sender As Object, e As EventArgs) Handles cmdNextImage.Click
        Dim setimage As Image
        If mdtdocsimage.Rows.Count > 1 Then
            If chknextimage = False Then
                mintimagecount = mintimagecount + 1
            End If
            If mintimagecount < mdtdocsimage.Rows.Count Then
                chknextimage = True
                Dim imagestream As New MemoryStream
                Dim ImageBytes As Byte() = mdtdocsimage.Rows(mintimagecount)("ekyc_doc")

                imagestream = New MemoryStream(ImageBytes)
                PctImage.Image = Image.FromStream(imagestream)


                If mintimagecount = (mdtdocsimage.Rows.Count - 1) Then
                    mintimagecount = 0
                Else
                    mintimagecount = mintimagecount + 1
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Rotates the image object in place by 90 degrees clockwise and assigns it back, so four
    ''' clicks return it to its original orientation. With no image, it exits quietly.
    ''' </summary>
    Private Sub cmdRotate_Click(sender As Object, e As EventArgs) Handles cmdRotate.Click
        Try
            Dim img As Image = PctImage.Image
            If img Is Nothing Then Exit Try
            img.RotateFlip(RotateFlipType.Rotate90FlipNone)
            PctImage.Image = img
        Catch ex As Exception

            ShowError(ex, Me)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Adds a user-defined unbound column to the PCR changes grid at the shortcut menu's request.
    ''' The parts at indexes 0 to 4 of the details string are used as field name, caption, width,
    ''' summary and type; CInt on the width throws for non-numeric text, which lands in the Catch.
    ''' </summary>
    Private Sub moShortCutMenu_NewcolumnName(ByVal strColumnDetails As String) Handles moShortCutMenu.NewcolumnName
        Dim lstrFieldName As String = ""
        Dim lstrCaption As String = ""
        Dim lintWidth As Integer
        Dim lstrSummary As String = ""
        Dim lstrType As String = ""
        Dim lstrSql As String = ""
        Try
            If strColumnDetails.ToString.Trim <> "" Then
                Dim larrColumn() As String = Split(strColumnDetails, "", -1, CompareMethod.Text)
                lstrFieldName = larrColumn(0).Trim
                lstrCaption = larrColumn(1).Trim
                lintWidth = CInt(larrColumn(2).Trim)
                lstrSummary = larrColumn(3).Trim
                lstrType = larrColumn(4).Trim
                ' Adds the field only when the grid has no column with that field name; the column
                ' is then moved to visible index 50.
                If Not TypeOf Me.grvwpcrchangesdt.Columns.ColumnByFieldName(lstrFieldName) Is GridColumn Then
                    Dim lcolNew As GridColumn = Me.grvwpcrchangesdt.Columns.AddField(lstrFieldName)
                End If
                Me.grvwpcrchangesdt.Columns(lstrFieldName).VisibleIndex = 50
                Dim ldtExpression As DataTable
                Dim lstrMessage As String
                Dim larrParams As ArrayList
                Dim lstrExpression, lstrReturn As String
                ' The type part chooses the column's unbound data type and, for numeric kinds, its
                ' display format.
                Select Case lstrType
                    Case ""
                        Me.grvwpcrchangesdt.Columns(lstrFieldName).UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
                        Me.grvwpcrchangesdt.Columns(lstrFieldName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        Me.grvwpcrchangesdt.Columns(lstrFieldName).DisplayFormat.FormatString = ""
                    Case ""
                        Me.grvwpcrchangesdt.Columns(lstrFieldName).UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
                        Me.grvwpcrchangesdt.Columns(lstrFieldName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        Me.grvwpcrchangesdt.Columns(lstrFieldName).DisplayFormat.FormatString = ""
                    Case ""
                        Me.grvwpcrchangesdt.Columns(lstrFieldName).UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
                    Case ""
                        Me.grvwpcrchangesdt.Columns(lstrFieldName).UnboundType = DevExpress.Data.UnboundColumnType.[String]
                End Select
                Me.grvwpcrchangesdt.Columns(lstrFieldName).Caption = lstrCaption
                Me.grvwpcrchangesdt.Columns(lstrFieldName).Width = lintWidth
                Me.grvwpcrchangesdt.Columns(lstrFieldName).Name = lstrFieldName
                ' A sum summary is set only when the summary and type parts both match the tested
                ' values.
                If lstrSummary = "" Then
                    If lstrType = "" Or lstrType = "" Then
                        Me.grvwpcrchangesdt.Columns(lstrFieldName).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        If lstrType = "" Then
                            Me.grvwpcrchangesdt.Columns(lstrFieldName).SummaryItem.DisplayFormat = ""
                        Else
                            Me.grvwpcrchangesdt.Columns(lstrFieldName).SummaryItem.DisplayFormat = ""
                        End If
                    End If
                End If
                lstrSql = ""
                lstrSql &= ""
                lstrSql &= ""
                lstrSql &= ""
                lstrSql &= ""
                lstrSql = lstrSql & "" & lstrFieldName.ToUpper & ""
                lstrSql &= ""
                lstrSql = lstrSql & "" & CommonKey.ToUpper & ""
                ' When strnowtiming is empty, a random number from Rnd is stored in
                ' gstrRandomNumber and appended, and the query is logged, encrypted, then logged
                ' again.
                If strnowtiming = "" Then
                    gstrRandomNumber = CStr(Rnd())
                    lstrSql = lstrSql & "" & gstrRandomNumber
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & lstrSql)
                    lstrSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lstrSql, "")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & lstrSql)
                End If
                lstrMessage = String.Empty
                ldtExpression = clsUtilityXtra.fnGetDataTableFromQuery(lstrSql, CommonKey, CommonIV, mnWebServiceCtry(0), lstrMessage, strnowtiming)
                ' The query result uses the same two-character status prefix; any code other than
                ' '00' shows the rest of the message and leaves the column's expression unset.
                If lstrMessage.Substring(0, 2) <> "00" Then
                    Dim msgresult As DialogResult = XtraMessageBox.Show(lstrMessage.Substring(2), "Cannot Export " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Exit Sub
                End If
                If ldtExpression.Rows.Count > 0 Then
                    Me.grvwpcrchangesdt.Columns(lstrFieldName).UnboundExpression = CStr(ldtExpression.Rows(0)(""))
                End If
                ' Opens the grid's unbound expression editor on the column, so the user can change
                ' the fetched expression; the value it holds afterwards is what gets stored.
                Me.grvwpcrchangesdt.ShowUnboundExpressionEditor(Me.grvwpcrchangesdt.Columns(lstrFieldName))
                larrParams = New ArrayList
                lstrExpression = Me.grvwpcrchangesdt.Columns(lstrFieldName).UnboundExpression
                ' A blank expression is normalised before it is sent.
                If lstrExpression.Trim = Nothing Then
                    lstrExpression = ""
                End If
                larrParams.Add("")
                larrParams.Add("")
                larrParams.Add("")
                larrParams.Add("" & CommonKey.ToUpper)
                larrParams.Add("" & lstrFieldName.ToUpper)
                larrParams.Add("" & Me.grvwpcrchangesdt.Columns(lstrFieldName).Caption)
                larrParams.Add("" & lstrExpression)
                larrParams.Add("" & lstrType)
                larrParams.Add("" & moShortCutMenu.LayoutName)
                larrParams.Add("" & CStr(Me.grvwpcrchangesdt.Columns(lstrFieldName).Width))
                larrParams.Add("" & If(ldtExpression.Rows.Count > 0, ldtExpression.Rows(0)(""), ""))
                ' The procedure's reply follows the same status convention; only a '00' reply goes
                ' on to save the layout.
                lstrReturn = CStr(clsUtilityXtra.fnExecuteProcedure("", larrParams, CommonKey, CommonIV, mnWebServiceCtry(0), 1L))
                If lstrReturn.Substring(0, 2) <> "00" Then
                    XtraMessageBox.Show(lstrReturn.Substring(2), "Cannot Export " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                Dim lresult As DialogResult = XtraMessageBox.Show(lstrReturn.Substring(2), "Cannot Export " & Me.Text, MessageBoxButtons.OK)
                ' After a successful store, the grid layout is written to XML and registered under
                ' report id 7 with the menu's layout name and default flag.
                Me.grvwpcrchangesdt.SaveLayoutToXml(gstrShortCutMenuLayoutdirectory & ".xml" & Me.Text & ".xml", DevExpress.Utils.OptionsLayoutBase.FullLayout)
                clsUtilityXtra.fnSaveLayoutDetails(7, Me.Text & "", moShortCutMenu.LayoutName, moShortCutMenu.IsDefaultLayout)
            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

#Region "popumenushowing"

    ''' <summary>
    ''' A row menu records the clicked row's first-column value as the client code on the shortcut
    ''' menu. A click on a column header or column button saves the current layout and replaces the
    ''' grid's menu with the layout menu that clsShortCutMenu builds.
    ''' </summary>
    Private Sub grvwpcrchangesdt_PopupMenuShowing(ByVal sender As Object, ByVal e As PopupMenuShowingEventArgs) Handles grvwpcrchangesdt.PopupMenuShowing
        Dim lstrLayoutName As String = ""

        ' The layout name comes from the caption with " Fields" removed, plus .xml. For example,
        ' "PCR Changes Details" gives "PCR Changes Details.xml", and the file saved below is named
        ' "PCR Changes Details Fields" in the layout directory.
        lstrLayoutName = Me.Text.Replace(" Fields", "").Trim & ".xml"
        Try
            If Me.grvwpcrchangesdt.Columns.Count > 0 Then
                If e.MenuType = GridMenuType.Row Then

                    moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                    moShortCutMenu.pcClientCodeProperty = grvwpcrchangesdt.GetRowCellValue(e.HitInfo.RowHandle, Me.grvwpcrchangesdt.Columns(0).FieldName)
                End If

            End If

            If e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.Column Or e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.ColumnButton Then
                'saves the custom layout of the grid to the xml file
                Me.grvwpcrchangesdt.SaveLayoutToXml(gstrShortCutMenuLayoutdirectory & "" & lstrLayoutName.Replace(".xml", " Fields"), DevExpress.Utils.OptionsLayoutBase.FullLayout)

                moShortCutMenu.sbSetMDIForm(Me.MdiParent)


                ' Report id 7 matches the id used when NewcolumnName registers layouts.
                moShortCutMenu.pnReportId = 7
                moShortCutMenu.pcXmlFileName = lstrLayoutName
                moShortCutMenu.pcReportName = Me.Text
                moShortCutMenu.pccurrentgrid = Me.grvwpcrchangesdt
                e.Menu = moShortCutMenu.fnCreateLayoutMenu(Me.grvwpcrchangesdt, e.Menu)
            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the PCR changes handler but uses moShortCutMenubank. Both grids derive the same
    ''' layout name from the form caption, so they save to the same file.
    ''' </summary>
    Private Sub grvwbankdetails_PopupMenuShowing(ByVal sender As Object, ByVal e As PopupMenuShowingEventArgs) Handles grvwbankdetails.PopupMenuShowing
        Dim lstrLayoutName As String = ""

        lstrLayoutName = Me.Text.Replace(" Fields", "").Trim & ".xml"
        Try
            If Me.grvwbankdetails.Columns.Count > 0 Then
                If e.MenuType = GridMenuType.Row Then

                    moShortCutMenubank.sbSetMDIForm(Me.MdiParent)
                    moShortCutMenubank.pcClientCodeProperty = grvwbankdetails.GetRowCellValue(e.HitInfo.RowHandle, Me.grvwbankdetails.Columns(0).FieldName)
                End If

            End If

            ' Only header and column-button clicks save the layout and swap in the layout menu.
            If e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.Column Or e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.ColumnButton Then
                'saves the custom layout of the grid to the xml file
                Me.grvwbankdetails.SaveLayoutToXml(gstrShortCutMenuLayoutdirectory & "" & lstrLayoutName.Replace(".xml", " Fields"), DevExpress.Utils.OptionsLayoutBase.FullLayout)

                moShortCutMenubank.sbSetMDIForm(Me.MdiParent)


                moShortCutMenubank.pnReportId = 7
                moShortCutMenubank.pcXmlFileName = lstrLayoutName
                moShortCutMenubank.pcReportName = Me.Text
                moShortCutMenubank.pccurrentgrid = Me.grvwbankdetails
                e.Menu = moShortCutMenubank.fnCreateLayoutMenu(Me.grvwbankdetails, e.Menu)
            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
#End Region

#Region "tabmain"
    ''' <summary>
    ''' The PDF viewer is hidden on every tab click and shown again only on the PDF or document tab.
    ''' chkpagevisible is shared by both tabs, so the first visit to either one loads the documents
    ''' for both.
    ''' </summary>
    Private Sub tabmain_Click(sender As Object, e As EventArgs) Handles tabmain.Click
        Me.PdfViewer1.Visible = False

        If Me.tabmain.SelectedTabPage.Name = "tbpagepdf" Then
            If chkpagevisible = False Then
                fndisplaypcrchangeData()
                chkpagevisible = True
            End If
            Me.PdfViewer1.Visible = True
        ElseIf Me.tabmain.SelectedTabPage.Name = "tbpagedocument" Then
            If chkpagevisible = False Then
                fndisplaypcrchangeData()
                chkpagevisible = True
            End If
            Me.PdfViewer1.Visible = True
        End If
    End Sub
#End Region

End Class
