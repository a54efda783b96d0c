' Sets up the in-cell editors of two grids: grvwcdslnominee, which holds nominee rows, and
' grvwcdslnmguardian, which holds guardian rows. A caller passes one column name and a type value.
' The routine picks the matching branch, sets casing, length limits, masks, Tag numbers or
' checkbox values on a repository item that already exists on the form, and assigns that item as
' the column's ColumnEdit. Lookup columns first fetch their choices from the database, encrypting
' the SQL when strEncryptFlag is "1", and bind a dropdown only when rows come back. The routine
' reads shared state (strEncryptFlag, strConnectionString, arrDBUser, strDPId) and overwrites
' strRandomValue, so that state must be set before any lookup column is configured.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.DataProcessing.InMemoryDataProcessor
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmNomineeDetails
    Inherits XtraForm

    ''' <summary>
    ''' Wires exactly one column per call: the Select picks the column and the inner If picks the
    ''' grid. A column name that matches no Case, or a strType that equals neither Nominee nor
    ''' Guardian, changes nothing. A caller that wants a fully configured grid therefore has to call
    ''' this once per column, for each grid type. The repository items are used without being
    ''' created here, so every one of them must already exist before the matching branch runs.
    ''' </summary>
    Private Sub UpdateColumnEdit(ByVal strFieldName As String, ByVal strType As String)
        ' Passed to clsOraDAL.GetDatatable in the inline lookup branches, which may fill it with
        ' error text. Because it is a local, it starts empty on every call.
        Dim strErrString As String = String.Empty

        Dim strQuery As String = String.Empty
        ' Starts as an empty table. Lookup branches replace it with the query result, which may be
        ' Nothing, so each of them checks IsNot Nothing before it reads Rows.
        Dim objDatatable As New DataTable
        ' Each Case compares the incoming name with a grid row control's Name, and the first match
        ' wins. Option Compare Text at the top of the file makes these comparisons
        ' case-insensitive, so a name that differs from a row's Name only in letter case still
        ' selects that row's branch.
        Select Case strFieldName

            ' First-name column: both grids get an upper-casing text editor capped at 100
            ' characters.
            Case rowlenomfname.Name

                ' strType is a String compared with an enum member, so VB converts the string to a
                ' number before comparing. "1" matches a member whose value is 1, while an empty
                ' or non-numeric string raises an InvalidCastException instead of falling through
                ' to the next test.
                If strType = enmCDSLNominee.Nominee Then
                    repolenomfname.CharacterCasing = CharacterCasing.Upper
                    repolenomfname.MaxLength = 100
                    ' The Tag number is the same for the nominee and guardian editors of a column;
                    ' all three name parts use 2.
                    repolenomfname.Tag = 2
                    repolenomfname.Name = "repolenomfname"
                    ' The editor is attached by looking the column up with the row control's Name,
                    ' so the grid column's key must equal that Name.
                    grvwcdslnominee.Columns.Item(rowlenomfname.Name).ColumnEdit = repolenomfname
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguarfname.CharacterCasing = CharacterCasing.Upper
                    repolenomguarfname.MaxLength = 100
                    repolenomguarfname.Tag = 2
                    repolenomguarfname.Name = "repolenomguarfname"
                    ' The guardian grid is also indexed with the nominee row's Name, here and in
                    ' every branch below. Both grids must therefore carry columns with the same
                    ' names.
                    grvwcdslnmguardian.Columns.Item(rowlenomfname.Name).ColumnEdit = repolenomguarfname
                End If

            ' Middle-name column: the same shape as the first name, but capped at 30 characters
            ' instead of 100.
            Case rowelenommname.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenommname.CharacterCasing = CharacterCasing.Upper
                    repolenommname.MaxLength = 30
                    repolenommname.Tag = 2
                    repolenommname.Name = "repolenommname"
                    grvwcdslnominee.Columns.Item(rowelenommname.Name).ColumnEdit = repolenommname
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguarmname.CharacterCasing = CharacterCasing.Upper
                    repolenomguarmname.MaxLength = 30
                    repolenomguarmname.Tag = 2
                    repolenomguarmname.Name = "repolenomguarmname"
                    grvwcdslnmguardian.Columns.Item(rowelenommname.Name).ColumnEdit = repolenomguarmname
                End If

            ' Last-name column: 30 characters, upper-cased, with the same Tag as the other two
            ' name parts.
            Case rowlenomlname.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomlname.CharacterCasing = CharacterCasing.Upper
                    repolenomlname.MaxLength = 30
                    repolenomlname.Tag = 2
                    repolenomlname.Name = "repolenomlname"
                    grvwcdslnominee.Columns.Item(rowlenomlname.Name).ColumnEdit = repolenomlname
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguarlname.CharacterCasing = CharacterCasing.Upper
                    repolenomguarlname.MaxLength = 30
                    repolenomguarlname.Tag = 2
                    repolenomguarlname.Name = "repolenomguarlname"
                    grvwcdslnmguardian.Columns.Item(rowlenomlname.Name).ColumnEdit = repolenomguarlname
                End If

            ' Checkbox column: ticking stores True, while both the unticked and the indeterminate
            ' state store DBNull.Value. The cell therefore holds either True or a database null,
            ' and never False. AutoHeight is turned off so the checkbox fits the grid row height.
            Case rowlenomchperadd.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomchperadd.AutoHeight = False
                    repolenomchperadd.NullStyle = StyleIndeterminate.Grayed
                    repolenomchperadd.ValueChecked = True
                    repolenomchperadd.ValueGrayed = DBNull.Value
                    repolenomchperadd.ValueUnchecked = DBNull.Value
                    repolenomchperadd.Name = "repolenomchperadd"
                    grvwcdslnominee.Columns.Item(rowlenomchperadd.Name).ColumnEdit = repolenomchperadd
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguarchperadd.AutoHeight = False
                    repolenomguarchperadd.NullStyle = StyleIndeterminate.Grayed
                    repolenomguarchperadd.ValueChecked = True
                    repolenomguarchperadd.ValueGrayed = DBNull.Value
                    repolenomguarchperadd.ValueUnchecked = DBNull.Value
                    repolenomguarchperadd.Name = "repolenomguarchperadd"
                    grvwcdslnmguardian.Columns.Item(rowlenomchperadd.Name).ColumnEdit = repolenomguarchperadd
                End If

            ' Same checkbox mapping as the previous column: True when ticked and DBNull.Value
            ' otherwise, for both grids.
            Case rowlenomchcorradd.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomchcorradd.AutoHeight = False
                    repolenomchcorradd.NullStyle = StyleIndeterminate.Grayed
                    repolenomchcorradd.ValueChecked = True
                    repolenomchcorradd.ValueGrayed = DBNull.Value
                    repolenomchcorradd.ValueUnchecked = DBNull.Value
                    repolenomchcorradd.Name = "repolenomchcorradd"
                    grvwcdslnominee.Columns.Item(rowlenomchcorradd.Name).ColumnEdit = repolenomchcorradd
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguarchcorradd.AutoHeight = False
                    repolenomguarchcorradd.NullStyle = StyleIndeterminate.Grayed
                    repolenomguarchcorradd.ValueChecked = True
                    repolenomguarchcorradd.ValueGrayed = DBNull.Value
                    repolenomguarchcorradd.ValueUnchecked = DBNull.Value
                    repolenomguarchcorradd.Name = "repolenomguarchcorradd"
                    grvwcdslnmguardian.Columns.Item(rowlenomchcorradd.Name).ColumnEdit = repolenomguarchcorradd
                End If

            ' This checkbox stores text instead of a Boolean: "Y" when ticked and "N" when
            ' unticked. Only the grayed state maps to DBNull.Value, so a row carries "Y", "N" or
            ' null in this column.
            Case rowlenomdelete.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomdelete.AutoHeight = False
                    repolenomdelete.NullStyle = StyleIndeterminate.Grayed
                    repolenomdelete.ValueChecked = "Y"
                    repolenomdelete.ValueGrayed = DBNull.Value
                    repolenomdelete.ValueUnchecked = "N"
                    repolenomdelete.Name = "repolenomdelete"
                    grvwcdslnominee.Columns.Item(rowlenomdelete.Name).ColumnEdit = repolenomdelete
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguardelete.AutoHeight = False
                    repolenomguardelete.NullStyle = StyleIndeterminate.Grayed
                    repolenomguardelete.AutoHeight = False
                    repolenomguardelete.ValueChecked = "Y"
                    repolenomguardelete.ValueGrayed = DBNull.Value
                    repolenomguardelete.ValueUnchecked = "N"
                    repolenomguardelete.Name = "repolenomguardelete"
                    grvwcdslnmguardian.Columns.Item(rowlenomdelete.Name).ColumnEdit = repolenomguardelete
                End If

            ' The three address-line columns follow one pattern: upper case, 55 characters each,
            ' and the same Tag of 115000 on both grids.
            Case rowlenomadd1.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomadd1.CharacterCasing = CharacterCasing.Upper
                    repolenomadd1.MaxLength = 55
                    repolenomadd1.Tag = 115000
                    repolenomadd1.Name = "repolenomadd1"
                    grvwcdslnominee.Columns.Item(rowlenomadd1.Name).ColumnEdit = repolenomadd1
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguaradd1.CharacterCasing = CharacterCasing.Upper
                    repolenomguaradd1.MaxLength = 55
                    repolenomguaradd1.Tag = 115000
                    repolenomguaradd1.Name = "repolenomguaradd1"
                    grvwcdslnmguardian.Columns.Item(rowlenomadd1.Name).ColumnEdit = repolenomguaradd1
                End If

            Case rowlenomadd2.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomadd2.CharacterCasing = CharacterCasing.Upper
                    repolenomadd2.MaxLength = 55
                    repolenomadd2.Tag = 115000
                    repolenomadd2.Name = "repolenomadd2"
                    grvwcdslnominee.Columns.Item(rowlenomadd2.Name).ColumnEdit = repolenomadd2
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguaradd2.CharacterCasing = CharacterCasing.Upper
                    repolenomguaradd2.MaxLength = 55
                    repolenomguaradd2.Tag = 115000
                    repolenomguaradd2.Name = "repolenomguaradd2"
                    grvwcdslnmguardian.Columns.Item(rowlenomadd2.Name).ColumnEdit = repolenomguaradd2
                End If

            Case rowlenomadd3.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomadd3.CharacterCasing = CharacterCasing.Upper
                    repolenomadd3.MaxLength = 55
                    repolenomadd3.Tag = 115000
                    repolenomadd3.Name = "repolenomadd3"
                    grvwcdslnominee.Columns.Item(rowlenomadd3.Name).ColumnEdit = repolenomadd3
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguaradd3.CharacterCasing = CharacterCasing.Upper
                    repolenomguaradd3.MaxLength = 55
                    repolenomguaradd3.Tag = 115000
                    repolenomguaradd3.Name = "repolenomguaradd3"
                    grvwcdslnmguardian.Columns.Item(rowlenomadd3.Name).ColumnEdit = repolenomguaradd3
                End If

            ' Masked ID column: the text is upper-cased and limited by a regular-expression mask.
            ' The editor's first button is restyled to the Left predefined kind. Buttons.Item(0)
            ' is indexed directly, so the item must already have at least one button.
            Case rowlenompanbut.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenompanbut.CharacterCasing = CharacterCasing.Upper
                    repolenompanbut.MaxLength = 10
                    repolenompanbut.Tag = 77001
                    repolenompanbut.Mask.MaskType = MaskType.RegEx
                    repolenompanbut.Buttons.Item(0).Kind = ButtonPredefines.Left
                    ' With UseMaskAsDisplayFormat, the mask also formats the value while the cell
                    ' is not being edited.
                    repolenompanbut.Mask.UseMaskAsDisplayFormat = True
                    ' The pattern allows five letters, four digits and one letter, ten characters
                    ' in total, for example ABCDE1234F. That total is why MaxLength above is 10.
                    repolenompanbut.Mask.EditMask = "[A-Z]{5,5}[0-9]{4}[A-Z]"
                    repolenompanbut.Name = "repolenompanbut"
                    grvwcdslnominee.Columns.Item(rowlenompanbut.Name).ColumnEdit = repolenompanbut
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguarPan.CharacterCasing = CharacterCasing.Upper
                    repolenomguarPan.MaxLength = 10
                    repolenomguarPan.Tag = 77001
                    repolenomguarPan.Mask.MaskType = MaskType.RegEx
                    repolenomguarPan.Buttons.Item(0).Kind = ButtonPredefines.Left
                    repolenomguarPan.Mask.UseMaskAsDisplayFormat = True
                    repolenomguarPan.Mask.EditMask = "[A-Z]{5,5}[0-9]{4}[A-Z]"
                    repolenomguarPan.Name = "repolenomguarPan"
                    grvwcdslnmguardian.Columns.Item(rowlenompanbut.Name).ColumnEdit = repolenomguarPan
                End If

            ' Email is the only text column forced to lower case; it is capped at 50 characters.
            Case rowlenomEmail.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomEmail.CharacterCasing = CharacterCasing.Lower
                    repolenomEmail.MaxLength = 50
                    repolenomEmail.Tag = 100023
                    repolenomEmail.Name = "repolenomEmail"
                    grvwcdslnominee.Columns.Item(rowlenomEmail.Name).ColumnEdit = repolenomEmail
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguarEmail.CharacterCasing = CharacterCasing.Lower
                    repolenomguarEmail.MaxLength = 50
                    repolenomguarEmail.Tag = 100023
                    repolenomguarEmail.Name = "repolenomguarEmail"
                    grvwcdslnmguardian.Columns.Item(rowlenomEmail.Name).ColumnEdit = repolenomguarEmail
                End If

            ' Phone column: only a 17-character limit and a Tag are set, with no casing rule.
            Case rowlenomPhone.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomPhone.MaxLength = 17
                    repolenomPhone.Tag = 67002
                    repolenomPhone.Name = "repolenomPhone"
                    grvwcdslnominee.Columns.Item(rowlenomPhone.Name).ColumnEdit = repolenomPhone
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguarPhone.MaxLength = 17
                    repolenomguarPhone.Tag = 67002
                    repolenomguarPhone.Name = "repolenomguarPhone"
                    grvwcdslnmguardian.Columns.Item(rowlenomPhone.Name).ColumnEdit = repolenomguarPhone
                End If

            ' UID column: 12 characters, upper-cased, Tag 67001. Only the guardian editor also
            ' switches its mask type to RegEx with mask-as-display formatting; the nominee editor
            ' gets neither setting here.
            Case rowlenomUID.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomUID.CharacterCasing = CharacterCasing.Upper
                    repolenomUID.MaxLength = 12
                    repolenomUID.Tag = 67001
                    repolenomUID.Name = "repolenomUID"
                    grvwcdslnominee.Columns.Item(rowlenomUID.Name).ColumnEdit = repolenomUID
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguarUID.CharacterCasing = CharacterCasing.Upper
                    repolenomguarUID.MaxLength = 12
                    repolenomguarUID.Mask.MaskType = MaskType.RegEx
                    repolenomguarUID.Mask.UseMaskAsDisplayFormat = True
                    repolenomguarUID.Tag = 67001
                    repolenomguarUID.Name = "repolenomguarUID"
                    grvwcdslnmguardian.Columns.Item(rowlenomUID.Name).ColumnEdit = repolenomguarUID
                End If

            ' Share column: a 100-character upper-cased text editor that carries the same Tag as
            ' phone and fax (67002).
            Case rowlenomPerShare.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomPerShare.CharacterCasing = CharacterCasing.Upper
                    repolenomPerShare.MaxLength = 100
                    repolenomPerShare.Tag = 67002
                    repolenomPerShare.Name = "repolenomPerShare"
                    grvwcdslnominee.Columns.Item(rowlenomPerShare.Name).ColumnEdit = repolenomPerShare
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguarPerShare.CharacterCasing = CharacterCasing.Upper
                    repolenomguarPerShare.MaxLength = 100
                    repolenomguarPerShare.Tag = 67002
                    repolenomguarPerShare.Name = "repolenomguarPerShare"
                    grvwcdslnmguardian.Columns.Item(rowlenomPerShare.Name).ColumnEdit = repolenomguarPerShare
                End If

            ' Reason lookup: reads the active reasons whose cdslcode is 'NM' from
            ' cms_cdsl_masterreasonlist, sorted by name, and binds them to a dropdown.
            Case rowlenomReason.Name

                ' Clears the accumulator before the query is built up by concatenation.
                strQuery = ""
                strQuery = strQuery & "SELECT mrl.reasonid ,mrl.reasonname FROM cms_cdsl_masterreasonlist mrl"
                strQuery = strQuery & " where mrl.isactive='Y' and mrl.cdslcode='NM' order by mrl.reasonname"
                ' Encryption runs only when the flag is exactly the string "1". Any other value,
                ' including "0" or empty, sends the plain SQL, and the same flag is then handed to
                ' the data layer.
                If strEncryptFlag = "1" Then
                    ' Rnd returns a Single in [0, 1), so the query gets a suffix such as
                    ' "~0.7055475" that differs from call to call. The query together with this
                    ' suffix is what gets encrypted.
                    strRandomValue = CStr(Rnd())
                    strQuery = strQuery & "~" & strRandomValue
                    ' The plain query is logged before encryption and the encrypted text after it,
                    ' both at Debug level.
                    Logger.WriteLog(LogCategory.Debug, "Query : " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "Encrypted Query : " & strQuery)
                End If
                ' The connection string is passed in two argument positions, and the first entry
                ' of arrDBUser is passed as the user. The possibly encrypted text goes in together
                ' with the flag that says whether it was encrypted.
                objDatatable = clsOraDAL.GetDatatable(strQuery, strConnectionString, strConnectionString, arrDBUser(0), strErrString, strEncryptFlag)
                ' A Nothing or empty result leaves the column's current editor in place, so the
                ' dropdown is rebuilt only when at least one row comes back.
                If objDatatable IsNot Nothing Then
                    If objDatatable.Rows.Count > 0 Then

                        If strType = enmCDSLNominee.Nominee Then
                            repolenomReason.CharacterCasing = CharacterCasing.Upper
                            With repolenomReason
                                .AccessibleName = "Reason"
                                ' Clearing DataSource first detaches any view bound by an earlier
                                ' call before the new DefaultView is attached.
                                .DataSource = Nothing
                                .DataSource = objDatatable.DefaultView
                                ' Display and value are both REASONNAME, so the cell stores the
                                ' reason's name; reasonid, although selected, is not bound.
                                .DisplayMember = "REASONNAME"
                                .ValueMember = "REASONNAME"
                                .ShowDropDown = ShowDropDown.SingleClick
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                ' Tab closes the popup, so moving to the next cell with Tab also
                                ' confirms the choice.
                                .CloseUpKey = New KeyShortcut(Keys.Tab)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                ' An empty NullText makes a row with no value show a blank cell.
                                .NullText = ""
                            End With

                            ' Unlike the other branches, this column is looked up by the literal
                            ' key "REASONNAME" rather than by rowlenomReason.Name, so the grid
                            ' must use that key.
                            grvwcdslnominee.Columns.Item("REASONNAME").ColumnEdit = repolenomReason
                        ElseIf strType = enmCDSLNominee.Guardian Then
                            repolenomguarReason.CharacterCasing = CharacterCasing.Upper
                            With repolenomguarReason
                                .AccessibleName = "Reason"
                                .DataSource = Nothing
                                .DataSource = objDatatable.DefaultView
                                .DisplayMember = "REASONNAME"
                                .ValueMember = "REASONNAME"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Tab)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            ' The guardian reason editor gets the same binding but no ShowDropDown
                            ' setting, so it keeps whatever value that property already holds.
                            grvwcdslnmguardian.Columns.Item("REASONNAME").ColumnEdit = repolenomguarReason
                        End If
                    End If
                End If

            ' Relation lookup: the SQL comes from objCDSLQuery.getCDSLNomineerelation with strDPId
            ' and 1, and is run through GetQueryDatatable. No encryption is done in this branch;
            ' the flag is handed to both helpers instead.
            Case rowlenomRelid.Name

                strQuery = ""
                strQuery = strQuery & objCDSLQuery.getCDSLNomineerelation(strDPId, 1, strEncryptFlag)

                objDatatable = GetQueryDatatable(strQuery, strEncryptFlag)
                If objDatatable IsNot Nothing Then
                    If objDatatable.Rows.Count > 0 Then
                        If strType = enmCDSLNominee.Nominee Then
                            With repolenomRelid
                                .AccessibleName = "Relation"
                                .DataSource = Nothing
                                .DataSource = objDatatable.DefaultView
                                ' This view is also read through a REASONNAME column, for both
                                ' value and display, so the relation query has to return a column
                                ' of that name.
                                .ValueMember = "REASONNAME"
                                .DisplayMember = "REASONNAME"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Tab)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                ' Only the nominee relation editor sets UseCtrlScroll, the
                                ' AutoComplete search mode and single-click dropdown; the guardian
                                ' editor below sets none of these.
                                .UseCtrlScroll = True
                                .SearchMode = GridLookUpSearchMode.AutoComplete
                                .ShowDropDown = ShowDropDown.SingleClick
                                .NullText = ""
                            End With

                            grvwcdslnominee.Columns(rowlenomRelid.Name).ColumnEdit = repolenomRelid
                        ElseIf strType = enmCDSLNominee.Guardian Then
                            With repolenomguarRelid
                                .AccessibleName = "Guardian Relation"
                                .DataSource = Nothing
                                .DataSource = objDatatable.DefaultView
                                .ValueMember = "REASONNAME"
                                .DisplayMember = "REASONNAME"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Tab)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            grvwcdslnmguardian.Columns(rowlenomRelid.Name).ColumnEdit = repolenomguarRelid
                        End If
                    End If
                    ' The table is disposed once binding is done, whenever the query returned one,
                    ' whether or not it had rows.
                    objDatatable.Dispose()
                End If

            ' ISD column: upper-cased, 10 characters, Tag 67001, the same Tag as the UID column.
            Case rowlenomISD.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomISD.CharacterCasing = CharacterCasing.Upper
                    repolenomISD.MaxLength = 10
                    repolenomISD.Tag = 67001
                    repolenomISD.Name = "repolenomISD"
                    grvwcdslnominee.Columns.Item(rowlenomISD.Name).ColumnEdit = repolenomISD
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguarISD.CharacterCasing = CharacterCasing.Upper
                    repolenomguarISD.MaxLength = 10
                    repolenomguarISD.Tag = 67001
                    repolenomguarISD.Name = "repolenomguarISD"
                    grvwcdslnmguardian.Columns.Item(rowlenomISD.Name).ColumnEdit = repolenomguarISD
                End If

            ' Verification checkbox: the same True/DBNull mapping as the address checkboxes, on
            ' both grids.
            Case rowlenomuidverification.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomuidverification.AutoHeight = False
                    repolenomuidverification.NullStyle = StyleIndeterminate.Grayed
                    repolenomuidverification.ValueChecked = True
                    repolenomuidverification.ValueGrayed = DBNull.Value
                    repolenomuidverification.ValueUnchecked = DBNull.Value
                    repolenomuidverification.Name = "repolenomuidverification"
                    grvwcdslnominee.Columns.Item(rowlenomuidverification.Name).ColumnEdit = repolenomuidverification
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguaruidverification.AutoHeight = False
                    repolenomguaruidverification.NullStyle = StyleIndeterminate.Grayed
                    repolenomguaruidverification.ValueChecked = True
                    repolenomguaruidverification.ValueGrayed = DBNull.Value
                    repolenomguaruidverification.ValueUnchecked = DBNull.Value
                    repolenomguaruidverification.Name = "repolenomguaruidverification"
                    grvwcdslnmguardian.Columns.Item(rowlenomuidverification.Name).ColumnEdit = repolenomguaruidverification
                End If

            ' Fax column: 15 characters, upper-cased, Tag 67002.
            Case rowlenomFax.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomFax.CharacterCasing = CharacterCasing.Upper
                    repolenomFax.MaxLength = 15
                    repolenomFax.Tag = 67002
                    repolenomFax.Name = "repolenomFax"
                    grvwcdslnominee.Columns.Item(rowlenomFax.Name).ColumnEdit = repolenomFax
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguarFax.CharacterCasing = CharacterCasing.Upper
                    repolenomguarFax.MaxLength = 15
                    repolenomguarFax.Tag = 67002
                    repolenomguarFax.Name = "repolenomguarFax"
                    grvwcdslnmguardian.Columns.Item(rowlenomFax.Name).ColumnEdit = repolenomguarFax
                End If

            ' Date column set only on the nominee grid; a Guardian strType does nothing here. Ten
            ' characters fit a date written like 01/02/2000, and the DateTimeAdvancingCaret mask
            ' moves the caret to the next date part as each part is filled.
            Case rowlenomdob.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomdob.MaxLength = 10
                    repolenomdob.Mask.MaskType = MaskType.DateTimeAdvancingCaret
                    repolenomdob.UseMaskAsDisplayFormat = True
                    repolenomdob.Name = "repolenomdob"
                    grvwcdslnominee.Columns.Item(rowlenomdob.Name).ColumnEdit = repolenomdob
                End If

            ' Second date column: the same settings as the previous one, and again nominee-only.
            Case rowlenomsetup.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomsetup.MaxLength = 10
                    repolenomsetup.Mask.MaskType = MaskType.DateTimeAdvancingCaret
                    repolenomsetup.UseMaskAsDisplayFormat = True
                    repolenomsetup.Name = "repolenomsetup"
                    grvwcdslnominee.Columns.Item(rowlenomsetup.Name).ColumnEdit = repolenomsetup
                End If

            ' Country lookup: joins cms_cdsl_lovtranslation rows with Cvllovcode 'COUNTRY' and
            ' Activeflag 'Y' to cms_country_master on the country code. strQuery is still empty on
            ' this path, so the appends build the query from scratch.
            Case rowlenomcountry.Name

                strQuery = strQuery & "select B.countrycode,B.countryname from cms_cdsl_lovtranslation A  inner join cms_country_master B on B.countrycode = A.cvlvaluedesc"
                strQuery = strQuery & " where                                                   A.Cvllovcode='COUNTRY' and A.Activeflag='Y'"
                If strEncryptFlag = "1" Then
                    strRandomValue = CStr(Rnd())
                    strQuery = strQuery & "~" & strRandomValue
                    Logger.WriteLog(LogCategory.Debug, "Query : " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "Encrypted Query : " & strQuery)
                End If

                objDatatable = clsOraDAL.GetDatatable(strQuery, strConnectionString, strConnectionString, arrDBUser(0), strErrString, strEncryptFlag)
                If objDatatable IsNot Nothing Then
                    If objDatatable.Rows.Count > 0 Then
                        If strType = enmCDSLNominee.Nominee Then

                            With repolenomcountry
                                .AccessibleName = "Country"
                                .DataSource = Nothing
                                .DataSource = objDatatable.DefaultView
                                ' Both members are COUNTRYNAME, so the cell holds the country
                                ' name; the country code, although selected, is not bound.
                                .DisplayMember = "COUNTRYNAME"
                                .ValueMember = "COUNTRYNAME"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Tab)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            ' As with every lookup here, this assignment is skipped when the query
                            ' returns Nothing or no rows, leaving the column's earlier editor in
                            ' place.
                            grvwcdslnominee.Columns.Item(rowlenomcountry.Name).ColumnEdit = repolenomcountry
                        ElseIf strType = enmCDSLNominee.Guardian Then
                            With repolenomguarcountry
                                .AccessibleName = "Country"
                                .DataSource = Nothing
                                .DataSource = objDatatable.DefaultView
                                .DisplayMember = "COUNTRYNAME"
                                .ValueMember = "COUNTRYNAME"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Tab)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            grvwcdslnmguardian.Columns.Item(rowlenomcountry.Name).ColumnEdit = repolenomguarcountry
                        End If
                    End If
                    objDatatable.Dispose()
                End If

            ' Pin column: 6 characters, upper-cased, Tag 67010; AccessibleName is set to the same
            ' text as Name.
            Case rowlenomPin.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomPin.CharacterCasing = CharacterCasing.Upper
                    repolenomPin.AccessibleName = "repolenomPin"
                    repolenomPin.MaxLength = 6
                    repolenomPin.Tag = 67010
                    repolenomPin.Name = "repolenomPin"
                    grvwcdslnominee.Columns.Item(rowlenomPin.Name).ColumnEdit = repolenomPin
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguarPin.CharacterCasing = CharacterCasing.Upper
                    repolenomguarPin.AccessibleName = "repolenomguarPin"
                    repolenomguarPin.MaxLength = 6
                    repolenomguarPin.Tag = 67010
                    repolenomguarPin.Name = "repolenomguarPin"
                    grvwcdslnmguardian.Columns.Item(rowlenomPin.Name).ColumnEdit = repolenomguarPin
                End If

            ' State text column: 10 characters and upper-cased. Unlike its neighbours, it gets no
            ' Tag.
            Case rowlenomState.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomState.CharacterCasing = CharacterCasing.Upper
                    repolenomState.MaxLength = 10
                    repolenomState.Name = "repolenomState"
                    grvwcdslnominee.Columns.Item(rowlenomState.Name).ColumnEdit = repolenomState
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguarState.CharacterCasing = CharacterCasing.Upper
                    repolenomguarState.MaxLength = 10
                    repolenomguarState.Name = "repolenomguarState"
                    grvwcdslnmguardian.Columns.Item(rowlenomState.Name).ColumnEdit = repolenomguarState
                End If

            ' City column: 25 characters, upper-cased, Tag 67008, on both grids.
            Case rowlenomCity.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomCity.CharacterCasing = CharacterCasing.Upper
                    repolenomCity.MaxLength = 25
                    repolenomCity.Tag = 67008
                    repolenomCity.Name = "repolenomCity"
                    grvwcdslnominee.Columns.Item(rowlenomCity.Name).ColumnEdit = repolenomCity
                ElseIf strType = enmCDSLNominee.Guardian Then
                    repolenomguarCity.CharacterCasing = CharacterCasing.Upper
                    repolenomguarCity.MaxLength = 25
                    repolenomguarCity.Tag = 67008
                    repolenomguarCity.Name = "repolenomguarCity"
                    grvwcdslnmguardian.Columns.Item(rowlenomCity.Name).ColumnEdit = repolenomguarCity
                End If

            ' rowlenomstatus lookup: lists state codes and descriptions by an implicit join of
            ' CMS_CDSL_LOVTRANSLATION rows with Cvllovcode 'STATE' to CMS_CDSL_STATE_MASTER on the
            ' state code. This query has no Activeflag filter and no ORDER BY.
            Case rowlenomstatus.Name

                ' Assigns rather than appends, so the query starts fresh whatever strQuery held
                ' before.
                strQuery = "select B.cvlstatecode, B.cvlstatedesc "
                strQuery = strQuery & "from CMS_CDSL_LOVTRANSLATION a, CMS_CDSL_STATE_MASTER B"
                strQuery = strQuery & " where                                                  "
                strQuery = strQuery & " A.CVLVALUEDESC = B.CVLSTATECODE and A.Cvllovcode='STATE'"
                If strEncryptFlag = "1" Then
                    strRandomValue = CStr(Rnd())
                    strQuery = strQuery & "~" & strRandomValue
                    Logger.WriteLog(LogCategory.Debug, "Query : " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "Encrypted Query : " & strQuery)
                End If

                objDatatable = clsOraDAL.GetDatatable(strQuery, strConnectionString, strConnectionString, arrDBUser(0), strErrString, strEncryptFlag)
                If objDatatable IsNot Nothing Then
                    If objDatatable.Rows.Count > 0 Then
                        If strType = enmCDSLNominee.Nominee Then

                            With repolenomstatus
                                .DataSource = Nothing
                                .DataSource = objDatatable.DefaultView
                                ' Display and value differ here: the list shows CVLSTATEDESC while
                                ' the cell stores CVLSTATECODE. Picking a description therefore
                                ' saves its code, unlike the name-valued lookups above.
                                .DisplayMember = "CVLSTATEDESC"
                                .ValueMember = "CVLSTATECODE"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Tab)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            grvwcdslnominee.Columns.Item(rowlenomstatus.Name).ColumnEdit = repolenomstatus
                        ElseIf strType = enmCDSLNominee.Guardian Then
                            With repolenomguarstatus
                                .DataSource = Nothing
                                .DataSource = objDatatable.DefaultView
                                .DisplayMember = "CVLSTATEDESC"
                                .ValueMember = "CVLSTATECODE"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Tab)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            grvwcdslnmguardian.Columns.Item(rowlenomstatus.Name).ColumnEdit = repolenomguarstatus
                        End If
                    End If
                    objDatatable.Dispose()
                End If

            ' Nominee-only checkbox with the True/DBNull mapping; a Guardian strType leaves the
            ' column untouched.
            Case rowlenominor.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomminor.AutoHeight = False
                    repolenomminor.NullStyle = StyleIndeterminate.Grayed
                    repolenomminor.ValueChecked = True
                    repolenomminor.ValueGrayed = DBNull.Value
                    repolenomminor.ValueUnchecked = DBNull.Value
                    repolenomminor.Name = "repolenomminor"
                    grvwcdslnominee.Columns.Item(rowlenominor.Name).ColumnEdit = repolenomminor
                End If

            ' The choice list comes from no table: the four literals '0', 'INDIAN', 'FII' and
            ' 'NRI' are unioned from dual. When the query succeeds, the dropdown offers those four
            ' entries.
            Case rowlenomresidual.Name

                strQuery = strQuery & "select value, value from ( Select '0' value from dual  union all select 'INDIAN' value from dual union all select 'FII' value from dual union all select 'NRI' value from dual)"
                If strEncryptFlag = "1" Then
                    strRandomValue = CStr(Rnd())
                    strQuery = strQuery & "~" & strRandomValue
                    Logger.WriteLog(LogCategory.Debug, "Query : " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "Encrypted Query : " & strQuery)
                End If

                objDatatable = clsOraDAL.GetDatatable(strQuery, strConnectionString, strConnectionString, arrDBUser(0), strErrString, strEncryptFlag)
                If objDatatable IsNot Nothing Then
                    If objDatatable.Rows.Count > 0 Then
                        If strType = enmCDSLNominee.Nominee Then

                            With repolenomresidual
                                .DataSource = Nothing
                                .DataSource = objDatatable.DefaultView
                                ' Both members use the column named value, so the cell stores the
                                ' literal itself, for example "NRI".
                                .DisplayMember = "value"
                                .ValueMember = "value"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Tab)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            grvwcdslnominee.Columns.Item(rowlenomresidual.Name).ColumnEdit = repolenomresidual
                        ElseIf strType = enmCDSLNominee.Guardian Then
                            With repolenomguarresidual
                                .DataSource = Nothing
                                .DataSource = objDatatable.DefaultView
                                .DisplayMember = "value"
                                .ValueMember = "value"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Tab)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            grvwcdslnmguardian.Columns.Item(rowlenomresidual.Name).ColumnEdit = repolenomguarresidual
                        End If
                    End If
                    objDatatable.Dispose()
                End If

            ' Nominee-only text column: 20 characters, upper-cased, Tag 70007. The next column
            ' uses the same settings.
            Case rowlenomdriving.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenomdriving.CharacterCasing = CharacterCasing.Upper
                    repolenomdriving.MaxLength = 20
                    repolenomdriving.Tag = 70007
                    repolenomdriving.Name = "repolenomdriving"
                    grvwcdslnominee.Columns.Item(rowlenomdriving.Name).ColumnEdit = repolenomdriving
                End If

            Case rowlenompassport.Name

                If strType = enmCDSLNominee.Nominee Then
                    repolenompassport.CharacterCasing = CharacterCasing.Upper
                    repolenompassport.MaxLength = 20
                    repolenompassport.Tag = 70007
                    repolenompassport.Name = "repolenompassport"
                    grvwcdslnominee.Columns.Item(rowlenompassport.Name).ColumnEdit = repolenompassport
                End If

            ' Nominee-only lookup. It runs the same reason query as the Reason column, written
            ' here as a single string.
            Case rowlenomcdslincap.Name

                strQuery = "select mrl.reasonid ,mrl.reasonname from cms_cdsl_masterreasonlist mrl where mrl.cdslcode='NM' and mrl.isactive='Y' order by mrl.REASONNAME"
                ' This branch tests the flag numerically with CDbl instead of comparing it with
                ' the string "1". A flag of "1.0" also triggers encryption, and an empty or
                ' non-numeric flag raises an InvalidCastException. It encrypts with a different
                ' key constant and logs only the plain query.
                If CDbl(strEncryptFlag) = 1 Then
                    strRandomValue = CStr(Rnd())
                    strQuery = strQuery & "~" & strRandomValue
                    Logger.WriteLog(LogCategory.Debug, "Query : " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY_ALT>")
                End If

                objDatatable = clsOraDAL.GetDatatable(strQuery, strConnectionString, strConnectionString, arrDBUser(0), strErrString, strEncryptFlag)
                ' Casing is set before the result is checked, so it applies even when the query
                ' returns nothing.
                repolenomcdslincap.CharacterCasing = CharacterCasing.Upper
                If objDatatable IsNot Nothing Then
                    If objDatatable.Rows.Count > 0 Then
                        ' A Guardian strType still runs the query, but this branch binds nothing
                        ' for it.
                        If strType = enmCDSLNominee.Nominee Then
                            With repolenomcdslincap
                                .AccessibleName = "CDSL Incapability"
                                .DataSource = Nothing
                                .DataSource = objDatatable.DefaultView
                                .DisplayMember = "REASONNAME"
                                .ValueMember = "REASONNAME"
                                .ShowDropDown = ShowDropDown.SingleClick
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Tab)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            grvwcdslnominee.Columns.Item(rowlenomcdslincap.Name).ColumnEdit = repolenomcdslincap
                        End If
                    End If
                    ' Disposed whenever a table was returned, whether or not it had rows.
                    objDatatable.Dispose()
                End If

        End Select
    End Sub


End Class
