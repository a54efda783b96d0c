' Fills six DevExpress lookup editors with fixed YES/NO answer lists the first time each control's
' window handle is created, and opens a common search dialog on F2 for the branch text box. Each
' lookup handler builds a one- or two-row SELECT against dual. For one particular value of
' M_YearStartDt it appends a random number to that SQL and encrypts it before passing it to
' CreateDataTable with the shared connection settings. The handlers share module-level state
' (M_SqlRandomKey, GlobalFlag, GlobalSearchString) and send every exception to AddErrorHandler.
' Option Compare Text makes the = string comparisons below case-insensitive.
Option Compare Text
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService
Imports CCMService.Common
Partial Public Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Returns a value in the range 0 to just under 1, built from three random bytes.
    ''' </summary>
    Private Shared Function SecureRnd() As Single
        ' In VB, bytes(2) declares indices 0 through 2, so three bytes are filled.
        Dim bytes(2) As Byte
        Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
            rng.GetBytes(bytes)
        End Using
        ' The bytes form a 24-bit little-endian integer from 0 to 16777215, which is divided by
        ' 2^24. For example, bytes 0,0,128 give 128<<16 = 8388608, and 8388608/16777216 = 0.5.
        Return CSng((CInt(bytes(0)) Or (CInt(bytes(1)) << 8) Or (CInt(bytes(2)) << 16)) / 16777216.0)
    End Function

    ''' <summary>
    ''' Occupation lookup with two rows, Y/YES and N/NO. It shows the answer text and stores the
    ''' code.
    ''' </summary>
    Private Sub LookUpEdit25_HandleCreated(sender As Object, e As EventArgs) Handles lensdloccupation.HandleCreated
        Dim lc_lupquery As String = ""
        Dim lc_Error As String = ""
        Try
            With lensdloccupation
                ' The null check keeps columns from being added twice if the handle is created
                ' again.
                If .Properties.DataSource Is Nothing Then
                    lc_lupquery = lc_lupquery & " Select 'Y' code,'YES' ans,'1' srno from dual"
                    lc_lupquery = lc_lupquery & " Union Select 'N' code,'NO' ans ,'2' srno from dual"
                    ' Only when M_YearStartDt equals this fixed value does the query get a random
                    ' suffix and encryption. Otherwise the plain SQL goes to CreateDataTable.
                    If M_YearStartDt = "01/01/1901" Then
                        ' M_SqlRandomKey is shared, so after several controls load it holds the
                        ' value from the last handler that ran.
                        M_SqlRandomKey = CStr(SecureRnd())
                        lc_lupquery = lc_lupquery & "" & M_SqlRandomKey
                        Logger.WriteLog(LogCategory.Debug, "" & lc_lupquery)
                        ' The query is logged both before and after encryption, and the encrypted
                        ' text replaces the plain SQL for the CreateDataTable call.
                        lc_lupquery = CommonCryptoEngine.EncryptSql(lc_lupquery, "<sql-encryption-key>")
                        Logger.WriteLog(LogCategory.Debug, "" & lc_lupquery)
                    End If

                    ' The first schema name and M_YearStartDt go to CreateDataTable together with
                    ' the query.
                    .Properties.DataSource = CreateDataTable(lc_lupquery, M_ConnectionString, M_DatabaseType, M_SchemaNames(0), lc_Error, M_YearStartDt).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("ANS", 10, "ANS"))
                    .Properties.Columns.Add(New LookUpColumnInfo("code", 10, "Code"))
                    ' The code column stays hidden, so the popup shows only YES/NO while EditValue
                    ' holds Y or N because ValueMember is code.
                    .Properties.Columns("code").Visible = False
                    .Properties.DisplayMember = "ANS"
                    .Properties.ValueMember = "code"
                    .Properties.ShowPopupShadow = False
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            AddErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Single-row N/NO list. Unlike the occupation lookup, ValueMember is ANS, so EditValue becomes
    ''' "NO", not "N".
    ''' </summary>
    Private Sub LookUpEdit5_HandleCreated(sender As Object, e As EventArgs) Handles lensdlomitbill.HandleCreated
        Dim lc_lupquery As String = ""
        Dim lc_Error As String = ""
        Try
            With lensdlomitbill
                If .Properties.DataSource Is Nothing Then
                    ' With only one row, NO is the only answer the editor can offer.
                    lc_lupquery = lc_lupquery & " Select 'N' code,'NO' ans from dual"

                    ' Same M_YearStartDt check and encryption step as the other lookup handlers.
                    If M_YearStartDt = "01/01/1901" Then
                        M_SqlRandomKey = CStr(SecureRnd())
                        lc_lupquery = lc_lupquery & "" & M_SqlRandomKey
                        Logger.WriteLog(LogCategory.Debug, "" & lc_lupquery)
                        lc_lupquery = CommonCryptoEngine.EncryptSql(lc_lupquery, "<sql-encryption-key>")
                        Logger.WriteLog(LogCategory.Debug, "" & lc_lupquery)
                    End If

                    .Properties.DataSource = CreateDataTable(lc_lupquery, M_ConnectionString, M_DatabaseType, M_SchemaNames(0), lc_Error, M_YearStartDt).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("ANS", 8, "ANS"))
                    .Properties.DisplayMember = "ANS"
                    .Properties.ValueMember = "ANS"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            AddErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same single N/NO list and same display and value settings as the omit-bill lookup, applied
    ''' to lensdlomitholdstmt.
    ''' </summary>
    Private Sub LookUpEdit2_HandleCreated(sender As Object, e As EventArgs) Handles lensdlomitholdstmt.HandleCreated
        Dim lc_lupquery As String = ""
        Dim lc_Error As String = ""
        Try
            With lensdlomitholdstmt
                If .Properties.DataSource Is Nothing Then
                    lc_lupquery = lc_lupquery & " Select 'N' code,'NO' ans from dual"

                    If M_YearStartDt = "01/01/1901" Then
                        M_SqlRandomKey = CStr(SecureRnd())
                        lc_lupquery = lc_lupquery & "" & M_SqlRandomKey
                        Logger.WriteLog(LogCategory.Debug, "" & lc_lupquery)
                        lc_lupquery = CommonCryptoEngine.EncryptSql(lc_lupquery, "<sql-encryption-key>")
                        Logger.WriteLog(LogCategory.Debug, "" & lc_lupquery)
                    End If

                    .Properties.DataSource = CreateDataTable(lc_lupquery, M_ConnectionString, M_DatabaseType, M_SchemaNames(0), lc_Error, M_YearStartDt).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("ANS", 8, "ANS"))
                    .Properties.DisplayMember = "ANS"
                    .Properties.ValueMember = "ANS"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            AddErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same single N/NO list, applied to lensdlomittranstmt, with EditValue stored as "NO".
    ''' </summary>
    Private Sub LookUpEdit3_HandleCreated(sender As Object, e As EventArgs) Handles lensdlomittranstmt.HandleCreated
        Dim lc_lupquery As String = ""
        Dim lc_Error As String = ""
        Try
            With lensdlomittranstmt
                If .Properties.DataSource Is Nothing Then
                    lc_lupquery = lc_lupquery & " Select 'N' code,'NO' ans from dual"

                    If M_YearStartDt = "01/01/1901" Then
                        M_SqlRandomKey = CStr(SecureRnd())
                        lc_lupquery = lc_lupquery & "" & M_SqlRandomKey
                        Logger.WriteLog(LogCategory.Debug, "" & lc_lupquery)
                        lc_lupquery = CommonCryptoEngine.EncryptSql(lc_lupquery, "<sql-encryption-key>")
                        Logger.WriteLog(LogCategory.Debug, "" & lc_lupquery)
                    End If

                    .Properties.DataSource = CreateDataTable(lc_lupquery, M_ConnectionString, M_DatabaseType, M_SchemaNames(0), lc_Error, M_YearStartDt).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("ANS", 8, "ANS"))
                    .Properties.DisplayMember = "ANS"
                    .Properties.ValueMember = "ANS"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            AddErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same single N/NO list, applied to lensdlspeedesmartcarduser.
    ''' </summary>
    Private Sub LookUpEdit5_HandleCreated_1(sender As Object, e As EventArgs) Handles lensdlspeedesmartcarduser.HandleCreated
        Dim lc_lupquery As String = ""
        Dim lc_Error As String = ""
        Try
            With lensdlspeedesmartcarduser
                If .Properties.DataSource Is Nothing Then
                    lc_lupquery = lc_lupquery & " Select 'N' code,'NO' ans from dual"

                    If M_YearStartDt = "01/01/1901" Then
                        M_SqlRandomKey = CStr(SecureRnd())
                        lc_lupquery = lc_lupquery & "" & M_SqlRandomKey
                        Logger.WriteLog(LogCategory.Debug, "" & lc_lupquery)
                        lc_lupquery = CommonCryptoEngine.EncryptSql(lc_lupquery, "<sql-encryption-key>")
                        Logger.WriteLog(LogCategory.Debug, "" & lc_lupquery)
                    End If

                    .Properties.DataSource = CreateDataTable(lc_lupquery, M_ConnectionString, M_DatabaseType, M_SchemaNames(0), lc_Error, M_YearStartDt).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("ANS", 8, "ANS"))
                    .Properties.DisplayMember = "ANS"
                    .Properties.ValueMember = "ANS"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            AddErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same single N/NO list, applied to lensdlspeedeuserpsw. The load call below differs from the
    ''' other handlers.
    ''' </summary>
    Private Sub lensdlspeedeuserpsw_handlecreated(sender As Object, e As EventArgs) Handles lensdlspeedeuserpsw.HandleCreated
        Dim lc_lupquery As String = ""
        Dim lc_Error As String = ""
        Try
            With lensdlspeedeuserpsw
                If .Properties.DataSource Is Nothing Then
                    lc_lupquery = lc_lupquery & " Select 'N' code,'NO' ans from dual"

                    If M_YearStartDt = "01/01/1901" Then
                        M_SqlRandomKey = CStr(SecureRnd())
                        lc_lupquery = lc_lupquery & "" & M_SqlRandomKey
                        Logger.WriteLog(LogCategory.Debug, "" & lc_lupquery)
                        lc_lupquery = CommonCryptoEngine.EncryptSql(lc_lupquery, "<sql-encryption-key>")
                        Logger.WriteLog(LogCategory.Debug, "" & lc_lupquery)
                    End If

                    ' Passes Nothing instead of M_YearStartDt as the last CreateDataTable
                    ' argument, and binds through AsDataView rather than DefaultView.
                    .Properties.DataSource = CreateDataTable(lc_lupquery, M_ConnectionString, M_DatabaseType, M_SchemaNames(0), lc_Error, Nothing).AsDataView()
                    .Properties.Columns.Add(New LookUpColumnInfo("ANS", 8, "ANS"))
                    .Properties.DisplayMember = "ANS"
                    .Properties.ValueMember = "ANS"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            AddErrorHandler(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' F2 opens the common search dialog and copies the chosen entry's second field into the branch
    ''' box.
    ''' </summary>
    Private Sub ctxtnsdlbranch_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtnsdlbranch.KeyDown
        ' The dialog is created before any checks, and the Finally block disposes of it on every
        ' path, including the early exit.
        Dim lc_dialog_box_for_search As New frmCommonSearch
        Try
            ' With no popup data configured, the handler returns before looking at the key, so
            ' nothing happens for any key.
            If M_PopupSettings.tmpPopupdata = "" Then
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then
                ' GlobalFlag is set before ShowDialog and cleared right after, so it is "bnkcode"
                ' only while the dialog is open.
                GlobalFlag = "bnkcode"
                ' The current text, upper-cased, is passed to the dialog through
                ' GlobalSearchString.
                GlobalSearchString = UCase(ctxtnsdlbranch.Text)
                Dim toppath As DialogResult = lc_dialog_box_for_search.ShowDialog(Me)

                GlobalFlag = ""
                ' An empty return string leaves the branch text unchanged.
                If Not lc_dialog_box_for_search.pcSearchRetString = "" Then
                    ' The result is split on "<->" and field index 1 is used. If the string has no
                    ' separator, arr(1) throws, and AddErrorHandler handles it.
                    Dim arr As String() = Split(lc_dialog_box_for_search.pcSearchRetString, "<->")
                    ctxtnsdlbranch.Text = arr(1).ToString()
                End If
            End If
        Catch ex As Exception
            AddErrorHandler(ex, Nothing)
        Finally
            ' Runs after success, exception or the early Exit Sub alike, so the dialog is never
            ' left undisposed.
            lc_dialog_box_for_search.Dispose()
        End Try

    End Sub

End Class
