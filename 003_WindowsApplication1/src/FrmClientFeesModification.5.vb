' Loads one client's NSDL and CDSL fee rows into two grids, lets the user remove fee rows through
' a checkbox column, and returns the form to read-only view once a save is confirmed.
' DisplayRecords is the entry point: it calls each reload routine in turn with the client code.
' Each reload asks campsObj for query text using a numeric selector, fills a DataTable through
' oCommon.Fill_Data_Master, binds the table to its grid and copies the first fee code into a text
' box. loadClientFeesTypes reuses the same query path to fill campsGridLookCtl and attach it to
' the NSDL grid. Option Compare Text makes "=" string tests here case-insensitive, including the
' FieldName = "delonremove" checks.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.LookAndFeel
Imports DevExpress.Data
Imports TORVEDOR.clsModification
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Printing

Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting


Partial Public Class FrmClientFeesModification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Supplies the query text for every load in this form, so it must be assigned before
    ''' DisplayRecords or loadClientFeesTypes runs.
    ''' </summary>
    Dim campsObj As TORVEDOR.clsModification
    Private tool As LDToolBar
    ''' <summary>
    ''' Fee-code lookup editor, filled by loadClientFeesTypes and set as the editor of the NSDL
    ''' grid's first column.
    ''' </summary>
    Dim campsGridLookCtl As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' Client whose signature CmdShowSign_Click fetches, together with the account type text and
    ''' the client center.
    ''' </summary>
    Dim clientcode As String

    Private Delegate Sub showClientFeesModificationCallback()
    Private Delegate Sub reloadNSDLModiGridCallback()
    Private Delegate Sub reloadCDSLModiGridCallback()
    Private Delegate Sub saveClientFeesModificationDetailsCallback()
    Private Delegate Sub reloadCITModiGridCallback()
    Private Delegate Sub reloadTaxModiGridCallback()

    ''--Function to fill NSDL Fees details in NSDL Grid
    Private Sub reloadNSDLModiGrid(ByVal CommonClient As String)
        Try
            ''Display details in NSDL section------------------------
            Dim query As String = ""
            Dim msg As String = ""
            Dim dt_displaydetails As New DataTable
            ' Selector 6 asks for the client's NSDL fee rows. CInt throws on non-numeric text such
            ' as "A12", and the Catch then reports it before the grid is rebound.
            query = campsObj.getClientFeesModification(pUserID, 6, "", CInt(CommonClient), pClientCenter)
            dt_displaydetails = oCommon.Fill_Data_Master(query, conInstanceObjCon, pPooling, pInstanceName(0), msg, pClientCenter)
            ' The binding is set before the Nothing check, so a Nothing result leaves the grid
            ' with no data source.
            GrConNSDLFeesDetails.DataSource = dt_displaydetails
            If Not dt_displaydetails Is Nothing Then
                If dt_displaydetails.Rows.Count > 0 Then
                    ' With zero rows this line is skipped, so the text box keeps whatever fee code
                    ' it showed before.
                    Me.cTxtNSDLFeesDetails.Text = dt_displaydetails.Rows(0)("FeeCode").ToString()
                    ''For Reload
                    For iRow As Integer = 0 To dt_displaydetails.Rows.Count - 1
                        grVwNSDLFeesDetails.SetRowCellValue(iRow, "FeeCode", dt_displaydetails.Rows(iRow)("FeeCode"))
                        grVwNSDLFeesDetails.SetRowCellValue(iRow, "feeapplicabletilldate", dt_displaydetails.Rows(iRow)("feeapplicabletilldate"))
                        grVwNSDLFeesDetails.SetRowCellValue(iRow, "feeapplicablefromdate", dt_displaydetails.Rows(iRow)("feeapplicablefromdate"))
                    Next
                End If
            End If
        Catch ex As Exception
            Common_Procedures.CatchException(ex, Nothing)
        End Try
    End Sub
    ''--Function to fill CDSL fees details in CDSL Grid
    Private Sub reloadCDSLModiGrid(ByVal CommonClient As String)
        Try
            ''Display details in CDSL section------------------------
            Dim query As String = ""
            Dim msg As String = ""
            Dim dt_displaydetails As New DataTable
            ' Works the same way as the NSDL reload, but uses selector 7 for the client's CDSL fee
            ' rows.
            query = campsObj.getClientFeesModification(pUserID, 7, "", CInt(CommonClient), pClientCenter)
            dt_displaydetails = oCommon.Fill_Data_Master(query, conInstanceObjCon, pPooling, pInstanceName(0), msg, pClientCenter)
            GrConCDSLFeesDetails.DataSource = dt_displaydetails
            If Not dt_displaydetails Is Nothing Then
                If dt_displaydetails.Rows.Count > 0 Then
                    Me.cTxtCDSLFeesCode.Text = dt_displaydetails.Rows(0)("feecode").ToString()
                    ''Reloading grids
                    For iRow As Integer = 0 To dt_displaydetails.Rows.Count - 1
                        grVwCDSLFeesDetails.SetRowCellValue(iRow, "feecode", dt_displaydetails.Rows(iRow)("feecode"))
                        grVwCDSLFeesDetails.SetRowCellValue(iRow, "feeapplicableFromDate", dt_displaydetails.Rows(iRow)("feeapplicableFromDate"))
                        grVwCDSLFeesDetails.SetRowCellValue(iRow, "feeapplicabletilldate", dt_displaydetails.Rows(iRow)("feeapplicabletilldate"))
                    Next
                End If
            End If
        Catch ex As Exception
            Common_Procedures.CatchException(ex, Nothing)
        End Try
    End Sub
    ''--Confirm the save and return to view mode
    Private Sub saveClientFeesModificationDetails()
        Try
            ' A Yes answer changes only screen state here: the toolbar, the read-only grids, the
            ' navigator and the transmit button. A No answer leaves editing open.
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to save fees modified details?", "<-- Save Record -->", MessageBoxButtons.YesNo) = DialogResult.Yes Then

                ' Puts the toolbar back into its "DEFAULT" button set, which ends edit mode.
                tool.LD_EnableDisableToolBar(LDBarManager, "DEFAULT")
                ''Stop editing in grid
                grVwCDSLFeesDetails.OptionsBehavior.Editable = False
                grVwNSDLFeesDetails.OptionsBehavior.Editable = False
                ''Record Navigator
                dnFillDisplay.Enabled = True
                btnTransmitInLD.Enabled = True

            End If
        Catch ex As Exception
            Common_Procedures.CatchException(ex, Nothing)
        End Try
    End Sub

