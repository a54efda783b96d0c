Option Compare Text

Imports DevExpress.XtraEditors.Controls

''' <summary>
''' The search of the Find window. The caller sets SearchSQL, OrderBy, pcColWidth and SearchFiledsList
''' ("caption§column" pairs joined by "¥") before showing it, and reads pcSearchRetString (or ResultList)
''' and pnNetPosition after it closes: the cells of the row picked, joined by "¥". Closed without a pick,
''' both stay empty.
''' </summary>
Partial Class frmCommonSearch

    Private Sub frmCommonSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = pcSearchFormCap
            Dim ldtFields As New DataTable
            ldtFields.Columns.Add("button_name")
            ldtFields.Columns.Add("FIELD")
            For Each lcPair As String In SearchFiledsList.Split("¥"c)
                Dim lcPart() As String = lcPair.Split("§"c)
                If lcPart.Length = 2 Then ldtFields.Rows.Add(lcPart(0).Trim(), lcPart(1).Trim())
            Next
            leSearchFiled.Properties.Columns.Add(New LookUpColumnInfo("button_name"))
            leSearchFiled.Properties.ShowHeader = False
            leSearchFiled.Properties.DataSource = ldtFields
            leSearchFiled.ItemIndex = 0

            ' Like: the value begins with the text typed (in any case); =: the value is the text typed.
            Dim ldtTypes As New DataTable
            ldtTypes.Columns.Add("button_name")
            ldtTypes.Rows.Add("Like")
            ldtTypes.Rows.Add("=")
            leSerachType.Properties.ShowHeader = False
            leSerachType.Properties.DataSource = ldtTypes
            leSerachType.ItemIndex = 0
            ' The rows are only read: a double-click picks one instead of opening its cell.
            grvwSearch.OptionsBehavior.Editable = False
        Catch ex As Exception
            CommonFunctions.fHandelException(ex, Me)
        End Try
    End Sub

    Private Sub cmdGo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGo.Click
        Try
            Dim lcErrorString As String = ""
            Dim lcText As String = ctxtSreachText.Text.Trim().Replace("'", "''")
            Dim lcField As String = Convert.ToString(leSearchFiled.GetColumnValue("FIELD"))
            If lcField = "" Then Exit Sub
            ' The query's own WHERE takes the condition after AND.
            Dim lcSql As String = SearchSQL & If(System.Text.RegularExpressions.Regex.IsMatch(SearchSQL, "\bwhere\b", System.Text.RegularExpressions.RegexOptions.IgnoreCase), " AND ", " WHERE ")
            If leSerachType.Text = "=" Then
                lcSql &= lcField & " = '" & lcText & "' "
            Else
                lcSql &= "UPPER(" & lcField & ") LIKE '" & lcText.ToUpper() & "%' "
            End If
            dtResult = LD_DataTable(lcSql & OrderBy, gcUserId, gcUserPass, gcDataString(0), lcErrorString)
            grConSearch.DataSource = dtResult
            If dtResult Is Nothing Then Exit Sub

            ' Widths ("100,200") and captions ("Code,Name") in column order, where the caller gives them.
            If pcColWidth <> "" Then
                grvwSearch.OptionsView.ColumnAutoWidth = False
                Dim lcWidth() As String = pcColWidth.Split(","c)
                Dim lnWidth As Integer
                For lnCol As Integer = 0 To Math.Min(lcWidth.Length, grvwSearch.Columns.Count) - 1
                    If Integer.TryParse(lcWidth(lnCol), lnWidth) Then grvwSearch.Columns(lnCol).Width = lnWidth
                Next
            End If
            If GridColumnNames <> "" Then
                Dim lcName() As String = GridColumnNames.Split(","c)
                For lnCol As Integer = 0 To Math.Min(lcName.Length, grvwSearch.Columns.Count) - 1
                    grvwSearch.Columns(lnCol).Caption = lcName(lnCol)
                Next
            End If
        Catch ex As Exception
            CommonFunctions.fHandelException(ex, Me)
        End Try
    End Sub

    Private Sub grvwSearch_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwSearch.DoubleClick
        PickRow()
    End Sub

    Private Sub grvwSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwSearch.KeyDown
        If e.KeyCode = Keys.Enter Then PickRow()
    End Sub

    ''' <summary>The focused row's cells, joined by "¥" in column order, go back to the caller, and the window closes.</summary>
    Private Sub PickRow()
        Try
            If grvwSearch.RowCount = 0 OrElse grvwSearch.FocusedRowHandle < 0 Then Exit Sub
            Dim lcCells As New List(Of String)
            For lnCol As Integer = 0 To grvwSearch.Columns.Count - 1
                lcCells.Add(grvwSearch.GetRowCellDisplayText(grvwSearch.FocusedRowHandle, grvwSearch.Columns(lnCol)))
            Next
            pcSearchRetString = String.Join("¥", lcCells)
            ResultList = pcSearchRetString
            pnNetPosition = Me.BindingContext(grvwSearch.GridControl.DataSource, grvwSearch.GridControl.DataMember).Position
            Me.Close()
        Catch ex As Exception
            CommonFunctions.fHandelException(ex, Me)
        End Try
    End Sub

End Class
