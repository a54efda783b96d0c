' Runs the toolbar, keyboard and load events of an inventory form, working from shared fields:
' docname as the mode, _fileName and _formNo as upload state, and tbinventory as the loaded
' records. Load builds the toolbar and fills the account-type lookup, which Save later reads. Save
' checks the from, to and series fields, then writes the grid rows to a delimited file and uploads
' it. It then asks for confirmation and runs a stored procedure with the header values. The Exit,
' Cancel and Escape paths all end in ClickCancel or Close. Option Compare Text makes every string
' comparison here case-insensitive, including the docname and tag checks.
Option Compare Text

Imports TORVEDOR
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmFormInventory
    Inherits DevExpress.XtraEditors.XtraForm

    Private _tolbar As LDToolBar
    Dim tbinventory As DataTable
    Private dmCommon As LDcommonFunctions
    Dim docname As String
    Dim _back As Boolean
    Dim _exit As Boolean
    Dim _fileName As String
    Dim _fileLine As String
    Dim _formNo As String
    Dim _mstClntStng As clsMasterClientsetting
    Dim _LookUp As clsMasterLookup

    Private Sub ClickDocumentList() Handles Me.DocumentListClick
        Try
            Dim strFormName As String = "FormInventory_"
            Dim strDocName As String
            Dim strTdy = Now
            ' The stamp is day-month-year followed by hour, minute and second. The hh specifier is
            ' a 12-hour clock, so there is no AM/PM marker.
            strDocName = strFormName & strTdy.ToString("dd-MM-yyyy_hh_mm_ss") & "_DocumentList.xlsx"
            Dim browse As New FrmCommonBrowse
            Dim tbBrowse As DataTable
            Dim searchstring As String = ""
            Dim errmsg As String = ""
            ' The 1 and the two empty strings select the browse query. The SQL that comes back is
            ' run by GetBrowse on the next line.
            searchstring = _mstClntStng.getfrminventory(CommonVariable.mintCompCode, 1, "", "", CommonVariable.ClientConnection)
            tbBrowse = modDataaccess.GetBrowse(searchstring, CommonVariable.Defyearcode, CommonVariable.mintUserCode, CommonVariable.StrLDCompName(0), errmsg, CommonVariable.ClientConnection)
            ' The export happens only when the query returns at least one row. An empty or Nothing
            ' result writes no file.
            If Not tbBrowse Is Nothing Then
                If tbBrowse.Rows.Count > 0 Then
                    browse.grconBrowse.DataSource = tbBrowse
                    browse.grvwBrowse.ExportToXlsx(ExportFilePath & "\" & strDocName)
                    modBrowse.LoadBrowseSetting(browse.grvwBrowse, Me, True, Nothing, Nothing, False, False, False)
                End If
            End If
            ' Detaching the table leaves the browse form holding no data after the export.
            browse.grconBrowse.DataSource = Nothing

        Catch ex As Exception
            CommonVariable.ShowErrorMsg(ex, Me)
        End Try
    End Sub

    Private Sub ClickExit() Handles Me.ExitClick
        Try
            If XtraMessageBox.Show("Are you sure you want to cancle?", Application.ProductName & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then

                ' Both flags are set before Close, so any close handling can tell that the user
                ' chose to leave.
                _back = True
                _exit = True

                ' The main-menu entries, including the one that opens this form, are enabled again
                ' before the form closes.
                Dim mainmenu As frmMenu = clientlevel.ContainerManager.MainForm
                mainmenu.mnucompparameter.Enabled = True
                mainmenu.mnCompany.Enabled = True

                mainmenu.mnumandatory.Enabled = True
                mainmenu.mnuResetDisplay.Enabled = True
                mainmenu.mnuforminventory.Enabled = True
                mainmenu = Nothing
                dmCommon = Nothing
                _tolbar = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            CommonVariable.ShowErrorMsg(ex, Me)
        End Try
    End Sub

    Private Sub ClickMsgCancel() Handles Me.CancelClick
        Try
            ClickCancel()
        Catch ex As Exception
            CommonVariable.ShowErrorMsg(ex, Me)
        End Try
    End Sub

    Private Sub ClickSave() Handles Me.SaveClick
        ' Commits any cell still being edited, so the GetRowCellValue calls below read its value.
        grvwinventory.CloseEditor()
        Dim strSearch As String = ""
        Dim strErrMsg As String = ""
        Try
            If ntxtinvinwformfrom.Text.ToString().Trim() = "" Then
                XtraMessageBox.Show("<from number required>", "<caption> " & Text)
                ntxtinvinwformfrom.Focus()
                Exit Sub
            End If
            If ntxtinvinwformto.Text.ToString().Trim() = "" Then
                XtraMessageBox.Show("<to number required>", "<caption> " & Text)
                ntxtinvinwformto.Focus()
                Exit Sub
            End If
            If ctxtinvinwseries.Text.ToString().Trim() = "" Then
                XtraMessageBox.Show("<series required>", "<caption> " & Text)
                ctxtinvinwseries.Focus()
                Exit Sub
            End If
            ' Val compares the numbers, not the text. For example, from "120" and to "50" gives
            ' 120 > 50 and is rejected, though as strings "120" sorts before "50".
            If Val(ntxtinvinwformfrom.Text) > Val(ntxtinvinwformto.Text) Then
                XtraMessageBox.Show("<from number greater than to number>", "<caption> " & Text)
                ntxtinvinwformfrom.Text = ""
                ntxtinvinwformfrom.Focus()
                Exit Sub
            End If
            _fileName = "<upload file name>"
            ' False overwrites any earlier file of the same name. Encoding.Default writes in the
            ' system's ANSI code page.
            Dim sw As New System.IO.StreamWriter(ExportFilePath & "\" & _fileName, False, System.Text.Encoding.Default)
            Dim strResult As String
            Dim arrParam As ArrayList
            Dim strMsg As String
            For intRow As Integer = 0 To grvwinventory.RowCount - 1
                ' Writing stops at the first row whose column 2 is Nothing, so later rows are
                ' skipped.
                If grvwinventory.GetRowCellValue(intRow, "<column 2>") Is Nothing Then
                    Exit For
                End If
                _fileLine = ""
                ' Every field, the last one included, is followed by the separator. Column 2 is
                ' the only field that is not trimmed.
                _fileLine &= grvwinventory.GetRowCellValue(intRow, "<column 1>").ToString().Trim() & "<separator>"
                _fileLine &= grvwinventory.GetRowCellValue(intRow, "<column 2>").ToString() & "<separator>"
                _fileLine &= grvwinventory.GetRowCellValue(intRow, "<column 3>").ToString().Trim() & "<separator>"
                _fileLine &= grvwinventory.GetRowCellValue(intRow, "<column 4>").ToString().Trim() & "<separator>"
                _fileLine &= grvwinventory.GetRowCellValue(intRow, "<column 5>").ToString().Trim() & "<separator>"
                _fileLine &= grvwinventory.GetRowCellValue(intRow, "<column 6>").ToString().Trim() & "<separator>"
                sw.WriteLine(_fileLine)
            Next
            sw.WriteLine("<end of file>")
            ' The writer must be closed before the upload so that all buffered lines reach the
            ' file.
            sw.Close()
            ' The DialogResult is stored as a string. The checks below compare it to Yes = 6, No =
            ' 7 and Cancel = 2.
            strResult = XtraMessageBox.Show("<confirm save>", "<caption> " & Text, MessageBoxButtons.YesNoCancel)
            ' The upload runs before the answer is checked. If it fails, nothing more happens,
            ' whatever the answer was.
            If Not CommonVariable.UploadFile(ExportFilePath, "\" & _fileName) Then Exit Sub
            arrParam = New ArrayList
            If strResult = 6 Then
                WaitForm.Instance("<saving>", Me) = True
                ' Each entry is a parameter label joined to its value, passed in this order to
                ' ExecuteProcedure.
                With arrParam
                    .Add("<parameter 1>")
                    .Add("<parameter 2>" & docname)
                    .Add("<parameter 3>" & Val(ntxtinvinwardno.Text.ToString().Trim()))
                    .Add("<parameter 4>" & ddpinvinward.DateTime.ToString("<date format>"))
                    .Add("<parameter 5>" & ctxtinvinwseries.Text)
                    .Add("<parameter 6>" & leactype.GetColumnValue("<account type column>"))
                    .Add("<parameter 7>" & UCase(ctxtinvinwdoctype.Text))
                    .Add("<parameter 8>" & CommonVariable.Defyearcode)
                    .Add("<parameter 9>" & _fileName)
                    .Add("<parameter 10>" & CommonVariable.mstrLoginUser)
                End With
                WaitForm.Instance("<wait form>", Nothing) = False
                strMsg = ""
                ' The reply is a two-character status code followed by the message text. A reply
                ' shorter than two characters would throw on Substring.
                strMsg = modDataaccess.ExecuteProcedure("<procedure name>", arrParam, CommonVariable.Defyearcode, CommonVariable.mintUserCode, CommonVariable.StrLDCompName(0), 1)
                If strMsg.Substring(0, 2) <> "<success code>" Then
                    XtraMessageBox.Show(strMsg.Substring(2), "<caption> " & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(strMsg.Substring(2), "<caption> " & Text, MessageBoxButtons.OK)
                ' The entered inward number is kept in _formNo unless docname is the document
                ' mode.
                If docname <> "<document mode>" Then _formNo = ntxtinvinwardno.Text
                ClickCancel()
            ElseIf strResult = 7 Then
                Exit Sub
            ElseIf strResult = 2 Then
                ' Cancel discards the entry the same way a successful save does. No leaves the
                ' form as it is.
                ClickCancel()
            End If
        Catch ex As Exception
            FileClose(1)
            CommonVariable.ShowErrorMsg(ex, Me)
        End Try
    End Sub

    Private Sub frmFormInventory_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape is acted on only in ADD or EDIT mode. It depends on KeyPreview being set in
            ' Load, so the form sees keys before its controls do.
            If docname = "ADD" Or docname = "EDIT" Then
                If e.KeyCode = Keys.Escape Then
                    If XtraMessageBox.Show("Are you sure you want to closed?", Application.ProductName & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        ClickCancel()
                    End If
                End If
            End If


        Catch ex As Exception
            CommonVariable.ShowErrorMsg(ex, Me)

        End Try

    End Sub

    Private Sub frmFormInventory_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This call sits outside the Try block, so an exception here is not passed to
        ' ShowErrorMsg.
        dmCommon.LD_DisableCloseButton(Me.Handle())
        Me.Top = 0
        Me.Left = 0
        With clientlevel.ContainerManager.MainForm
            .PicApexLogo.SendToBack()
            .PnlCntrApexlogo.SendToBack()
            .lblapexMoto.SendToBack()
            .PnlApexMoto.SendToBack()
        End With
        Try
            Me.KeyPreview = True
            Dim tlrequstn As ArrayList = New ArrayList

            Dim mStrsearch As String = ""

            DNFillDisplayinventory.Enabled = True

            With tlrequstn

                ' The captions double as the tags that the loop below matches, so a renamed entry
                ' must also be renamed there.
                .Add("Add") '(0)
                .Add("Save") '(1)
                .Add("+ Kit") '(2)
                .Add("Delete") '(3)
                .Add("Refresh") '(4)
                .Add("Cancel") '(5)
                .Add("Exit") '(6)
                .Add("<toolbar item 8>") '(7)

            End With
            _tolbar.LD_ToolBar(Me, brMainMenu, Bar1, tlrequstn)
            fillcomboAcctyp()

            dmCommon.LD_EnableChange(Me, False)

            ' Every toolbar item is enabled except "+ Kit".
            For Each o As Object In brMainMenu.Items

                If o.tag = "+ Kit" Then
                    o.Enabled = False
                Else
                    o.Enabled = True
                End If

            Next

            ' Checked stores 1D and unchecked stores 0D. A null cell is drawn as grayed, and
            ' grayed also maps to 0D.
            With repochk
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                .NullText = 0D
                .ValueGrayed = 0D
            End With

            getdoccapt()
            If tbinventory.Rows.Count > 0 Then
                ' The first column of the first row is passed as the key of the record to display.
                movefirstininventory(tbinventory.Rows(0).Item(0).ToString)
            End If
            WaitForm.Instance("<wait form>", Nothing) = False
        Catch ex As Exception
            CommonVariable.ShowErrorMsg(ex, Me)
        End Try
    End Sub

    Private Sub fillcomboAcctyp()
        Try
            Dim tbAcctyp As New DataTable
            Dim strSearchacctyp As String = _LookUp.getAccounttype(CommonVariable.mintCompCode, 1, CommonVariable.ClientConnection)
            ' Fills leactype from the account-type query. Save later reads its account type
            ' column.
            Dim aaa = CommonVariable.LD_FillLookUpColor(Me.leactype, strSearchacctyp, CommonVariable.Defyearcode, CommonVariable.mintUserCode, CommonVariable.StrLDCompName(0), Nothing, CommonVariable.ClientConnection)
            ' Column 0 is hidden, and selecting index 0 puts the first account type in place
            ' before any save.
            Me.leactype.Properties.Columns(0).Visible = False
            leactype.ItemIndex = 0
        Catch ex As Exception
            CommonVariable.ShowErrorMsg(ex, Me)
        End Try
    End Sub

End Class
