' Configures the in-grid editors for the nominee and guardian grids of loUsrLDDetails and attaches
' each one to its grid column. i_Function chooses the column kind and i_Parameter chooses the
' grid, "Nominee" for grvwldnominee and "Guardian" for grvwldnmguardian. Most cases only set
' casing, length, Tag and Name on a form-level repository item. The country, id-proof, state and
' relation cases query the database and bind the result as a lookup list, and some of them encrypt
' the query first when gSqlEncrypt is "1". Because the editors are shared form fields, calling a
' case again reconfigures the same instance.
Option Compare Text
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports ZENSATRO.LdSchil
Partial Public Class FrmClientMaster_New : Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Either parameter can be any string. A function key that matches no Case, or a parameter
    ''' other than "Nominee" or "Guardian", leaves every editor and column unchanged. The grids must
    ''' already contain the named columns, because Columns("...") is indexed directly and the result
    ''' is used without a check.
    ''' </summary>
    Private Sub iHandleRepoEvents(ByVal i_Function As String, ByVal i_Parameter As String)
        ' Receives the error text from DataAccess.ExecuteQuery. Nothing in this method reads it
        ' afterwards, so a failed query is visible here only as a Nothing or empty table.
        Dim Errbuf As String = String.Empty
        Dim sCmd As String = String.Empty
        ' Starts as an empty table. Branches that never query keep this instance, and the
        ' NOMRELATION branch disposes it even when the parameter is "Guardian".
        Dim chkResult As New DataTable
        ' Option Compare Text makes this Select Case and the "Nominee"/"Guardian" tests
        ' case-insensitive, so "nomadd1" with "nominee" takes the same path as "NOMADD1" with
        ' "Nominee".
        Select Case i_Function
            ' Only the Name of the prefix editor is set here. Its list and other settings are left
            ' as they already are before it is attached to the acct_tt_cd column.
            Case "LDNOMPREFIX"
                ' This Nominee/Guardian split repeats in every case. The two branches configure
                ' separate editor instances, so the two grids never share one editor object.
                If i_Parameter = "Nominee" Then
                    repoleldnomprefix.Name = "repoleldnomprefix"
                    loUsrLDDetails.grvwldnominee.Columns("acct_tt_cd").ColumnEdit = repoleldnomprefix
                ElseIf i_Parameter = "Guardian" Then
                    repoleldguarprefix.Name = "repoleldguarprefix"
                    loUsrLDDetails.grvwldnmguardian.Columns("acct_tt_cd").ColumnEdit = repoleldguarprefix
                End If
            ' Name editors accept up to 100 characters, and typed letters are converted to upper
            ' case. They are attached to the column keyed "deposit_no".
            Case "NOMNAME"
                If i_Parameter = "Nominee" Then
                    repolenomfname.CharacterCasing = CharacterCasing.Upper
                    repolenomfname.MaxLength = 100
                    repolenomfname.Tag = "ALPHANUMERIC_REQUIRED"
                    repolenomfname.Name = "repolenomfname"
                    loUsrLDDetails.grvwldnominee.Columns("deposit_no").ColumnEdit = repolenomfname
                ElseIf i_Parameter = "Guardian" Then
                    repolenomguarfname.CharacterCasing = CharacterCasing.Upper
                    repolenomguarfname.MaxLength = 100
                    repolenomguarfname.Tag = "ALPHANUMERIC_REQUIRED"
                    repolenomguarfname.Name = "repolenomguarfname"
                    loUsrLDDetails.grvwldnmguardian.Columns("deposit_no").ColumnEdit = repolenomguarfname
                End If
            ' Check editor for the samebrokcd column. A ticked box stores "1" and an unticked box
            ' stores "0", and a null cell is drawn as unticked.
            Case "NOMSAMEASCOR"
                If i_Parameter = "Nominee" Then
                    repoleldsameascoradd.AutoHeight = False
                    repoleldsameascoradd.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repoleldsameascoradd.ValueChecked = "1"
                    ' The grayed state is mapped to the same "0" as unchecked, so the column only
                    ' ever receives "1" or "0" from this editor.
                    repoleldsameascoradd.ValueGrayed = "0"
                    repoleldsameascoradd.ValueUnchecked = "0"
                    repoleldsameascoradd.Name = "repoleldsameascoradd"
                    loUsrLDDetails.grvwldnominee.Columns("samebrokcd").ColumnEdit = repoleldsameascoradd
                ElseIf i_Parameter = "Guardian" Then
                    repoleldguarsameascoradd.AutoHeight = False
                    repoleldguarsameascoradd.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repoleldguarsameascoradd.ValueChecked = "1"
                    repoleldguarsameascoradd.ValueGrayed = "0"
                    repoleldguarsameascoradd.ValueUnchecked = "0"
                    repoleldguarsameascoradd.Name = "repoleldguarsameascoradd"
                    loUsrLDDetails.grvwldnmguardian.Columns("samebrokcd").ColumnEdit = repoleldguarsameascoradd
                End If
            ' Same check-editor mapping as NOMSAMEASCOR, here bound to the sameper column of the
            ' chosen grid.
            Case "NOMSAMEASPER"
                If i_Parameter = "Nominee" Then
                    repoleldsameasperadd.AutoHeight = False
                    repoleldsameasperadd.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repoleldsameasperadd.ValueChecked = "1"
                    repoleldsameasperadd.ValueGrayed = "0"
                    repoleldsameasperadd.ValueUnchecked = "0"
                    repoleldsameasperadd.Name = "repoleldsameasperadd"
                    loUsrLDDetails.grvwldnominee.Columns("sameper").ColumnEdit = repoleldsameasperadd
                ElseIf i_Parameter = "Guardian" Then
                    repoleldguarsameasperadd.AutoHeight = False
                    repoleldguarsameasperadd.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repoleldguarsameasperadd.ValueChecked = "1"
                    repoleldguarsameasperadd.ValueGrayed = "0"
                    repoleldguarsameasperadd.ValueUnchecked = "0"
                    repoleldguarsameasperadd.Name = "repoleldguarsameasperadd"
                    loUsrLDDetails.grvwldnmguardian.Columns("sameper").ColumnEdit = repoleldguarsameasperadd
                End If
            ' Delete flag editor. It stores "Y" when ticked and "N" when unticked, but the grayed
            ' state writes "0", which is neither of those values.
            Case "LDNOMDELETE"
                If i_Parameter = "Nominee" Then
                    repoleldnomdelete.AutoHeight = False
                    repoleldnomdelete.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repoleldnomdelete.ValueChecked = "Y"
                    repoleldnomdelete.ValueGrayed = "0"
                    repoleldnomdelete.ValueUnchecked = "N"
                    repoleldnomdelete.Name = "repoleldnomdelete"
                    loUsrLDDetails.grvwldnominee.Columns("delete").ColumnEdit = repoleldnomdelete
                ElseIf i_Parameter = "Guardian" Then
                    repoleldguarddelete.AutoHeight = False
                    repoleldguarddelete.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repoleldguarddelete.AutoHeight = False
                    repoleldguarddelete.ValueChecked = "Y"
                    repoleldguarddelete.ValueGrayed = "0"
                    repoleldguarddelete.ValueUnchecked = "N"
                    repoleldguarddelete.Name = "repoleldguarddelete"
                    loUsrLDDetails.grvwldnmguardian.Columns("delete").ColumnEdit = repoleldguarddelete
                End If
            ' The three address-line cases share the same settings: upper case, at most 55
            ' characters and Tag "PER_ADD". They differ only in the column key, and those keys are
            ' written with differing letter case (Cli_Add1, Cli_add2, cli_add3).
            Case "NOMADD1"
                If i_Parameter = "Nominee" Then
                    repolenomadd1.CharacterCasing = CharacterCasing.Upper
                    repolenomadd1.MaxLength = 55
                    repolenomadd1.Tag = "PER_ADD"
                    repolenomadd1.Name = "repolenomadd1"
                    loUsrLDDetails.grvwldnominee.Columns("Cli_Add1").ColumnEdit = repolenomadd1
                ElseIf i_Parameter = "Guardian" Then
                    repolenomguaradd1.CharacterCasing = CharacterCasing.Upper
                    repolenomguaradd1.MaxLength = 55
                    repolenomguaradd1.Tag = "PER_ADD"
                    repolenomguaradd1.Name = "repolenomguaradd1"
                    loUsrLDDetails.grvwldnmguardian.Columns("Cli_Add1").ColumnEdit = repolenomguaradd1
                End If
            Case "NOMADD2"
                If i_Parameter = "Nominee" Then
                    repolenomadd2.CharacterCasing = CharacterCasing.Upper
                    repolenomadd2.MaxLength = 55
                    repolenomadd2.Tag = "PER_ADD"
                    repolenomadd2.Name = "repolenomadd2"
                    loUsrLDDetails.grvwldnominee.Columns("Cli_add2").ColumnEdit = repolenomadd2
                ElseIf i_Parameter = "Guardian" Then
                    repolenomguaradd2.CharacterCasing = CharacterCasing.Upper
                    repolenomguaradd2.MaxLength = 55
                    repolenomguaradd2.Tag = "PER_ADD"
                    repolenomguaradd2.Name = "repolenomguaradd2"
                    loUsrLDDetails.grvwldnmguardian.Columns("Cli_add2").ColumnEdit = repolenomguaradd2
                End If
            Case "NOMADD3"
                If i_Parameter = "Nominee" Then
                    repolenomadd3.CharacterCasing = CharacterCasing.Upper
                    repolenomadd3.MaxLength = 55
                    repolenomadd3.Tag = "PER_ADD"
                    repolenomadd3.Name = "repolenomadd3"
                    loUsrLDDetails.grvwldnominee.Columns("cli_add3").ColumnEdit = repolenomadd3
                ElseIf i_Parameter = "Guardian" Then
                    repolenomguaradd3.CharacterCasing = CharacterCasing.Upper
                    repolenomguaradd3.MaxLength = 55
                    repolenomguaradd3.Tag = "PER_ADD"
                    repolenomguaradd3.Name = "repolenomguaradd3"
                    loUsrLDDetails.grvwldnmguardian.Columns("cli_add3").ColumnEdit = repolenomguaradd3
                End If
            ' Button editor for the pan column. The regex mask together with MaxLength 10 holds
            ' the entry to exactly five letters, four digits and one letter.
            Case "NOMPANBUT"
                If i_Parameter = "Nominee" Then
                    repolenompanbut.CharacterCasing = CharacterCasing.Upper
                    repolenompanbut.MaxLength = 10
                    repolenompanbut.Tag = "PANBUTTON"
                    repolenompanbut.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
                    ' Indexes Buttons(0), so the editor must already have at least one button.
                    ' Otherwise this line throws before the column is assigned.
                    repolenompanbut.Buttons(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Combo
                    repolenompanbut.Mask.UseMaskAsDisplayFormat = True
                    ' Traced example: "ABCDE1234F" matches the mask (5 + 4 + 1 = 10 characters).
                    ' "ABCD12345F" is rejected because its fifth character is a digit. Upper
                    ' casing turns a typed "abcde1234f" into the matching form.
                    repolenompanbut.Mask.EditMask = "[A-Z]{5}[0-9]{4}[a-zA-Z]{1}"
                    repolenompanbut.Name = "repolenompanbut"
                    loUsrLDDetails.grvwldnominee.Columns("pan").ColumnEdit = repolenompanbut
                ElseIf i_Parameter = "Guardian" Then
                    repolenomguarPanLD.CharacterCasing = CharacterCasing.Upper
                    repolenomguarPanLD.MaxLength = 10
                    repolenomguarPanLD.Tag = "PANBUTTON"
                    repolenomguarPanLD.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
                    repolenomguarPanLD.Buttons(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Combo
                    repolenomguarPanLD.Mask.UseMaskAsDisplayFormat = True
                    repolenomguarPanLD.Mask.EditMask = "[A-Z]{5}[0-9]{4}[a-zA-Z]{1}"
                    repolenomguarPanLD.Name = "repolenomguarPanLD"
                    ' The guardian grid keys this editor to "panguardian" rather than "pan", so
                    ' the two grids use different column names for the same kind of data.
                    loUsrLDDetails.grvwldnmguardian.Columns("panguardian").ColumnEdit = repolenomguarPanLD
                End If
            ' E-mail editors force lower case and allow 50 characters, unlike the upper-cased name
            ' and address editors.
            Case "NOMEMAIL"
                If i_Parameter = "Nominee" Then
                    repolenomEmail.CharacterCasing = CharacterCasing.Lower
                    repolenomEmail.MaxLength = 50
                    repolenomEmail.Tag = "PER_EMAIL"
                    repolenomEmail.Name = "repolenomEmail"
                    loUsrLDDetails.grvwldnominee.Columns("Email").ColumnEdit = repolenomEmail
                ElseIf i_Parameter = "Guardian" Then
                    repolenomguarEmail.CharacterCasing = CharacterCasing.Lower
                    repolenomguarEmail.MaxLength = 50
                    repolenomguarEmail.Tag = "PER_EMAIL"
                    repolenomguarEmail.Name = "repolenomguarEmail"
                    loUsrLDDetails.grvwldnmguardian.Columns("Email").ColumnEdit = repolenomguarEmail
                End If
            ' Because of Option Compare Text, this label also matches "NOMTELYY" and "nomtelyy".
            Case "NOMTELyy"
                If i_Parameter = "Nominee" Then
                    ' All telephone editors cap input at 17 characters and carry Tag "PER_TEL".
                    ' Nothing in this method reads the Tag.
                    repolenomPhone.MaxLength = 17
                    repolenomPhone.Tag = "PER_TEL"
                    repolenomPhone.Name = "repolenomPhone"
                    loUsrLDDetails.grvwldnominee.Columns("tel_yy").ColumnEdit = repolenomPhone
                ElseIf i_Parameter = "Guardian" Then
                    repolenomguarPhone.MaxLength = 17
                    repolenomguarPhone.Tag = "PER_TEL"
                    repolenomguarPhone.Name = "repolenomguarPhone"
                    loUsrLDDetails.grvwldnmguardian.Columns("tel_yy").ColumnEdit = repolenomguarPhone
                End If
            ' Residence telephone uses its own editor (repoleldnomtel2 / repoleldguartel2),
            ' separate from the one NOMTELyy uses.
            Case "NOMTELRES"
                If i_Parameter = "Nominee" Then
                    repoleldnomtel2.MaxLength = 17
                    repoleldnomtel2.Tag = "PER_TEL"
                    repoleldnomtel2.Name = "repoleldnomtel2"
                    loUsrLDDetails.grvwldnominee.Columns("Tel_Res").ColumnEdit = repoleldnomtel2
                ElseIf i_Parameter = "Guardian" Then
                    repoleldguartel2.MaxLength = 17
                    repoleldguartel2.Tag = "PER_TEL"
                    repoleldguartel2.Name = "repoleldguartel2"
                    loUsrLDDetails.grvwldnmguardian.Columns("Tel_Res").ColumnEdit = repoleldguartel2
                End If
            ' Office telephone follows the same 17-character rule with a third, separate editor
            ' pair.
            Case "NOMTELOFF"
                If i_Parameter = "Nominee" Then
                    repoleldnomtel3.MaxLength = 17
                    repoleldnomtel3.Tag = "PER_TEL"
                    repoleldnomtel3.Name = "repoleldnomtel3"
                    loUsrLDDetails.grvwldnominee.Columns("tel_off").ColumnEdit = repoleldnomtel3
                ElseIf i_Parameter = "Guardian" Then
                    repoleldguartel3.MaxLength = 17
                    repoleldguartel3.Tag = "PER_TEL"
                    repoleldguartel3.Name = "repoleldguartel3"
                    loUsrLDDetails.grvwldnmguardian.Columns("tel_off").ColumnEdit = repoleldguartel3
                End If
            ' Reuses the same editor instance as NOMTELyy but attaches it to "tel_res". If the
            ' grid resolves "tel_res" and "Tel_Res" to one column, the editor that stays is
            ' decided by whichever of NOMTELRES and NOMTELYOUNGER ran last.
            Case "NOMTELYOUNGER"
                If i_Parameter = "Nominee" Then
                    repolenomPhone.MaxLength = 17
                    repolenomPhone.Tag = "PER_TEL"
                    repolenomPhone.Name = "repolenomPhone"
                    loUsrLDDetails.grvwldnominee.Columns("tel_res").ColumnEdit = repolenomPhone
                ElseIf i_Parameter = "Guardian" Then
                    repolenomguarPhone.MaxLength = 17
                    repolenomguarPhone.Tag = "PER_TEL"
                    repolenomguarPhone.Name = "repolenomguarPhone"
                    loUsrLDDetails.grvwldnmguardian.Columns("tel_res").ColumnEdit = repolenomguarPhone
                End If
            ' Both branches limit the value to 12 characters with Tag "NUMERIC". Only the Guardian
            ' branch also switches its editor's mask type to RegEx and shows the mask as the
            ' display format.
            Case "NOMPER"
                If i_Parameter = "Nominee" Then
                    repolenomUID.CharacterCasing = CharacterCasing.Upper
                    repolenomUID.MaxLength = 12
                    repolenomUID.Tag = "NUMERIC"
                    repolenomUID.Name = "repolenomUID"
                    loUsrLDDetails.grvwldnominee.Columns("uid").ColumnEdit = repolenomUID
                ElseIf i_Parameter = "Guardian" Then
                    repolenomguarUID.CharacterCasing = CharacterCasing.Upper
                    repolenomguarUID.MaxLength = 12
                    repolenomguarUID.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
                    repolenomguarUID.Mask.UseMaskAsDisplayFormat = True
                    repolenomguarUID.Tag = "NUMERIC"
                    repolenomguarUID.Name = "repolenomguarUID"
                    loUsrLDDetails.grvwldnmguardian.Columns("uid").ColumnEdit = repolenomguarUID
                End If
            ' Editors for the percentage column, with a 100-character limit and Tag "PER_TEL".
            Case "NOMPERSHR"
                If i_Parameter = "Nominee" Then
                    repolenomPerShare.CharacterCasing = CharacterCasing.Upper
                    repolenomPerShare.MaxLength = 100
                    repolenomPerShare.Tag = "PER_TEL"
                    repolenomPerShare.Name = "repolenomPerShare"
                    loUsrLDDetails.grvwldnominee.Columns("percentage").ColumnEdit = repolenomPerShare
                ElseIf i_Parameter = "Guardian" Then
                    repolenomguarPerShare.CharacterCasing = CharacterCasing.Upper
                    repolenomguarPerShare.MaxLength = 100
                    repolenomguarPerShare.Tag = "PER_TEL"
                    repolenomguarPerShare.Name = "repolenomguarPerShare"
                    loUsrLDDetails.grvwldnmguardian.Columns("percentage").ColumnEdit = repolenomguarPerShare
                End If
            ' ISD code editors allow 10 characters and carry Tag "NUMERIC".
            Case "NOMISD"
                If i_Parameter = "Nominee" Then
                    repolenomISD.MaxLength = 10
                    repolenomISD.Tag = "NUMERIC"
                    repolenomISD.Name = "repolenomISD"
                    loUsrLDDetails.grvwldnominee.Columns("ISD_Code").ColumnEdit = repolenomISD
                ElseIf i_Parameter = "Guardian" Then
                    repolenomguarISD.MaxLength = 10
                    repolenomguarISD.Tag = "NUMERIC"
                    repolenomguarISD.Name = "repolenomguarISD"
                    loUsrLDDetails.grvwldnmguardian.Columns("ISD_Code").ColumnEdit = repolenomguarISD
                End If
            ' Editors for the vid column use the same 10-character, "NUMERIC"-tagged setup as the
            ' ISD code.
            Case "LDNOMVID"
                If i_Parameter = "Nominee" Then
                    repoleldnomvid.MaxLength = 10
                    repoleldnomvid.Tag = "NUMERIC"
                    repoleldnomvid.Name = "repoleldnomvid"
                    loUsrLDDetails.grvwldnominee.Columns("vid").ColumnEdit = repoleldnomvid
                ElseIf i_Parameter = "Guardian" Then
                    repoleldguarvid.MaxLength = 10
                    repoleldguarvid.Tag = "NUMERIC"
                    repoleldguarvid.Name = "repoleldguarvid"
                    loUsrLDDetails.grvwldnmguardian.Columns("vid").ColumnEdit = repoleldguarvid
                End If
            ' Fax editors allow 15 characters and are upper-cased.
            Case "NOMFAX"
                If i_Parameter = "Nominee" Then
                    repolenomFax.CharacterCasing = CharacterCasing.Upper
                    repolenomFax.MaxLength = 15
                    repolenomFax.Tag = "PER_TEL"
                    repolenomFax.Name = "repolenomFax"
                    loUsrLDDetails.grvwldnominee.Columns("fax").ColumnEdit = repolenomFax
                ElseIf i_Parameter = "Guardian" Then
                    repolenomguarFax.CharacterCasing = CharacterCasing.Upper
                    repolenomguarFax.MaxLength = 15
                    repolenomguarFax.Tag = "PER_TEL"
                    repolenomguarFax.Name = "repolenomguarFax"
                    loUsrLDDetails.grvwldnmguardian.Columns("fax").ColumnEdit = repolenomguarFax
                End If
            ' Plain text editor for relation_type. NOMRELATION later attaches a lookup editor to
            ' the same nominee column, so for the nominee grid the editor in place is whichever of
            ' the two cases ran last. Only the Guardian branch sets a Tag.
            Case "NOMREL"
                If i_Parameter = "Nominee" Then
                    repoleldnomrelid.MaxLength = 15
                    repoleldnomrelid.Name = "repoleldnomrelid"
                    loUsrLDDetails.grvwldnominee.Columns("relation_type").ColumnEdit = repoleldnomrelid
                ElseIf i_Parameter = "Guardian" Then
                    repoleldguarrelid.MaxLength = 15
                    repoleldguarrelid.Tag = "PER_TEL"
                    repoleldguarrelid.Name = "repoleldguarrelid"
                    loUsrLDDetails.grvwldnmguardian.Columns("relation_type").ColumnEdit = repoleldguarrelid
                End If
            ' Date editors advance the caret to the next date part as each part is completed.
            ' MaxLength 10 fits a date written with two-digit day and month plus a four-digit
            ' year.
            Case "LDNOMDOB"
                If i_Parameter = "Nominee" Then
                    repoleldnomdob.MaxLength = 10
                    repoleldnomdob.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
                    repoleldnomdob.UseMaskAsDisplayFormat = True
                    repoleldnomdob.Name = "repoleldnomdob"
                    loUsrLDDetails.grvwldnominee.Columns("date_birth_or_incorp").ColumnEdit = repoleldnomdob
                ElseIf i_Parameter = "Guardian" Then
                    repoleldguardob.MaxLength = 10
                    repoleldguardob.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
                    repoleldguardob.UseMaskAsDisplayFormat = True
                    repoleldguardob.Name = "repoleldguardob"
                    loUsrLDDetails.grvwldnmguardian.Columns("date_birth_or_incorp").ColumnEdit = repoleldguardob
                End If
            ' Builds the country lookup query from scratch. sCmd starts empty here, so the leading
            ' space is harmless.
            Case "LDNOMCOUNTRY"
                sCmd = sCmd & " Select  Cntry_Cd  From ccm_cntry_mstr"
                ' Rows whose rgn_cd is 'N' are excluded. Ordering by Priority1 before cntry_desc
                ' lets the priority value decide the top of the list, with alphabetical order only
                ' breaking ties.
                sCmd = sCmd & " where  rgn_cd <> 'N' order by  Priority1,cntry_desc"
                ' When gSqlEncrypt is "1", the query is salted, logged, encrypted and logged
                ' again. Otherwise the plain text goes straight to ExecuteQuery.
                If gSqlEncrypt = "1" Then
                    ' Rnd returns a Single in [0, 1), for example 0.7055475, which CStr makes
                    ' "0.7055475". Appending it after "||" changes the query text on every call
                    ' and also overwrites the shared gRandomKey.
                    gRandomKey = CStr(Rnd())
                    sCmd = sCmd & "||" & gRandomKey
                    ' The debug log receives the salted plain query first and then its encrypted
                    ' form, so both appear in the log.
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query : " & sCmd)
                    ' Encrypts with a fixed literal key. The NOMIDPROOF case uses a different
                    ' literal, so the two queries are not encrypted with the same key.
                    sCmd = CCMService.Common.CommonCryptoEngine.EncryptSql(sCmd, "<SQL_ENCRYPTION_KEY>")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted Query : " & sCmd)
                End If
                ' The gSqlEncrypt flag is passed along with the possibly encrypted text.
                chkResult = DataAccess.ExecuteQuery(sCmd, gDbUser, gDbUser, gServerNames(0), Errbuf, gSqlEncrypt)
                ' A Nothing result or a result with zero rows leaves the previous country editor
                ' and column assignment as they were.
                If Not chkResult Is Nothing Then
                    If chkResult.Rows.Count > 0 Then
                        If i_Parameter = "Nominee" Then
                            With repolenomcountry
                                .AccessibleName = "repolenomcountry"
                                .DataSource = Nothing
                                ' Clearing DataSource first makes the reassignment rebind to the
                                ' new view even when this case runs again.
                                .DataSource = chkResult.DefaultView
                                ' The same CNTRY_CD field is shown and stored, so the cell holds
                                ' the code the user sees.
                                .DisplayMember = "CNTRY_CD"
                                .ValueMember = "CNTRY_CD"
                                .AutoHeight = False
                                .AutoComplete = True
                                ' ImmediatePopup opens the list as soon as typing starts, and
                                ' CloseUpKey makes Tab close the popup. HideTextEditor hides the
                                ' text box, so values are chosen from the list rather than typed
                                ' as free text.
                                .ImmediatePopup = True
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Tab)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                ' An empty NullText makes an empty cell show blank instead of the
                                ' control's default null caption.
                                .NullText = ""
                            End With
                            loUsrLDDetails.grvwldnominee.Columns("Country").ColumnEdit = repolenomcountry
                        ElseIf i_Parameter = "Guardian" Then
                            With repolenomguarcountry
                                ' This AccessibleName differs from the field name
                                ' repolenomguarcountry, so anything that finds the editor by
                                ' AccessibleName must use this string.
                                .AccessibleName = "repoleldguarcountry"
                                .DataSource = Nothing
                                .DataSource = chkResult.DefaultView
                                .DisplayMember = "CNTRY_CD"
                                .ValueMember = "CNTRY_CD"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Tab)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            loUsrLDDetails.grvwldnmguardian.Columns("Country").ColumnEdit = repolenomguarcountry
                        End If
                    End If
                    chkResult.Dispose()
                End If
            ' Pincode editors allow 6 characters. Their Tag is the lower-case "numeric", unlike
            ' the upper-case "NUMERIC" used elsewhere.
            Case "NOMPIN"
                If i_Parameter = "Nominee" Then
                    repolenomPin.CharacterCasing = CharacterCasing.Upper
                    ' Name and AccessibleName are "repoleldnomPin", not the field name
                    ' repolenomPin. Lookups by name must use this string.
                    repolenomPin.AccessibleName = "repoleldnomPin"
                    repolenomPin.MaxLength = 6
                    repolenomPin.Tag = "numeric"
                    repolenomPin.Name = "repoleldnomPin"
                    loUsrLDDetails.grvwldnominee.Columns("Pincode").ColumnEdit = repolenomPin
                ElseIf i_Parameter = "Guardian" Then
                    repolenomguarPin.CharacterCasing = CharacterCasing.Upper
                    repolenomguarPin.AccessibleName = "repoleldguarPin"
                    repolenomguarPin.MaxLength = 6
                    repolenomguarPin.Tag = "numeric"
                    repolenomguarPin.Name = "repoleldguarPin"
                    loUsrLDDetails.grvwldnmguardian.Columns("Pincode").ColumnEdit = repolenomguarPin
                End If
            ' Both branches filter the state list by the text of ctxtldnomineecountry, so the
            ' guardian state list also follows the nominee country box. That box should be filled
            ' before this case runs.
            Case "NOMSTATE"
                sCmd = objQueryBuilder.getStateLookup(clientMaster, 3, loUsrLDDetails.ctxtldnomineecountry.Text, gSqlEncrypt)
                ' The result is bound without a Nothing or row-count check, unlike the country
                ' case. An empty result therefore replaces the previous list with an empty one.
                chkResult = GetDataTable(sCmd, gSqlEncrypt)
                If i_Parameter = "Nominee" Then
                    With repoleldnomstate
                        .AccessibleName = "repoleldnomstate"
                        .DataSource = Nothing
                        .DataSource = chkResult.DefaultView
                        ' ST_CD is both shown and stored, matching the code-only approach of the
                        ' country lookup.
                        .DisplayMember = "ST_CD"
                        .ValueMember = "ST_CD"
                        .AutoHeight = False
                        .AutoComplete = True
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Tab)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    loUsrLDDetails.grvwldnominee.Columns("state").ColumnEdit = repoleldnomstate
                ElseIf i_Parameter = "Guardian" Then
                    With repoleldguarstate
                        .AccessibleName = "repoleldguarstate"
                        .DataSource = Nothing
                        .DataSource = chkResult.DefaultView
                        .DisplayMember = "ST_CD"
                        .ValueMember = "ST_CD"
                        .AutoHeight = False
                        .AutoComplete = True
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Tab)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    loUsrLDDetails.grvwldnmguardian.Columns("state").ColumnEdit = repoleldguarstate
                End If
            ' City editors allow 25 characters, are upper-cased and carry Tag "city". The Me.
            ' prefix refers to the same field as the lines after it.
            Case "NOMCITY"
                If i_Parameter = "Nominee" Then
                    Me.repolenomCity.CharacterCasing = CharacterCasing.Upper
                    repolenomCity.MaxLength = 25
                    repolenomCity.Tag = "city"
                    repolenomCity.Name = "repolenomCity"
                    loUsrLDDetails.grvwldnominee.Columns("Cli_City").ColumnEdit = repolenomCity
                ElseIf i_Parameter = "Guardian" Then
                    repolenomguarCity.CharacterCasing = CharacterCasing.Upper
                    repolenomguarCity.MaxLength = 25
                    repolenomguarCity.Tag = "city"
                    repolenomguarCity.Name = "repolenomguarCity"
                    loUsrLDDetails.grvwldnmguardian.Columns("Cli_City").ColumnEdit = repolenomguarCity
                End If
            ' Only the nominee grid gets a minor flag editor. A "Guardian" call does nothing here.
            ' Ticked stores "1", and both unticked and grayed store "0".
            Case "NOMMINOR"
                If i_Parameter = "Nominee" Then
                    repoleldnomminor.AutoHeight = False
                    repoleldnomminor.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repoleldnomminor.ValueChecked = "1"
                    repoleldnomminor.ValueGrayed = "0"
                    repoleldnomminor.ValueUnchecked = "0"
                    repoleldnomminor.Name = "repoleldnomminor"
                    loUsrLDDetails.grvwldnominee.Columns("minor_sts").ColumnEdit = repoleldnomminor
                End If
            ' Nominee only. The query lists id-proof types whose b_source, after trimming, equals
            ' 'LD'.
            Case "NOMIDPROOF"
                If i_Parameter = "Nominee" Then
                    sCmd = sCmd & " select id_proof_type,id_prf_desc from ccm_id_proof_mstr where trim(b_source) = 'LD'"
                    If gSqlEncrypt = "1" Then
                        gRandomKey = CStr(Rnd())
                        sCmd = sCmd & "||" & gRandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query : " & sCmd)
                        ' Uses its own literal key, different from the country query's key, with
                        ' the same salt-and-log steps.
                        sCmd = CCMService.Common.CommonCryptoEngine.EncryptSql(sCmd, "<SQL_ENCRYPTION_KEY_ALT>")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted Query : " & sCmd)
                    End If
                    With repoleldnomidproof
                        .AccessibleName = "repoleldnomidproof"
                        .DataSource = Nothing
                        ' The query runs inline and its DefaultView is bound at once. No
                        ' intermediate table is kept, so nothing in this case disposes it.
                        .DataSource = DataAccess.ExecuteQuery(sCmd, gDbUser, gDbSchema, gServerNames(0), Errbuf, gSqlEncrypt).DefaultView
                        ' The list shows id_prf_desc but stores id_proof_type, so the cell value
                        ' is the type code rather than the description the user picks.
                        .DisplayMember = "id_prf_desc"
                        .ValueMember = "id_proof_type"
                        .AutoHeight = False
                        .AutoComplete = True
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Tab)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    loUsrLDDetails.grvwldnominee.Columns("id_proof_type").ColumnEdit = repoleldnomidproof
                End If
            ' Nominee only. The proof number editor allows 25 upper-cased characters, and its Name
            ' "repoleldnomidproofnum" differs from the field name.
            Case "LDNOMID_PROOFNUM"
                If i_Parameter = "Nominee" Then
                    repoleldnomproofnumber.CharacterCasing = CharacterCasing.Upper
                    repoleldnomproofnumber.MaxLength = 25
                    repoleldnomproofnumber.Name = "repoleldnomidproofnum"
                    loUsrLDDetails.grvwldnominee.Columns("id_proof_num").ColumnEdit = repoleldnomproofnumber
                End If
            ' Nominee only. The relation list comes from objQueryBuilder with argument 2 and is
            ' read through GetDataTable. It replaces whatever editor NOMREL put on the same
            ' column.
            Case "NOMRELATION"
                If i_Parameter = "Nominee" Then
                    sCmd = objQueryBuilder.getCDSLNomineerelation(clientMaster, 2, gSqlEncrypt)
                    chkResult = GetDataTable(sCmd, gSqlEncrypt)
                    With repoleldnomrelation
                        .AccessibleName = "repoleldnomrelation"
                        .DataSource = Nothing
                        .DataSource = chkResult.DefaultView
                        ' relation_type is both shown and stored, so the value matches the column
                        ' key it is bound to.
                        .DisplayMember = "relation_type"
                        .ValueMember = "relation_type"
                        .AutoHeight = False
                        .AutoComplete = True
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Tab)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    loUsrLDDetails.grvwldnominee.Columns("relation_type").ColumnEdit = repoleldnomrelation
                End If
                ' Runs for either parameter. For "Guardian" it disposes the empty table created at
                ' declaration, because no query ran.
                chkResult.Dispose()
        End Select
    End Sub
End Class
