' Sets up the editor that one column of the holder details grid uses, choosing the column by the
' name passed in. Text columns get a repository text editor with fixed casing, a maximum length
' and a Tag group, and the editor is then attached to the column. Lookup columns first fetch their
' choices through EXEDATA.EXECUTEDT, then bind the rows to a dropdown editor; when CDSLBODetails
' is 1 the SQL is encrypted before it is sent. The editors are form fields, so repeated calls
' reconfigure the same instances. Option Compare Text makes the Select Case and the transaction
' type test case-insensitive.
Option Compare Text

Imports DevExpress.Utils.Zip.Internal
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports CCMService.Common

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Expects loUsrCDSLDetails and its grid view to exist, and the grid to have a column with the
    ''' option's name. An option that matches no Case does nothing, so that column keeps its current
    ''' editor. Calling it twice for one column is harmless, because each property is simply set
    ''' again to the same value.
    ''' </summary>
    Public Sub showcdslrepository(ByVal lcoption As String)
        Dim strerr As String = String.Empty
        Dim lsql As String = String.Empty
        Dim dt As New DataTable
        ' Starting empty matters for FAYCOUNTRY, which appends to lsql without clearing it first.
        lsql = ""
        ' Any exception, from a failed query or a column name the grid lacks, ends in the Catch
        ' below, which logs it and shows the message. That column keeps whatever editor it
        ' had before.
        Try
            ' Because of Option Compare Text, "faytitle" and "FAYTITLE" both reach the first Case.
            Select Case lcoption
                Case "FAYTITLE"
                    ' Upper casing converts letters as they are typed, so titles are entered in
                    ' upper case; MaxLength stops input at ten characters.
                    repolecdslholdertitle.CharacterCasing = CharacterCasing.Upper
                    repolecdslholdertitle.MaxLength = 10
                    ' The Tag groups editors by a string: CDSLGeneric here, with mobile, NSDL,
                    ' UID, address and city groups further down. Nothing in this method reads it
                    ' back.
                    repolecdslholdertitle.Tag = "CDSLGeneric"
                    repolecdslholdertitle.Name = "repolecdslholdertitle"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYTITLE").ColumnEdit = repolecdslholdertitle
                Case "FAYINSUFF"
                    repolecdslholdersuffix.CharacterCasing = CharacterCasing.Upper
                    repolecdslholdersuffix.MaxLength = 10
                    repolecdslholdersuffix.Tag = "CDSLGeneric"
                    repolecdslholdersuffix.Name = "repolecdslholdersuffix"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYINSUFF").ColumnEdit = repolecdslholdersuffix
                Case "FAYFNAME"
                    repolecdslholderfname.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderfname.MaxLength = 100
                    repolecdslholderfname.Tag = "CDSLGeneric"
                    repolecdslholderfname.Name = "repolecdslholderfname"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYFNAME").ColumnEdit = repolecdslholderfname
                Case "FAYMNAME"
                    repolecdslholdermname.CharacterCasing = CharacterCasing.Upper
                    repolecdslholdermname.MaxLength = 30
                    repolecdslholdermname.Tag = "CDSLGeneric"
                    repolecdslholdermname.Name = "repolecdslholdermname"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYMNAME").ColumnEdit = repolecdslholdermname
                Case "FAYLNAME"
                    repolecdslholderlname.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderlname.MaxLength = 30
                    repolecdslholderlname.Tag = "CDSLGeneric"
                    repolecdslholderlname.Name = "repolecdslholderlname"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYLNAME").ColumnEdit = repolecdslholderlname
                Case "FAYLFAHUSNAME"
                    repolecdslholderlfahusname.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderlfahusname.MaxLength = 100
                    repolecdslholderlfahusname.Tag = "CDSLGeneric"
                    repolecdslholderlfahusname.Name = "repolecdslholderlfahusname"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYLFAHUSNAME").ColumnEdit = repolecdslholderlfahusname
                Case "FAYITCIRCLE"
                    repolecdslholderitcircle.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderitcircle.MaxLength = 15
                    ' IT circle, PAN, phone and ISD all share the CDSLBOMobile tag.
                    repolecdslholderitcircle.Tag = "CDSLBOMobile"
                    repolecdslholderitcircle.Name = "repolecdslholderitcircle"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYITCIRCLE").ColumnEdit = repolecdslholderitcircle
                Case "FAYPAN"
                    repolecdslholderPan.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderPan.MaxLength = 10
                    repolecdslholderPan.Tag = "CDSLBOMobile"
                    repolecdslholderPan.Name = "repolecdslholderPan"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYPAN").ColumnEdit = repolecdslholderPan
                Case "FAYPANVERCODE"
                    lsql = ""
                    ' The column aliases FAHDBCODE and FAHDBNAME are the names the lookup binds to
                    ' below. Every lookup in this method uses the same aliases, so the same
                    ' DisplayMember and ValueMember work for each list.
                    lsql &= "Select FAGCODE FAHDBCODE,FAGDESC FAHDBNAME from t10022 where FAGTYPE='PVC' order by 1"
                    lsql &= ";"
                    ' When CDSLBODetails is 1, a random suffix is appended after '#' and the plain
                    ' statement is logged. Only then is it encrypted with the BODETAILS key. The
                    ' flag is also passed to EXECUTEDT, so the callee knows which form it
                    ' receives.
                    If CDSLBODetails = 1 Then
                        ' Rnd returns a Single in [0, 1), so the suffix reads like "#0.7055475".
                        SQLRNDKEY = CStr(Rnd())
                        lsql = lsql & "#" & SQLRNDKEY
                        Logger.WriteLog(LogCategory.Information, "Never Use For Normal" & lsql)
                        lsql = CommonCryptoEngine.EncryptSql(lsql, "BODETAILS")
                    End If
                    ' CONSTR is passed for both connection arguments, and DBTYPE(0) supplies the
                    ' database type. This method never reads strerr after the call.
                    dt = EXEDATA.EXECUTEDT(lsql, CONSTR, CONSTR, DBTYPE(0), strerr, CDSLBODetails)
                    ' A Nothing or empty result skips the binding, so the column keeps whatever
                    ' editor it already had instead of showing an empty list.
                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then
                            With repolecdslholderPanVerCode
                                .AccessibleName = "repolecdslholderPanVerCode"
                                ' Clearing DataSource first detaches the list bound by an earlier
                                ' call before the new view is attached.
                                .DataSource = Nothing
                                .DataSource = dt.DefaultView
                                .DisplayMember = "FAHDBNAME"
                                .ValueMember = "FAHDBCODE"
                                .AutoHeight = False
                                ' AutoComplete and ImmediatePopup open and narrow the list as the
                                ' user types, and Space closes it. HideTextEditor blocks free
                                ' text, so only codes returned by the query can be chosen. A blank
                                ' NullText shows empty cells for null values.
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""

                            End With
                            ' The editor is attached only after it is fully configured, so the
                            ' column never shows a half-bound dropdown.
                            loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYPANVERCODE").ColumnEdit = repolecdslholderPanVerCode
                        End If
                        dt.Dispose()
                    End If
                Case "FAYPHONE"
                    repolecdslholderPhone.CharacterCasing = CharacterCasing.Upper
                    ' Phone allows 17 characters and ISD allows six; both stay in the mobile
                    ' group.
                    repolecdslholderPhone.MaxLength = 17
                    repolecdslholderPhone.Tag = "CDSLBOMobile"
                    repolecdslholderPhone.Name = "repolecdslholderPhone"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYPHONE").ColumnEdit = repolecdslholderPhone
                Case "FAYISD"
                    repolecdslholderISD.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderISD.MaxLength = 6
                    repolecdslholderISD.Tag = "CDSLBOMobile"
                    repolecdslholderISD.Name = "repolecdslholderISD"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYISD").ColumnEdit = repolecdslholderISD
                Case "FAYEMAIL"
                    ' Email is the only field forced to lower case, and the only one under the
                    ' CDSLNSDL tag.
                    repolecdslholderEmail.CharacterCasing = CharacterCasing.Lower
                    repolecdslholderEmail.MaxLength = 100
                    repolecdslholderEmail.Tag = "CDSLNSDL"
                    repolecdslholderEmail.Name = "repolecdslholderEmail"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYEMAIL").ColumnEdit = repolecdslholderEmail
                Case "FAYUID"
                    repolecdslholderUID.CharacterCasing = CharacterCasing.Upper
                    ' UID is capped at twelve characters and has a tag of its own.
                    repolecdslholderUID.MaxLength = 12
                    repolecdslholderUID.Tag = "CDSLBOUID"
                    repolecdslholderUID.Name = "repolecdslholderUID"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYUID").ColumnEdit = repolecdslholderUID
                Case "FAYUIDVERCODE"
                    lsql = ""
                    ' A fixed one-row list taken from Oracle's dual table: code 0013 with the
                    ' label padded to ten characters. It still goes through the same encryption
                    ' and EXECUTEDT path as the table lookups.
                    lsql = "Select '0013' FAHDBCODE,'UIDAI     ' FAHDBNAME from dual "
                    If CDSLBODetails = 1 Then
                        SQLRNDKEY = CStr(Rnd())
                        lsql = lsql & "#" & SQLRNDKEY
                        Logger.WriteLog(LogCategory.Information, "Never Use For Normal" & lsql)
                        lsql = CommonCryptoEngine.EncryptSql(lsql, "BODETAILS")
                    End If
                    dt = EXEDATA.EXECUTEDT(lsql, CONSTR, CONSTR, DBTYPE(0), strerr, CDSLBODetails)
                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then
                            With repocdslholderuidverification
                                .AccessibleName = "repocdslholderuidverification"
                                .DataSource = Nothing
                                .DataSource = dt.DefaultView
                                .DisplayMember = "FAHDBNAME"
                                .ValueMember = "FAHDBCODE"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""

                            End With
                            loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYUIDVERCODE").ColumnEdit = repocdslholderuidverification
                        End If
                        dt.Dispose()
                    End If
                Case "FAYADD1"
                    repolecdslholderadd1.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderadd1.MaxLength = 55
                    repolecdslholderadd1.Tag = "CDSLAddressDtl"
                    repolecdslholderadd1.Name = "repolecdslholderadd1"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYADD1").ColumnEdit = repolecdslholderadd1
                Case "FAYADD2"
                    repolecdslholderadd2.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderadd2.MaxLength = 55
                    repolecdslholderadd2.Tag = "CDSLAddressDtl"
                    repolecdslholderadd2.Name = "repolecdslholderadd2"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYADD2").ColumnEdit = repolecdslholderadd2
                Case "FAYADD3"
                    repolecdslholderadd3.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderadd3.MaxLength = 55
                    repolecdslholderadd3.Tag = "CDSLAddressDtl"
                    repolecdslholderadd3.Name = "repolecdslholderadd3"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYADD3").ColumnEdit = repolecdslholderadd3
                Case "FAYCITY"
                    repolecdslholderCity.CharacterCasing = CharacterCasing.Upper
                    ' City allows 20 characters and is the only column in the CDSLBOCity group.
                    repolecdslholderCity.MaxLength = 20
                    repolecdslholderCity.Tag = "CDSLBOCity"
                    repolecdslholderCity.Name = "repolecdslholderCity"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYCITY").ColumnEdit = repolecdslholderCity
                Case "FAYSTATE"
                    repolecdslholderState.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderState.MaxLength = 25
                    ' No Tag is assigned here, so this editor keeps whatever Tag it already
                    ' carries.
                    repolecdslholderState.Name = "repolecdslholderState"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYSTATE").ColumnEdit = repolecdslholderState
                Case "FAYCOUNTRY"
                    ' Only the code column is selected, so the dropdown below both shows and
                    ' stores the same code value.
                    lsql &= "Select FAGCODE FAHDBCODE from t10022 where FAGTYPE='CNT' order by 1"
                    lsql &= ";"
                    ' This branch encrypts with the BO_PAYMENT key instead of BODETAILS, and it
                    ' also logs the encrypted text.
                    If CDSLBODetails = "1" Then
                        SQLRNDKEY = CStr(Rnd())
                        lsql = lsql & "#" & SQLRNDKEY
                        Logger.WriteLog(LogCategory.Information, "Never Use For Normal" & lsql)
                        lsql = CommonCryptoEngine.EncryptSql(lsql, "BO_PAYMENT")
                        Logger.WriteLog(LogCategory.Information, "Encrypted SQL : " & lsql)
                    End If

                    ' The same CDSLBODetails flag goes to EXECUTEDT whether or not the text was
                    ' encrypted.
                    dt = EXEDATA.EXECUTEDT(lsql, CONSTR, CONSTR, DBTYPE(0), strerr, CDSLBODetails)

                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then
                            With repolecdslholdercountry
                                .AccessibleName = "repolecdslholdercountry"
                                .DataSource = Nothing
                                .DataSource = dt.DefaultView
                                .DisplayMember = "FAHDBCODE"
                                .ValueMember = "FAHDBCODE"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""

                            End With
                            loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYCOUNTRY").ColumnEdit = repolecdslholdercountry
                        End If
                        dt.Dispose()
                    End If
                Case "FAYPIN"
                    repolecdslholderPin.CharacterCasing = CharacterCasing.Upper
                    ' The PIN editor allows 55 characters and shares the address group with the
                    ' three address lines.
                    repolecdslholderPin.MaxLength = 55
                    repolecdslholderPin.Tag = "CDSLAddressDtl"
                    repolecdslholderPin.Name = "repolecdslholderPin"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYPIN").ColumnEdit = repolecdslholderPin
                Case "FAYAICODE"
                    Dim laictype As String = ""
                    ' Transaction type "30" always filters on type '13'. Any other type uses the
                    ' product code typed on the details control, trimmed, with single quotes
                    ' doubled and wrapped in quotes. For example, " O'B " becomes 'O''B', which
                    ' stays a single SQL literal.
                    If CDSLTrans.TransactionType = "30" Then
                        laictype = "'13'"
                    Else
                        laictype = "'" & loUsrCDSLDetails.ntxtcdslproduct.Text.ToString.Trim.Replace("'", "''") & "'"
                    End If
                    lsql = ""
                    ' Codes come from t10022 group INC, minus code 05. Only codes mapped as active
                    ' (FASTATUS 1) in T10NDLTRFMAP for transaction types 32, 65, 61 or 20 and for
                    ' the chosen type are kept. An unmapped product therefore yields no rows, and
                    ' the column gets no new dropdown.
                    lsql &= "select FAGCODE FAHDBCODE,FAGDESC FAHDBNAME from t10022 where FAGTYPE='INC' and FAGCODE not in ('05')"
                    lsql &= " and FAGCODE IN  ( select FACCODE from T10NDLTRFMAP WHERE FASTATUS='1'"
                    lsql &= " and FATRNTYP in ('32','65','61','20')"
                    lsql = lsql & " and FATTYPE=" & laictype & ") order by 1"
                    If CDSLBODetails = 1 Then
                        SQLRNDKEY = CStr(Rnd())
                        lsql = lsql & "#" & SQLRNDKEY
                        Logger.WriteLog(LogCategory.Information, "Never Use For Normal" & lsql)
                        lsql = CommonCryptoEngine.EncryptSql(lsql, "BODETAILS")
                    End If
                    dt = EXEDATA.EXECUTEDT(lsql, CONSTR, CONSTR, DBTYPE(0), strerr, CDSLBODetails)
                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then
                            With repolecdslholderaicode
                                .AccessibleName = "repolecdslholderaicode"
                                .DataSource = Nothing
                                .DataSource = dt.DefaultView
                                .DisplayMember = "FAHDBNAME"
                                .ValueMember = "FAHDBCODE"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYAICODE").ColumnEdit = repolecdslholderaicode
                        End If
                        dt.Dispose()
                    End If
                Case "FAYREASON"
                    repolecdslholderreason.CharacterCasing = CharacterCasing.Upper
                    ' Reason is limited to six characters and uses the address Tag.
                    repolecdslholderreason.MaxLength = 6
                    repolecdslholderreason.Tag = "CDSLAddressDtl"
                    repolecdslholderreason.Name = "repolecdslholderreason"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns("FAYREASON").ColumnEdit = repolecdslholderreason
            End Select
        Catch ex As Exception
            ' The log receives the full exception text with its stack trace. The user sees only
            ' the message, titled with the option that failed.
            Logger.WriteLog(LogCategory.Information, "showcdslrepository " & lcoption & " : " & ex.ToString())
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "showcdslrepository " & lcoption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
