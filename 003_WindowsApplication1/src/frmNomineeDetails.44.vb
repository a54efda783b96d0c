' Fills several lookup editors from queries fetched through rsb.SqlStore, and keeps the nominee
' and guarantor grids in step as the user edits them. Each lookup loader builds its query text
' and, when gencommon is 1, appends a random token, logs the text and encrypts it before running
' it, then binds the result to the editor. The check-box handlers write one of two stored values
' into a field of the focused nominee row. The guarantor grid's Enter handler then reads that
' field to decide which nominees get a guarantor row. Option Compare Text makes string comparisons
' with = in this file ignore case.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub leCDSLNomineeDetStatement_HandleCreated(sender As Object, e As EventArgs) Handles leCDSLNomineeDetStatement.HandleCreated

        Dim strsqltext As String = ""
        Dim strencsqltext As String = ""
        Try

            ' This is the plain query text, which is run as it is when gencommon is not 1;
            ' strencsqltext stays empty in both paths.
            strsqltext = rsb.SqlStore(2922349)
            If gencommon = 1 Then
                ' enconpa is shared state, so each loader overwrites the token an earlier one
                ' stored; Rnd yields a value in [0, 1), turned into text here.
                enconpa = CStr(Rnd())
                strsqltext = strsqltext & rsb.SqlStore(38018) & enconpa
                ' The log is written before encryption, so it holds the readable query together
                ' with its token.
                Logger.WriteLog(LogCategory.Information, rsb.SqlStore(38023) & strsqltext)
                strsqltext = CommonCryptoEngine.EncryptSql(strsqltext, rsb.SqlStore(38056))
            End If

            ' sender is typed Object, so these Properties calls are late-bound and resolve at run
            ' time against whatever editor raised the event.
            sender.Properties.DataSource = dbFill.GetData(strsqltext, dbuser, dbpassword, dbconnstr(0), strencsqltext, gencommon).DefaultView
            ' Adds a single visible column of width 10, and because the header is hidden below,
            ' only its values show.
            sender.Properties.Columns.Add(New LookUpColumnInfo(rsb.SqlStore(2922537), 10, rsb.SqlStore(2921824)))
            sender.Properties.DisplayMember = rsb.SqlStore(2922537)
            sender.Properties.ValueMember = rsb.SqlStore(2922576)
            sender.Properties.TextEditStyle = TextEditStyles.HideTextEditor
            sender.Properties.ShowHeader = False
            sender.Properties.SearchMode = SearchMode.AutoComplete

        Catch ex As Exception
            GetErrorMessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A Checked state writes one stored value into the focused row's field, and any other state
    ''' writes the second value; grconnsdlguar_KeyDown later matches rows against the first value.
    ''' </summary>
    Private Sub repolenomminor_CheckStateChanged(sender As Object, e As EventArgs) Handles repolenomminor.CheckStateChanged
        Dim cbmnomminor As CheckEdit = CType(sender, CheckEdit)
        If sender.CheckState = CheckState.Checked Then
            grvwcdslnominee.SetRowCellValue(grvwcdslnominee.FocusedRowHandle, rsb.SqlStore(1371939), rsb.SqlStore(38015))
        Else
            grvwcdslnominee.SetRowCellValue(grvwcdslnominee.FocusedRowHandle, rsb.SqlStore(1371939), rsb.SqlStore(38878))
        End If
    End Sub

    ''' <summary>
    ''' This uses the same mapping as above, but for grvwnsdlnom, which is the grid the guarantor
    ''' Enter handler scans.
    ''' </summary>
    Private Sub repolensdlnomminor_CheckStateChanged(sender As Object, e As EventArgs) Handles repolensdlnomminor.CheckStateChanged
        Dim cbmnomminor As CheckEdit = CType(sender, CheckEdit)
        If sender.CheckState = CheckState.Checked Then
            grvwnsdlnom.SetRowCellValue(grvwnsdlnom.FocusedRowHandle, rsb.SqlStore(1371939), rsb.SqlStore(38015))
        Else
            grvwnsdlnom.SetRowCellValue(grvwnsdlnom.FocusedRowHandle, rsb.SqlStore(1371939), rsb.SqlStore(38878))
        End If
    End Sub

    Private Sub grconnsdlguar_KeyDown(sender As Object, e As KeyEventArgs) Handles grconnsdlguar.KeyDown
        ' The nominee scan runs only while the focused guarantor column is the nominee-number
        ' field, whereas the Delete handling further down runs in every column.
        If grvwnsdlguar.FocusedColumn.FieldName = rsb.SqlStore(1723714) Then


            Dim col As GridColumn
            Dim intguarnumber As Integer
            Dim intnomnumber As Integer
            ' On Enter, each nominee row carrying the checked value gets a guarantor row, unless a
            ' guarantor already holds that nominee's number.
            For i As Integer = 0 To grvwnsdlnom.RowCount - 1
                If grvwnsdlnom.GetRowCellValue(i, rsb.SqlStore(1371939)).ToString = rsb.SqlStore(38015) Then
                    If e.KeyCode = Keys.Enter Then
                        Dim strCellValue As String
                        Dim intMaxGuarNumber As Integer = 3 'initialize max guarantor number from 3
                        ' A nominee whose number is not numeric is skipped entirely.
                        If Not IsNumeric(grvwnsdlnom.GetRowCellValue(i, rsb.SqlStore(1723680))) Then GoTo NextNominee
                        intnomnumber = CInt(grvwnsdlnom.GetRowCellValue(i, rsb.SqlStore(1723680)).ToString)

                        'loop through all guarantors
                        For j As Integer = 0 To grvwnsdlguar.RowCount - 1
                            ' A DBNull cell becomes Nothing before CStr, so an empty guarantor
                            ' cell does not stop the loop.
                            strCellValue = CStr(If(IsDBNull(grvwnsdlguar.GetRowCellValue(j, rsb.SqlStore(1723714))), Nothing, grvwnsdlguar.GetRowCellValue(j, rsb.SqlStore(1723714))))
                            ' For example, with nominee number 2 and an existing guarantor cell
                            ' "2", the comparison matches and that nominee gets no second
                            ' guarantor row.
                            If strCellValue = intnomnumber Then GoTo NextNominee

                            'get the max guarantor number
                            If strCellValue IsNot Nothing AndAlso IsNumeric(strCellValue) Then intMaxGuarNumber = Math.Max(intMaxGuarNumber, CInt(strCellValue))

                        Next

                        ' The new guarantor row is keyed by the nominee's own number, which is
                        ' read again from the same cell.
                        intguarnumber = CInt(grvwnsdlnom.GetRowCellValue(i, rsb.SqlStore(1723680)).ToString)

                        ' UpdateCurrentRow commits the added row, then focus moves to the last row
                        ' handle so the following SetRowCellValue calls target it.
                        grvwnsdlguar.AddNewRow()
                        Dim succ As Boolean = grvwnsdlguar.UpdateCurrentRow()
                        grvwnsdlguar.FocusedRowHandle = grvwnsdlguar.RowCount - 1
                        grvwnsdlguar.SetRowCellValue(grvwnsdlguar.FocusedRowHandle, rsb.SqlStore(1723701), 0)
                        grvwnsdlguar.SetRowCellValue(grvwnsdlguar.FocusedRowHandle, rsb.SqlStore(1723714), intguarnumber)

                        ' Locking is a column option, so after the first automatic add the
                        ' nominee-number column becomes read-only for every guarantor row.
                        col = grvwnsdlguar.Columns.ColumnByFieldName(rsb.SqlStore(1723714))
                        If col IsNot Nothing Then
                            col.OptionsColumn.AllowEdit = False
                            col.OptionsColumn.ReadOnly = True
                        End If
                    End If
                End If
