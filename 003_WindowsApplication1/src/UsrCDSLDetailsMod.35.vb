' Option Compare Text makes every string comparison in this file case-insensitive, including the
' column caption checks and the empty user code tests. The handlers on this DevExpress user
' control fill CDSL detail editors from Oracle queries. They load annual income data when the
' product text is validated, and they let F2 on the CM and TM DP ID grid cells open a search
' dialog whose chosen value is written back into the focused row. They also bind lookup editors
' the first time each editor's handle is created. Each query follows the same sequence: the SQL is
' built, and if gstrQueryEncryption is empty a random nonce is appended, the plain text is logged,
' and the SQL is encrypted and logged again before it is used.
Option Compare Text

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs only when the trimmed product text is non-empty, and passes that text together with the
    ''' lecdslaicode editor to loadcdslannualincome.
    ''' </summary>
    Private Sub ntxtcdslproduct_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ntxtcdslproduct.Validating
        If ntxtcdslproduct.Text.ToString.Trim <> "" Then
            Dim dtincomedetail As Object
            dtincomedetail = loadcdslannualincome(ntxtcdslproduct.Text.ToString.Trim, lecdslaicode)
        End If


    End Sub



    ''' <summary>
    ''' When F2 is pressed on the "CM DP ID" column, the ID is taken from column 1 of the focused
    ''' row as the text before its first hyphen. For example, "12345678 - ABC DP" has its hyphen at
    ''' index 9, so the code keeps "12345678 " and trims it to "12345678".
    ''' </summary>
    Private Sub repolecdslCMID_KeyDown(sender As Object, e As KeyEventArgs) Handles repolecdslCMID.KeyDown
        Try
            Using frm As New frmCommonSearch
            Dim Strsql As String
            Dim RetArray() As String

            ' Returning here still disposes the search form, because the exit happens inside the
            ' Using block.
            If gobjSession.UserCode = "" Then Exit Sub

            If e.KeyCode = Keys.F2 Then
                If grvwUCCDetails.FocusedColumn.Caption = "CM DP ID" Then
                    ' If the cell holds no hyphen, IndexOf returns -1 and the Substring call below
                    ' throws. The Catch block then hands that exception to HandleException.
                    Dim CharCount As Integer = grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(1)).ToString.IndexOf("-")
                    Dim Strphysicaldematid As String = grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(1)).ToString.Substring(0, CharCount).Trim

                    Strsql = ""
                    Strsql = Strsql & "select trim(CCM_CDSL_NON_INDIVIDUAL.CNICCDPID)||'-'||CNICCDPNAME from CCM_CDSL_NON_INDIVIDUAL  "
                    ' Single quotes in the ID are doubled so the value stays inside the SQL string
                    ' literal, and the match is a substring LIKE on the "id-name" text.
                    Strsql = Strsql & " where  trim(CCM_CDSL_NON_INDIVIDUAL.CNICCDPID)||'-'||CNICCDPNAME like '%" & Strphysicaldematid.Replace("'", "''") & "%'  "

                    If gstrQueryEncryption = "" Then
                        ' The nonce is the text form of Rnd() and is appended directly after the
                        ' SQL, so it changes the text that gets encrypted on each call.
                        gstrQueryNonce = CStr(Rnd())
                        Strsql = Strsql & "" & gstrQueryNonce
                        Call CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Sql : " & Strsql)
                        Strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(Strsql, "YOUR_SQL_ENCRYPTION_KEY")
                        Call CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Encrypted Sql : " & Strsql)
                    End If
                    With frm
                        ' The global search result is cleared before the dialog opens.
                        gstrSearchResult = ""
                        .pcSearchFormCap = "Search CM DP ID"
                        .StartPosition = FormStartPosition.CenterParent
                        .SearchFiledsList = "CM DP ID"
                        .SearchSQL = Strsql
                        Dim Text As String = .ctxtSreachText.Text.ToUpper
                        .OrderBy = "1"
                        Dim result As DialogResult = .ShowDialog()
                        ' An empty ResultList, for example when nothing is picked, leaves the grid
                        ' cell unchanged.
                        If .ResultList.Trim = "" Then Exit Sub
                        ' The returned string is split on "||" and element 1 is written to CMDPID.
                        ' A return with fewer than two parts throws and goes to HandleException.
                        RetArray = Split(frm.pcSearchRetString, "||")
                        grvwUCCDetails.SetRowCellValue(grvwUCCDetails.FocusedRowHandle, "CMDPID", RetArray(1))
                    End With
                End If
            End If
            End Using
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' This handler works like the CM DP ID handler, but it returns CNITMDPID-CNITMDPNAME pairs
    ''' from rows whose CNICCDPID-CNICCDPNAME matches the ID prefix, and it writes the chosen value
    ''' to TMDPID.
    ''' </summary>
    Private Sub repolecdslTMID_KeyDown(sender As Object, e As KeyEventArgs) Handles repolecdslTMID.KeyDown
        Try
            Using frm As New frmCommonSearch
            Dim Strsql As String
            Dim RetArray() As String

            If gobjSession.UserCode = "" Then Exit Sub

            If e.KeyCode = Keys.F2 Then
                If grvwUCCDetails.FocusedColumn.Caption = "TM DP ID" Then

                    Strsql = ""
                    ' The same hyphen rule applies as for CM DP ID: column 1 must contain a "-" or
                    ' Substring throws.
                    Dim CharCount As Integer = grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(1)).ToString.IndexOf("-")
                    Dim Strphysicaldematid As String = grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(1)).ToString.Substring(0, CharCount).Trim

                    Strsql = Strsql & "select trim(CCM_CDSL_NON_INDIVIDUAL.CNITMDPID)||'-'||CNITMDPNAME from CCM_CDSL_NON_INDIVIDUAL "
                    Strsql = Strsql & " where  trim(CCM_CDSL_NON_INDIVIDUAL.CNICCDPID)||'-'||CNICCDPNAME like '%" & Strphysicaldematid.Replace("'", "''") & "%'  "

                    If gstrQueryEncryption = "" Then
                        gstrQueryNonce = CStr(Rnd())
                        Strsql = Strsql & "" & gstrQueryNonce
                        Call CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Sql : " & Strsql)
                        Strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(Strsql, "YOUR_SQL_ENCRYPTION_KEY")
                        Call CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Encrypted Sql : " & Strsql)
                    End If
                    With frm
                        gstrSearchResult = ""
                        .pcSearchFormCap = "Search TM DP ID"
                        .StartPosition = FormStartPosition.CenterParent
                        .SearchFiledsList = "TM DP ID"
                        .SearchSQL = Strsql
                        Dim Text As String = .ctxtSreachText.Text.ToUpper
                        .OrderBy = "1"
                        Dim result As DialogResult = .ShowDialog()
                        ' Leaving the dialog without a result exits without touching the TMDPID
                        ' cell.
                        If .ResultList.Trim = "" Then Exit Sub
                        RetArray = Split(frm.pcSearchRetString, "||")
                        grvwUCCDetails.SetRowCellValue(grvwUCCDetails.FocusedRowHandle, "TMDPID", RetArray(1))
                    End With
                End If


            End If
            End Using
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The lookup is filled only while its DataSource is Nothing, so the query runs on the first
    ''' handle creation and is skipped on any later re-creation.
    ''' </summary>
    Private Sub lecdslacopeningsource_HandleCreated(sender As Object, e As EventArgs) Handles lecdslacopeningsource.HandleCreated
        Dim Strsql As String = ""
        Dim StrRetval As String = ""
        Try
            With lecdslacopeningsource
                If .Properties.DataSource Is Nothing Then
                    ' Each row becomes a single "code-desc" string aliased ln, drawn from list
                    ' codes whose parent type is CD_CDSL_ACCOPEN and sorted by that string.
                    Strsql = Strsql & "  select rtrim(lce_listofcodes.lce_listing_code)||'-'||lce_listing_desc as ln from lce_listofcodes "
                    Strsql = Strsql & "where lce_listofcodes.lce_parent_type='CD_CDSL_ACCOPEN' order by 1"

                    If gstrQueryEncryption = "" Then
                        gstrQueryNonce = CStr(Rnd())
                        Strsql = Strsql & "" & gstrQueryNonce
                        Call CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Sql : " & Strsql)
                        Strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(Strsql, "YOUR_SQL_ENCRYPTION_KEY")
                        Call CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Encrypted Sql : " & Strsql)
                    End If
                    ' The query runs against the first entry of gstrDatabaseList and receives
                    ' gstrQueryEncryption, so the callee is told whether the SQL arrives
                    ' encrypted. The result's DefaultView becomes the list source.
                    .Properties.DataSource = SelectOraQuery(Strsql, gbnCreateDataSet, gbnCreateDataTable, gstrDatabaseList(0), StrRetval, gstrQueryEncryption).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ln", 50, "ln"))
                    .Properties.DisplayMember = "ln"
                    ' The same ln text serves as both the displayed text and the stored value, so
                    ' the editor's value is the full "code-desc" string.
                    .Properties.ValueMember = "ln"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves the three PAN verification code lookups. Because sender is typed Object,
    ''' the members used under With sender are bound late, at run time.
    ''' </summary>
    Private Sub panverificationcode_HandleCreated(sender As Object, e As EventArgs) Handles leshcdslpanverificationcode.HandleCreated, lethcdslpanverificationcode.HandleCreated, lefhcdslpanverificationcode.HandleCreated
        Dim Strsql As String = ""
        Dim StrRetval As String = ""
        Try
            With sender
                ' As with the account-opening lookup, the DataSource check makes the binding
                ' happen once per editor.
                If .Properties.DataSource Is Nothing Then
                    Strsql = Strsql & ""
                    Strsql = Strsql & ""
                    If gstrQueryEncryption = "" Then
                        gstrQueryNonce = CStr(Rnd())
                        Strsql = Strsql & "" & gstrQueryNonce
                        Call CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Sql : " & Strsql)
                        Strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(Strsql, "YOUR_SQL_ENCRYPTION_KEY")
                        Call CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Encrypted Sql : " & Strsql)
                    End If
                    .Properties.DataSource = SelectOraQuery(Strsql, gbnCreateDataSet, gbnCreateDataTable, gstrDatabaseList(0), StrRetval, gstrQueryEncryption).DefaultView
                    .Properties.DisplayMember = ""
                    .Properties.ValueMember = ""
                    .Properties.ShowPopupShadow = False
                    ' AutoComplete search mode lets typed text complete against the bound list.
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

End Class
