' Handles the document-type lookup, the F2 browse and search dialogs, grid navigation, branch
' validation and keystroke filtering on this form. Option Compare Text makes every = and <> string
' test here case-insensitive, including the tbContType mode checks and the INNUMBER column check.
' SQL text comes from ccmobj builders, each picked by a numeric variant, and runs through
' ConverttoDataTable on mP_DBConnformOracle. tbContType gates behaviour: in ADD or MODIFY the grid
' stops loading records and keystrokes are filtered, while a blank mode turns off branch
' validation and search. TABCNT picks the In or Out branch textbox, and Setbranchname must run
' before DtRs1–DtRs3 are read.
Option Compare Text

Imports System.Math
Imports System.ComponentModel
Imports System.Data.OleDb
Imports TORVEDOR.clsMasterClientsetting
Imports DevExpress.XtraGrid.Views.Layout.ViewInfo
Imports DevExpress.XtraGrid.Registrator
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.CheckedListBoxItem
Imports DevExpress.XtraEditors.LookUpEdit
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraScheduler
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraSpreadsheet
Imports System.Drawing
Imports DevExpress.Spreadsheet.Functions
Imports DevExpress.Spreadsheet.Model
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraSpreadsheet.Import.OpenXml
Imports DevExpress.Charts.Native
Imports iTextSharp.text
Imports DevExpress.Entity.Model
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Entity

Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Results of the three branch lookups that Setbranchname runs; Validating_ClientCode takes
    ''' NAME from the first of them that has rows.
    ''' </summary>
    Dim DtRs1 As DataTable
    Dim DtRs2 As DataTable
    Dim DtRs3 As DataTable
    ''' <summary>
    ''' Edit mode compared against "ADD" and "MODIFY"; an empty value turns off branch validation
    ''' and the branch search.
    ''' </summary>
    Dim tbContType As String
    ''' <summary>
    ''' Selects the branch textbox: 1 means ctxtInBranchCode and lblInBranchName, 2 means
    ''' ctxtOutBranchCode and lblOutBranchName; Setbranchname treats any value but 1 as the Out box.
    ''' </summary>
    Dim TABCNT As Integer
    ''' <summary>
    ''' Passed unchanged to getInwardfill when building the F2 browse query for ctxtoutInNo.
    ''' </summary>
    Dim TABCNT1 As Integer
    ''' <summary>
    ''' Source of every SQL string run in this file, each chosen by a numeric variant argument.
    ''' </summary>
    Dim ccmobj As TORVEDOR.clsMasterClientsetting

#Region "Display"


#End Region
#Region "TabOut"

#Region "Combo"

    Private Sub leOutDocumentType_HandleCreated(ByVal Sender As Object, ByVal e As System.EventArgs) Handles leOutDocumentType.HandleCreated
        Dim StrSQL As String = ""
        Dim DsDocType As String = ""
        Try
            ' Populating only while DataSource is Nothing stops a re-created handle from adding
            ' the two lookup columns a second time.
            If leOutDocumentType.Properties.DataSource Is Nothing Then
                StrSQL = ccmobj.getinwardValidation(mP_DBType, 10, "", "", "", "", mP_DBConnformOracle)

                leOutDocumentType.Properties.DataSource = ConverttoDataTable(StrSQL, mP_DBConnformOracle).DefaultView
                leOutDocumentType.Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                leOutDocumentType.Properties.SearchMode = SearchMode.AutoComplete
                ' The visible column shows the document type text, while the hidden DOCTYPE column
                ' supplies the value the editor returns.
                leOutDocumentType.Properties.Columns.Add(New LookUpColumnInfo("Document Type", 20, "Doc Type"))
                Dim leOutDocumentTypehidden As Integer = leOutDocumentType.Properties.Columns.Add(New LookUpColumnInfo("DOCTYPE", 10, "DOCTYPE"))
                leOutDocumentType.Properties.DisplayMember = "Document Type"
                leOutDocumentType.Properties.ValueMember = "DOCTYPE"
                leOutDocumentType.Properties.Columns("DOCTYPE").Visible = False

                leOutDocumentType.Properties.ShowPopupShadow = False
            End If


        Catch ex As Exception
            DispError(ex, Me)
        End Try

    End Sub
#End Region

