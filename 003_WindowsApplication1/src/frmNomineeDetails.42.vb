' Sets up the in-place editors of two DevExpress grid views, grvwnsdlnom and grvwnsdlguar, one
' column per call. The caller passes a column key and a grid-type value. The Select Case picks the
' branch for that column, and the inner If picks which grid's editor instance to configure. Most
' branches only adjust fixed editor properties, such as casing, length limit, mask or check
' values, and then assign the editor as that column's ColumnEdit. Two branches first run a query
' and bind the returned rows as a drop-down list. That query path reads and writes members of
' A.c7f04194d4a9fa2e68032f4981205acf0: its ce4dc... member decides whether the SQL is extended,
' encrypted and logged, and its c9e1d... member receives the random number used in the query.
' Option Compare Text makes each string comparison in this file case-insensitive, including every
' Case match and every grid-type test.
Option Compare Text

Partial Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The method returns nothing; its whole effect is on the form's repository editors and on the
    ''' columns of the two grids. A column key that matches no Case, or a grid-type value that
    ''' matches neither tested value, leaves everything unchanged. Calling it again for the same
    ''' column reapplies the same settings, and for the two lookup columns it also reruns the query
    ''' and rebinds the list.
    ''' </summary>
    Private Sub SetGridColumnEditor(ByVal strColumn As String, ByVal strGridType As String)
        ' Every exception raised inside is caught and dropped without logging, whether it comes
        ' from the query, the encryption, a column lookup or an editor property. A failure partway
        ' through a branch therefore keeps the properties already set and skips that branch's
        ' ColumnEdit assignment, which always comes last.
        Try
            Dim strValue As String = String.Empty
            Dim strSql As String = String.Empty
            ' dtData starts as an empty table and is replaced by the query result only in the two
            ' lookup branches. The other branches never read it.
            Dim dtData As New DataTable
            ' Case expressions are tested in order, and only the first one equal to strColumn
            ' runs. If two keys ever produced equal values, the later branch could never be
            ' reached.
            Select Case strColumn
                ' This lookup branch acts only for grid-type value 2246598 and only ever targets
                ' grvwnsdlnom. Any other grid type falls through with no query and no change.
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6008692)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        strSql = ""
                        ' The SQL text is rebuilt from an empty string on each call, so repeated
                        ' calls never stack fragments from an earlier run.
                        strSql = strSql & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6010120)
                        ' When the shared flag equals the value from 38015, the query takes the
                        ' extended path: a random number is appended, the plain text is logged,
                        ' the text is encrypted, and the encrypted form is logged. When the flag
                        ' differs, the plain SQL goes to the query call unchanged.
                        If A.c7f04194d4a9fa2e68032f4981205acf0.ce4dc038864d223403afc3866e268177f = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) Then
                            ' Rnd returns a Single in the range 0 up to but not including 1, for
                            ' example 0.7055475. It is stored in the shared field before use, so
                            ' code that reads that field later sees the number used in this query.
                            ' Unless Randomize is called somewhere, Rnd produces the same sequence
                            ' each time the program starts.
                            A.c7f04194d4a9fa2e68032f4981205acf0.c9e1d9eb1ef70a0b2b9ab74a7f540f22d = Rnd()
                            ' The & operator converts the Single to text using the current
                            ' culture. The appended number may therefore use a comma instead of a
                            ' point as its decimal separator, depending on regional settings.
                            strSql = strSql & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38018) &
                                 A.c7f04194d4a9fa2e68032f4981205acf0.c9e1d9eb1ef70a0b2b9ab74a7f540f22d
                            ' This Development-category log entry records the SQL before
                            ' encryption, including the appended random number, behind the prefix
                            ' from 38023.
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Development,
                                                              A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38023) & strSql)
                            ' EncryptSql receives the full SQL, random suffix included, plus the
                            ' value from 1253026. The second lookup branch passes the value from
                            ' 38056 instead, so the two queries are encrypted with different
                            ' second arguments. strSql is overwritten here, so only the encrypted
                            ' text reaches the query call.
                            strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql,
                                                                                     A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1253026))
                            ' A second entry records the encrypted text behind a different prefix,
                            ' so the plain and encrypted forms of one query appear next to each
                            ' other in the log.
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Development,
                                                              A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38089) &
                                                              strSql)
                        End If
                        ' The query helper gets whatever strSql now holds, plain or encrypted,
                        ' together with the same flag value that chose the path above. Its result
                        ' replaces the initial empty table.
                        dtData = A.c7f04194d4a9fa2e68032f4981205acf0.cb3efc40e45ffad5f666e90c52d97d08e(strSql, A.c7f04194d4a9fa2e68032f4981205acf0.ce4dc038864d223403afc3866e268177f)
                        ' If the result is Nothing or has zero rows, repolensdlincap keeps its
                        ' previous data source and settings, and the column's editor is not
                        ' reassigned on this call.
                        If dtData IsNot Nothing Then
                            If dtData.Rows.Count > 0 Then
                                With repolensdlincap
                                    .AccessibleName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6010300)
                                    ' Clearing DataSource before assigning the new view makes the
                                    ' editor drop its old binding, so a later call with a fresh
                                    ' table shows the new rows rather than the earlier ones.
                                    .DataSource = Nothing
                                    ' The editor binds to the table's DefaultView. Any sort or
                                    ' filter set on that view later is reflected in the drop-down
                                    ' list.
                                    .DataSource = dtData.DefaultView
                                    ' ValueMember and DisplayMember name the same column, so the
                                    ' value written into the grid cell is exactly the text the
                                    ' user picks.
                                    .ValueMember = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6010331)
                                    .DisplayMember = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6010331)
                                    .AutoHeight = False
                                    ' AutoComplete completes typed text against the list entries,
                                    ' and ImmediatePopup opens the list as soon as typing starts,
                                    ' so the user can type part of an entry instead of scrolling.
                                    .AutoComplete = True
                                    .ImmediatePopup = True
                                    ' Pressing Tab closes an open drop-down, which lets keyboard
                                    ' users leave the cell without first dismissing the list.
                                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Tab)
                                    .TextEditStyle = 2
                                    .UseCtrlScroll = True
                                    .SearchMode = 1
                                    .ShowDropDown = 1
                                    ' An empty NullText makes a null cell appear blank instead of
                                    ' showing the editor's default placeholder.
                                    .NullText = ""
                                End With
                                ' Name is set to the same value as AccessibleName. This happens
                                ' after the With block, so both carry the key from 6010300.
                                repolensdlincap.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6010300)
                                ' The column is looked up with the key from 5984275, not with the
                                ' Case key from 6008692, so the key callers pass and the column
                                ' actually changed are separate values.
                                grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5984275)).ColumnEdit = repolensdlincap
                            End If
                        End If
                    End If
                ' Both grids get a date-masked editor on the column keyed by 1248325, and each
                ' grid uses its own repository item.
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246494)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        ' MaxLength limits the editor to ten characters, whatever the mask would
                        ' otherwise accept.
                        repoleNSDLnomdob.MaxLength = 10
                        ' The DateTimeAdvancingCaret mask moves the caret to the next date part
                        ' once the current part is complete, so the user can type digits without
                        ' entering separators.
                        repoleNSDLnomdob.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
                        ' With UseMaskAsDisplayFormat, a cell that is not being edited shows its
                        ' value in the same masked format used while editing.
                        repoleNSDLnomdob.UseMaskAsDisplayFormat = True
                        repoleNSDLnomdob.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2350645)
                        grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1248325)).ColumnEdit = repoleNSDLnomdob
                    ElseIf strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246215) Then
                        repoleNSDLguardob.MaxLength = 10
                        repoleNSDLguardob.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
                        repoleNSDLguardob.UseMaskAsDisplayFormat = True
                        repoleNSDLguardob.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6010354)
                        grvwnsdlguar.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1248325)).ColumnEdit = repoleNSDLguardob
                    End If
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2338314)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        ' Upper casing converts letters as they are typed, so the value is stored
                        ' in uppercase whatever the keyboard state. MaxLength caps it at 45
                        ' characters.
                        repolenomfname.CharacterCasing = CharacterCasing.Upper
                        repolenomfname.MaxLength = 45
                        ' Both grids' editors for this column get the same Tag value from 2246774,
                        ' while Name differs per grid. Name is the field that tells the two
                        ' instances apart.
                        repolenomfname.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246774)
                        repolenomfname.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246839)
                        grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(130960)).ColumnEdit = repolenomfname
                    ElseIf strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246215) Then
                        repolenomguarfname.CharacterCasing = CharacterCasing.Upper
                        repolenomguarfname.MaxLength = 45
                        repolenomguarfname.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246774)
                        repolenomguarfname.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246868)
                        grvwnsdlguar.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(130960)).ColumnEdit = repolenomguarfname
                    End If
                ' This is a three-state check box on the column keyed by 1550163. The same pattern
                ' repeats for 1502303 and for the branch on the minor column.
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246515)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        repolensdlnomchperadd.AutoHeight = False
                        ' NullStyle Grayed draws a null cell in the indeterminate state instead of
                        ' as unchecked.
                        repolensdlnomchperadd.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                        ' Checking the box writes the value from 38015, the same value the query
                        ' branches compare the shared flag against.
                        repolensdlnomchperadd.ValueChecked = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015)
                        ' ValueGrayed and ValueUnchecked both use the value from 38878. Clearing
                        ' the box and the indeterminate state therefore write identical data, and
                        ' only the checked state is distinct.
                        repolensdlnomchperadd.ValueGrayed = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)
                        repolensdlnomchperadd.ValueUnchecked = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)
                        repolensdlnomchperadd.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6010389)
                        grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1550163)).ColumnEdit = repolensdlnomchperadd
                    ElseIf strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246215) Then
                        repolensdlguarchperadd.AutoHeight = False
                        repolensdlguarchperadd.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                        repolensdlguarchperadd.ValueChecked = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015)
                        repolensdlguarchperadd.ValueGrayed = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)
                        repolensdlguarchperadd.ValueUnchecked = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)
                        repolensdlguarchperadd.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6010432)
                        grvwnsdlguar.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1550163)).ColumnEdit = repolensdlguarchperadd
                    End If
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246542)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        repolensdlnomchcorradd.AutoHeight = False
                        repolensdlnomchcorradd.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                        repolensdlnomchcorradd.ValueChecked = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015)
                        repolensdlnomchcorradd.ValueGrayed = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)
                        repolensdlnomchcorradd.ValueUnchecked = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)
                        repolensdlnomchcorradd.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6010477)
                        grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1502303)).ColumnEdit = repolensdlnomchcorradd
                    ElseIf strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246215) Then
                        repolensdlguarchcorradd.AutoHeight = False
                        repolensdlguarchcorradd.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                        repolensdlguarchcorradd.ValueChecked = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015)
                        repolensdlguarchcorradd.ValueGrayed = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)
                        repolensdlguarchcorradd.ValueUnchecked = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)
                        repolensdlguarchcorradd.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6010522)
                        grvwnsdlguar.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1502303)).ColumnEdit = repolensdlguarchcorradd
                    End If
                ' The delete column uses its own pair of values. Checked writes the value from
                ' 2193 and unchecked writes the value from 2134; only the grayed state shares
                ' 38878 with the other check-box columns.
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246571)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        repolenomdelete.AutoHeight = False
                        repolenomdelete.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                        repolenomdelete.ValueChecked = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193)
                        repolenomdelete.ValueGrayed = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)
                        repolenomdelete.ValueUnchecked = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)
                        repolenomdelete.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6001750)
                        grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1280714)).ColumnEdit = repolenomdelete
                    ElseIf strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246215) Then
                        repolenomguardelete.AutoHeight = False
                        repolenomguardelete.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                        repolenomguardelete.AutoHeight = False
                        repolenomguardelete.ValueChecked = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193)
                        repolenomguardelete.ValueGrayed = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)
                        repolenomguardelete.ValueUnchecked = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)
                        repolenomguardelete.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6001781)
                        grvwnsdlguar.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1280714)).ColumnEdit = repolenomguardelete
                    End If
                ' The three address-line branches for 1253637, 1253652 and 1253667 are identical
                ' apart from the column key and Name. Each allows 55 uppercase characters.
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1253637)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        repolenomadd1.CharacterCasing = CharacterCasing.Upper
                        repolenomadd1.MaxLength = 55
                        ' All six address-line editors carry the same Tag value from 1527682, so
                        ' code that reads only Tag cannot tell them apart; each has a distinct
                        ' Name.
                        repolenomadd1.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1527682)
                        repolenomadd1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2247161)
                        grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1444841)).ColumnEdit = repolenomadd1
                    ElseIf strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246215) Then
                        repolenomguaradd1.CharacterCasing = CharacterCasing.Upper
                        repolenomguaradd1.MaxLength = 55
                        repolenomguaradd1.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1527682)
                        repolenomguaradd1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2247188)
                        grvwnsdlguar.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1444841)).ColumnEdit = repolenomguaradd1
                    End If
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1253652)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        repolenomadd2.CharacterCasing = CharacterCasing.Upper
                        repolenomadd2.MaxLength = 55
                        repolenomadd2.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1527682)
                        repolenomadd2.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2247223)
                        grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1444904)).ColumnEdit = repolenomadd2
                    ElseIf strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246215) Then
                        repolenomguaradd2.CharacterCasing = CharacterCasing.Upper
                        repolenomguaradd2.MaxLength = 55
                        repolenomguaradd2.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1527682)
                        repolenomguaradd2.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2247250)
                        grvwnsdlguar.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1444904)).ColumnEdit = repolenomguaradd2
                    End If
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1253667)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        repolenomadd3.CharacterCasing = CharacterCasing.Upper
                        repolenomadd3.MaxLength = 55
                        repolenomadd3.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1527682)
                        repolenomadd3.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2247285)
                        grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1444967)).ColumnEdit = repolenomadd3
                    ElseIf strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246215) Then
                        repolenomguaradd3.CharacterCasing = CharacterCasing.Upper
                        repolenomguaradd3.MaxLength = 55
                        repolenomguaradd3.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1527682)
                        repolenomguaradd3.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2247312)
                        grvwnsdlguar.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1444967)).ColumnEdit = repolenomguaradd3
                    End If
                ' The column keyed by 5984247 gets a button edit with a regular-expression mask on
                ' both grids. The maximum is ten uppercase characters.
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246281)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        repolenompanbut.CharacterCasing = CharacterCasing.Upper
                        repolenompanbut.MaxLength = 10
                        repolenompanbut.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1446697)
                        ' A RegEx mask checks input against the edit mask pattern as the user
                        ' types and rejects characters that cannot lead to a match. MaxLength
                        ' still applies on top of it.
                        repolenompanbut.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
                        repolenompanbut.Mask.UseMaskAsDisplayFormat = True
                        repolenompanbut.Mask.EditMask = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1248916)
                        repolenompanbut.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2247347)
                        ' Buttons(0) assumes the editor already has at least one button. If it has
                        ' none, the indexer throws, the outer Catch drops the exception, and the
                        ' column never gets this editor. Only the grvwnsdlnom editor has its
                        ' button kind changed here.
                        repolenompanbut.Buttons(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Left
                        grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5984247)).ColumnEdit = repolenompanbut
                    ElseIf strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246215) Then
                        repolenomguarPan.CharacterCasing = CharacterCasing.Upper
                        repolenomguarPan.MaxLength = 10
                        repolenomguarPan.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1446697)
                        repolenomguarPan.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
                        repolenomguarPan.Mask.UseMaskAsDisplayFormat = True
                        repolenomguarPan.Mask.EditMask = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1248916)
                        repolenomguarPan.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2247378)
                        grvwnsdlguar.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5984247)).ColumnEdit = repolenomguarPan
                    End If
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1253807)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        ' Lower casing converts letters to lowercase as they are typed; MaxLength
                        ' allows up to 50 characters. The grvwnsdlguar branch applies the same
                        ' rules.
                        repolenomEmail.CharacterCasing = CharacterCasing.Lower
                        repolenomEmail.MaxLength = 50
                        repolenomEmail.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1533463)
                        repolenomEmail.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2247418)
                        grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2959325)).ColumnEdit = repolenomEmail
                    ElseIf strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246215) Then
                        repolenomguarEmail.CharacterCasing = CharacterCasing.Lower
                        repolenomguarEmail.MaxLength = 50
                        repolenomguarEmail.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1533463)
                        repolenomguarEmail.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2247447)
                        grvwnsdlguar.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2959325)).ColumnEdit = repolenomguarEmail
                    End If
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2343731)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        repolenomPhone.CharacterCasing = CharacterCasing.Upper
                        ' MaxLength allows up to 17 characters, and both grids' editors share the
                        ' Tag value from 1515394.
                        repolenomPhone.MaxLength = 17
                        repolenomPhone.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1515394)
                        repolenomPhone.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2247484)
                        grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1241948)).ColumnEdit = repolenomPhone
                    ElseIf strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246215) Then
                        repolenomguarPhone.CharacterCasing = CharacterCasing.Upper
                        repolenomguarPhone.MaxLength = 17
                        repolenomguarPhone.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1515394)
                        repolenomguarPhone.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2247513)
                        grvwnsdlguar.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1241948)).ColumnEdit = repolenomguarPhone
                    End If
                ' Only grid type 2246598 is handled here, so a call with the grvwnsdlguar grid
                ' type does nothing. The branches for 2246370, 6001466 and 6001507 behave the same
                ' way.
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1253843)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        repolenomUID.CharacterCasing = CharacterCasing.Upper
                        ' MaxLength allows up to 12 characters on this editor.
                        repolenomUID.MaxLength = 12
                        repolenomUID.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1530688)
                        repolenomUID.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2247627)
                        grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2959252)).ColumnEdit = repolenomUID
                    End If
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246370)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        repolenomPerShare.CharacterCasing = CharacterCasing.Upper
                        repolenomPerShare.MaxLength = 100
                        ' This editor reuses the Tag value from 1515394 that the phone editors
                        ' carry. MaxLength allows up to 100 characters.
                        repolenomPerShare.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1515394)
                        repolenomPerShare.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2247685)
                        grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1508772)).ColumnEdit = repolenomPerShare
                    End If
                ' Unlike the first lookup branch, this query runs before the grid type is checked.
                ' A grid-type value that matches neither inner test still runs the query, and its
                ' result is then disposed unused.
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246393)
                    strSql = ""
                    strSql = strSql & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6005558)
                    ' The same flag test as in the first lookup branch decides whether a random
                    ' number is appended and the text is encrypted and logged.
                    If A.c7f04194d4a9fa2e68032f4981205acf0.ce4dc038864d223403afc3866e268177f = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) Then
                        A.c7f04194d4a9fa2e68032f4981205acf0.c9e1d9eb1ef70a0b2b9ab74a7f540f22d = Rnd()
                        strSql = strSql & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38018) &
                             A.c7f04194d4a9fa2e68032f4981205acf0.c9e1d9eb1ef70a0b2b9ab74a7f540f22d
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Development,
                                                          A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38023) & strSql)
                        ' Here the second argument comes from 38056, not from 1253026 as in the
                        ' first lookup branch.
                        strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql,
                                                                                 A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38056))
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Development,
                                                          A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38089) &
                                                          strSql)
                    End If
                    ' The helper receives the final SQL text, plain or encrypted, plus the flag
                    ' value. Its result replaces the initial empty table.
                    dtData = A.c7f04194d4a9fa2e68032f4981205acf0.cb3efc40e45ffad5f666e90c52d97d08e(strSql, A.c7f04194d4a9fa2e68032f4981205acf0.ce4dc038864d223403afc3866e268177f)
                    If dtData IsNot Nothing Then
                        If dtData.Rows.Count > 0 Then
                            ' One result table feeds whichever grid's editor the grid type
                            ' selects. Setting up both grids means two calls, and each call runs
                            ' its own query.
                            If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                                With repolenomRelid
                                    ' AccessibleName takes the value from 2344125; this branch
                                    ' does not assign Name.
                                    .AccessibleName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2344125)
                                    .DataSource = Nothing
                                    .DataSource = dtData.DefaultView
                                    .ValueMember = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2351468)
                                    .DisplayMember = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2351468)
                                    .AutoHeight = False
                                    .AutoComplete = True
                                    .ImmediatePopup = True
                                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Tab)
                                    .TextEditStyle = 2
                                    .UseCtrlScroll = True
                                    .SearchMode = 1
                                    .ShowDropDown = 1
                                    .NullText = ""
                                End With
                                grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1444493)).ColumnEdit = repolenomRelid
                            ElseIf strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246215) Then
                                ' The grvwnsdlguar editor sets fewer properties than the one
                                ' above. UseCtrlScroll, SearchMode and ShowDropDown keep whatever
                                ' values they already had.
                                With repolenomguarRelid
                                    .AccessibleName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6002200)
                                    .DataSource = Nothing
                                    .DataSource = dtData.DefaultView
                                    .ValueMember = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2351468)
                                    .DisplayMember = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2351468)
                                    .AutoHeight = False
                                    .AutoComplete = True
                                    .ImmediatePopup = True
                                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Tab)
                                    .TextEditStyle = 2
                                    .NullText = ""
                                End With
                                grvwnsdlguar.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1444493)).ColumnEdit = repolenomguarRelid
                            End If
                        End If
                        ' The table is disposed after the binding step whenever it is not Nothing,
                        ' whether or not it had rows.
                        dtData.Dispose()
                    End If
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246268)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        repolenomPin.CharacterCasing = CharacterCasing.Upper
                        ' AccessibleName and Name both take the value from 2248394; MaxLength
                        ' allows up to six characters.
                        repolenomPin.AccessibleName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2248394)
                        repolenomPin.MaxLength = 6
                        repolenomPin.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2248419)
                        repolenomPin.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2248394)
                        grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1376813)).ColumnEdit = repolenomPin
                    ElseIf strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246215) Then
                        repolenomguarPin.CharacterCasing = CharacterCasing.Upper
                        repolenomguarPin.AccessibleName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2248528)
                        repolenomguarPin.MaxLength = 6
                        repolenomguarPin.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2248419)
                        repolenomguarPin.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2248528)
                        grvwnsdlguar.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1376813)).ColumnEdit = repolenomguarPin
                    End If
                ' MaxLength allows up to 25 uppercase characters, and both grids' editors share
                ' the Tag value from 2248629.
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1253720)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        repolenomCity.CharacterCasing = CharacterCasing.Upper
                        repolenomCity.MaxLength = 25
                        repolenomCity.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2248629)
                        repolenomCity.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2248696)
                        grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1376237)).ColumnEdit = repolenomCity
                    ElseIf strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246215) Then
                        repolenomguarCity.CharacterCasing = CharacterCasing.Upper
                        repolenomguarCity.MaxLength = 25
                        repolenomguarCity.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2248629)
                        repolenomguarCity.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2248723)
                        grvwnsdlguar.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1376237)).ColumnEdit = repolenomguarCity
                    End If
                ' There is no grid-type test here. Whatever strGridType is, including the value
                ' used for grvwnsdlguar, this branch configures repolensdlnomminor on grvwnsdlnom.
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246423) ' for minor
                    repolensdlnomminor.AutoHeight = False
                    repolensdlnomminor.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                    repolensdlnomminor.ValueChecked = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015)
                    repolensdlnomminor.ValueGrayed = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)
                    repolensdlnomminor.ValueUnchecked = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)
                    repolensdlnomminor.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6010569)
                    grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1371939)).ColumnEdit = repolensdlnomminor
                ' MaxLength allows up to 20 uppercase characters. The Tag value from 6003201 is
                ' shared with the editor in the next branch.
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6001466)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        repolenomdriving.CharacterCasing = CharacterCasing.Upper
                        repolenomdriving.MaxLength = 20
                        repolenomdriving.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6003201)
                        repolenomdriving.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6010608)
                        grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2859411)).ColumnEdit = repolenomdriving
                    End If
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6001507)
                    If strGridType = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2246598) Then
                        repolenompassport.CharacterCasing = CharacterCasing.Upper
                        repolenompassport.MaxLength = 20
                        ' The Tag repeats the value from 6003201 used by the previous branch, so
                        ' only Name tells the two editors apart.
                        repolenompassport.Tag = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6003201)
                        repolenompassport.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6010625)
                        grvwnsdlnom.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1576206)).ColumnEdit = repolenompassport
                    End If

            End Select
        Catch ex As Exception

        End Try

    End Sub
End Class
