' Drives a master-data form in which a firm is chosen, the segment grid and branch lookup are
' loaded for that firm, and a family name and code are entered and checked. Toolbar clicks are
' passed on as events for the form's owner to handle. strTglobal holds the current mode and gates
' every handler here: when it is empty the checks are skipped, and in new or edit mode grid clicks
' are ignored. Validating the firm loads the segment grid and then reloads the branch lookup, so
' branches follow the chosen firm. Option Compare Text makes the string comparisons below,
' including Select Case on item names and the mode checks, case-insensitive.
Option Compare Text
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraReports.UI
Imports CCMService
Imports Oracle.ManagedDataAccess.Client
Imports System.Math
Imports System.Linq
Imports TORVEDOR

Partial Public Class frmLDfamilymaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Backs the family grid, which indexes it by data-source row index and passes column 0 of the
    ''' row to FillDetails as the key, so its row order must match the grid's source.
    ''' </summary>
    Dim dtFamily As DataTable
    ''' <summary>
    ''' Current screen mode, compared with conConFNew, conConFEdit and conConFDelete; an empty value
    ''' means no entry or edit is in progress.
    ''' </summary>
    Private strTglobal As String

    Public Event PnewClick As PnewClickEventHandler
    Public Event PeditClick As PeditClickEventHandler
    Public Event PsaveClick As PsaveClickEventHandler
    Public Event PdeleteClick As PdeleteClickEventHandler
    Public Event PclearClick As PclearClickEventHandler
    Public Event PrefreshClick As PrefreshClickEventHandler
    Public Event PPrintClick As PPrintClickEventHandler
    Public Event PcloseClick As PcloseClickEventHandler
    Public Event PexportClick As PexportClickEventHandler

    ''' <summary>
    ''' Maps the clicked bar item's name to one event; a name matching no constant raises nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case FStrNewScreenClick
                    RaiseEvent PnewClick()
                Case FStrEditScreenClick
                    RaiseEvent PeditClick()
                Case FStrSaveScreenClick
                    RaiseEvent PsaveClick()
                Case FStrDeleteScreenClick
                    RaiseEvent PdeleteClick()
                Case FStrClearScreenClick
                    RaiseEvent PclearClick()
                Case FStrRefreshScreenClick
                    RaiseEvent PrefreshClick()
                Case FStrPrintScreenClick
                    RaiseEvent PPrintClick()
                Case FStrCloseScreenClick
                    RaiseEvent PcloseClick()
                Case FStrExportClick
                    RaiseEvent PexportClick()
            End Select
        Catch ex As Exception
            Call ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Setting e.Cancel on a blank name keeps focus in the box, so the user cannot leave the field
    ''' while a mode is active.
    ''' </summary>
    Private Sub ctxtfamilyname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtfamilyname.Validating
        If strTglobal = "" Then
            Exit Sub
        End If

        Try

            If sender.text.Trim = "" Then

                Dim lStrResult As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(lStrNotAccept, "eStar - " & Text)
                ctxtfamilyname.Focus()

                e.Cancel = True
            End If

        Catch ex As Exception
            Call ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Code checks are skipped in delete mode or when the box is disabled.
    ''' </summary>
    Private Sub ctxtfamilycode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtfamilycode.Validating
        If strTglobal = "" Or strTglobal = conConFDelete Then
            Exit Sub
        End If
        If Not ctxtfamilycode.Enabled Then
            Exit Sub
        End If

        Try

            ' A blank code shows a message and cancels, but the lookup below still runs in the
            ' same pass.
            If sender.text.Trim = "" Then


                Dim lStrResult As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(lStrNotAccept, "eStar - " & Text)


                ctxtfamilycode.Focus()
                e.Cancel = True
            End If

            ' Option 2 queries for this code under the selected firm; any non-blank record
            ' returned means the code is already taken, so the box is cleared and focus held.
            Dim lStrFamilyMaster = objclsLDmasterdetails.getLDFamilyMaster(CommonClass.gEmpNo, 2, ctxtfamilycode.Text.Trim(), leldfirmname.EditValue, CommonClass.gcon)
            Dim lClsvalidate As New clsValidate
            Dim srtcurrecords As String
            srtcurrecords = lClsvalidate.GetRecord(lStrFamilyMaster, CommonClass.gcon)
            If srtcurrecords.Trim() <> "" Then


                DevExpress.XtraEditors.XtraMessageBox.Show("Records for " & leldfirmname.EditValue, "eStar - " & Text)

                ctxtfamilycode.Text = ""
                ctxtfamilycode.Focus()
                e.Cancel = True
            End If
        Catch ex As Exception
            Call ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Clicks are ignored in new or edit mode so that choosing a row cannot overwrite values being
    ''' typed.
    ''' </summary>
    Private Sub grVwfamily_Click(ByVal sender As Object, ByVal e As EventArgs) Handles grVwfamily.Click
        Try
            If strTglobal = conConFNew Or strTglobal = conConFEdit Then
                Exit Sub
            End If

            Dim Int32Index As Int32

            Int32Index = grVwfamily.GetFocusedDataSourceRowIndex()

            ' A negative index means no data row has focus, so nothing is loaded; otherwise the
            ' navigator position and the details are synced to the same row.
            If Int32Index >= 0 Then
                DNFillDisplay.Position = grVwfamily.GetFocusedDataSourceRowIndex()
                FillDetails(dtFamily.Rows(Int32Index)(0).ToString(), Nothing)
            End If

        Catch ex As Exception
            Call ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Only edits to the ihighrisktype column while a mode is set are acted on.
    ''' </summary>
    Private Sub grVwldsegmentinformation_CellValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwldsegmentinformation.CellValueChanging
        If strTglobal = "" Then
            Exit Sub
        End If

        Dim intLoopRec As Integer = 0
        Dim intLoopCount As Integer = 0
        Dim lStrValue As String = ""

        Try
            If strTglobal = "" Then
                Exit Sub
            ElseIf e.Column.FieldName <> "ihighrisktype" Then
                Exit Sub
            End If


            If leldfirmname.EditValue.ToString().Trim() <> "" Then
                ' A negative handle, such as the grid's new-item row, is treated as row 0 for the
                ' segment check.
                intLoopCount = e.RowHandle
                If intLoopCount < 0 Then
                    intLoopCount = 0
                End If


                If grVwldsegmentinformation.GetRowCellValue(intLoopCount, "isegmentcode").ToString().Trim() <> "" Then


                    lStrValue = e.Value

                    ' On Yes, the first character of the new value is copied to every later row
                    ' with a non-blank segment code; earlier rows stay unchanged, e.g. editing row
                    ' 1 of 4 with "Xyz" sets rows 2 and 3 to "X".
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Would you want to fill this selection for all rows?", "eStar - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                        For intLoopRec = intLoopCount + 1 To grVwldsegmentinformation.RowCount - 1


                            If grVwldsegmentinformation.GetRowCellValue(intLoopRec, "isegmentcode").ToString().Trim() <> "" Then
                                grVwldsegmentinformation.SetRowCellValue(intLoopRec, "ihighrisktype", lStrValue.ToString().Substring(0, 1))
                            End If
                        Next

                    End If


                End If
            End If

        Catch ex As Exception
            Call ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the firm lookup's handle is created; the DataSource check makes the query and
    ''' column setup happen only once.
    ''' </summary>
    Private Sub frmLDfamilymaster_Load1(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldfirmname.HandleCreated
        Dim strFirmnumber As String = ""
        Dim strFamilyMaster As String = ""

        Try
            If IsNothing(leldfirmname.Properties.DataSource) Then
                strFirmnumber = objclsLDmasterdetails.getALLFirmnumber(CommonClass.gEmpNo, 4, CommonClass.gcon)


                ' Option 4 lists the firms; the dropdown stays closed and selection is by typing
                ' with autocomplete.
                leldfirmname.Properties.DataSource = clsFillCombo.FillDataCombo(strFirmnumber, CommonClass.conICustomer, CommonClass.conVCodeDescription, CommonClass.gComboOptions(0), strFamilyMaster, CommonClass.gcon).DefaultView
                leldfirmname.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                leldfirmname.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                leldfirmname.Properties.ShowPopupShadow = False
                leldfirmname.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(conICustomer, 20, "Family Name"))
                leldfirmname.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(conVCodeDescription, 10, "Family Code"))

                ' The lookup shows conICustomer but stores conVCodeDescription as its EditValue,
                ' and that stored value is what the family queries receive as the firm.
                leldfirmname.Properties.DisplayMember = conICustomer
                leldfirmname.Properties.ValueMember = conVCodeDescription
                leldfirmname.Properties.Columns(conVCodeDescription).Visible = False
            End If
        Catch ex As Exception
            Call ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Validated cannot cancel leaving the control, so a missing firm only shows a message and
    ''' returns focus, and the grid and branches are not reloaded.
    ''' </summary>
    Private Sub leldfirmname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldfirmname.Validated
        If strTglobal = "" Then
            Exit Sub
        End If
        Try
            If sender.text.Trim = "" OrElse IsNothing(sender.EditValue) OrElse sender.EditValue.ToString().Trim = "" Then
                Dim lStrResult As System.Windows.Forms.DialogResult = Global.DevExpress.XtraEditors.XtraMessageBox.Show("Firm Name is Mandatory.", "eStar - " & Me.Text)
                sender.Focus()

                Exit Sub

            End If


            Dim lStrLdFirmPrefix As String = ""
            Dim strFamilyNumber As String = ""

            lStrLdFirmPrefix = ""
            ' Option 4 with the chosen firm returns the segment rows; an empty result clears the
            ' grid rather than leaving the previous firm's rows.
            lStrLdFirmPrefix = objclsLDmasterdetails.getLDFamilyMaster(CommonClass.gEmpNo, 4, "", leldfirmname.EditValue, CommonClass.gcon)

            Dim dtsegmentcode As DataTable
            dtsegmentcode = clsFillCombo.FillDataCombo(lStrLdFirmPrefix, CommonClass.conICustomer, CommonClass.conVCodeDescription, CommonClass.gComboOptions(0), strFamilyNumber, CommonClass.gcon)


            If dtsegmentcode.Rows.Count > 0 Then
                Me.grconldsegmentinformation.DataSource = dtsegmentcode.DefaultView
            Else
                Me.grconldsegmentinformation.DataSource = Nothing
            End If
            ' Called directly so the branch list is rebuilt for the firm just chosen.
            lebranchcode_HandleCreated(sender, e)
            dtsegmentcode = Nothing
        Catch ex As Exception
            Call ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Used both on handle creation and after firm validation; with no firm chosen, EditValue is
    ''' set to an empty string before the option 5 branch query.
    ''' </summary>
    Private Sub lebranchcode_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lebranchcode.HandleCreated
        Dim strBranchcode As String = ""
        Dim strBranchName As String = ""
        Try
            If IsNothing(leldfirmname.EditValue) Then
                leldfirmname.EditValue = ""
            End If
            strBranchName = objclsLDmasterdetails.getLDFamilyMaster(CommonClass.gEmpNo, 5, "", leldfirmname.EditValue, CommonClass.gcon)


            With lebranchcode.Properties
                ' The data source is replaced on every call, but the column is added only on the
                ' first call so repeated loads do not stack columns.
                .DataSource = clsFillCombo.FillDataCombo(strBranchName, CommonClass.conICustomer, CommonClass.conVCodeDescription, CommonClass.gComboOptions(0), strBranchcode, CommonClass.gcon).DefaultView
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .ShowPopupShadow = False
                If lebranchcode.Properties.Columns.Count = 0 Then
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(conICustomer, 20, "Branch Name"))
                End If

                ' Display and value members are the same column, so the branch EditValue is the
                ' shown branch name.
                .DisplayMember = conICustomer
                .ValueMember = conICustomer
            End With
        Catch ex As Exception
            Call ShowErrorMessage(ex, Me)
        End Try
    End Sub
End Class