#Region "Textbox"

    Private Sub ctxtoutInNo_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtoutInNo.KeyDown
        Try
            System.GC.Collect()
            ' No browse is offered while the tab page at index 3 is selected.
            If TabMain.SelectedTabPageIndex = 3 Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                Using cmnQuerybrw As New FrmCommonBrowse
                Dim strquery As String

                strquery = ccmobj.getInwardfill(mP_DBType, 6, TABCNT1, pcModuleCode, 1, JoinFields("", ""), "", mP_DBConnformOracle)

                cmnQuerybrw.pcBrowFormCap = Me.Text
                cmnQuerybrw.Width = 500
                cmnQuerybrw.grvwBrowse.OptionsView.ColumnAutoWidth = True
                cmnQuerybrw.pcBrowQuery = strquery
                cmnQuerybrw.pcBrowseInputString = "INNUMBER"                                                '========== This is to display Query values on Common browse  Screen 
                Dim obj As DialogResult = cmnQuerybrw.ShowDialog(Me)
                ' An empty return means the browse closed without a pick; Exit Sub inside Using
                ' still disposes the dialog.
                If cmnQuerybrw.pcBrowRetString = String.Empty Then Exit Sub
                ctxtoutInNo.Text = cmnQuerybrw.pcBrowRetString
                End Using
            End If
        Catch ex As Exception
            DispError(ex, Me)
        End Try
    End Sub

#End Region

#Region "Grid"

    Private Sub grvwOutwardDetails_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwOutwardDetails.KeyDown
        Try
            Dim intCurrRowHandle As Integer
            ' While a record is being added or modified, arrow keys move through the grid without
            ' replacing the entry fields.
            If tbContType = "ADD" Or tbContType = "MODIFY" Then
                Exit Sub
            End If
            ' KeyDown fires before the grid moves focus, so the target row is computed by hand:
            ' focused row 4 with Down loads row 5, while Up on row 0 gives -1 and Down on the last
            ' row gives RowCount, and the bounds check rejects both.
            If e.KeyCode = Keys.Down Then
                intCurrRowHandle = grvwOutwardDetails.FocusedRowHandle + 1
            ElseIf e.KeyCode = Keys.Up Then
                intCurrRowHandle = grvwOutwardDetails.FocusedRowHandle - 1
            Else
                Exit Sub
            End If
            If intCurrRowHandle < 0 Or intCurrRowHandle >= grvwOutwardDetails.RowCount Then Exit Sub
            ' Acts only when the grid's first column is INNUMBER; any other column layout is
            ' ignored.
            If grvwOutwardDetails.Columns(0).FieldName <> "INNUMBER" Then Exit Sub
            If grvwOutwardDetails.GetRowCellValue(intCurrRowHandle, "INNUMBER").ToString.Trim <> "" Then
                fillFromgrvwOutwardDetails(grvwOutwardDetails.GetRowCellValue(intCurrRowHandle, "INNUMBER"))
                ' GetDataSourceRowIndex turns the visual handle into the underlying row index, so
                ' the binding navigator lands on the same record even when the grid is sorted or
                ' filtered.
                DnFillDisplayOut.Position = grvwOutwardDetails.GetDataSourceRowIndex(intCurrRowHandle)
            Else
                Exit Sub
            End If
        Catch ex As Exception
            DispError(ex, Me)
        End Try
    End Sub

    Private Sub grvwOutwardDetails_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwOutwardDetails.RowCellClick
        Try
            Dim intCurrRowHandle As Integer
            If tbContType = "ADD" Or tbContType = "MODIFY" Then
                Exit Sub
            End If
            ' Negative handles, such as group rows, are skipped by the < 0 test below.
            intCurrRowHandle = grvwOutwardDetails.FocusedRowHandle
            If intCurrRowHandle < 0 Or grvwOutwardDetails.Columns(0).FieldName <> "INNUMBER" Then Exit Sub
            If grvwOutwardDetails.GetRowCellValue(intCurrRowHandle, "INNUMBER").ToString.Trim <> "" Then
                fillFromgrvwOutwardDetails(grvwOutwardDetails.GetRowCellValue(intCurrRowHandle, "INNUMBER"))
                DnFillDisplayOut.Position = grvwOutwardDetails.GetDataSourceRowIndex(intCurrRowHandle)
            Else
                Exit Sub
            End If
        Catch ex As Exception
            DispError(ex, Me)
        End Try
    End Sub
#End Region

#Region "Button"

    Private Sub cmdOutBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOutBack.Click
        Try
        Catch ex As Exception
            DispError(ex, Me)
        End Try
    End Sub

#End Region

#End Region

#Region "Correspondence"

#Region "Combo"

#End Region

