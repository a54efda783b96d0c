' Gives the field-value editor on the global modification form an F2 lookup and a check on leaving
' the field, both driven by which field is picked in leFieldList. On F2, the key handler builds an
' Oracle query, a caption and a column list for the selected field, then shows frmCommonSearch and
' copies the first returned value back into the editor. The validating handler checks typed
' employee and department codes against their tables and clears the editor when no row matches.
' Option Compare Text makes every string comparison here case-insensitive, including the checks of
' cboOption.Text against localized option strings.
Option Compare Text

Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Events "

    ''' <summary>
    ''' Only F2 does anything here; any other key falls through with no effect.
    ''' </summary>
    Private Sub ctrlTextEdit1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctrlTextEdit1.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                Dim WhereCondition As String = ""
                Dim SearchFieldlist As String = ""
                Dim Caption As String = ""
                Dim fgetresult As String()

                ' EditValue is the numeric key of the chosen field, and Case Else leaves without
                ' opening a search. For cases 45 and 12, an option text that matches neither
                ' localized string leaves the query and column list empty, and the dialog still
                ' opens.
                Select Case leFieldList.EditValue
                    Case 3
                        ' The description option lists employees with their start date and
                        ' division in the selected firm, while any other option lists active and
                        ' recently terminated employees from every firm.
                        If cboOption.Text.Trim() = LanguageManager.GetString(SharedLanguages.emtextdesc) Then
                            WhereCondition = ""
                            WhereCondition += " select a.em_code , a.em_name_vn  , a.em_code , a.em_name_vn    "
                            WhereCondition += " , TO_DATE(to_char(a.em_datestart,'MM/dd/yyyy'),'MM/dd/yyyy') as em_datestart  , c.di_code , c.di_name_vn "
                            ' Appending "" turns a Nothing EditValue into an empty string, and
                            ' each single quote is doubled before it goes into the SQL literal, so
                            ' a firm code of O'K is sent as 'O''K'. The (+) marks are Oracle outer
                            ' joins, so employees without a department or division still appear.
                            WhereCondition &= " from hremployee a, hrdepartment b , hrdivision c where a.de_code=b.de_code(+) and  b.di_code=c.di_code(+) and   a.em_active='1'   and a.fi_code = '" & Replace(leldfirmname.EditValue & "", "'", "''") & "'"

                            Caption = cboOption.Text
                            SearchFieldlist = LanguageManager.GetString(SharedLanguages.pempcode) & "," & LanguageManager.GetString(SharedLanguages.pempname) & "," & LanguageManager.GetString(SharedLanguages.pdateenter) & "," & LanguageManager.GetString(SharedLanguages.pdepcode) & "," & LanguageManager.GetString(SharedLanguages.pdepname)
                        Else
                            WhereCondition = ""
                            WhereCondition += " select a.em_code , a.em_name_vn  , a.em_code , a.em_name_vn    "
                            WhereCondition += " from hremployee a where  a.em_active='1' "
                            WhereCondition += " union  select a.em_code , a.em_name_vn  , a.em_code , a.em_name_vn    "
                            ' Converting sysdate to a date string and back drops the time of day.
                            ' Only inactive employees whose termination date falls after today are
                            ' added. UNION also removes duplicate rows from the combined list.
                            WhereCondition += " from hremployee a where  a.em_active='0'      and  a.em_dateterm > TO_DATE(to_char(sysdate,'yyyy-MM-dd'),'yyyy-MM-dd') "

                            Caption = leFieldList.Text
                            SearchFieldlist = LanguageManager.GetString(SharedLanguages.pempcode) & "," & LanguageManager.GetString(SharedLanguages.pempname)

                        End If

                    Case 4
                        WhereCondition = ""
                        WhereCondition += " select  a.de_code ,a.de_name_vn, a.fi_code,b.fi_name_vn , a.pa_code,c.pa_name_vn "
                        WhereCondition += " from hrdepartment a, hrfirm b,hrprofession c  where a.fi_code = b.fi_code (+) and  a.pa_code = c.pa_code(+)  and   a.de_active='1' "
                        ' The same quote doubling is used here, so only departments of the firm
                        ' picked in leldfirmname are listed.
                        WhereCondition &= "  and a.fi_code = '" & Replace(leldfirmname.EditValue & "", "'", "''") & "'"

                        Caption = LanguageManager.GetString(SharedLanguages.pdepartmentcap)
                        SearchFieldlist = LanguageManager.GetString(SharedLanguages.pdepcode) & "," & LanguageManager.GetString(SharedLanguages.pdepname) & "," & LanguageManager.GetString(SharedLanguages.pfircode) & "," & LanguageManager.GetString(SharedLanguages.pfirmname) & "," & LanguageManager.GetString(SharedLanguages.pprocode) & "," & LanguageManager.GetString(SharedLanguages.pproname)

                    Case 45
                        If cboOption.Text.Trim() = LanguageManager.GetString(SharedLanguages.emtextdesc) Then
                            WhereCondition = ""
                            WhereCondition += " select a.di_code, a.di_name_vn  ,a.di_dateeffect "
                            WhereCondition += " from hrdivision a , hrdepartment b  where a.de_code = b.de_code "
                            Caption = cboOption.Text
                            SearchFieldlist = LanguageManager.GetString(SharedLanguages.pdivcode) & "," & LanguageManager.GetString(SharedLanguages.pdivname) & "," & LanguageManager.GetString(SharedLanguages.pdateenter)
                        ElseIf cboOption.Text.Trim() = LanguageManager.GetString(SharedLanguages.emtextfunc) Then
                            WhereCondition = ""
                            WhereCondition += " select a.di_code, a.di_name_vn "
                            WhereCondition += " from hrdivision a , hrdepartment b  where a.de_code = b.de_code "
                            Caption = cboOption.Text
                            SearchFieldlist = LanguageManager.GetString(SharedLanguages.pdivcode) & "," & LanguageManager.GetString(SharedLanguages.pdivname)
                        End If
                    Case 12
                        If cboOption.Text.Trim() = LanguageManager.GetString(SharedLanguages.emtextdesc) Then
                            WhereCondition = ""
                            WhereCondition += " select a.pa_code, a.pa_name_vn "
                            WhereCondition += " from hrprofession a "
                            Caption = cboOption.Text
                            SearchFieldlist = LanguageManager.GetString(SharedLanguages.pprocode) & "," & LanguageManager.GetString(SharedLanguages.pproname)
                        End If
                        ' This is a separate If rather than ElseIf, but both tests cannot pass for
                        ' the same option text, so at most one query is kept.
                        If cboOption.Text.Trim() = LanguageManager.GetString(SharedLanguages.emtextfunc) Then
                            WhereCondition = ""
                            WhereCondition += " select a.de_code, a.de_name_vn "
                            WhereCondition += " from hrdepartment a "
                            Caption = cboOption.Text
                            SearchFieldlist = LanguageManager.GetString(SharedLanguages.pdepcode) & "," & LanguageManager.GetString(SharedLanguages.pdepname)
                        End If
                    Case Else
                        Exit Sub
                End Select

                Using frm As New frmCommonSearch
                With frm
                    ' DevClass.SearchRetString is cleared before each search dialog is shown.
                    DevClass.SearchRetString = ""
                    .pcSearchFormCap = leFieldList.Text
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = SearchFieldlist
                    .SearchSQL = WhereCondition
                    .ShowDialog()
                    ' An empty result list ends the handler and leaves the editor unchanged.
                    If .ResultList.Trim() = "" Then Exit Sub
                    fgetresult = Split(frm.pcSearchRetString, ",")
                    ' The return string is split on commas and only its first field is kept, so a
                    ' return of "E001,Nguyen Van A" puts "E001" into the editor.
                    sender.text = fgetresult(0) 'search ok
                End With
                End Using

            End If
        Catch ex As Exception
            DevClass.ExceptionPublish(ex, Nothing)
        End Try

    End Sub

    Private Sub ctrlTextEdit1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctrlTextEdit1.Validating
        Try
            ' An empty or all-blank entry is accepted without any lookup.
            If sender.Text.Trim() = "" Then
                Exit Sub
            End If

            Select Case Me.leFieldList.EditValue
                ' This branch is only reached with non-blank text, so for this field any entry
                ' shows a message box and is cleared.
                Case 2
                    If sender.Text.Trim() <> "" And sender.Text.Trim() <> "" And sender.Text.Trim() <> "" And sender.Text.Trim() <> "" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("", "")
                        sender.ResetText()
                        Exit Sub
                    End If
                Case 3
                    'nhan vien
                    If isExists("select * from hremployee where em_code = :em_code", ctrlTextEdit1.Text.Trim()) = False Then
                        ' e.Cancel is never set, so focus still moves on after the text is reset.
                        sender.ResetText()
                        Exit Sub
                    End If
                Case 4
                    'bo phan
                    If isExists("select * from hrdepartment where de_code = :de_code", ctrlTextEdit1.Text.Trim()) = False Then
                        sender.ResetText()
                        Exit Sub
                    End If
                ' As with field 2, any non-blank entry for these fields shows a message box and is
                ' cleared.
                Case 6, 9, 10
                    'Ma chuc vu
                    If sender.Text.Trim() <> "" And sender.Text.Trim() <> "" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("", "")
                        sender.ResetText()
                        Exit Sub
                    End If
            End Select
        Catch ex As Exception
            DevClass.ExceptionPublish(ex, Me)
        End Try
    End Sub

#End Region
End Class
