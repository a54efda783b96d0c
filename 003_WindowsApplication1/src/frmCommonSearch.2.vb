' Runs the search for the common search form: it builds a SELECT from the stored base query
' (os_Sql), the chosen field, operator and search text, and adds site-specific ordering plus a
' fixed tail. When encryption mode 1 is set, it tags and encrypts the text before running it
' through objCallaRoDA.GetData_PadTS. It then binds the result to grvwSearch and sets summaries,
' captions, read-only column options and per-caption hidden columns. Option Compare Text makes the
' "=" string tests here, such as pcSearchFormCap = "RESPTA1", ignore case.
Option Compare Text

Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common
Imports DevExpress.Utils

Partial Public Class frmCommonSearch
    Inherits XtraForm

    ''' <summary>
    ''' 검색버튼 클릭
    ''' </summary>
    Private Sub cmdGo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdGo.Click
        Dim sql As String
        Dim ps_Err As String = ""

        Dim dt As DataTable = New DataTable()
        Dim cSrch As String()

        Try
            ' Upper-cases the trimmed text and doubles single quotes so the value stays inside the
            ' quoted literal, e.g. "o'neil" becomes "O''NEIL".
            Dim strSearchText As String = UCase(ctxtSreachText.Text.ToString().Trim()).Replace("'", "''")
            ' Appends to the field os_Sql itself, so the change lasts across clicks. Any "where"
            ' found after the first character, including one inside a subquery, stops a second
            ' WHERE from being added.
            If (os_Sql.ToLower().IndexOf("where") <= 0) Then
                os_Sql += " WHERE "
            End If

            sql = ""
            sql += os_Sql

            ' Each condition puts the chosen operator text between the field and a quoted prefix
            ' pattern. For example, field NAME, operator LIKE and text kim give "(NAME LIKE
            ' 'KIM%')".
            If leSerachType.Text.EndsWith("(=)") = True Then

                If g_SqlSite = CommonCryptoEngine.SqlSite.EMR.ToString() Or g_SqlSite = CommonCryptoEngine.SqlSite.BEDS.ToString() Then
                    If UCase(leSearchFiled.GetColumnValue("FIELD")) = "*" Then
                        ' For the "*" field, only the first character of the raw text is used. An
                        ' empty search box makes Substring throw, which the Catch below handles.
                        sql &= "(" & leSearchFiled.GetColumnValue("FIELD") & " " & leSerachType.Text.Trim() & " '" & UCase(ctxtSreachText.Text.Substring(0, 1)).Replace("'", "''") & "%')"
                    Else
                        sql &= "(" & leSearchFiled.GetColumnValue("FIELD") & " " & leSerachType.Text.Trim() & " '" & strSearchText & "%')"
                    End If
                Else
                    sql &= "(" & leSearchFiled.GetColumnValue("FIELD") & " " & leSerachType.Text.Trim() & " '" & strSearchText & "%')"
                End If
            ElseIf leSerachType.Text = "EXCEPT" Or leSerachType.Text = "NOT JOIN" Or leSerachType.Text = "SITE" Or leSerachType.Text = "OR" Then
                If g_SqlSite = CommonCryptoEngine.SqlSite.EMR.ToString() Or g_SqlSite = CommonCryptoEngine.SqlSite.BEDS.ToString() Then
                    If UCase(leSearchFiled.GetColumnValue("FIELD")) = "*" Then
                        sql &= "(" & leSearchFiled.GetColumnValue("FIELD") & " " & leSerachType.Text.Trim() & " '" & strSearchText & "')"
                    End If
                End If
            ElseIf leSerachType.Text.Trim() <> "" Then
                ' Resetting sql drops os_Sql and the WHERE. The query becomes three prefix
                ' fragments, each followed by the same condition.
                If g_SqlSite = CallaRoApp.DatabaseType.CUBRID_KR.ToString() Then
                    sql = ""
                    sql &= os_CondPrefix1 + "(" & leSearchFiled.GetColumnValue("FIELD") & " " & leSerachType.Text.Trim() & " '" & strSearchText & "%')"
                    sql &= os_CondPrefix2 + "(" & leSearchFiled.GetColumnValue("FIELD") & " " & leSerachType.Text.Trim() & " '" & strSearchText & "%')"
                    sql &= os_CondPrefix3 + "(" & leSearchFiled.GetColumnValue("FIELD") & " " & leSerachType.Text.Trim() & " '" & strSearchText & "%')"
                Else
                    If g_SqlSite = CommonCryptoEngine.SqlSite.EMR.ToString() Or g_SqlSite = CommonCryptoEngine.SqlSite.BEDS.ToString() Then
                        ' Closes an inner query with an always-true predicate, aliases it T, and
                        ' filters the outer query with the condition.
                        sql += " 1 = 1) T "
                        sql += "where"
                        sql &= " (" & leSearchFiled.GetColumnValue("FIELD") & " " & leSerachType.Text.Trim() & " '" & strSearchText & "%')"
                    Else
                        sql &= "(" & leSearchFiled.GetColumnValue("FIELD") & " " & leSerachType.Text.Trim() & " '" & strSearchText & "%')"
                    End If
                End If
            End If

            ' Orders by the first output column. For NSS, pnAcType 1 adds "and 1 = 1" before the
            ' ORDER BY in both database branches, types 2 to 7 add only the ORDER BY, and any
            ' other value adds nothing.
            If g_SqlSite = CommonCryptoEngine.SqlSite.EMR.ToString() Then
                sql += " ORDER BY 1 "
            ElseIf g_SqlSite = CommonCryptoEngine.SqlSite.NSS.ToString() Then
                If pnAcType = 1 Then
                    If g_EnvInfo(16) = CallaRoApp.DatabaseType.CUBRID_KR.ToString() Then
                        sql += " and 1 = 1 ORDER BY 1"
                    Else
                        sql += " and 1 = 1 ORDER BY 1"
                    End If
                ElseIf pnAcType = 2 Then
                    sql += " ORDER BY 1 "
                ElseIf pnAcType = 3 Then
                    sql += " ORDER BY 1 "
                ElseIf pnAcType = 4 Then
                    sql += " ORDER BY 1 "
                ElseIf pnAcType = 5 Then
                    sql += " ORDER BY 1 "
                ElseIf pnAcType = 6 Then
                    sql += " ORDER BY 1 "
                ElseIf pnAcType = 7 Then
                    sql += " ORDER BY 1 "
                End If
            End If

            ' os_SqlAppend always goes last, after any ORDER BY.
            sql += os_SqlAppend

            If CDbl(g_EncryptMode) = 1 Then
                Dim rndBytes(3) As Byte
                Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                    rng.GetBytes(rndBytes)
                End Using
                ' The top 24 random bits divided by 2^24 give a fraction in [0, 1). It is appended
                ' as a trailing SQL line comment, so the encrypted text differs between runs of
                ' the same query.
                os_RndTag = CStr(CSng((BitConverter.ToUInt32(rndBytes, 0) >> 8) / 16777216.0))
                sql = sql + " -- " + os_RndTag
                Logger.WriteLog(LogCategory.Information, "[Encryption Before] : " & os_RndTag)
                sql = CommonCryptoEngine.EncryptSql(sql, g_SqlSite)
                Logger.WriteLog(LogCategory.Information, "[Encryption After] : " & sql)
            End If
            ' ps_Err is filled by the call. A code starting with "00" means success, and the text
            ' from index 3 on is the error message shown to the user.
            dt = objCallaRoDA.GetData_PadTS(sql, g_DatabaseName, g_ApplName, g_UserInfo(0), ps_Err, g_EncryptMode)

            If ps_Err.Substring(0, 2) <> "00" Then
                XtraMessageBox.Show(Me, ps_Err.Substring(3), "조회오류", MessageBoxButtons.OK)
                Exit Sub
            End If
            If dt.Rows.Count = 0 Then
                ' With no rows, the grid keeps its previous DataSource and the method returns
                ' after the message.
                Select Case XtraMessageBox.Show("데이터가 존재하지 않습니다.", "")
                    Case DialogResult.Yes
                        Exit Select
                End Select
                Return
            End If

            grConSearch.DataSource = dt

            If pcSearchFormCap = "RESPTA1" Then
                grvwSearch.Columns("RESP_DT").Visible = False
            End If

            If grvwSearch.RowCount > 0 Then
                grvwSearch.OptionsMenu.EnableColumnMenu = True
                ' Both summaries use Count, so each footer shows the number of rows under its own
                ' label.
                SetSummery_View(grvwSearch)
                If grvwSearch.Columns.Count > 0 Then
                    grvwSearch.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                    grvwSearch.Columns(0).SummaryItem.DisplayFormat = "{0:n0} 건"
                End If
                If grvwSearch.Columns.Count > 1 Then
                    grvwSearch.Columns(1).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                    grvwSearch.Columns(1).SummaryItem.DisplayFormat = "최대순번: {0:n0}"
                End If

            End If

            ' Sets the focused row handle to a fixed value after binding.
            grvwSearch.FocusedRowHandle = -999997

            If pcColName.Trim() <> "" Then
                ' Captions are matched to columns by position, split on "¥". Columns past the last
                ' caption keep their defaults, and more captions than columns throws an
                ' out-of-range exception, which the Catch handles.
                cSrch = pcColName.Split("¥"c)
                For i = 0 To cSrch.Count - 1
                    With grvwSearch
                        .Columns(i).Caption = cSrch(i)
                        .Columns(i).AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsColumn.AllowMove = False
                        .Columns(i).OptionsColumn.ReadOnly = True
                    End With
                Next
            Else

                With grvwSearch
                    For i = 0 To .Columns.Count - 1
                        .Columns(i).AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsColumn.AllowMove = False
                        .Columns(i).OptionsColumn.ReadOnly = True

                        ' For EMR and BEDS, the eighth column (index 7) is hidden when no captions
                        ' are given.
                        If g_SqlSite = CommonCryptoEngine.SqlSite.EMR.ToString() Or g_SqlSite = CommonCryptoEngine.SqlSite.BEDS.ToString() Then
                            If i = 7 Then
                                .Columns(i).Visible = False
                            End If
                        End If
                    Next
                End With
            End If

            ' These indexes assume the result has at least four columns. PATINFO1 hides the first
            ' four columns, and PATINFO3 hides the third and fourth.
            If pcSearchFormCap = "PATINFO1" Then
                grvwSearch.Columns(0).Visible = False
                grvwSearch.Columns(1).Visible = False
                grvwSearch.Columns(2).Visible = False
                grvwSearch.Columns(3).Visible = False
            ElseIf pcSearchFormCap = "PATINFO3" Then
                grvwSearch.Columns(2).Visible = False
                grvwSearch.Columns(3).Visible = False
            End If

        Catch ex As Exception
            ' Any failure above, including failures from building the query, the data call or
            ' column indexing, is passed to the CCMErrorMessage extension with this form.
            ex.CCMErrorMessage(Me)
        End Try

    End Sub

End Class
