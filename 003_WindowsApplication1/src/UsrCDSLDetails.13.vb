' Keeps the CDSL POA section of the client master screen in step with the POA id the user types,
' and checks the CDSL branch and family codes through the client master form's ValidateEntry. Once
' the POA id has been validated, the seven POA detail editors end up disabled and the holder grid
' read-only. The master POA grid is made editable or unbound depending on whether an id was
' entered, and empty grids get a zero-row template built from clientmember so that their columns
' exist. A "Black" value in lgarrclientflags(16) then repeats the enabling and template setup
' whatever the id was. Each handler does nothing while lgfrmclientmaster.lgstrcallfrom is empty,
' and Option Compare Text makes the string tests here, such as "Black" and "Equity",
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports System.ComponentModel
Imports CCMService.Common

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs after the POA id box passes validation. Both Select branches and the later flag check
    ''' write the two grids directly, and in the same order: the holder grid is prepared first, then
    ''' the master POA grid, then the lookups and dates.
    ''' </summary>
    Private Sub ctxtcdslpoaid_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtcdslpoaid.Validated
        Dim dtbtempclientpoashare As DataTable
        Dim lstrSql As String = ""
        Dim lstrError As String = ""
        Dim lintcount As Integer
        Dim lintcount2 As Integer

        Try
            ' Returns with nothing changed while the client master form has no call source set;
            ' the two Validating handlers below use the same guard.
            If lgfrmclientmaster.lgstrcallfrom = "" Then Exit Sub

            ' Only an empty string takes the clearing branch; spaces are not trimmed, so an id of
            ' two spaces counts as entered and is copied into the setup id field.
            Select Case Me.ctxtcdslpoaid.Text
                Case ""
                    ' Clearing the id wipes the setup id and every POA detail field and locks
                    ' them, so the details of the previous id are not left on screen.
                    ctxtcdslsetuppoaid.Text = ""
                    Me.ddpcdslpoaeffectivefrom.Text = ""
                    Me.ddpcdslpoasetupdate.Text = ""
                    Me.ddpcdslpoaeffectiveupto.Text = ""
                    Me.ctxtcdslpoagpabpaflag.Text = ""
                    Me.ctxtcdslpoaoremarks.Text = ""
                    Me.ctxtcdslpoaoperatoracflag.Text = ""
                    Me.ctxtcdslpoaoperatoracflag.Text = ""

                    Me.ddpcdslpoaeffectivefrom.Enabled = False
                    Me.ddpcdslpoasetupdate.Enabled = False
                    Me.ddpcdslpoaeffectiveupto.Enabled = False
                    Me.ctxtcdslsetuppoaid.Enabled = False
                    Me.ctxtcdslpoagpabpaflag.Enabled = False
                    Me.ctxtcdslpoaoremarks.Enabled = False
                    Me.ctxtcdslpoaoperatoracflag.Enabled = False
                    ' Unbinding the master POA grid drops all its rows; the holder grid stays
                    ' enabled but read-only.
                    Me.grConcdslmasterpoa.DataSource = Nothing
                    Me.grvwcdslmasterpoa.OptionsBehavior.Editable = False

                    Me.grConcdslholder.Enabled = True
                    Me.grvwcdslholder.OptionsBehavior.Editable = False
                Case Else
                    ' An entered id opens the detail group, but its editors stay disabled; the POA
                    ' rows are edited through the master POA grid, which becomes editable here.
                    Me.grpcdslpoadetails.Enabled = True
                    Me.ctxtcdslsetuppoaid.Text = Me.ctxtcdslpoaid.Text
                    Me.ddpcdslpoaeffectivefrom.Enabled = False
                    Me.ddpcdslpoasetupdate.Enabled = False
                    Me.ddpcdslpoaeffectiveupto.Enabled = False
                    Me.ctxtcdslsetuppoaid.Enabled = False
                    Me.ctxtcdslpoagpabpaflag.Enabled = False
                    Me.ctxtcdslpoaoremarks.Enabled = False
                    Me.ctxtcdslpoaoperatoracflag.Enabled = False

                    Me.grvwcdslmasterpoa.OptionsBehavior.Editable = True
                    Me.grvwcdslholder.OptionsBehavior.Editable = False
                    ' The holder grid gets a fresh template when the view has no data source, or
                    ' when its first row's accountholdertype is blank; Convert.ToString turns
                    ' Nothing or DBNull into an empty string, so a missing value also counts as
                    ' blank.
                    If Not (Me.grvwcdslholder.DataSource Is Nothing) Then
                        If Convert.ToString(grvwcdslholder.GetRowCellValue(0, "accountholdertype")).Trim = "" Then
                            ' The rownum < 1 condition selects no clientmember rows, so the result
                            ' carries only the column layout: every clientmember column plus the
                            ' literal columns aliased here.
                            lstrSql = "Select rownum, '' as CDSLMemberID, a.*, '' as CDSLPOAID, " & _
                                            "'MH' as AccountHolderType," & _
                                            "'' as CDSLPOAExpiryDate, '' as depositoryname, " & _
                                            "'' as cdsllanholderid, '' as cdslfamilycode   " & _
                                            "from clientmember a where rownum < 1  "

                            ' When lintclientchange is 1, the query text gets " union " and a
                            ' value from Rnd appended and is written to the log. It is then passed
                            ' through CommonCryptoEngine.EncryptSql, and that result is what
                            ' funcloadonedatatable runs; the same step recurs before every load in
                            ' this handler.
                            If lintclientchange = 1 Then
                                lgint2 = Rnd()
                                lstrSql = lstrSql + " union " & lgint2
                                Logger.WriteLog(LogCategory.Información, "Consulta: " & lstrSql)
                                lstrSql = CommonCryptoEngine.EncryptSql(lstrSql, "<SQL_ENCRYPTION_KEY>")
                            End If

                            ' Holder template loads in this branch pass Nothing as the last
                            ' argument, while the master POA loads and the Black-branch loads pass
                            ' lintclientchange.
                            dtbtempclientpoashare = clsdbaccess.funcloadonedatatable(lstrSql, lgstrcompanycpmconn, lgcn, lgarrconnparams(0), lstrError, Nothing)
                            Me.grConcdslholder.DataSource = dtbtempclientpoashare.DefaultView
                            ' Row 0 is marked as the main holder, with account holder type MH.
                            Me.grvwcdslholder.SetRowCellValue(0, "accountholdertype", "MH")
                            dtbtempclientpoashare.Dispose()
                        End If
                    Else
                        lstrSql = "Select rownum, '' as CDSLMemberID, a.*, '' as CDSLPOAID, " & _
                                        "'MH' as AccountHolderType," & _
                                        "'' as CDSLPOAExpiryDate, '' as depositoryname, " & _
                                        "'' as cdsllanholderid, '' as cdslfamilycode   " & _
                                        "from clientmember a where rownum < 1  "


                        If lintclientchange = 1 Then
                            lgint2 = Rnd()
                            lstrSql = lstrSql + " union " & lgint2
                            Logger.WriteLog(LogCategory.Información, "Consulta: " & lstrSql)
                            lstrSql = CommonCryptoEngine.EncryptSql(lstrSql, "<SQL_ENCRYPTION_KEY>")
                        End If

                        dtbtempclientpoashare = clsdbaccess.funcloadonedatatable(lstrSql, lgstrcompanycpmconn, lgcn, lgarrconnparams(0), lstrError, Nothing)
                        Me.grConcdslholder.DataSource = dtbtempclientpoashare.DefaultView
                        Me.grvwcdslholder.SetRowCellValue(0, "accountholdertype", "MH")
                        dtbtempclientpoashare.Dispose()

                    End If

                    ' Runs whether or not the template was reloaded, so in this branch the first
                    ' holder row takes the trimmed client name from the client master form as its
                    ' depository name.
                    Me.grvwcdslholder.SetRowCellValue(0, "depositoryname", lgfrmclientmaster.ctxtclientname.Text.Trim)

                    dtbtempclientpoashare = Nothing
                    ' An empty or unbound master POA grid gets its own zero-row template. It is
                    ' built in three appends and has the same shape as the holder query, but adds
                    ' the statement, freeze, manual source and MF columns that the master grid
                    ' binds to.
                    If Me.grvwcdslmasterpoa.RowCount = 0 Then
                        lstrSql = "Select rownum, a.*, '' as CDSLPOAExpiryDate, " +
                                        "'' as PeriodicityOfDPStatement, "
                        lstrSql += "'Y' as ConsolidatedStatementToHolder, " +
                                        "'0' as ReportingInstruction, " +
                                        "'Y' as cdslpoafreeze," +
                                        "'' as Cdslmanualsource," +
                                        "'' as CDSLHOLDMFPOASTATUS," +
                                        "'' as CDSLMFDPNO," +
                                        "'' as CDSLMFDPNAME," +
                                        "'' as CDSLMFDPPOAID,"
                        lstrSql += "'' as CDSLmanualsourceid," +
                                        "'' as cdslclientmapreason," +
                                        "'' as accountholdertype, " +
                                        "'' as depositoryname, '' as cdsllanholderid, " +
                                        "'' as cdslmfpoaflag, " +
                                        "'' as cdsldpiselectronic, " +
                                        "'' as cdsllanholderidvendor," +
                                        "'' as cdslfamilycode   "
                        lstrSql += "from clientmember a where rownum < 1  "

                        If lintclientchange = 1 Then
                            lgint2 = Rnd()
                            lstrSql = lstrSql + " union " & lgint2
                            Logger.WriteLog(LogCategory.Información, "Consulta: " & lstrSql)
                            lstrSql = CommonCryptoEngine.EncryptSql(lstrSql, "<SQL_ENCRYPTION_KEY>")
                        End If

                        dtbtempclientpoashare = clsdbaccess.funcloadonedatatable(lstrSql, lgstrcompanycpmconn, lgcn, lgarrconnparams(0), lstrError, lintclientchange)
                        Me.grConcdslmasterpoa.DataSource = dtbtempclientpoashare.DefaultView

                        dtbtempclientpoashare.Dispose()
                        dtbtempclientpoashare = Nothing

                    Else
                        ' With rows present, each row whose CDSLPOAID is blank after trimming
                        ' takes the id just entered, and rows that already have an id keep it. For
                        ' example, with an id in row 0 and a blank in row 1, only row 1 receives
                        ' the typed id.
                        If (Me.grvwcdslmasterpoa.RowCount) > 0 Then
                            For lintcount2 = 0 To Me.grvwcdslmasterpoa.RowCount - 1
                                If grvwcdslmasterpoa.GetRowCellValue(lintcount2, "CDSLPOAID").ToString.Trim = "" Then
                                    Me.grvwcdslmasterpoa.SetRowCellValue(lintcount2, "CDSLPOAID", Me.ctxtcdslpoaid.Text)
                                End If
                            Next
                        End If

                    End If
                    ' Asks the client master form to set up the lookup editors of the
                    ' PeriodicityOfDPStatement and cdsllanholderid columns, passing memberid as
                    ' the second and third arguments and an empty string last.
                    lgfrmclientmaster.SetRepoGridLookupEdit("PeriodicityOfDPStatement", "memberid", "memberid", "")

                    lgfrmclientmaster.SetRepoGridLookupEdit("cdsllanholderid", "memberid", "memberid", "")

                    ' For Equity clients only, rows are stamped with today's date as a two-digit
                    ' day, short month name and four-digit year. The loop stops at the first row
                    ' whose cdslfromdate is Nothing or DBNull, so with dates in rows 0 and 2 and
                    ' none in row 1, only row 0 is stamped.
                    If lgstrforclient = "Equity" Then
                        If (Me.grvwcdslmasterpoa.RowCount) > 0 Then
                            For lintcount = 0 To Me.grvwcdslmasterpoa.RowCount - 1
                                If Me.grvwcdslmasterpoa.GetRowCellValue(lintcount, "cdslfromdate") Is Nothing Then
                                    Exit For
                                End If
                                If IsDBNull(Me.grvwcdslmasterpoa.GetRowCellValue(lintcount, "cdslfromdate")) Then
                                    Exit For
                                End If
                                Me.grvwcdslmasterpoa.SetRowCellValue(lintcount, "updated_on", Format(Now, "dd-MMM-yyyy"))
                                Me.grvwcdslmasterpoa.SetRowCellValue(lintcount, "created_on", Format(Now, "dd-MMM-yyyy"))
                            Next
                        End If
                    End If
            End Select
            ' Checked after the Select whatever the id was. A client whose flag at index 16 is
            ' Black gets the group enabled and the master grid editable even with an empty POA id,
            ' and that empty text is then copied into the setup id.
            If lgarrclientflags(16) = "Black" Then
                Me.grpcdslpoadetails.Enabled = True
                Me.ctxtcdslsetuppoaid.Text = Me.ctxtcdslpoaid.Text
                Me.ddpcdslpoaeffectivefrom.Enabled = False
                Me.ddpcdslpoasetupdate.Enabled = False
                Me.ddpcdslpoaeffectiveupto.Enabled = False
                Me.ctxtcdslsetuppoaid.Enabled = False
                Me.ctxtcdslpoagpabpaflag.Enabled = False
                Me.ctxtcdslpoaoremarks.Enabled = False
                Me.ctxtcdslpoaoperatoracflag.Enabled = False
                Me.grvwcdslmasterpoa.OptionsBehavior.Editable = True
                Me.grvwcdslholder.OptionsBehavior.Editable = False
                ' This branch does not first test the holder data source: it reloads the template
                ' only when the first row's accountholdertype is blank, and then sets both MH and
                ' the client name on row 0.
                If Convert.ToString(Me.grvwcdslholder.GetRowCellValue(0, "accountholdertype")).Trim = "" Then
                    lstrSql = ""
                    lstrSql = "Select rownum, '' as CDSLMemberID, a.*, '' as CDSLPOAID, " & _
                                    "'MH' as AccountHolderType," & _
                                    "'' as CDSLPOAExpiryDate, '' as depositoryname, " & _
                                    "'' as cdsllanholderid, '' as cdslfamilycode   " & _
                                    "from clientmember a where rownum < 1  "

                    If lintclientchange = 1 Then
                        lgint2 = Rnd()
                        lstrSql = lstrSql + " union " & lgint2
                        Logger.WriteLog(LogCategory.Información, "Consulta: " & lstrSql)
                        lstrSql = CommonCryptoEngine.EncryptSql(lstrSql, "<SQL_ENCRYPTION_KEY>")
                    End If

                    dtbtempclientpoashare = clsdbaccess.funcloadonedatatable(lstrSql, lgstrcompanycpmconn, lgcn, lgarrconnparams(0), lstrError, lintclientchange)
                    Me.grConcdslholder.DataSource = dtbtempclientpoashare.DefaultView
                    Me.grvwcdslholder.SetRowCellValue(0, "accountholdertype", "MH")
                    Me.grvwcdslholder.SetRowCellValue(0, "depositoryname", lgfrmclientmaster.ctxtclientname.Text.Trim)
                    dtbtempclientpoashare.Dispose()
                    dtbtempclientpoashare = Nothing
                End If

                ' Same empty-grid template as in the Select; this branch does not fill blank
                ' CDSLPOAID cells and refreshes only the PeriodicityOfDPStatement lookup.
                If Me.grvwcdslmasterpoa.RowCount = 0 Then
                    lstrSql = "Select rownum, a.*, '' as CDSLPOAExpiryDate, " +
                                    "'' as PeriodicityOfDPStatement, "
                    lstrSql += "'Y' as ConsolidatedStatementToHolder, " +
                                    "'0' as ReportingInstruction, " +
                                    "'Y' as cdslpoafreeze,"
                    lstrSql += "'' as Cdslmanualsource," +
                                    "'' as CDSLHOLDMFPOASTATUS," +
                                    "'' as CDSLMFDPNO," +
                                    "'' as CDSLMFDPNAME," +
                                    "'' as CDSLMFDPPOAID,"
                    lstrSql += "'' as CDSLmanualsourceid," +
                                    "'' as cdslclientmapreason," +
                                    "'' as accountholdertype, " +
                                    "'' as depositoryname, '' as cdsllanholderid, " +
                                    "'' as cdslmfpoaflag, " +
                                    "'' as cdsldpiselectronic, " +
                                    "'' as cdsllanholderidvendor," +
                                    "'' as cdslfamilycode   "
                    lstrSql += "from clientmember a where rownum < 1  "

                    If lintclientchange = 1 Then
                        lgint2 = Rnd()
                        lstrSql = lstrSql + " union " & lgint2
                        Logger.WriteLog(LogCategory.Información, "Consulta: " & lstrSql)
                        lstrSql = CommonCryptoEngine.EncryptSql(lstrSql, "<SQL_ENCRYPTION_KEY>")
                    End If

                    dtbtempclientpoashare = clsdbaccess.funcloadonedatatable(lstrSql, lgstrcompanycpmconn, lgcn, lgarrconnparams(0), lstrError, lintclientchange)
                    Me.grConcdslmasterpoa.DataSource = dtbtempclientpoashare.DefaultView

                    dtbtempclientpoashare.Dispose()
                    dtbtempclientpoashare = Nothing

                End If

                lgfrmclientmaster.SetRepoGridLookupEdit("PeriodicityOfDPStatement", "memberid", "memberid", "")
                ' Stamps updated_on and created_on without the Equity check, with the same stop at
                ' the first row that lacks cdslfromdate.
                With Me.grvwcdslmasterpoa
                    If .RowCount > 0 Then
                        For lintCount = 0 To .RowCount - 1
                            If .GetRowCellValue(lintCount, "cdslfromdate") Is Nothing Then
                                Exit For
                            End If
                            If IsDBNull(.GetRowCellValue(lintCount, "cdslfromdate")) Then
                                Exit For
                            End If

                            .SetRowCellValue(lintCount, "updated_on", Format(Now, "dd-MMM-yyyy"))
                            .SetRowCellValue(lintCount, "created_on", Format(Now, "dd-MMM-yyyy"))
                        Next
                    End If
                End With
            End If
        Catch ex As Exception
            ' Errors are shown and not rethrown, so grid changes made before the failing step stay
            ' in place.
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' ValidateEntry is called with "12" and four empty strings; a False result sets e.Cancel,
    ''' which keeps focus in the branch code box until the check passes.
    ''' </summary>
    Private Sub ctxtcdslbranchcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslbranchcode.Validating
        Try
            If lgfrmclientmaster.lgstrcallfrom = "" Then Exit Sub
            If Not (lgfrmclientmaster.ValidateEntry("12", "", "", "", "")) Then
                e.Cancel = True
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same ValidateEntry check as the branch code, but is skipped while the branch code
    ''' is blank after trimming. On failure it moves focus to the branch code box instead of setting
    ''' e.Cancel, so the family code box itself can still be left.
    ''' </summary>
    Private Sub ctxtcdslfamilycode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslfamilycode.Validating

        Try
            If lgfrmclientmaster.lgstrcallfrom = "" Then Exit Sub
            If Me.ctxtcdslbranchcode.Text.Trim = "" Then Exit Sub
            If Not (lgfrmclientmaster.ValidateEntry("12", "", "", "", "")) Then
                Me.ctxtcdslbranchcode.Focus()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

End Class
