' Validates one value entered on the CDSL holder-move form against lookup data, with the kind of
' check chosen by the key in mcCheckValue. Each branch escapes the user text with SqlText, builds
' a filter clause, and may rewrite it through the encryption path when gcConvertValue is "YES". It
' then runs the query through clsMainDB.GetDataTable or loCCMObj.GetRecord. On a miss it shows a
' failure box and may clear or focus a field; on a hit it may fill name labels on the shared
' detail controls or set lcpoadescription. Option Compare Text makes every string comparison in
' this file ignore case, including the Select Case keys, so "findfamily" reaches the FINDFAMILY
' branch.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports CCMService.Entity
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True when the lookup finds a match and False otherwise. Because the function's
    ''' Boolean result starts as False, any path that never assigns ValidateEntry ends as False.
    ''' Such paths include an unknown key, a null table, and a thrown exception. mcTooltip is used
    ''' three ways, depending on the key: to choose which field to focus, to compare against
    ''' tree-list captions, and to carry a category value. lcaddvalue1 is read only by the
    ''' name-plus-code-plus-category product check.
    ''' </summary>
    Public Function ValidateEntry(ByVal mcCheckValue As String, Optional ByVal mcText As String = "", Optional ByRef mcTooltip As String = "", Optional lccalledfrom As String = "", Optional lcaddvalue1 As String = "") As Boolean
        Dim lcquery As String = ""
        Dim lcerrormessage As String = ""
        Dim loDs As DataTable
        ' Holds the single string returned by GetRecord. The branches treat an empty result as no
        ' match, and any other value as the found name or description.
        Dim lcfoundvalue As String

        ' In dummy-record mode for any client other than gcCLIENT5, every check except ALLOWTOKEN
        ' passes at once without touching the database. Both sides of this And are always
        ' evaluated, because VB's And does not short-circuit.
        If loUsrGenInfo.chkcreatedummyrecord.CheckState = CheckState.Checked And goLoginInfo.gnCurrClntCd <> gcCLIENT5 Then
            If mcCheckValue <> "ALLOWTOKEN" Then
                ValidateEntry = True
                Exit Function
            End If

        End If

        ' Any exception raised while querying or updating controls goes to handleException. The
        ' function then returns whatever ValidateEntry held at that moment.
        Try

            Select Case mcCheckValue
                ' Checks a loan account number taken from mcText against HOLDERID. This is the
                ' only branch besides FINDDIVIBANKMICR that reads a whole DataTable instead of one
                ' string.
                Case "LOANACCNO"

                    lcquery = ""
                    lcquery = lcquery & " AND HOLDERID='" & SqlText(mcText) & "'"
                    ' When conversion is on, a HOLDERID clause built from a random value is
                    ' appended. The text is logged before and after CommonCryptoEngine.EncryptSql
                    ' rewrites it against the fixed holder select. The same steps repeat in every
                    ' branch below.
                    If gcConvertValue = "YES" Then
                        ' Rnd yields a pseudo-random Single in the range [0, 1). It is stored in
                        ' the shared gsloanholderno, so this call also changes that field for
                        ' other code that reads it.
                        gsloanholderno = Rnd
                        lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                        lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                    End If

                    ' A non-null table with zero rows counts as an invalid number. A null table
                    ' skips both outcomes, which leaves the result False without any message.
                    loDs = clsMainDB.GetDataTable(lcquery, gcclientcode, gnyear, gndefaultdb(0), lcerrormessage, gcConvertValue)

                    If Not loDs Is Nothing Then
                        If loDs.Rows.Count > 0 Then

                            ValidateEntry = True
                        Else
                            Dim lsresult As DialogResult

                            lsresult = XtraMessageBox.Show("Invalid Loan Account Number", "Failure")
                            ValidateEntry = False
                            ' The caller signals which address block is active by passing "DIVNO"
                            ' in mcTooltip. Focus then moves to the correspondence country field,
                            ' and otherwise to the permanent country field.
                            If mcTooltip = "DIVNO" Then
                                loUsrGenInfo.ctxtGencorrecountry.Focus()
                            Else
                                loUsrGenInfo.ctxtGenpermcountry.Focus()
                            End If
                        End If
                    End If


                    ' Drops the table reference once the loan check is finished.
                    loDs = Nothing
                ' A required-field check that makes no query. It runs only when
                ' cloShowEntryPanelCDSL is non-empty; otherwise nothing is assigned and the result
                ' stays False.
                Case "CDSLBRANCHCODE"

                    If cloShowEntryPanelCDSL <> "" Then
                        ' For the branch, family and DP name captions, the control's default
                        ' prompt text counts as no entry. Without this line, a user who never
                        ' typed anything would pass the check.
                        If mcTooltip = clsConsTreeListName.getCdslDetailsBranch Or mcTooltip = clsConsTreeListName.getCdslDetailsFamily Or mcTooltip = clsConsTreeListName.getCdslDetailsDpName Then
                            If mcText = clsConsDefaultText.getBankBranchDefaultText Then mcText = ""

                        End If
                        If mcText = "" Then
                            Dim lsresult As DialogResult
                            ' The message is built from the caption passed in mcTooltip, so the
                            ' box names the field that was left blank.
                            lsresult = XtraMessageBox.Show(mcTooltip & " Cannot be empty", "Failure")
                            ValidateEntry = False
                        Else
                            ValidateEntry = True
                        End If
                    End If

                ' Looks up a CDSL branch code. On success it writes a fixed-width branch name into
                ' the details panel.
                Case "FINDBRANCHCODE"
                    lcquery = ""
                    lcquery += ""
                    lcquery += ""
                    lcquery = lcquery & "" & gnMoveAnyThruId & "'"
                    ' The code is read straight from the CDSL details text box, not from mcText.
                    ' The box must therefore already hold the value before this key is used.
                    lcquery = lcquery & "Where BRANCHCODE='" & SqlText(loUsrCDSLDetails.ctxtcdslbranchcode.Text) & "'"
                    If gcConvertValue = "YES" Then
                        gsloanholderno = Rnd
                        lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                        lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                    End If
                    ' The second argument is gcConvertValue passed through CInt.
                    lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                    If lcfoundvalue = "" Then
                        Dim lsresult As DialogResult

                        lsresult = XtraMessageBox.Show("Invalid Branch Code", "Failure")
                        ValidateEntry = False
                        ' Clearing the box and then focusing it sends the user back to enter the
                        ' branch code again.
                        loUsrCDSLDetails.ctxtcdslbranchcode.Text = ""
                        loUsrCDSLDetails.ctxtcdslbranchcode.Focus()
                    Else
                        ValidateEntry = True
                        ' Keeps the label at exactly 13 characters. A 19-character name such as
                        ' "CENTRALBRANCHOFC1" is cut to its first 13 characters, and "MAIN"
                        ' becomes "MAIN" followed by nine spaces.
                        If lcfoundvalue.Length > 13 Then
                            loUsrCDSLDetails.lblcdslbranchname.Text = lcfoundvalue.ToString().Substring(0, 13)

                        Else
                            loUsrCDSLDetails.lblcdslbranchname.Text = lcfoundvalue.ToString().PadRight(13)
                        End If

                    End If

                ' Validates the branch and family pair together, both read from the CDSL details
                ' boxes. A family code that is valid under another branch still fails here.
                Case "FINDFAMILY"

                    lcquery = ""
                    lcquery += ""
                    lcquery = lcquery & "" & gnMoveAnyThruId & ""
                    lcquery = lcquery & "Where BRANCHCODE='" & SqlText(loUsrCDSLDetails.ctxtcdslbranchcode.Text) & "' AND FAMILYCODE='" & SqlText(loUsrCDSLDetails.ctxtcdslfamilycode.Text) & "' "

                    If gcConvertValue = "YES" Then
                        gsloanholderno = Rnd
                        lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                        lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                    End If

                    lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))


                    If lcfoundvalue = "" Then
                        Dim lsresult As DialogResult
                        lsresult = XtraMessageBox.Show("Invalid Family Code", "Failure")
                        ValidateEntry = False
                    Else
                        ValidateEntry = True
                        ' The family label is only right-padded to 13 characters and never
                        ' truncated. A 20-character family name stays 20 characters long, unlike
                        ' the branch label above.
                        loUsrCDSLDetails.lblcdslfamilyname.Text = lcfoundvalue.ToString().PadRight(13)

                    End If

                ' Matches the DP long name given in mcText. A hit only sets the result and leaves
                ' every control unchanged.
                Case "FINDDPNAME"

                    lcquery = ""
                    lcquery += ""
                    lcquery = lcquery & "Where DPLONGNAME='" & SqlText(mcText) & "'"
                    If gcConvertValue = "YES" Then
                        gsloanholderno = Rnd
                        lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                        lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                    End If
                    lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                    If lcfoundvalue = "" Then
                        Dim lsresult As DialogResult
                        lsresult = XtraMessageBox.Show("", "Failure")
                        ValidateEntry = False
                    Else
                        ValidateEntry = True
                    End If

                ' Validates the dividend bank MICR. On a hit it fills the bank name, bank id and
                ' IFSC from the first matching row. On a miss it wipes all three related fields.
                Case "FINDDIVIBANKMICR"

                    lcquery = ""
                    lcquery += ""
                    lcquery += ""
                    lcquery = lcquery & "Where RTGSCHMCODE='" & SqlText(loUsrCDSLDetails.ctxtcdsldivibankmicr.Text.ToString().Trim()) & "'"
                    ' The IFSC filter is added only when the IFSC box is non-blank after trimming.
                    ' A MICR alone can therefore match, and the IFSC from the first row is then
                    ' written back into the box.
                    If loUsrCDSLDetails.ctxtcdsldivibankifsccode.Text.ToString().Trim() <> "" Then
                        lcquery = lcquery & " AND MMBID='" & SqlText(loUsrCDSLDetails.ctxtcdsldivibankifsccode.Text) & "'"
                    End If

                    If gcConvertValue = "YES" Then
                        gsloanholderno = Rnd
                        lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                        lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                    End If

                    loDs = clsMainDB.GetDataTable(lcquery, gcclientcode, gnyear, gndefaultdb(0), lcerrormessage, gcConvertValue)

                    If Not loDs Is Nothing Then
                        If loDs.Rows.Count > 0 Then
                            ValidateEntry = True
                            ' The bank name label is held at 30 characters. Longer names are cut
                            ' at 30, and shorter ones are padded with spaces up to 30.
                            If Len(loDs.Rows(0).Item("MMBNAME").ToString()) > 30 Then
                                loUsrCDSLDetails.lblcdsldivibankname.Text = loDs.Rows(0).Item("MMBNAME").ToString().Substring(0, 30)
                            Else
                                loUsrCDSLDetails.lblcdsldivibankname.Text = loDs.Rows(0).Item("MMBNAME").ToString().PadRight(30)
                            End If

                            ' Both values are trimmed before display, so any padding stored in the
                            ' lookup row does not reach the text boxes.
                            loUsrCDSLDetails.ctxtcdsldivibankid.Text = loDs.Rows(0).Item("BANKID").ToString().Trim()
                            loUsrCDSLDetails.ctxtcdsldivibankifsccode.Text = loDs.Rows(0).Item("MMBID").ToString().Trim()

                        Else
                            ' The MICR, IFSC and bank name are cleared on every miss. This stops a
                            ' stale bank name from staying next to a rejected MICR.
                            loUsrCDSLDetails.ctxtcdsldivibankmicr.Text = ""
                            loUsrCDSLDetails.ctxtcdsldivibankifsccode.Text = ""
                            loUsrCDSLDetails.lblcdsldivibankname.Text = ""
                            ' When the caption equals the PO bank name entry, the clearing still
                            ' happens but no message is shown. ValidateEntry is left at its False
                            ' default.
                            If mcTooltip = clsConsTreeListName.getCdslDetailsPObankname Then
                            Else
                                Dim lsresult As DialogResult
                                lsresult = XtraMessageBox.Show("Invalid MICR Number", "Failure")
                                ValidateEntry = False
                            End If
                        End If
                    End If


                ' Validates a bank name given in mcText, limited to the bank identified by
                ' gcbankid.
                Case "FINDDIVIBANK"

                    lcquery = ""

                    lcquery = lcquery & "Where BANKID='" & CStr(gcbankid) & "' and MMBNAME='" & SqlText(mcText) & "'"
                    lcquery += ""
                    lcquery = lcquery & "" & CStr(gcbankid) & "' and MMBNAME='" & SqlText(mcText) & "'"
                    If gcConvertValue = "YES" Then
                        gsloanholderno = Rnd
                        lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                        lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                    End If
                    ' A hit only sets the result. No bank label or id box is written in this
                    ' branch.
                    lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))

                    If lcfoundvalue = "" Then

                        XtraMessageBox.Show("Invalid Bank Name", "Failure")
                        ValidateEntry = False
                    Else
                        ValidateEntry = True
                    End If

                ' Validates a product description read from the product box on the CDSL panel. On
                ' a hit it fills the product name label.
                Case "FINDCDSLPRODNAME"

                    lcquery = ""
                    lcquery += ""
                    lcquery = lcquery & "Where PRODDESC='" & SqlText(loUsrCDSLDetails.ntxtcdslproduct.Text.ToString().Trim()) & "'"
                    If gcConvertValue = "YES" Then
                        gsloanholderno = Rnd
                        lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                        lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                    End If
                    lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                    If lcfoundvalue = "" Then

                        XtraMessageBox.Show("Invalid Product Code", "Failure")
                        ValidateEntry = False
                    Else
                        ' Values longer than 17 characters are cut to 17, while shorter ones are
                        ' padded only to 15. So a 16-character name keeps 16 characters, and a
                        ' 10-character name gains 5 spaces.
                        If lcfoundvalue.ToString().Length > 17 Then
                            loUsrCDSLDetails.lblcdslprodname.Text = lcfoundvalue.ToString().Substring(0, 17)
                        Else
                            loUsrCDSLDetails.lblcdslprodname.Text = lcfoundvalue.ToString().PadRight(15)
                        End If

                        ValidateEntry = True
                    End If

                ' Checks a product code given in mcText against PRODCD. It writes no label.
                Case "FINDCDSLPRODNO"

                        lcquery = ""
                        lcquery += ""
                        lcquery = lcquery & "Where PRODCD='" & SqlText(mcText) & "'"
                        If gcConvertValue = "YES" Then
                            gsloanholderno = Rnd
                            lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                            lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                        End If
                        lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                        If lcfoundvalue = "" Then
                            Dim lsresult As DialogResult
                            lsresult = XtraMessageBox.Show("", "Failure")
                            ValidateEntry = False
                        Else
                            ValidateEntry = True
                        End If


                ' Requires the product description in mcText to exist under the category passed in
                ' mcTooltip. The same value then appears in the failure message, so the user sees
                ' which category rejected it.
                Case "FINDCDSLPRODNAMEWITHCATEGORY"

                        lcquery += ""
                        lcquery = lcquery & "Where PRODDESC='" & SqlText(mcText) & "' AND CATEGORY='" & SqlText(mcTooltip) & "'"
                        lcquery += ""
                        If gcConvertValue = "YES" Then
                            gsloanholderno = Rnd
                            lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                            lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                        End If

                        lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                        If lcfoundvalue = "" Then

                            Dim lsresult As DialogResult
                            lsresult = XtraMessageBox.Show("Invalid Product Code for " & mcTooltip, "Failure")
                            ValidateEntry = False
                        Else
                            ValidateEntry = True
                        End If

                Case "FINDCDSLPRODNAMEWITHNAMECATEGORY"

                        '' in cdsl product code and product name with category(if the same name occurs for multiple categories)
                        lcquery = ""
                        lcquery += ""
                        ' All three conditions are joined with AND. A description shared by
                        ' several categories only passes when both the code in lcaddvalue1 and the
                        ' category in mcTooltip match the same row.
                        lcquery = lcquery & "Where PRODDESC='" & SqlText(mcText) & "' AND PRODCODE= '" & SqlText(lcaddvalue1) & "' AND CATEGORY= '" & SqlText(mcTooltip) & "'"

                        If gcConvertValue = "YES" Then
                            gsloanholderno = Rnd
                            lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                            lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                        End If

                        lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                        If lcfoundvalue = "" Then

                            XtraMessageBox.Show("Invalid Product Code for " & mcTooltip, "Failure")
                            ValidateEntry = False
                        Else
                            ValidateEntry = True
                        End If

                Case ""

                        lcquery = ""
                        lcquery = lcquery & "" & SqlText(mcTooltip) & "'"
                        lcquery = lcquery & "" & SqlText(mcText) & "'"
                        If gcConvertValue = "YES" Then
                            gsloanholderno = Rnd
                            lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                            lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                        End If

                        lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                        If lcfoundvalue = "" Then

                            XtraMessageBox.Show("" & mcTooltip, "Failure")
                            ValidateEntry = False
                        Else
                            ValidateEntry = True
                        End If

                Case ""

                        lcquery = ""
                        lcquery += ""
                        lcquery = lcquery & "" & SqlText(mcText) & ""
                        lcquery = lcquery & "" & SqlText(lcaddvalue1) & ""
                        lcquery = lcquery & "" & SqlText(mcTooltip) & "'"
                        If gcConvertValue = "YES" Then
                            gsloanholderno = Rnd
                            lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                            lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                        End If

                        lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                        If lcfoundvalue = "" Then

                            Dim lsresult As DialogResult
                            lsresult = XtraMessageBox.Show("", "Failure")
                            ValidateEntry = False
                        Else
                            ValidateEntry = True
                        End If

                Case ""

                        lcquery = ""
                        lcquery += ""
                        lcquery = lcquery & "" & SqlText(mcText) & "' "
                        lcquery = lcquery & "AND CATEGORY='" & SqlText(mcTooltip) & "'"
                        If gcConvertValue = "YES" Then
                            gsloanholderno = Rnd
                            lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                            lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                        End If

                        lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                        If lcfoundvalue = "" Then

                            XtraMessageBox.Show("", "Failure")
                            ValidateEntry = False
                        Else
                            ValidateEntry = True
                        End If

                ' Description and category come from mcText and mcTooltip, the same inputs as the
                ' category product check.
                Case "FINDCDSLPRODNONAME"

                        'MODIFIED IN CDSLHOLDERMOVAL WITH IN MOMENt PRODUCTNONAME SUGG' ''
                        lcquery = ""
                        lcquery += ""
                        lcquery = lcquery & "Where PRODDESC='" & SqlText(mcText) & "' "
                        lcquery = lcquery & "AND CATEGORY='" & SqlText(mcTooltip) & "'"
                        If gcConvertValue = "YES" Then
                            gsloanholderno = Rnd
                            lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                            lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                        End If

                        lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                        If lcfoundvalue = "" Then
                            Dim lsresult As DialogResult
                            lsresult = XtraMessageBox.Show("", "Failure")
                            ValidateEntry = False
                        Else
                            ValidateEntry = True
                        End If


                ' The query that runs matches ME_PRODDESC together with the category.
                Case "FINDCDSLPRODMENAME"

                        lcquery = ""
                        lcquery += ""
                        lcquery = lcquery & "Where PRODDESC='" & SqlText(mcText) & "' "
                        lcquery = lcquery & "AND CATEGORY='" & SqlText(mcTooltip) & "'"
                        lcquery = ""
                        lcquery += ""
                        ' ME_PRODDESC is compared with the text in mcText, and the category comes
                        ' from mcTooltip.
                        lcquery = lcquery & "Where ME_PRODDESC='" & SqlText(mcText) & "' "
                        lcquery = lcquery & "AND CATEGORY='" & SqlText(mcTooltip) & "'"
                        If gcConvertValue = "YES" Then
                            gsloanholderno = Rnd
                            lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                            lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                        End If

                        lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                        If lcfoundvalue = "" Then
                            XtraMessageBox.Show("Invalid Product Code", "Failure")
                            ValidateEntry = False
                        Else
                            ValidateEntry = True
                        End If

                ' Validates a remittance scheme code from the CDSL remittance box.
                Case "FINDCDSLREMISSCHM"

                    lcquery = ""
                    lcquery += ""
                    lcquery += ""
                    lcquery = lcquery & "Where REMITSCHMNO='" & SqlText(loUsrCDSLDetails.ctxtcdslremissischmcode.Text.ToString().Trim()) & "'"
                    ' PRODCD is compared without quotes, so gnMoveAnyThruId is inserted as a bare
                    ' value. The scheme code only passes for that product.
                    lcquery = lcquery & " AND PRODCD=" & gnMoveAnyThruId

                    If gcConvertValue = "YES" Then
                        gsloanholderno = Rnd
                        lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                        lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                    End If

                    lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                    If lcfoundvalue = "" Then
                        Dim lsresult As DialogResult
                        lsresult = XtraMessageBox.Show("Invalid Remittance Scheme Code", "Failure")
                        ValidateEntry = False
                    Else
                        ValidateEntry = True
                    End If



                ' Same product-scoped lookup as the scheme-code check, but it matches the scheme
                ' name box against REMITSCHMNAME instead.
                Case "FINDCDSLREMMISSCHM"

                    lcquery = ""
                    lcquery += ""
                    lcquery += ""
                    lcquery = lcquery & "Where REMITSCHMNAME='" & SqlText(loUsrCDSLDetails.ctxtcdslremmisschm.Text.ToString().Trim()) & "'"
                    ' Ties the name match to the current product in gnMoveAnyThruId, so the same
                    ' scheme name under another product is rejected.
                    lcquery = lcquery & " AND PRODCD = " & gnMoveAnyThruId
                    If gcConvertValue = "YES" Then
                        gsloanholderno = Rnd
                        lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                        lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                    End If

                    lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                    If lcfoundvalue = "" Then
                        Dim lsresult As DialogResult
                        lsresult = XtraMessageBox.Show("Invalid Remittance Scheme Name", "Failure")
                        ValidateEntry = False
                    Else
                        ValidateEntry = True
                    End If


                Case ""

                    lcquery = ""
                    lcquery += ""
                    lcquery += ""
                    lcquery = lcquery & "" & SqlText(mcText) & "'"
                    If gcConvertValue = "YES" Then
                        gsloanholderno = Rnd
                        lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                        lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                    End If

                    lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                    If lcfoundvalue = "" Then
                        Dim lsresult As DialogResult
                        lsresult = XtraMessageBox.Show("", "Failure")
                        ValidateEntry = False
                    Else
                        ValidateEntry = True
                    End If

                Case ""

                    lcquery = ""
                    lcquery += ""
                    ' Both inputs are trimmed and upper-cased before quote escaping. For example,
                    ' " abc " is sent as "ABC", so padding or case in the typed text cannot cause
                    ' a miss.
                    lcquery = lcquery & "" & SqlText(Trim(UCase(mcText))) & "'"
                    lcquery = lcquery & "" & SqlText(Trim(UCase(mcTooltip))) & "'"
                    If gcConvertValue = "YES" Then
                        gsloanholderno = Rnd
                        lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                        lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                    End If

                    lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                    If lcfoundvalue = "" Then
                        XtraMessageBox.Show("", "Failure")
                        ValidateEntry = False
                    Else
                        ValidateEntry = True
                    End If

                Case ""

                    lcquery += ""
                    lcquery += ""
                    lcquery = lcquery & "" & SqlText(mcTooltip) & "'"
                    lcquery = lcquery & "" & SqlText(mcText) & "' "
                    If gcConvertValue = "YES" Then
                        gsloanholderno = Rnd
                        lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                        lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                        Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                    End If

                    lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                    If lcfoundvalue = "" Then
                        Dim lsresult As DialogResult
                        lsresult = XtraMessageBox.Show("Invalid Product Code", "Failure")
                        ValidateEntry = False
                    Else
                        ValidateEntry = True
                    End If

                ' Validates an NSDL branch and family pair read from the NSDL details boxes. The
                ' failure message refers to the family code, since the branch is checked on its
                ' own under FINDNSDLBRANCHCODE.
                Case "FINDNSDLBRANCH"

                        lcquery = ""
                        lcquery += ""
                        lcquery = lcquery & "Where BRANCHCODE='" & SqlText(loUsrNSDLDetails.ctxtnsdlbranch.Text) & "' AND FAMILYCODE='" & SqlText(loUsrNSDLDetails.ctxtnsdlfamily.Text) & "' "

                        If gcConvertValue = "YES" Then
                            gsloanholderno = Rnd
                            lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                            lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                        End If

                        lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))


                        If lcfoundvalue = "" Then
                            Dim lsresult As DialogResult
                            lsresult = XtraMessageBox.Show("Invalid Family Code", "Failure")
                            ValidateEntry = False
                        Else
                            ValidateEntry = True

                        End If



                ' Validates the NSDL branch code by itself. The branch is read from the NSDL
                ' details box, not from mcText.
                Case "FINDNSDLBRANCHCODE"

                        lcquery = ""
                        lcquery += ""
                        lcquery = lcquery & "Where BRANCHCODE='" & SqlText(loUsrNSDLDetails.ctxtnsdlbranch.Text) & "'"

                        If gcConvertValue = "YES" Then
                            gsloanholderno = Rnd
                            lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                            lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                        End If
                        lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                        If lcfoundvalue = "" Then
                            Dim lsresult As DialogResult
                            lsresult = XtraMessageBox.Show("Invalid Branch Code", "Failure")
                            ValidateEntry = False
                            ' As with the CDSL branch, the box is cleared and focused so the user
                            ' has to re-enter the branch.
                            loUsrNSDLDetails.ctxtnsdlbranch.Text = ""
                            loUsrNSDLDetails.ctxtnsdlbranch.Focus()
                        Else
                            ValidateEntry = True
                        End If

                ' Validates the transaction code in the focused row of the NSDL POA grid. A found
                ' description is stored in lcpoadescription for other code on this form to use.
                Case "FINDNSDLTRANCODE"

                        lcquery = ""
                        lcquery += ""
                        lcquery += ""
                        ' The code comes from the grid's focused row, in the column named by
                        ' clsConsHoldmove.conTRANCODE. The caller must therefore have the intended
                        ' row focused.
                        lcquery = lcquery & "Where TRANCODE='" & SqlText(loUsrNSDLDetails.grvwnsdlpoadet.GetFocusedRowCellValue(clsConsHoldmove.conTRANCODE).ToString()) & "'"

                        If gcConvertValue = "YES" Then
                            gsloanholderno = Rnd
                            lcquery = lcquery & " OR HOLDERID='" & gsloanholderno
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql (For Encryption)" & lcquery)
                            lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SELECT HOLDERID,INTTRANREFNO,GROUPCODE,SCHEMECODE,SUBSCHEMECODE,BANGPARENTID BANKID,CBRANCHCODE BRANCHCODE,HOLDERNAME FROM  CCM_HOLDERCOAMODE1")
                            Logger.WriteLog(LogCategory.Info, "Validate Entry Sql After Encryption" & lcquery)
                        End If
                        lcfoundvalue = loCCMObj.GetRecord(lcquery, CInt(gcConvertValue))
                        If lcfoundvalue = "" Then
                            Dim lsresult As DialogResult
                            lsresult = XtraMessageBox.Show("Invalid POA Type", "Failure")
                            ValidateEntry = False
                        Else
                            ' The stored description is capped at 25 characters but, unlike the
                            ' labels, is never padded. A 30-character description keeps its first
                            ' 25 characters, and a 12-character one stays 12.
                            If lcfoundvalue.Length > 25 Then
                                lcpoadescription = lcfoundvalue.ToString().Substring(0, 25)
                            Else
                                lcpoadescription = lcfoundvalue.ToString()
                            End If
                            ValidateEntry = True
                        End If

            End Select

        Catch ex As Exception
            ' Every exception is handled here instead of propagating, so callers only ever see a
            ' Boolean result.
            handleException(ex, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' Makes text fit inside a single-quoted SQL literal by doubling each apostrophe, so O'Neil
    ''' becomes O''Neil. A Nothing input returns an empty string, which lets the branches
    ''' concatenate the result without a null check.
    ''' </summary>
    Private Shared Function SqlText(ByVal lcvalue As String) As String
        If lcvalue Is Nothing Then Return ""
        Return lcvalue.Replace("'", "''")
    End Function

End Class
