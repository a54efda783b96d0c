' Edits grid rows of client codes and branches, with keyboard shortcuts for search, help and
' record navigation. FillGrid loads CTNSD rows into grVwAuthSign and attaches editors.
' FocusedColumnChanged acts as the user leaves a cell: it checks for duplicates, fills the code
' through ValidClientBranchCode and stamps derived cells. CreateFiles exports the grid to a dated
' CSV in the backup folder. The mode string pcEdit gates most handlers, and cPRCTMID carries the
' looked-up code back to the grid. Option Compare Text makes string =, <> and Select Case
' comparisons here ignore letter case.
Option Compare Text
Imports System.IO
Imports System.Text
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports System.ServiceModel
Imports System.Security.Cryptography
Imports System.Text.Json


Partial Public Class frmNsdlPoaMap
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the CTNSD query result; the grid binds to its default view, so grid edits land in this
    ''' table's rows.
    ''' </summary>
    Dim pdt As DataTable
    ''' <summary>
    ''' Edit mode: empty makes the search, focused-column and key-down handlers return at once,
    ''' while Add or Delete blocks P/N navigation.
    ''' </summary>
    Dim pcEdit As String
    ''' <summary>
    ''' Written only by ValidClientBranchCode on success and read right afterwards by the
    ''' focused-column handler, which copies it into the row.
    ''' </summary>
    Dim cPRCTMID As String
    ''' <summary>
    ''' Bare CSV name and full backup path, both set by CreateFiles.
    ''' </summary>
    Dim gcTmpFileName As String
    Dim pcTamFileName As String
    ''' <summary>
    ''' Repository editors that FillGrid attaches to grid columns by position.
    ''' </summary>
    Dim rpDateEdit As RepositoryItemDateEdit
    Dim rpCombo1 As RepositoryItemComboBox
    Dim rpCombo2 As RepositoryItemComboBox
    Dim rpGridLookUp As RepositoryItemGridLookUpEdit
    Dim rpTextEdit As RepositoryItemTextEdit
    Dim rpCombo3 As RepositoryItemComboBox

    Private Sub grVwAuthSign_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grVwAuthSign.ValidateRow

        ' Every row that passes validation is followed by a request for a new row, so entry moves
        ' straight on to a fresh row.
        grVwAuthSign.AddNewRow()


    End Sub

    Private Sub frmNsdlPoaMap_SizeChanged(sender As Object, e As System.EventArgs) Handles MyBase.SizeChanged
        ' When maximized, the menu form's logo controls are pushed behind; minimized and normal
        ' states change nothing.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If
    End Sub
    Private Sub ctxtClientCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtClientCode.KeyDown _
                                    , ctxtSecondHolderName.KeyDown, ctxtThirdHolderName.KeyDown
        Try
            Dim frmcomsearch As frmCommonSearch = Nothing
            ' This guard also stops F1 help when no edit mode is set.
            If pcEdit = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                ' The global flag tells the search form which search to run and is cleared once
                ' the dialog closes.
                pcCommonSrcGBLActive = "Client Code"
                frmcomsearch = New frmCommonSearch
                Dim dlgResult As DialogResult = frmcomsearch.ShowDialog(Me)
                pcCommonSrcGBLActive = ""
                If frmcomsearch.pcSearchRetString <> "" Then
                    ' The result is pipe-delimited: field 0 becomes the code and field 2 the name,
                    ' and field 1 is skipped. For example, "C001|x|Alpha" gives C001 and Alpha.
                    ' With fewer than three fields, the index throws and the handler below takes
                    ' the exception.
                    Dim cArray() As String = Split(frmcomsearch.pcSearchRetString, "|")

                    Me.ctxtClientCode.Text = cArray(0).ToString.ToString.Trim
                    Me.ctxtClientName.Text = cArray(2).ToString.ToString.Trim
                End If
                frmcomsearch.Dispose()
            ElseIf e.KeyCode = Keys.F1 Then
                Dim oVal As Object = sender.Tag
                ' Tags are matched without regard to case. TST and None both open topic 154 and
                ' CLT opens 153; any other tag opens nothing.
                If oVal = "TST" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATROHelp.chm", HelpNavigator.TopicId, "154")
                ElseIf oVal = "CLT" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATROHelp.chm", HelpNavigator.TopicId, "153")
                ElseIf oVal = "None" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATROHelp.chm", HelpNavigator.TopicId, "154")
                End If
            End If
        Catch ex As Exception
            AppExceptionHandler(ex, Me)
        End Try
    End Sub

    Private Function ValidClientBranchCode(ByVal cClientCode As String, Optional ByVal cBranchCode As String = "", Optional ByRef cDBCode As String = "") As Boolean
        Dim cSql As String = ""
        Dim cReturn As String
        Dim cBrnID As String = ""
        Dim objValidate As New clsValidate

        Try
            ' Only "Client Code" runs a query; any other value leaves the function returning
            ' False.
            Select Case cClientCode
                Case "Client Code"

                    cSql = ""
                    cSql = cSql & " SELECT MAX(PRACCNO) AS PRSBRCD"
                    cSql = cSql & " FROM ACTL"
                    ' The lookup reads the focused row's Branch cell and doubles single quotes, so
                    ' O'Neil is sent as O''Neil.
                    cSql = cSql & " WHERE PRCLICD='" & grVwAuthSign.GetFocusedRowCellValue("Branch").ToString.Replace("'", "''") & "'"
                    cReturn = objValidate.GetRecord(cSql, 0)

                    ' An empty lookup result shows a message and returns False, leaving cPRCTMID
                    ' unchanged.
                    If cReturn = "" Then
                        Dim dlresult As DialogResult = XtraMessageBox.Show("Invalid BO ID ", "CCM :: " & Me.Text)
                        ValidClientBranchCode = False
                    Else
                        ' Keeps the first 25 characters of the account number. A shorter result
                        ' is kept whole.
                        cPRCTMID = cReturn.ToString.Substring(0, Math.Min(25, cReturn.Length))
                        ValidClientBranchCode = True
                    End If
            End Select
            objValidate = Nothing
        Catch ex As Exception
            ' After an exception the function returns its default, False.
            AppExceptionHandler(ex, Me)
        End Try
    End Function

    Private Sub CreateFiles()
        Try
            Dim cLine As String
            cLine = ""
            ' The name is Ap_NsdlPoaMap_ followed by the date as day, abbreviated month and
            ' four-digit year, plus .csv, so there is one file per day.
            Dim cTodayDate As String = Format(Now, "dd-MMM-yyyy").ToString & ".csv"

            gcTmpFileName = "Ap_NsdlPoaMap_" & cTodayDate
            pcTamFileName = gcAppPath & "BackUp\" & gcTmpFileName

            ' Append is False, so a second export on the same day overwrites that day's file.
            Using objWriter As New System.IO.StreamWriter(pcTamFileName, False, System.Text.Encoding.Default)

            For i As Int32 = 0 To grVwAuthSign.RowCount - 1

                ' Export stops at the first row with a blank code; filled rows after it are not
                ' written.
                If grVwAuthSign.GetRowCellValue(i, "CTNSD.PRCTMID").ToString.Trim = "" Then
                    Exit For
                End If
                cLine = ""
                ' Each field is followed by a comma, so every line ends with a trailing comma,
                ' e.g. C001,Alpha,T,B1,
                cLine = cLine & grVwAuthSign.GetRowCellValue(i, "CTNSD.PRCTMID") + ","
                cLine = cLine & grVwAuthSign.GetRowCellValue(i, "CTNSD.PRCLINM") + ","
                cLine = cLine & grVwAuthSign.GetRowCellValue(i, "CTNSD.PRCTMNM") + ","
                cLine = cLine & grVwAuthSign.GetRowCellValue(i, "Branch") + ","
                objWriter.WriteLine(cLine)
            Next
            ' A blank line closes the file after the data rows.
            objWriter.WriteLine("")
            objWriter.Close()
            End Using

        Catch ex As Exception
            AppExceptionHandler(ex, Me)
        End Try
    End Sub

    Private Sub FillGrid()
        Try
            Dim cSQL As String
            Dim ErrorMessage As String = ""

            cSQL = ""
            cSQL = cSQL & " SELECT CTNSD.PRCTMID AS [Client Code], CTNSD.PRCLINM AS [Client Name]"
            cSQL = cSQL & " FROM CTNSD"
            cSQL = cSQL & " ORDER BY CTNSD.PRCTMID"

            pdt = cRegular.ExecuteQuery(cSQL, gcConnString, gcDBUser, gcDBParams(0), ErrorMessage, Nothing)
            ' With no rows, the grid is neither bound nor given its editors.
            If pdt.Rows.Count > 0 Then
                grConAuthSign.DataSource = pdt.DefaultView
                With grVwAuthSign
                    .OptionsBehavior.Editable = True
                    ' Editors are assigned by column index, not field name; columns 5 and 6 share
                    ' the same date editor.
                    .Columns(0).ColumnEdit = rpCombo1
                    .Columns(1).ColumnEdit = rpCombo2
                    .Columns(2).ColumnEdit = rpCombo3
                    .Columns(3).ColumnEdit = rpGridLookUp
                    .Columns(4).ColumnEdit = rpTextEdit
                    .Columns(5).ColumnEdit = rpDateEdit
                    .Columns(6).ColumnEdit = rpDateEdit
                End With
            End If

        Catch ex As Exception
            AppExceptionHandler(ex, Me)
        End Try
    End Sub
    Private Sub grVwAuthSign_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwAuthSign.FocusedColumnChanged
        Try
            Dim dlres As DialogResult

            If pcEdit = "" Then
                Exit Sub
            End If
            ' Negative handles, such as the new-item row or group rows, are skipped.
            If grVwAuthSign.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            ' Leaving the code column itself triggers nothing.
            If e.PrevFocusedColumn.FieldName = "CTNSD.PRCTMID" Then
                Exit Sub
            End If
            If grVwAuthSign.GetRowCellValue(grVwAuthSign.FocusedRowHandle, "CTNSD.PRCTMID").ToString.Trim <> "" Then
                If e.PrevFocusedColumn.FieldName = "CTNSD.PRCTMNM" Then
                    Call AssignValue("Code")
                ElseIf e.PrevFocusedColumn.FieldName = "Branch" Then
                    Dim cBrnLnkID As String = grVwAuthSign.GetRowCellValue(grVwAuthSign.FocusedRowHandle, "CTNSD.PRCTMID").ToString.Trim
                    Dim cBrnID As String = grVwAuthSign.GetRowCellValue(grVwAuthSign.FocusedRowHandle, "CTNSD.PRCTMNM").ToString.Trim
                    Dim cTXNCD As String = grVwAuthSign.GetRowCellValue(grVwAuthSign.FocusedRowHandle, "Branch").ToString.Trim

                    ' A duplicate is another row with the same branch, code and PRCTMNM. Only the
                    ' focused row's values are trimmed, so another row matches only when its
                    ' stored text equals the trimmed text, apart from case.
                    For i As Integer = 0 To grVwAuthSign.RowCount - 1
                        If i <> grVwAuthSign.FocusedRowHandle Then
                            If grVwAuthSign.GetRowCellValue(i, "Branch").ToString = cTXNCD _
                              And grVwAuthSign.GetRowCellValue(i, "CTNSD.PRCTMID").ToString = cBrnLnkID _
                              And grVwAuthSign.GetRowCellValue(i, "CTNSD.PRCTMNM").ToString = cBrnID Then
                                dlres = XtraMessageBox.Show("Duplicate row | Same Codes exist already", "CCM :: " & Me.Text)
                                ' On a duplicate, the focused row's Branch is blanked and nothing
                                ' else is stamped.
                                grVwAuthSign.SetRowCellValue(grVwAuthSign.FocusedRowHandle, "Branch", "")
                                Exit Sub
                            End If
                        End If
                    Next
                    Dim cRetCD As String = "Client Code"
                    Dim cRetDs As String = grVwAuthSign.GetRowCellValue(grVwAuthSign.FocusedRowHandle, "Branch").ToString
                    Dim cDBCD As String = ""

                    ' On success, the code cell is replaced by the value the lookup stored in
                    ' cPRCTMID.
                    If ValidClientBranchCode(cRetCD, cRetDs, cDBCD) Then
                        grVwAuthSign.SetRowCellValue(grVwAuthSign.FocusedRowHandle, "CTNSD.PRCTMID", cPRCTMID)
                    End If
                    ' Depository gets today's date whether or not the lookup succeeded.
                    grVwAuthSign.SetRowCellValue(grVwAuthSign.FocusedRowHandle, "Depository", Format(Now, "dd/MMM/yyyy").ToString)
                ElseIf grVwAuthSign.GetRowCellValue(grVwAuthSign.FocusedRowHandle, "CTNSD.PRCLINM") <> "" Then
                    grVwAuthSign.SetRowCellValue(grVwAuthSign.FocusedRowHandle, "Extra", grVwAuthSign.GetRowCellValue(grVwAuthSign.FocusedRowHandle, "CTNSD.PRCLINM").ToString.Substring(0, 1))
                ElseIf grVwAuthSign.GetRowCellValue(grVwAuthSign.FocusedRowHandle, "CTNSD.PRCTMNM") <> "" Then
                    grVwAuthSign.SetRowCellValue(grVwAuthSign.FocusedRowHandle, "PRCTMNM", grVwAuthSign.GetRowCellValue(grVwAuthSign.FocusedRowHandle, "CTNSD.PRCTMNM").ToString.Substring(0, 1))
                End If
            End If
        Catch ex As Exception
            AppExceptionHandler(ex, Me)
        End Try
    End Sub

    Private Sub frmNsdlPoaMap_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Mode names match regardless of case, and an empty mode still allows navigation and help.
        If pcEdit <> "Add" And pcEdit <> "Delete" Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATROHelp.chm", HelpNavigator.TopicId, "155")
            End If
        End If
    End Sub

    Private Sub ctxtClientCode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtClientCode.KeyPress _
                                     , ctxtSecondHolderName.KeyPress, ctxtThirdHolderName.KeyPress, ctxtClientName.KeyPress
        Try
            Dim objEnter As New clsValidate.CustomValidationRule
            ' Each typed character is checked against the rule named by the control's Tag under
            ' the Client context; a control without a Tag throws into the handler.
            Dim Success As Boolean = objEnter.Validate(sender, e.KeyChar, sender.Tag.ToString, "Client", False)
            If Success = False Then
                ' A rejected character is overwritten in the event arguments so the control does
                ' not keep it.
                e.KeyChar = ""
            End If
        Catch ex As Exception
            AppExceptionHandler(ex, Me)
        End Try
    End Sub
End Class
