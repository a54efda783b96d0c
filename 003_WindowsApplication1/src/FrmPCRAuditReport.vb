' Builds an audit report that compares PCR records returned by a CCM query and an LD query, and
' shows each changed field as a row of before and after values in a DevExpress grid. Refresh_Data
' picks a pair of SQL builders by the report type in ccboReportType. LoadPCRAuditDetails then runs
' both queries, merges them on a per-type key and places each New column next to its Old
' counterpart. GetColuredColumnName flattens those pairs into ID, FIELD_NAME, BEFORE_VALUE and
' AFTER_VALUE rows. Changing the report type clears the grid, so Refresh must be pressed again,
' and Option Compare Text makes the report-type Select Case and the value test with <> ignore
' case, while Contains and String.Equals stay case-sensitive.
Option Compare Text
Imports TORVEDOR
Imports DevExpress.Data.Mask
Imports DevExpress.XtraEditors
Imports System.Drawing

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
Partial Public Class FrmPCRAuditReport
    Dim dcf As New TORVEDOR.LDcommonFunctions
    ''' <summary>
    ''' Four slots that OnCustomDrawCell uses as a sliding window over consecutive drawn cells.
    ''' Slots 0 and 1 hold the previous cell's field name with its CCM_/LD_ prefix stripped and in
    ''' full, and slots 2 and 3 hold the same for the current cell.
    ''' </summary>
    Dim PrevColCaptionArray() As String = New String(3) {}
    Dim PrevRowStr As String
    Dim PrevColStr As String
    ''' <summary>
    ''' Holds the brush last created by drawPCRambercolors; each call replaces it.
    ''' </summary>
    Dim prevRowColor As SolidBrush = Nothing
    Dim PrevCellTxt As String = String.Empty
    Dim pcfieldcount As Integer
    ''' <summary>
    ''' Last comparison table built by LoadPCRAuditDetails before flattening. GetColuredColumnName
    ''' works on this same instance, so its null New/Old cells become empty strings.
    ''' </summary>
    Dim dtclienttable As New DataTable
    Public Sub New()
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Lets canProceedWithCustomDraw skip custom drawing while the form is still initializing.
    ''' </summary>
    Friend ReadOnly Property IsFormInitializing As Boolean
        Get
            Return MyBase.IsInitializing
        End Get
    End Property

    Private Sub Sub_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Finalize()
    End Sub

    ''' <summary>
    ''' Every SQL string this form runs comes from this object.
    ''' </summary>
    Public m_clsClientPCR As New TORVEDOR.clsClientPCR

    ''' <summary>
    ''' The close box is disabled here, so cmdExit is the way out. The date and request-status
    ''' groups are hidden before the form is reset.
    ''' </summary>
    Private Sub Sub_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dcf.LD_DisableCloseButton(Me.Handle)
        Me.AutoSize = True
        Me.Top = 0
        Me.Left = 0
        gbrequeststatus.Visible = False
        gbDateCriteria.Visible = False
        sub_determine_report_request()
    End Sub

    Private Sub sub_determine_report_request()
        Call Sub_Clear()
        ' Hides the shared wait form keyed COMMENTSTEXT; Refresh_Data shows it again only while a
        ' load runs.
        WaitForm.Instance("COMMENTSTEXT", Nothing) = False


    End Sub

    ''' <summary>
    ''' Resets the form: inputs are enabled, both dates are set to now, and the grid's source and
    ''' generated columns are removed so the next data source builds its own columns.
    ''' </summary>
    Private Sub Sub_Clear()
        ObjEnableState(True)
        dteDateFrom.EditValue = System.DateTime.Now
        dteDateTo.EditValue = System.DateTime.Now
        grAuditPCRDetails.DataSource = Nothing
        grvwAuditPCRDetails.Columns.Clear()

    End Sub


    ''' <summary>
    ''' To Enable the State of the Controls
    ''' </summary>
    ''' <param name="pState">Enabled / Disabled State</param>
    ''' <remarks>To Modify the Objects State for Key_Esc Event</remarks>
    Private Sub ObjEnableState(ByVal pState As Boolean)
        ccboReportType.Enabled = pState
        dteDateFrom.Enabled = pState
        dteDateTo.Enabled = pState
    End Sub

    Private Sub Sub_Exit(sender As Object, e As EventArgs) Handles cmdExit.Click
        Dim fmno As frmMenu
        If XtraMessageBox.Show(LD_MSGConst.bk, LD_MSGConst.cap & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Me.Close()
        End If
        fmno = My.Forms.frmMenu
        fmno = Nothing
    End Sub

    Private Sub Sub_Refresh(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Call Refresh_Data()
    End Sub

    Private Sub Refresh_Data()
        Dim SqlStr_ccm As String
        Dim SqlStr_ld As String
        WaitForm.Instance("COMMENTSTEXT", Nothing) = True
        ' Matching uses the trimmed combo text and, under Option Compare Text, ignores case, so
        ' "bank master" picks the bank queries. Any other text, including blank, falls to the
        ' charges-master queries.
        Select Case ccboReportType.Text.Trim
            Case "Bank Master"
                SqlStr_ccm = LoadCCM_Bank_PCRAuditDetails()
                SqlStr_ld = LoadLD_Bank_PCRAuditDetails()
            Case "DP Master"
                SqlStr_ccm = LoadCCM_DP_PCRAuditDetails()
                SqlStr_ld = LoadLD_DP_PCRAuditDetails()
            Case "Segment Master"
                SqlStr_ccm = LoadCCM_Segment_PCRAuditDetails()
                SqlStr_ld = LoadLD_Segment_PCRAuditDetails()
            Case "Charges Master"
                SqlStr_ccm = LoadCCM_Charges_Master_PCRAuditDetails()
                SqlStr_ld = LoadLD_Charges_Master_PCRAuditDetails()
            Case Else
                SqlStr_ccm = LoadCCM_Charges_Master_PCRAuditDetails()
                SqlStr_ld = LoadLD_Charges_Master_PCRAuditDetails()
        End Select
        Call LoadPCRAuditDetails(SqlStr_ccm, SqlStr_ld)
        WaitForm.Instance("COMMENTSTEXT", Nothing) = False
    End Sub
    ''' <summary>
    ''' The CCM and LD sides of the charges master use one builder with different selector numbers.
    ''' Both are filtered by the back office code box and the user ID.
    ''' </summary>
    Private Function LoadCCM_Charges_Master_PCRAuditDetails() As String
        Dim sqlstr As String = ""
        sqlstr = m_clsClientPCR.getpcrauditreportuery(3, ctxtbackofficecode.Text, gblUserID)
        Return sqlstr
    End Function
    Private Function LoadLD_Charges_Master_PCRAuditDetails() As String
        Dim sqlstr As String = ""
        sqlstr = m_clsClientPCR.getpcrauditreportuery(4, ctxtbackofficecode.Text, gblUserID)
        Return sqlstr
    End Function
    ''' <summary>
    ''' Runs both queries and merges the LD rows into the CCM table. It then builds dtPCRRow, which
    ''' holds the key columns followed by adjacent New/Old column pairs, and hands it to
    ''' GetColuredColumnName for display.
    ''' </summary>
    Private Sub LoadPCRAuditDetails(ByVal SqlStr_ccm As String, ByVal SqlStr_ld As String)
        Dim pcrowind_index As Integer = 0
        Dim pcrowdt_ccm As DataTable = Nothing
        Dim pcrowdt_ld As DataTable = Nothing
        Dim dtPCRRow As New DataTable
        Dim dtmerge As New DataTable
        Dim ShowPCROldVal As Boolean = False
        Dim dtdistional_columnsFrom_pcrowdt_ld As New DataTable
        Dim dtdistional_columnsFrom_pcrowdt_ccm As New DataTable
        pcrowdt_ccm = ExecDTSql(SqlStr_ccm, Nothing)
        pcrowdt_ld = ExecDTSql(SqlStr_ld, Nothing)
        ' The key columns differ per report type and match those created in dtPCRRow below.
        ' ADO.NET requires each listed column to exist and each key combination to be unique
        ' within its table, or setting the key throws.
        Select Case ccboReportType.Text.Trim
            Case "Bank Master"
                pcrowdt_ccm.PrimaryKey = {pcrowdt_ccm.Columns("ID"), pcrowdt_ccm.Columns("BACK_OFFICE_CODE"), pcrowdt_ccm.Columns("REQUESTNO"), pcrowdt_ccm.Columns("BK_CODE"), pcrowdt_ccm.Columns("BK_BRANCH")}
                pcrowdt_ld.PrimaryKey = {pcrowdt_ld.Columns("ID"), pcrowdt_ld.Columns("BACK_OFFICE_CODE"), pcrowdt_ld.Columns("REQUESTNO"), pcrowdt_ld.Columns("BK_CODE"), pcrowdt_ld.Columns("BK_BRANCH")}
            Case "DP Master"
                pcrowdt_ccm.PrimaryKey = {pcrowdt_ccm.Columns("ID"), pcrowdt_ccm.Columns("BACK_OFFICE_CODE"), pcrowdt_ccm.Columns("REQUESTNO"), pcrowdt_ccm.Columns("DP_CODE"), pcrowdt_ccm.Columns("DPAM_SBA_NAME"), pcrowdt_ccm.Columns("DPAM_SBA_NO"), pcrowdt_ccm.Columns("DPAM_ACCT_NO")}
                pcrowdt_ld.PrimaryKey = {pcrowdt_ld.Columns("ID"), pcrowdt_ld.Columns("BACK_OFFICE_CODE"), pcrowdt_ld.Columns("REQUESTNO"), pcrowdt_ld.Columns("DP_CODE"), pcrowdt_ld.Columns("DPAM_SBA_NAME"), pcrowdt_ld.Columns("DPAM_SBA_NO"), pcrowdt_ld.Columns("DPAM_ACCT_NO")}
            Case "Segment Master"
                pcrowdt_ccm.PrimaryKey = {pcrowdt_ccm.Columns("ID"), pcrowdt_ccm.Columns("BACK_OFFICE_CODE"), pcrowdt_ccm.Columns("REQUESTNO"), pcrowdt_ccm.Columns("SEGMENT_CODE"), pcrowdt_ccm.Columns("EXG_CODE")}
                pcrowdt_ld.PrimaryKey = {pcrowdt_ld.Columns("ID"), pcrowdt_ld.Columns("BACK_OFFICE_CODE"), pcrowdt_ld.Columns("REQUESTNO"), pcrowdt_ld.Columns("SEGMENT_CODE"), pcrowdt_ld.Columns("EXG_CODE")}
            Case "Charges Master"
                pcrowdt_ccm.PrimaryKey = {pcrowdt_ccm.Columns("ID"), pcrowdt_ccm.Columns("BACK_OFFICE_CODE"), pcrowdt_ccm.Columns("REQUESTNO")}
                pcrowdt_ld.PrimaryKey = {pcrowdt_ld.Columns("ID"), pcrowdt_ld.Columns("BACK_OFFICE_CODE"), pcrowdt_ld.Columns("REQUESTNO")}
            Case Else
                pcrowdt_ccm.PrimaryKey = {pcrowdt_ccm.Columns("ID"), pcrowdt_ccm.Columns("BACK_OFFICE_CODE"), pcrowdt_ccm.Columns("REQUESTNO")}
                pcrowdt_ld.PrimaryKey = {pcrowdt_ld.Columns("ID"), pcrowdt_ld.Columns("BACK_OFFICE_CODE"), pcrowdt_ld.Columns("REQUESTNO")}
        End Select
        ' LD rows whose key matches a CCM row are merged into that row, and the others are
        ' appended. AddWithKey adds LD-only columns, so afterwards the CCM table carries both
        ' sides.
        pcrowdt_ccm.Merge(pcrowdt_ld, False, MissingSchemaAction.AddWithKey)
        'fetching start index of distional column
        Dim maxcolcount As Integer = pcrowdt_ccm.Columns.Count
        ' pcrowind_index becomes the position of the first column whose caption contains "Old"
        ' (case-sensitive). If there is none it stays 0, the pairing loop runs no iterations,
        ' dtPCRRow gets no rows and the "No Information Found" branch runs.
        For i As Integer = 0 To maxcolcount - 1
            If pcrowdt_ccm.Columns(i).Caption.Contains("Old") Then
                pcrowind_index = i
                Exit For
            End If
        Next
        ' Only the key columns are created here; the name-based copy inside the pairing loop fills
        ' their values.
        Select Case ccboReportType.Text.Trim
            Case "Bank Master"
                Dim pcmasteridcol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("ID").ToString(), GetType(String))
                Dim pcbackofficecodetcol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("BACK_OFFICE_CODE").ToString(), GetType(String))
                Dim pcreqnocol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("REQUESTNO").ToString(), GetType(String))
                Dim pcbnkcodecol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("BK_CODE").ToString(), GetType(String))
                Dim pcbnkbranchcol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("BK_BRANCH").ToString(), GetType(String))
            Case "DP Master"
                Dim pcmasteridcol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("ID").ToString(), GetType(String))
                dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("BACK_OFFICE_CODE").ToString(), GetType(String))
                Dim pcreqnocol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("REQUESTNO").ToString(), GetType(String))
                Dim pcdpcodecol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("DP_CODE").ToString(), GetType(String))
                Dim pcdpnamecol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("DPAM_SBA_NAME").ToString(), GetType(String))
                Dim pcdpsbanocol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("DPAM_SBA_NO").ToString(), GetType(String))
                Dim pcdpacctnocol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("DPAM_ACCT_NO").ToString(), GetType(String))
            Case "Segment Master"
                Dim pcmasteridcol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("ID").ToString(), GetType(String))
                Dim pcbackofficecodetcol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("BACK_OFFICE_CODE").ToString(), GetType(String))
                Dim pcreqnocol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("REQUESTNO").ToString(), GetType(String))
                Dim pcsegmentcodecol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("SEGMENT_CODE").ToString(), GetType(String))
                Dim pcexgcodecol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("EXG_CODE").ToString(), GetType(String))
            Case "Charges Master"
                dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("ID").ToString(), GetType(String))
                Dim pcbackofficecodetcol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("BACK_OFFICE_CODE").ToString(), GetType(String))
                Dim pcreqnocol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("REQUESTNO").ToString(), GetType(String))
            Case Else
                dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("ID").ToString(), GetType(String))
                Dim pcbackofficecodetcol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("BACK_OFFICE_CODE").ToString(), GetType(String))
                Dim pcreqnocol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns("REQUESTNO").ToString(), GetType(String))
        End Select

        ' The upper bound is fixed when the loop starts, so it scans only the columns before the
        ' first Old column while pcrowind_index moves on. Each New column is paired by position
        ' with the next Old column. Example: ID, BACK_OFFICE_CODE, REQUESTNO, NameNew, CityNew,
        ' NameOld, CityOld gives index 5; i=3 pairs NameNew with NameOld and moves the index to 6,
        ' then i=4 pairs CityNew with CityOld.
        For i As Integer = 0 To CInt(pcrowind_index - 1)
            Dim beforecount As Integer = pcrowdt_ccm.Rows.Count
            ' On the first pass, one row per merged row is created holding that row's first column
            ' value. Later passes can then assign cells by row index.
            If ShowPCROldVal = False Then
                For Each row As DataRow In pcrowdt_ccm.Rows
                    dtPCRRow.Rows.Add(row.Item(i))
                Next
                ShowPCROldVal = True
            End If

            If (pcrowdt_ccm.Columns.Item(i).Caption.Contains("New") And pcrowdt_ccm.Columns.Item(pcrowind_index).Caption.Contains("Old")) Then
                Dim pcnewcol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns.Item(i).ToString(), GetType(String))
                Dim pcoldcol As DataColumn = dtPCRRow.Columns.Add(pcrowdt_ccm.Columns.Item(pcrowind_index).ToString(), GetType(String))
                ' Recopies every column of dtPCRRow by name for all rows, including the keys and
                ' the pair just added. Rows line up by index with pcrowdt_ccm.
                For rowind As Integer = 0 To CInt(pcrowdt_ccm.Rows.Count - 1)
                    For columnind As Integer = 0 To CInt(dtPCRRow.Columns.Count - 1)
                        dtPCRRow.Rows.Item(rowind)(dtPCRRow.Columns.Item(columnind)) = pcrowdt_ccm.Rows.Item(rowind)(dtPCRRow.Columns.Item(columnind).ColumnName)
                    Next
                Next
                If pcrowdt_ccm.Columns.Item(i).Caption.Contains("New") Then
                    pcrowind_index = pcrowind_index + 1
                Else
                    Exit For
                End If
            End If

        Next




        If dtPCRRow IsNot Nothing AndAlso dtPCRRow.Rows.Count > 0 Then
            dtclienttable = dtPCRRow
            dtmerge = GetColuredColumnName(dtclienttable)
            grAuditPCRDetails.DataSource = dtmerge.DefaultView
            grvwAuditPCRDetails.BestFitColumns()
            ' These widths are set after BestFitColumns, so they override the fitted widths of the
            ' first two grid columns. Grouping by ID gathers each record's changed fields under
            ' one group row.
            grvwAuditPCRDetails.Columns(0).Width = 120
            grvwAuditPCRDetails.Columns(1).Width = 200
            grvwAuditPCRDetails.BestFitMaxRowCount = 1
            grvwAuditPCRDetails.Columns("ID").Group()
        Else
            grvwAuditPCRDetails.OptionsBehavior.Editable = False
            Dim dr As DialogResult = ShowMessage("No Information Found", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            grAuditPCRDetails.DataSource = Nothing

        End If
    End Sub
    Private Sub OnCustomDrawCell_gvwAuditPCRDetails(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles grvwAuditPCRDetails.CustomDrawCell
    End Sub
    ''' <summary>
    ''' Marks a cell yellow when it follows a cell whose field name differs only in its CCM_/LD_
    ''' prefix and the two display texts in that row differ. State carries between calls in
    ''' PrevColCaptionArray, so the result depends on cells being drawn left to right within a row.
    ''' sender is late-bound and must expose GetRowCellDisplayText and DataSource.
    ''' </summary>
    Public Sub OnCustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs, Optional pcField1Replace As String = "CCM_", Optional pcField2Replace As String = "LD_")

        If Not canProceedWithCustomDraw(sender, e) Then
            Exit Sub
        Else
            If PrevColCaptionArray(0) Is Nothing Then
                setFieldNameandCaption(PrevColCaptionArray(0), PrevColCaptionArray(1), e.Column.FieldName(), pcField1Replace, pcField2Replace)
                PrevCellTxt = e.DisplayText
            Else
                setFieldNameandCaption(PrevColCaptionArray(2), PrevColCaptionArray(3), e.Column.FieldName(), pcField1Replace, pcField2Replace)
                ' Example: after CCM_NAME, slots 0/1 are NAME/CCM_NAME. Drawing LD_NAME sets slots
                ' 2/3 to NAME/LD_NAME, the stripped names match and the full names differ, so the
                ' row's CCM_NAME and LD_NAME texts are compared.
                If PrevColCaptionArray(0) = PrevColCaptionArray(2) AndAlso PrevColCaptionArray(1) <> PrevColCaptionArray(3) Then
                    If sender.GetRowCellDisplayText(e.RowHandle, PrevColCaptionArray(1)).ToString <> sender.GetRowCellDisplayText(e.RowHandle, PrevColCaptionArray(3)).ToString Then
                        e.Appearance.BackColor = Color.Yellow
                    End If
                End If
                PrevCellTxt = e.DisplayText
                ' The current cell becomes the previous one, and slots 2 and 3 are emptied for the
                ' next call.
                PrevColCaptionArray(0) = PrevColCaptionArray(2)
                PrevColCaptionArray(1) = PrevColCaptionArray(3)

                PrevColCaptionArray(2) = Nothing
                PrevColCaptionArray(3) = Nothing

            End If
        End If
    End Sub
    ''' <summary>
    ''' Paints the cell's display text itself with its fore color, inside the cell bounds.
    ''' </summary>
    Private Sub drawPCRambercolors(e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        prevRowColor = New SolidBrush(e.Appearance.ForeColor)
        e.Graphics.DrawString(e.DisplayText, e.Appearance.Font, prevRowColor, e.Bounds)
    End Sub

    ''' <summary>
    ''' Drawing proceeds only once initialization is over and the late-bound sender has a data
    ''' source.
    ''' </summary>
    Private Function canProceedWithCustomDraw(sender As Object, e As Object) As Boolean
        If Me.IsFormInitializing Then
            Return False
        End If
        If sender.DataSource Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Both outputs start as the trimmed full name. Only the name loses a prefix: every occurrence
    ''' of fieldname1 if present anywhere, otherwise every occurrence of fieldname2.
    ''' </summary>
    Private Sub setFieldNameandCaption(ByRef pcfieldname As Object, ByRef pcfieldcaption As Object, fullFieldnameorCaption As String, fieldname1 As String, fieldname2 As String)
        pcfieldname = fullFieldnameorCaption.Trim
        pcfieldcaption = fullFieldnameorCaption.Trim
        If (pcfieldname.ToString.Contains(fieldname1)) Then
            pcfieldname = pcfieldname.Replace(fieldname1, "")
        ElseIf pcfieldname.ToString.Contains(fieldname2) Then
            pcfieldname = pcfieldname.Replace(fieldname2, "")
        End If
    End Sub

    Private Sub rdoSummary_CheckedChanged(sender As Object, e As EventArgs) Handles ccboReportType.Click
        ctxtbackofficecode.Text = ""
    End Sub

    Private Sub ccboReporttype_HandleCreated(sender As Object, e As EventArgs) Handles ccboReportType.HandleCreated
        lodccboReportType()
    End Sub

    ''' <summary>
    ''' Fills the report-type choices when the combo's handle is created. Any failure goes to
    ''' ErrorHandler, and the table is disposed either way.
    ''' </summary>
    Private Sub lodccboReportType()
        Dim dtrecords As New DataTable
        Try
            Dim sqlstrinfo As String = ""
            sqlstrinfo = m_clsClientPCR.getpcrauditreportuery(2, "", gblUserID)
            dtrecords = ExecDTSql(sqlstrinfo, gblUserID)
            For Each dtRow As DataRow In dtrecords.Rows
                ' Each row adds its PC_MAIN_MODULE value. These are the texts that Refresh_Data
                ' and LoadPCRAuditDetails match against.
                Dim result As Integer = ccboReportType.Properties.Items.Add(dtRow.Item(dtrecords.Columns("PC_MAIN_MODULE")))
            Next
        Catch ex As Exception
            Call ErrorHandler(ex, Me)
        Finally
            dtrecords.Dispose()
            dtrecords = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Any report-type change drops the shown result and its columns, so stale data never sits
    ''' under a new type.
    ''' </summary>
    Private Sub ccboReporttype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ccboReportType.SelectedValueChanged
        grvwAuditPCRDetails.Columns.Clear()
        grAuditPCRDetails.DataSource = Nothing
    End Sub

    Private Sub ctxtReportTo_TextChanged(sender As Object, e As EventArgs) Handles ccboReportType.TextChanged, cmdrequeststatus.TextChanged
        grvwAuditPCRDetails.Columns.Clear()
        grAuditPCRDetails.DataSource = Nothing
    End Sub
    Private Function LoadCCM_Bank_PCRAuditDetails() As String
        Dim sqlstr As String = ""
        sqlstr = ""
        sqlstr = m_clsClientPCR.GetRefreshQueryFromCCM_Bank_PCRTable(ctxtbackofficecode.Text, gblUserID)
        Return sqlstr
    End Function
    Private Function LoadLD_Bank_PCRAuditDetails() As String
        Dim sqlstr As String = ""
        sqlstr = ""
        sqlstr = m_clsClientPCR.GetRefreshQueryFromLD_Bank_PCRTable(ctxtbackofficecode.Text, gblUserID)
        Return sqlstr
    End Function
    Private Function LoadCCM_DP_PCRAuditDetails() As String
        Dim sqlstr As String = ""
        sqlstr = ""
        sqlstr = m_clsClientPCR.GetRefreshQueryFromCCM_DP_PCRTable(ctxtbackofficecode.Text, gblUserID)
        Return sqlstr
    End Function
    Private Function LoadLD_DP_PCRAuditDetails() As String
        Dim sqlstr As String = ""
        sqlstr = ""
        sqlstr = m_clsClientPCR.GetRefreshQueryFromLD_DP_PCRTable(ctxtbackofficecode.Text, gblUserID)
        Return sqlstr
    End Function
    Private Function LoadCCM_Segment_PCRAuditDetails() As String
        Dim sqlstr As String = ""
        sqlstr = ""
        sqlstr = m_clsClientPCR.GetRefreshQueryFromCCM_Segment_PCRTable(ctxtbackofficecode.Text, gblUserID)
        Return sqlstr
    End Function
    Private Function LoadLD_Segment_PCRAuditDetails() As String
        Dim sqlstr As String = ""
        sqlstr = ""
        sqlstr = m_clsClientPCR.GetRefreshQueryFromLD_Segment_PCRTable(ctxtbackofficecode.Text, gblUserID)
        Return sqlstr
    End Function
    ''' <summary>
    ''' Turns each adjacent New/Old column pair into rows of ID, field name, before (Old) value and
    ''' after (New) value, keeping only pairs whose values differ. The input table itself is
    ''' modified.
    ''' </summary>
    Public Function GetColuredColumnName(ByVal logetdatafromtemp As DataTable) As DataTable
        Dim dtrecord As New DataTable
        dtrecord = logetdatafromtemp
        Dim dtnew As New DataTable
        dtnew.Rows.Clear()
        dtnew.Columns.Add("ID", GetType(String))
        Dim prevcol As DataColumn = dtnew.Columns.Add("FIELD_NAME", GetType(String))
        Dim curntcol As DataColumn = dtnew.Columns.Add("BEFORE_VALUE", GetType(String))
        Dim autorizecol As DataColumn = dtnew.Columns.Add("AFTER_VALUE", GetType(String))
        ' i stops at the second-to-last column, so i + 1 is always valid. Pairs count only when
        ' New directly precedes Old, which is the layout LoadPCRAuditDetails builds.
        For i As Integer = 0 To CInt(dtrecord.Columns.Count - 2)
            For j As Integer = 0 To CInt(dtrecord.Rows.Count - 1)
                If dtrecord.Columns.Item(i).Caption.Contains("New") And dtrecord.Columns.Item(i + 1).Caption.Contains("Old") Then
                    ' Nulls become empty strings in place, so the comparison below never meets
                    ' DBNull.
                    If dtrecord.Rows.Item(j)(i) Is Nothing Or IsDBNull(dtrecord.Rows.Item(j)(i)) Then
                        dtrecord.Rows.Item(j)(i) = String.Empty
                    End If
                    If dtrecord.Rows.Item(j)(CInt(i + 1)) Is Nothing Or IsDBNull(dtrecord.Rows.Item(j)(i + 1)) Then
                        dtrecord.Rows.Item(j)(i + 1) = String.Empty
                    End If
                    ' Under Option Compare Text this ignores case, so "abc" against "ABC" adds no
                    ' row.
                    If dtrecord.Rows.Item(j)(i) <> dtrecord.Rows.Item(j)(i + 1) Then
                        Dim repno As String = dtrecord.Rows.Item(j).Item("ID").ToString()
                        ' FIELD_NAME is the New caption with every "New" removed, so NameNew gives
                        ' Name.
                        Dim current As String = dtrecord.Columns.Item(i).Caption.Replace("New", "")
                        Dim autorize As String = CStr(dtrecord.Rows.Item(j).Item(i))
                        Dim prevous As String = dtrecord.Rows.Item(j).Item(i + 1).ToString()
                        dtnew.Rows.Add(repno, current, prevous, autorize)
                    End If
                End If
            Next
        Next
        ' Walking backwards keeps RemoveAt from skipping the row that shifts into the freed index.
        For k As Integer = dtnew.Rows.Count - 1 To 0 Step -1
            If (String.IsNullOrEmpty((dtnew.Rows(k).Item("BEFORE_VALUE"))) Or String.IsNullOrWhiteSpace(dtnew.Rows(k).Item("BEFORE_VALUE"))) And (String.IsNullOrEmpty((dtnew.Rows(k).Item("AFTER_VALUE"))) Or String.IsNullOrWhiteSpace(dtnew.Rows(k).Item("AFTER_VALUE"))) Then
                dtnew.Rows.RemoveAt(k)
            End If
        Next
        For i As Integer = dtnew.Rows.Count - 1 To 0 Step -1
            ' This test is ordinal and case-sensitive after trimming. Old "abc" against new "abc "
            ' passes the earlier filter but is removed here, and any pair blank on both sides is
            ' also removed.
            If String.Equals(dtnew.Rows(i).Item("BEFORE_VALUE").ToString().Trim(), dtnew.Rows(i).Item("AFTER_VALUE").ToString.Trim()) Then
                dtnew.Rows.RemoveAt(i)
            End If
        Next

        Return dtnew
    End Function


    ''' <summary>
    ''' F2 opens a search of PC_MAIN_MODULE values and puts the chosen entry into the back office
    ''' code box.
    ''' </summary>
    Private Sub ctxtapiscremovetxt_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtbackofficecode.KeyDown
        If e.KeyCode = Keys.F2 Then
            Using frmdiplycodeno As New frmCommonSearch
            Dim arrOutPut() As String
            Dim stSqlStr As String = ""
            stSqlStr = m_clsClientPCR.getpcrauditreportuery(1, "", gblUserID)
            With frmdiplycodeno
                gblSearchRetString = ""
                .pcSearchFormCap = "Id Creation Report"
                .StartPosition = FormStartPosition.CenterParent
                .SearchFiledsList = "PC_MAIN_MODULE"
                .SearchSQL = stSqlStr
                .ctxtSreachText.Text.ToUpper()
                .OrderBy = " order by PC_MAIN_MODULE asc"
                Dim result As DialogResult = .ShowDialog()
                ' Exit Sub inside the Using block still disposes the search form.
                If .ResultList.Trim = "" Then Exit Sub
                ' The search returns fields joined by "|~"; only the first one is used.
                arrOutPut = Split(frmdiplycodeno.pcSearchRetString, "|~")
                ctxtbackofficecode.Text = arrOutPut(0).ToString().Trim()
            End With
            End Using
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, Escape clears the report type, grid and code. Clearing the combo text
    ''' also fires the TextChanged handler, which removes the grid columns.
    ''' </summary>
    Private Sub PCRformclosing(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If DevExpress.XtraEditors.XtraMessageBox.Show(LD_MSGConst.bk, LD_MSGConst.cap & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ccboReportType.Text = ""
                grAuditPCRDetails.DataSource = Nothing
                ctxtbackofficecode.Text = ""
            End If
        End If
    End Sub


End Class
