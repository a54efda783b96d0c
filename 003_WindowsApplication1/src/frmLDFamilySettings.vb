' Lets the user press F2 in four sub-broker grid editors, pick a value from a common search
' dialog, and drop it into the focused grid cell. Each handler asks the business object for search
' SQL, passing its own selector number and the chosen firm. When the server setting matches the
' cloud setting, the handler decrypts and trims that SQL. It then shows the search dialog modally
' and writes the first field of the returned string into the focused row and column. The first two
' editors feed one grid view and the last two feed another; nothing runs until mstrFormCode is
' non-empty. Option Compare Text makes every = string test here, including the server comparison,
' case-insensitive.
Option Compare Text

Imports CCMService.Common.CommonCryptoEngine

Partial Public Class frmLdFamilysetting
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable"
    ''' <summary>
    ''' Gate for all four F2 handlers: while it is empty they return without opening a search.
    ''' </summary>
    Private mstrFormCode As String
    ''' <summary>
    ''' Business object whose getLDFamilysetting builds the search SQL; it must be assigned before
    ''' an F2 press reaches a handler, otherwise the call throws and the exception is logged.
    ''' </summary>
    Private clsbusLdfamilysetting As TORVEDOR.clsLdmasterdetails
#End Region

#Region "Form Event"

    ''' <summary>
    ''' F2 handler for the first sub-broker editor, using selector 22 and writing into
    ''' grVwldsubbrk1and2.
    ''' </summary>
    Private Sub RepoVolBrok1_KeyDown(sender As Object, e As KeyEventArgs) Handles RepoVolBrok1.KeyDown
        Try
            If Me.mstrFormCode = "" Then
            Else
                ' The search form is created before the key test, so it exists for any key press;
                ' Using disposes it on every way out, including the Exit Sub taken on an empty
                ' result.
                Using frmSearch As New frmCommonSearch
                If e.KeyCode = Keys.F2 Then
                    Dim strSql As String = String.Empty
                    ' Selector 22 and the firm lookup's current EditValue are the only arguments
                    ' that vary; the remaining empty strings and the server setting are passed
                    ' through unchanged.
                    strSql = clsbusLdfamilysetting.getLDFamilysetting(gstrConnectionString, 22, "", Me.leldfirmname.EditValue, "", "", "", "", "", "", gstrSQLServer)
                    If gstrSQLServer = gstrSQLCloud Then
                        ' Cloud SQL comes back encrypted; after DecryptSql only the text before
                        ' the first gstrSQLDelimeter is kept, so a decrypted value with two
                        ' delimited segments runs the search with the first segment alone.
                        strSql = DecryptSql(strSql, gstrCloudEncryptionKey)
                        Dim strspLit() = Split(strSql, gstrSQLDelimeter)
                        strSql = strspLit(0)
                    End If
                    With frmSearch
                        ' The search text is shared global state, so it is cleared before each
                        ' dialog is shown.
                        gstrSearchText = ""
                        .pcSearchFormCap = "Ledger Family Form"
                        .StartPosition = FormStartPosition.CenterParent
                        .SearchFiledsList = "Sub Broker Code"
                        .SearchSQL = strSql
                        Dim strText As String = .ctxtSreachText.Text.ToUpper
                        ' Modal, so the handler waits here until the user closes the search form.
                        .ShowDialog()
                        ' A blank or whitespace-only ResultList ends the handler with the grid
                        ' unchanged.
                        If .ResultList.Trim = "" Then Exit Sub
                    End With
                    ' Split keeps only the part before the first MainDelimeter; a return string
                    ' without the delimiter is used whole.
                    Dim Result() As String = Split(frmSearch.pcSearchRetString, MainDelimeter)
                    Dim strResult As String = Result(0)
                    ' The value goes into the focused row under the field name of the focused
                    ' column, not a fixed column.
                    Me.grVwldsubbrk1and2.SetRowCellValue(Me.grVwldsubbrk1and2.FocusedRowHandle, Me.grVwldsubbrk1and2.FocusedColumn.FieldName, strResult)
                    ' Puts focus back on the grid view once the dialog has closed.
                    Dim blnfoucusset As Boolean = Me.grVwldsubbrk1and2.Focus
                End If
                End Using
                If Me.mstrFormCode = "" Then Exit Sub
            End If
        Catch ex As Exception
            ' Any exception from the SQL lookup, decryption, dialog or cell write is logged
            ' against this form instead of reaching the caller.
            Fill_ErrorLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the first handler, with selector 23 and the "Sub Broker Name" field list,
    ''' writing into grVwldsubbrk1and2.
    ''' </summary>
    Private Sub RepoVolBrok2_KeyDown(sender As Object, e As KeyEventArgs) Handles RepoVolBrok2.KeyDown
        Try
            If Me.mstrFormCode = "" Then
            Else
                Using frmSearch As New frmCommonSearch
                If e.KeyCode = Keys.F2 Then
                    Dim strSql As String = String.Empty
                    ' Selector 23 is the only argument that differs from the first handler's call.
                    strSql = clsbusLdfamilysetting.getLDFamilysetting(gstrConnectionString, 23, "", Me.leldfirmname.EditValue, "", "", "", "", "", "", gstrSQLServer)
                    If gstrSQLServer = gstrSQLCloud Then
                        strSql = DecryptSql(strSql, gstrCloudEncryptionKey)
                        Dim strspLit() = Split(strSql, gstrSQLDelimeter)
                        strSql = strspLit(0)
                    End If
                    With frmSearch
                        gstrSearchText = ""
                        .pcSearchFormCap = "Ledger Family Form"
                        .StartPosition = FormStartPosition.CenterParent
                        .SearchFiledsList = "Sub Broker Name"
                        .SearchSQL = strSql
                        .ctxtSreachText.Text.ToUpper()
                        Dim res As DialogResult = .ShowDialog()
                        If .ResultList.Trim = "" Then Exit Sub
                    End With
                    Dim Result() As String = Split(frmSearch.pcSearchRetString, MainDelimeter)
                    Dim strResult As String = Result(0)
                    Me.grVwldsubbrk1and2.SetRowCellValue(Me.grVwldsubbrk1and2.FocusedRowHandle, Me.grVwldsubbrk1and2.FocusedColumn.FieldName, strResult)
                    Dim blnFoucusset As Boolean = Me.grVwldsubbrk1and2.Focus
                End If
                End Using
                If Me.mstrFormCode = "" Then Exit Sub
            End If
        Catch ex As Exception
            Fill_ErrorLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow with selector 24; the empty-code gate is an early Exit Sub rather than an empty If
    ''' branch, and the result goes into grVwldsubbrk3and4.
    ''' </summary>
    Private Sub RepoVolBrok3_KeyDown(sender As Object, e As KeyEventArgs) Handles RepoVolBrok3.KeyDown
        Try
            If Me.mstrFormCode = "" Then Exit Sub
            Using frmsearch As New frmCommonSearch
            If e.KeyCode = Keys.F2 Then
                Dim strsql As String = String.Empty
                strsql = clsbusLdfamilysetting.getLDFamilysetting(gstrConnectionString, 24, "", Me.leldfirmname.EditValue, "", "", "", "", "", "", gstrSQLServer)
                If gstrSQLServer = gstrSQLCloud Then
                    strsql = DecryptSql(strsql, gstrCloudEncryptionKey)
                    ' As above, only the first delimited segment of the decrypted SQL is used.
                    Dim strspLit() = Split(strsql, gstrSQLDelimeter)
                    strsql = strspLit(0)
                End If
                With frmsearch
                    gstrSearchText = ""
                    .pcSearchFormCap = "Ledger Family Form"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "Sub Broker 1 & 2 Comm"
                    .SearchSQL = strsql
                    Dim strtext As String = .ctxtSreachText.Text.ToUpper
                    Dim res As DialogResult = .ShowDialog()
                    If .ResultList.Trim = "" Then Exit Sub
                End With
                Dim result() As String = Split(frmsearch.pcSearchRetString, MainDelimeter)
                Dim strresult As String = result(0)
                ' Writes into the focused cell of the second grid view, the one shared with the
                ' fourth editor.
                Me.grVwldsubbrk3and4.SetRowCellValue(Me.grVwldsubbrk3and4.FocusedRowHandle, Me.grVwldsubbrk3and4.FocusedColumn.FieldName, strresult)
                Dim blnfocusset As Boolean = Me.grVwldsubbrk3and4.Focus
            End If
            End Using
            If Me.mstrFormCode = "" Then Exit Sub
        Catch ex As Exception
            Fill_ErrorLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow with selector 25, also writing into grVwldsubbrk3and4.
    ''' </summary>
    Private Sub RepoVolBrok4_KeyDown(sender As Object, e As KeyEventArgs) Handles RepoVolBrok4.KeyDown
        Try
            If Me.mstrFormCode = "" Then
            Else
                Using frmSearch As New frmCommonSearch
                If e.KeyCode = Keys.F2 Then
                    Dim strSql As String = String.Empty
                    strSql = clsbusLdfamilysetting.getLDFamilysetting(gstrConnectionString, 25, "", Me.leldfirmname.EditValue, "", "", "", "", "", "", gstrSQLServer)
                    If gstrSQLServer = gstrSQLCloud Then
                        strSql = DecryptSql(strSql, gstrCloudEncryptionKey)
                        Dim strspLit() = Split(strSql, gstrSQLDelimeter)
                        strSql = strspLit(0)
                    End If
                    With frmSearch
                        gstrSearchText = ""
                        .pcSearchFormCap = "Ledger Family Form"
                        .StartPosition = FormStartPosition.CenterParent
                        .SearchFiledsList = "Sub Broker 1 & 2 Commission"
                        .SearchSQL = strSql
                        Dim strText As String = .ctxtSreachText.Text.ToUpper
                        Dim res As DialogResult = .ShowDialog()
                        ' An empty selection leaves the focused cell untouched, and the search
                        ' form is still disposed by Using.
                        If .ResultList.Trim = "" Then Exit Sub
                    End With
                    Dim Result() As String = Split(frmSearch.pcSearchRetString, MainDelimeter)
                    Dim strResult As String = Result(0)
                    Me.grVwldsubbrk3and4.SetRowCellValue(Me.grVwldsubbrk3and4.FocusedRowHandle, Me.grVwldsubbrk3and4.FocusedColumn.FieldName, strResult)
                    ' Returns focus to the second grid view after the value is written.
                    Me.grVwldsubbrk3and4.Focus()
                End If
                End Using
                If Me.mstrFormCode = "" Then Exit Sub
            End If
        Catch ex As Exception
            ' Errors are logged with this form as context, matching the other three handlers.
            Fill_ErrorLog(ex, Me)
        End Try
    End Sub

    Private Sub grConldsubbrk3and4_Click(sender As Object, e As EventArgs) Handles grConldsubbrk3and4.Click
    End Sub
#End Region

    Private Delegate Sub LoadDataCallback()
    Private Delegate Sub BindGridCallback()
    Private Delegate Sub ShowProgressCallback()
    Private Delegate Sub HideProgressCallback()
    Private Delegate Sub EnableControlsCallback()
    Private Delegate Sub DisableControlsCallback()
    Private Delegate Sub RefreshFormCallback()

End Class