NextNominee:
            Next
        End If
        ' Delete removes the selected rows only when the focused cell is DBNull, and setting
        ' e.Handled stops the grid from processing the key further.
        If e.KeyData = Keys.Delete Then
            If IsDBNull(grvwnsdlguar.FocusedValue) Then
                grvwnsdlguar.DeleteSelectedRows()
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' This one handler serves four editors, and each of them gets its own binding to the same
    ''' query result.
    ''' </summary>
    Private Sub leshcdslincap_HandleCreated(sender As Object, e As EventArgs) Handles leshcdslincap.HandleCreated, lecdslincap.HandleCreated, lethcdslincap.HandleCreated, lecdslholderincap.HandleCreated

        Dim strsqltext As String = ""
        Dim strencsqltext As String = ""
        Try

            strsqltext = rsb.SqlStore(6010668)
            If gencommon = 1 Then
                enconpa = CStr(Rnd())
                strsqltext = strsqltext & rsb.SqlStore(38018) & enconpa
                Logger.WriteLog(LogCategory.Information, rsb.SqlStore(38023) & strsqltext)
                strsqltext = CommonCryptoEngine.EncryptSql(strsqltext, rsb.SqlStore(38056))
            End If

            ' The query runs through modGeneral.SearchTable rather than dbFill.GetData, and it is
            ' given only the query text and gencommon.
            Dim dtincapcategory As DataTable = modGeneral.SearchTable(strsqltext, gencommon)


            sender.Properties.DataSource = dtincapcategory.DefaultView
            sender.Properties.TextEditStyle = TextEditStyles.HideTextEditor
            sender.Properties.ShowHeader = False
            sender.Properties.SearchMode = SearchMode.AutoComplete
            ' Only DisplayMember is set, with no explicit columns or ValueMember.
            sender.Properties.DisplayMember = rsb.SqlStore(6010880)

        Catch ex As Exception
            GetErrorMessage(ex, Nothing)
        End Try
    End Sub

    Private Sub grconldnom_KeyDown(sender As Object, e As KeyEventArgs) Handles grconldnom.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim response As DialogResult
            ' Only a Yes answer adds a row, while No and Cancel leave the grid as it is.
            response = DevExpress.XtraEditors.XtraMessageBox.Show(rsb.SqlStore(1723565), rsb.SqlStore(1127371) + Me.Text, MessageBoxButtons.YesNoCancel)
            If response = Windows.Forms.DialogResult.Yes Then
                ' This is skipped when focus sits at handle RowCount.
                If grvwldnom.RowCount <> grvwldnom.FocusedRowHandle Then

                    ' The floor of 3 means that with nominees numbered 1 and 2, the maximum stays
                    ' 3 and the new row gets 4; with 1 to 5 it gets 6; and an empty grid also gets
                    ' 4.
                    Dim intMaxNumber As Integer = 3 'initialize max number to 3
                    Dim intnomCount As Integer
                    Dim oCol As GridColumn
                    For i As Integer = 0 To grvwldnom.RowCount - 1
                        Dim cellValue As Object = grvwldnom.GetRowCellValue(i, rsb.SqlStore(1723680))
                        ' Cells that are empty or not numeric do not affect the maximum.
                        If cellValue IsNot Nothing AndAlso IsNumeric(cellValue) Then intMaxNumber = Math.Max(intMaxNumber, CInt(cellValue))
                    Next
                    intnomCount = intMaxNumber + 1
                    grvwldnom.AddNewRow()
                    grvwldnom.UpdateCurrentRow()
                    grvwldnom.FocusedRowHandle = grvwldnom.RowCount - 1
                    grvwldnom.SetRowCellValue(grvwldnom.FocusedRowHandle, rsb.SqlStore(1723701), 0)
                    grvwldnom.SetRowCellValue(grvwldnom.FocusedRowHandle, rsb.SqlStore(1723680), intnomCount) 'set the nominee number to the next number

                    ' Once a numbered row has been added, the number column is locked for every
                    ' row.
                    oCol = grvwldnom.Columns.ColumnByFieldName(rsb.SqlStore(1723680))
                    If oCol IsNot Nothing Then
                        oCol.OptionsColumn.AllowEdit = False
                        oCol.OptionsColumn.ReadOnly = True
                    End If
                End If
            End If
        End If
        ' This follows the same Delete rule as the guarantor grid, where rows are removed only
        ' when the focused cell is DBNull.
        If e.KeyData = Keys.Delete Then
            If IsDBNull(grvwldnom.FocusedValue) Then
                grvwldnom.DeleteSelectedRows()
                e.Handled = True
            End If
        End If
    End Sub

End Class