#Region "Validating"

    Private Sub ctxtInBranchCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtInBranchCode.Validating
        ' Validation runs only in an edit mode; Validating_ClientCode then narrows it to ADD or
        ' MODIFY.
        If tbContType = "" Then Exit Sub

        Validating_ClientCode()
    End Sub
    Private Sub Validating_ClientCode()
        Try


            If (tbContType = "ADD" Or tbContType = "MODIFY") And (TABCNT = 1) Then

                If ctxtInBranchCode.Text = "" Then
                    XtraMessageBox.Show("Branch Name Can Not be blank", "" & Me.Text, MessageBoxButtons.OK)
                    ctxtInBranchCode.Focus()
                    Exit Sub
                Else
                    Setbranchname()
                    ' The tables are checked in a fixed order, so a code found in more than one
                    ' lookup takes its name from DtRs1 first, then DtRs2, then DtRs3.
                    If DtRs1.Rows.Count > 0 Or DtRs2.Rows.Count > 0 Or DtRs3.Rows.Count > 0 Then
                        If DtRs1.Rows.Count > 0 Then
                            lblInBranchName.Text = DtRs1.Rows(0)("NAME").ToString.Trim
                        ElseIf DtRs2.Rows.Count > 0 Then
                            lblInBranchName.Text = DtRs2.Rows(0)("NAME").ToString.Trim
                        ElseIf DtRs3.Rows.Count > 0 Then
                            lblInBranchName.Text = DtRs3.Rows(0)("NAME").ToString.Trim
                        End If
                    Else
                        ' A code found in none of the three lookups is cleared and focus is
                        ' returned, so the user has to enter it again.
                        XtraMessageBox.Show("Invalid Branch Code...", "" & Me.Text, MessageBoxButtons.OK)
                        ctxtInBranchCode.Text = ""
                        ctxtInBranchCode.Focus()
                        Exit Sub
                    End If
                End If
            ElseIf (tbContType = "ADD" Or tbContType = "MODIFY") And (TABCNT = 2) Then
                If ctxtOutBranchCode.Text = "" Then
                    XtraMessageBox.Show("Branch Name Can Not be blank", "" & Me.Text, MessageBoxButtons.OK)
                    ctxtOutBranchCode.Focus()
                    Exit Sub
                Else
                    Setbranchname()
                    If DtRs1.Rows.Count > 0 Or DtRs2.Rows.Count > 0 Or DtRs3.Rows.Count > 0 Then
                        If DtRs1.Rows.Count > 0 Then
                            lblOutBranchName.Text = DtRs1.Rows(0)("NAME").ToString.Trim
                        ElseIf DtRs2.Rows.Count > 0 Then
                            lblOutBranchName.Text = DtRs2.Rows(0)("NAME").ToString.Trim
                        ElseIf DtRs3.Rows.Count > 0 Then
                            lblOutBranchName.Text = DtRs3.Rows(0)("NAME").ToString.Trim
                        End If
                    Else
                        XtraMessageBox.Show("Invalid Branch Code...", "" & Me.Text, MessageBoxButtons.OK)
                        ctxtOutBranchCode.Text = ""
                        ctxtOutBranchCode.Focus()
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            DispError(ex, Me)
        End Try
    End Sub

    Private Sub Setbranchname()
        Try
            ' Fresh tables are created first, so a query failing part-way leaves the caller with
            ' empty tables instead of the previous code's rows, and the code is then reported as
            ' invalid.
            DtRs1 = New DataTable : DtRs2 = New DataTable : DtRs3 = New DataTable
            Dim oledbConn As New LDconnection
            Dim Dtr As New DataTable
            Dim strsqlQuery As String = ""
            Dim strcode As String = ""
            Dim strname As String = ""
            ' IIf evaluates both textbox reads but uses the In code only when TABCNT is 1. The
            ' same code is searched with variants 1, 2 and 3, each with its own code/name column
            ' pair.
            strsqlQuery = ccmobj.Setbranch(mP_DBType, 1, IIf(TABCNT = 1, ctxtInBranchCode.Text.ToString.Trim, ctxtOutBranchCode.Text.ToString.Trim), pcModuleCode, 1, JoinFields("CODE", "NAME"), mP_DBConnformOracle)

            DtRs1 = ConverttoDataTable(strsqlQuery, mP_DBConnformOracle)
            strsqlQuery = ccmobj.Setbranch(mP_DBType, 2, IIf(TABCNT = 1, ctxtInBranchCode.Text.ToString.Trim, ctxtOutBranchCode.Text.ToString.Trim), pcModuleCode, 1, JoinFields("L_CODE", "L_NAME"), mP_DBConnformOracle)

            DtRs2 = ConverttoDataTable(strsqlQuery, mP_DBConnformOracle)
            strsqlQuery = ccmobj.Setbranch(mP_DBType, 3, IIf(TABCNT = 1, ctxtInBranchCode.Text.ToString.Trim, ctxtOutBranchCode.Text.ToString.Trim), pcModuleCode, 1, JoinFields("ED_Code", "Ed_name"), mP_DBConnformOracle)
            DtRs3 = ConverttoDataTable(strsqlQuery, mP_DBConnformOracle)
        Catch ex As Exception
            DispError(ex, Me)
        End Try
    End Sub


#End Region

