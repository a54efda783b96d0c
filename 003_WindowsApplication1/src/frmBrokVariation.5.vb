' Handles brokerage-variation file loading and client selection on this form. A brokerage CSV is
' either parsed with settings read from a lookup query or, when that query returns no row, copied
' into the brokerage folder. The client grid's Select column is switched on or off for every row.
' The book-type lookup is reloaded for the chosen firm and exchange. objMasterBLL builds the SQL
' for both the loading and the firm lookup. Under Option Compare Text, string comparisons with =
' ignore case.
Option Compare Text
Imports System.ServiceModel
Imports System.IO
Partial Public Class frmBrokVariation
    Inherits DevExpress.XtraEditors.XtraForm

    Private objMasterBLL As New TORVEDOR.clsMasterother

    ''' <summary>
    ''' Returns False if the file is missing, the brokerage folder is missing, parsing fails or any
    ''' exception is raised; otherwise it returns True.
    ''' </summary>
    Private Function LoadCSV(ByVal pstrPath As String, ByVal pFrmObj As DevExpress.XtraEditors.XtraForm) As Boolean
        Dim FileDetails As New IO.FileInfo(pstrPath)
        If FileDetails.Exists = False Then
            ShowMessage("The selected file does not exist.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, pFrmObj)
            Return False
        End If
        Dim strReplaceCharacter As String = String.Empty
        Dim strHeader As String = String.Empty
        Dim strExchange As String = String.Empty
        Dim strsegment As String = String.Empty
        ' Query type 9 needs only the admin ID. Its first row supplies the header text, exchange,
        ' segment and book type used for parsing.
        Dim strSql As String = objMasterBLL.getBrokerageVariation(gAdminID, 9, "", "", "", "", "", "", False, False, "", "", gConStr)
        Try
            Dim Dt As DataTable = SqlConnectionExecute(strSql, gConStr)
            If Not Dt Is Nothing AndAlso Dt.Rows.Count > 0 Then
                strReplaceCharacter = Dt.Rows(0)("header").ToString.Trim()
                strExchange = Dt.Rows(0)("exchange").ToString.Trim()
                strsegment = Dt.Rows(0)("Segment").ToString.Trim()
                ' booktype is passed through CInt below; a non-numeric value throws there, and the
                ' Catch reports it and returns False.
                strHeader = Dt.Rows(0)("booktype").ToString()
                ' Case is ignored here, so "TRUE" also matches. A header of "ABC" becomes "TABCO".
                If gLc(16) = "True" Then
                    strReplaceCharacter = "T" & strReplaceCharacter & "O"
                End If
                If Not GetBrokerageValueFromCSV(pstrPath, strReplaceCharacter, strExchange, strsegment, CInt(strHeader), Nothing) Then Return False
            Else
                ' With no settings row, the file is not parsed; it is only placed in
                ' gBrokerageFolder.
                Dim DiInfo As New IO.DirectoryInfo(gBrokerageFolder)
                If Not DiInfo.Exists Then
                    ShowMessage("The brokerage folder does not exist.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, pFrmObj)
                    Return False
                Else
                    Dim filenamepath As String = gBrokerageFolder & "\" & FileDetails.Name
                    ' If the chosen file already sits in the brokerage folder, this check skips
                    ' the delete, which would otherwise remove the source before copying it onto
                    ' itself.
                    If Not String.Equals(IO.Path.GetFullPath(filenamepath), FileDetails.FullName, StringComparison.OrdinalIgnoreCase) Then
                        ' File.Copy without overwrite throws when the target exists, so any old
                        ' copy is removed first.
                        If IO.File.Exists(filenamepath) Then IO.File.Delete(filenamepath)
                        ' The copy is taken from the chosen file at pstrPath. If it cannot be
                        ' copied, the Catch reports it and the function returns False.
                        IO.File.Copy(FileDetails.FullName, filenamepath)
                    End If
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
            Return False
        End Try
        Return True
    End Function

    Private Sub chkSelectAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAll.CheckedChanged
        Dim DataTable As DataTable = TryCast(grConClientList.DataSource, DataTable)
        ' Nothing happens when the grid has no DataTable or the table has no rows.
        If DataTable Is Nothing Then
        ElseIf DataTable.Rows.Count = 0 Then
        Else
            Dim Selected As Object = IIf(chkSelectAll.Checked, 1D, 0D)
            ' Adding a column with a DefaultValue fills every existing row with it, so swapping in
            ' this column sets all rows to 1 or 0. The column moves to the end of the table.
            Dim col As New DataColumn(DataTable.Columns("Select").ColumnName, DataTable.Columns("Select").DataType) With {.DefaultValue = Selected}
            DataTable.Columns.Remove(DataTable.Columns("Select").ColumnName)
            DataTable.Columns.Add(col)
            grConClientList.DataSource = DataTable
            grConClientList.RefreshDataSource()
        End If
    End Sub

    Private Sub leldfirmname_EditValueChanged(sender As Object, e As EventArgs)
        Dim strSQL As String = ""
        Dim strBooktypeRefKey As String = ""
        Try
            ' Clearing the source first makes the check below always true, so book types reload on
            ' every firm change.
            Me.leBookType.Properties.DataSource = Nothing
            If Me.leBookType.Properties.DataSource Is Nothing Then
                ' Query type 10 filters by the selected firm and the exchange text.
                strSQL = objMasterBLL.getBrokerageVariation(gAdminID, 10, "", "", CStr(leldfirmname.EditValue), "", "", "", False, False, "", leExchange.Text, gConStr)
                Me.leBookType.Properties.DataSource = GetMultiselectLookUpEditDataSource(strSQL, gcon, gConsott, gcolBOOKTYPE(0), strBooktypeRefKey, gConStr).DefaultView
                Me.leBookType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                Me.leBookType.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                Me.leBookType.Properties.ShowPopupShadow = False
                ' Columns are added only the first time, so repeated reloads don't duplicate them.
                If Me.leBookType.Properties.Columns.Count = 0 Then
                    leBookType.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("booktypename", 20, "booktype Name"))
                    leBookType.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("refkey_booktype", 10, "RefKey"))
                End If
                Me.leBookType.Properties.DisplayMember = "booktypename"
                Me.leBookType.Properties.ValueMember = "refkey_booktype"
                leBookType.Properties.Columns("refkey_booktype").Visible = True
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
End Class