#Region "Interface Implementation"

    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Menu = WindowsApplication1.RootForm.mnuClientFeesMidification
        End Get
    End Property

    ''' <summary>
    ''' Loads NSDL, then CDSL, then CIT. The NSDL and CDSL reloads catch their own exceptions, so a
    ''' failure in one does not stop the later loads.
    ''' </summary>
    Public Sub DisplayRecords(ByVal CommonClient As String) Implements IMenuDetails.DisplayRecords
        Try


            ''NSDL Fees details load()
            reloadNSDLModiGrid(CommonClient)
            ''CDSL Fees details load()
            reloadCDSLModiGrid(CommonClient)
            ''CIT  details load()
            reloadCITModiGrid(CommonClient)

        Catch ex As Exception
            Common_Procedures.CatchException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Returns nine random capital letters. For each pick, NextDouble in [0,1) times 26 plus 65
    ''' lies in [65,91), and Int truncates it to 65–90, which is "A"–"Z"; for example 0.5 gives 78,
    ''' which is "N".
    ''' </summary>
    Private Function generateunique() As String
        Try
            Dim objRandom As New System.Random

            Dim iReturnString As String = ""
            Dim i As Integer = 0
            ' i runs from 0 to 8, giving exactly nine characters.
            Do While i < 9
                Dim sChar As String = Chr(CInt(Int((26 * objRandom.NextDouble()) + 65)))

                iReturnString = iReturnString & sChar
                i = i + 1

            Loop
            generateunique = iReturnString

        Catch ex As Exception
            Common_Procedures.CatchException(ex, Nothing)
            ' On any exception the caller gets an empty string instead of a code.
            generateunique = ""

        End Try
    End Function

#End Region

#Region "Grid Events"
    ''' <summary>
    ''' Fires when the delete checkbox in the NSDL grid changes. A focused row handle of 0 exits at
    ''' once, so the first row is never removed this way.
    ''' </summary>
    Private Sub repochknsdlfeedel_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles repochknsdlfeedel.EditValueChanged

        Try
            With grVwNSDLFeesDetails
                Dim currentRow As Integer = .FocusedRowHandle
                If currentRow = 0 Then
                    Exit Sub
                End If

                If .FocusedColumn.FieldName = "delonremove" Then
                    ' Only checking the box starts a removal; unchecking does nothing.
                    If CType(sender, CheckEdit).Checked Then
                        If DevExpress.XtraEditors.XtraMessageBox.Show("Removing this will also remove mapped connected account at level 4. Do you want to continue?", "<-- Check for mapped account -->", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                            ' On Yes the focused row is deleted. RefreshData runs before RowCount
                            ' is read, so the last-row value is written to whichever row is last
                            ' after the deletion.
                            .DeleteRow(.FocusedRowHandle)
                            .RefreshData()
                            .SetRowCellValue(.RowCount - 1, "feeapplicablefromdate", "1693")
                        Else
                            ' On No, transactionstatus on the focused row is set to 0, and the
                            ' editor is closed and validated so the pending cell edit is committed
                            ' to the view.
                            .SetRowCellValue((.FocusedRowHandle), "transactionstatus", 0)
                            .CloseEditor()
                            .ValidateEditor()
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            Common_Procedures.CatchException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same removal flow as the NSDL handler, applied to the CDSL grid, including the early exit
    ''' for row handle 0.
    ''' </summary>
    Private Sub repochkcdslfeedel_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles repochkcdslfeedel.EditValueChanged

        Try
            With grVwCDSLFeesDetails
                Dim currentRow As Integer = .FocusedRowHandle
                If currentRow = 0 Then
                    Exit Sub
                End If

                If .FocusedColumn.FieldName = "delonremove" Then
                    If CType(sender, CheckEdit).Checked Then
                        If DevExpress.XtraEditors.XtraMessageBox.Show("Removing this will also remove mapped connected account at level 4. Do you want to continue?", "<-- Check for mapped account -->", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                            .DeleteRow(.FocusedRowHandle)
                            .RefreshData()
                            .SetRowCellValue(.RowCount - 1, "feeapplicablefromdate", "1693")
                        Else
                            .SetRowCellValue((.FocusedRowHandle), "transactionstatus", 0)
                            .CloseEditor()
                            .ValidateEditor()
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            Common_Procedures.CatchException(ex, Nothing)
        End Try
    End Sub
#End Region

    ''--Sign click
    Private Sub CmdShowSign_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdShowSign.Click
        ''Client
        ClientLevel.PictureEdit1.Image = Nothing

        ' A Nothing stream means no dialog opens. An empty stream still opens the dialog, but with
        ' no image.
        Dim DownloadStream As System.IO.MemoryStream = getclientsign(cTxtAccountType.Text, clientcode, pClientCenter)
        If Not IsNothing(DownloadStream) Then
            If DownloadStream.Length > 0 Then
                ClientLevel.PictureEdit1.Image = Image.FromStream(DownloadStream)
            Else
                ClientLevel.PictureEdit1.Image = Nothing
            End If

            ' The signature flag is set before ShowDialog so the dialog opens in signature mode,
            ' modal and owned by this form.
            ClientLevel.boolsignature = True
            ClientLevel.ShowDialog(Me)
        End If

    End Sub

    ''--Function to fill the fee code lookup in the NSDL grid
    Private Sub loadClientFeesTypes()
        Try
            Dim dtFeesCode As DataTable = New DataTable
            Dim msg As String = ""
            Dim sqlCmd As String = ""
            ' "Select" stays as the prompt only when no fee codes come back; a successful load
            ' replaces it with an empty string below.
            Me.campsGridLookCtl.NullText = "Select"
            dtFeesCode = Nothing


            ' Selector 8 with client 0 asks for the general fee-code list rather than one client's
            ' rows.
            sqlCmd = campsObj.getClientFeesModification(pUserID, 8, "", 0, pClientCenter)

            dtFeesCode = oCommon.Fill_Data_Master(sqlCmd, conInstanceObjCon, pPooling, pInstanceName(0), msg, pClientCenter)

            If Not dtFeesCode Is Nothing Then
                If dtFeesCode.Rows.Count > 0 Then
                    With campsGridLookCtl
                        .DisplayMember = "FeeCode"
                        .ValueMember = "FeeCode"
                        ' DisplayMember and ValueMember are both FeeCode, so the value stored in
                        ' the cell is the code the user sees. Space closes the popup, and the
                        ' hidden text editor forces picks from the list.
                        .DataSource = dtFeesCode.DefaultView
                        .CloseUpKey = New KeyShortcut(Keys.Space)
                        .TextEditStyle = TextEditStyles.HideTextEditor
                        .NullText = ""

                    End With
                    ' Attached by column index 0, so reordering the NSDL grid's columns would move
                    ' this editor to a different field.
                    grVwNSDLFeesDetails.Columns.Item(0).ColumnEdit = campsGridLookCtl

                End If
            End If


            If Not dtFeesCode Is Nothing Then dtFeesCode.Dispose()
            dtFeesCode = Nothing


        Catch ex As Exception
            Common_Procedures.CatchException(ex, Nothing)
        End Try
    End Sub

End Class