#Region "Textbox"

    Private Sub ctxtInClientCode_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtInClientCode.KeyDown
        System.GC.Collect()
        ' The F2 browse is refused until a document type is chosen, and also when its DOCTYPE
        ' value is 1; the trimmed string is compared with the number 1 through late-bound
        ' conversion.
        If leInDocumentType.GetColumnValue("DOCTYPE") Is Nothing OrElse leInDocumentType.GetColumnValue("DOCTYPE").ToString.Trim = 1 Then
            Exit Sub
        End If

        If e.KeyCode = Keys.F2 Then
            Using cmnQuerybrw As New FrmCommonBrowse
            Dim strquery As String
            ' Query variant 4 is keyed on the displayed document type text, not on the hidden
            ' DOCTYPE value.
            strquery = ccmobj.Setbranch(mP_DBType, 4, leInDocumentType.Text.Trim, pcModuleCode, 1, JoinFields("", ""), mP_DBConnformOracle)
            cmnQuerybrw.pcBrowFormCap = Me.Text
            cmnQuerybrw.Width = 500
            cmnQuerybrw.grvwBrowse.OptionsView.ColumnAutoWidth = False
            cmnQuerybrw.pcBrowQuery = strquery
            cmnQuerybrw.pcBrowseInputString = "Client Code"                                                '========== This is to display Query values on Common browse  Screen 
            Dim obj As DialogResult = cmnQuerybrw.ShowDialog(Me)
            If cmnQuerybrw.pcBrowRetString = String.Empty Then Exit Sub
            ' Sender is written through late binding, so the picked client code goes into
            ' whichever control raised the event.
            Sender.Text = cmnQuerybrw.pcBrowRetString
            End Using
        End If
    End Sub


    Private Sub ctxtInLastName_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtInLastName.KeyPress, ctxtInMiddleName.KeyPress, ctxtInFirstName.KeyPress, ctxtInEmailID.KeyPress, ctxtInOfficeno.KeyPress, ctxtInMobileno.KeyPress, ctxtInresnumber.KeyPress, ctxtInAcSpecificCode.KeyPress, ctxtInBranchCode.KeyPress, ctxtInClientCode.KeyPress, ctxtInPAN.KeyPress, ctxtInstatus.KeyPress, ctxtoutInNo.KeyPress, ctxtOutFormcode.KeyPress, ctxtOutBranchCode.KeyPress, ctxtOutSM.KeyPress, ctxtOutRM.KeyPress, ctxtoutstatus.KeyPress, ctxtOutEmailID.KeyPress, ctxtOutPAN.KeyPress, ctxtOutLastName.KeyPress, ctxtOutMiddleName.KeyPress, ctxtOutFirstname.KeyPress, ctxtOutOfficeno.KeyPress, ctxtOutresnumber.KeyPress, ctxtdematcode.KeyPress, ctxteqcommformcode.KeyPress, ctxtOutMobileno.KeyPress
        ' Character filtering applies only in ADD or MODIFY; in any other mode every keystroke
        ' passes through unchanged.
        If tbContType = "ADD" Or tbContType = "MODIFY" Then
            Dim objValidate As New clsValidate.CustomValidationRule
            Dim strResult As Boolean = objValidate.Validate(Sender, e.KeyChar, Sender.Parent.ToString & Chr(13), "", False)
            ' Setting KeyChar to NullChar cancels the typed character, so rejected input never
            ' reaches the textbox.
            If strResult = False Then e.KeyChar = ControlChars.NullChar


        End If
    End Sub
#End Region

#Region "Grid"

#End Region

#Region "Button"

    ''' <summary>
    ''' Attached only to ctxtOutBranchCode.KeyDown; the search form is created before the mode check
    ''' and is disposed by Using on every exit path.
    ''' </summary>
    Private Sub ctxtInBranchCode_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtOutBranchCode.KeyDown
        Try
            Using cmnQuerybrw As New frmCommonSearch
            If tbContType = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                ' The shared pcSearchQuerystring holds searchBranch only while the dialog is open
                ' and is cleared straight after, so later searches do not inherit it.
                pcSearchQuerystring = "searchBranch"

                Dim obj1 As DialogResult = cmnQuerybrw.ShowDialog(Me)
                pcSearchQuerystring = ""
                If cmnQuerybrw.pcSearchRetString = "" Then Exit Sub
                Dim strArr1() As String
                ' The search returns code and name joined by ^, so B01^Main gives code B01 and
                ' label Main; a return without ^ leaves one element, and the index 1 read then
                ' throws and is reported by DispError.
                strArr1 = Split(cmnQuerybrw.pcSearchRetString, "^")
                ctxtOutBranchCode.Text = strArr1(0).ToString
                lblOutBranchName.Text = strArr1(1).ToString

            End If
            End Using
        Catch ex As Exception
            DispError(ex, Me)
        End Try
    End Sub

#End Region

#End Region

End Class
