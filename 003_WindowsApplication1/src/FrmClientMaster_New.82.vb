' Decides whether the PAN on the client master form may be saved for a client by searching
' cl_client_details rows whose guid maps to that PAN in CMINVESTOR_ID_NEW. True lets the save go
' on; False stops it, mostly after a message box naming the clashing records. Inputs come from
' form controls and shared globals such as gComboStatus(16), gAcType, UserLevel, gDbType and
' gProdType, so the form must be filled in before the call. A first search phase runs only while
' the dummy-record box is unchecked, and a second phase follows for the same account types. Option
' Compare Text makes every = and <> string test here case-insensitive.
Option Compare Text

Imports BL = TORVEDOR.Methodology
Imports TORVEDOR
Imports System.Data.OleDb
Imports System.Data
Imports CC = CCMService.Common

Imports System.Linq

Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls

Imports DevExpress.XtraRichEdit.API.Native
Imports iTextSharp.text
Imports iTextSharp.text.pdf



Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    ''' <summary>
    ''' Returns its answer through the function name: each branch assigns Checkpaninld and most then
    ''' leave with Exit Function. lcfirm is only read here, never assigned. A non-blank lcfirm
    ''' selects the branches that add it to the queries and compare it with the firm-name field.
    ''' </summary>
    Public Function Checkpaninld(ByRef lcfirm As String) As Boolean
        Dim lcwhere As String

        Dim lcSql As String = ""
        Dim lcSqlnew As String = ""
        Dim lcrowcount As Integer = 0

        ' Starting at True means every guard below that simply exits accepts the PAN. Only the
        ' branches that assign False, and the Catch block, reject it.
        Checkpaninld = True
        'CHECK IF THIS Is IT ALREADY, THEN STOP THE INSERTION AND ALERT.

        If lcpancardno = "" Then
            Exit Function
        End If
        ' And evaluates all three parts, and the guard needs every one to hold: gComboStatus(16)
        ' equal to the literal tested, the NRI account box chkldnriacflag checked, and lcactype
        ' "1". When they do, the PAN is accepted unchecked.
        If gComboStatus(16) = "" And loUsrLDDetails.chkldnriacflag.CheckState = CheckState.Checked And lcactype = "1" Then
            Exit Function
        End If
        ' Every query reads the PAN from the AccessibleDescription of ctxtGenpan on
        ' gFrmClientMaster, not from its Text. When that description trims to "Pan", the check is
        ' skipped. This line runs outside the Try, so a failure reading the property reaches the
        ' caller rather than LogError.
        If gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.ToString().Trim() = "Pan" Then
            Exit Function
        End If

        ' loda holds the DataTable of the current lookup and is reused by several queries. The end
        ' of the account-type block disposes whatever it still refers to.
        Dim loda As DataTable

        ' lcretval is set only by the gComboStatus(16) test below. After that it only chooses
        ' between two appended query fragments and is never returned.
        Dim lcretval As Boolean = False
        Try
            ' Institutional clients, flagged by the ctxtinstitutionalclient text "Yes", skip the
            ' duplicate search and are accepted.
            If loUsrLDDetails.ctxtinstitutionalclient.Text.Trim() = "Yes" Then
                Checkpaninld = True
                Exit Function
            End If
            ' First probe: any client whose guid appears as an INVESTORID against this PAN in
            ' CMINVESTOR_ID_NEW. Doubling single quotes keeps an apostrophe in the PAN from ending
            ' the SQL literal early; for example O'X becomes O''X.
            lcSqlnew = "select * from cl_client_details "
            lcSqlnew += " where "
            lcSqlnew += " guid "
            lcSqlnew = lcSqlnew + " IN (SELECT INVESTORID FROM CMINVESTOR_ID_NEW WHERE PAN='" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim().Replace("'", "''") + "')"
            lcSqlnew += ""
            ' When gDbType is 1, the query text gets an extra clientcode alternative built from
            ' Rnd() and is written to the log through CC.Logger. It is then replaced by the output
            ' of CC.CommonCryptoEngine.EncryptSql, and the data-access call receives that
            ' transformed text. The same block is repeated before the later queries.
            If gDbType = 1 Then
                gnewclientcode = Rnd()
                lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
            End If
            ' objValidate.GetRecord returns text rather than a table. Any non-blank result accepts
            ' the PAN at once, so every duplicate search below runs only when this probe yields
            ' nothing.
            Dim lcvalue As String = objValidate.GetRecord(lcSqlnew, CInt(gDbType))
            If lcvalue <> "" Then
                Checkpaninld = True
                Exit Function
            End If
            ' All three operands test the same trimmed category text, so the condition comes down
            ' to that single comparison. When it holds, the PAN is accepted without further
            ' checks.
            If (gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.Trim() = "" AndAlso gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.Trim() = "") Or gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.Trim() = "" Then
                Checkpaninld = True
                Exit Function
            End If
            ' lcretval becomes True when gComboStatus(16) is "1002" or equals one of the other
            ' listed literals. The repeated operands add no extra cases.
            If gComboStatus(16) = "" Or gComboStatus(16) = "1002" Or gComboStatus(16) = "" Or gComboStatus(16) = "" Or gComboStatus(16) = "" Or gComboStatus(16) = "" Then
                lcretval = True
            End If

            ' Only account types 1, 3, 5 and 7 from leAcType are checked. For any other value the
            ' whole block is skipped and the initial True is returned.
            If leAcType.EditValue = 1 Or leAcType.EditValue = 3 Or leAcType.EditValue = 5 Or leAcType.EditValue = 7 Then
                ' With the dummy-record box unchecked, a first phase builds and runs direct and
                ' follow-up searches. When the box is checked, control goes straight to the second
                ' phase. That second phase runs for these account types either way, unless an
                ' earlier branch exits.
                If gFrmClientMaster.loUsrGenInfo.chkcreatedummyrecord.CheckState = CheckState.Unchecked Then
                    ' A non-blank lcfirm picks the branch that ties the searches to that firm
                    ' value. A blank one takes the Else branch further down, which searches on the
                    ' PAN alone before the UserLevel split.
                    If lcfirm.Trim() <> "" Then
                        ' Within the firm branch, LE-level users first run a plain PAN search, and
                        ' any hit rejects the PAN outright.
                        If UserLevel = "LE" Then
                            lcSqlnew = String.Empty
                            lcSqlnew += "select * from cl_client_details where guid "
                            lcSqlnew = lcSqlnew + " IN (SELECT INVESTORID FROM CMINVESTOR_ID_NEW WHERE PAN='" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim().Replace("'", "''") + "')"
                            If gDbType = 1 Then
                                gnewclientcode = Rnd()
                                lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                                CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                                lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
                            End If

                            ' modDataAccess.GetRecord runs the text against the configured
                            ' connection (gConstr, gConnectionType and the first gCraOleConstr
                            ' entry) and returns a DataTable. A Nothing result is handled like an
                            ' empty one.
                            loda = modDataAccess.GetRecord(lcSqlnew, gConstr, gConnectionType, gCraOleConstr(0), lcSql, gDbType)
                            If Not loda Is Nothing Then
                                If loda.Rows.Count > 0 Then
                                    lcSqlnew = String.Empty
                                    lcSqlnew = String.Empty
                                    Dim lcpanlist As String = ""
                                    Dim lcclientlist As String = ""

                                    ' One line per matching row is added to each list. Two
                                    ' matching clients therefore give two guid lines and two
                                    ' clientcode lines, each ended by vbCrLf.
                                    For lcrowcount = 0 To loda.Rows.Count - 1
                                        lcpanlist = lcpanlist + loda.Rows(lcrowcount)("guid").ToString() + vbCrLf

                                        lcclientlist = lcclientlist + loda.Rows(lcrowcount)("clientcode").ToString() + vbCrLf
                                    Next

                                    Dim lres As DialogResult
                                    ' The DialogResult is stored but never consulted, so the
                                    ' rejection that follows happens whichever button the user
                                    ' presses.
                                    lres = XtraMessageBox.Show("Pan Exisits for LE HAVING GUID as " + lcclientlist + " for client code  " + lcpanlist + "", "Check")
                                    Checkpaninld = False
                                    loda.Dispose()
                                    Exit Function
                                End If
                                loda.Dispose()
                            End If
                            ' After an empty direct search, a follow-up query is only built here,
                            ' not run. The shared step after both firm branches executes it. A
                            ' gAcType of "200" or blank gets the guid form; "LE" with a category
                            ' gets the category form.
                            If gAcType = "200" Or gAcType.Trim() = "" Then
                                lcSqlnew = String.Empty
                                lcSqlnew += "select * from cl_client_details "
                                lcSqlnew += " where guid "
                                lcSqlnew = lcSqlnew + " IN (SELECT INVESTORID FROM CMINVESTOR_ID_NEW WHERE PAN='" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim().Replace("'", "''") + "')"
                                lcSqlnew += ""
                                lcSqlnew += ""
                                If Not lcretval Then
                                    lcSqlnew += ""
                                Else
                                    lcSqlnew += ""
                                End If
                                If gDbType = 1 Then
                                    gnewclientcode = Rnd()
                                    lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                                    CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                                    lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
                                End If
                            ElseIf gAcType = "LE" And gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.Text <> "" Then
                                lcSqlnew = String.Empty
                                lcSqlnew += "select * from cl_client_details "
                                lcSqlnew += ""
                                lcSqlnew = lcSqlnew + " IN (SELECT INVESTORID FROM CMINVESTOR_ID_NEW WHERE PAN='" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim().Replace("'", "''") + "')"
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew += ""
                                ' The category EditValue is joined with &, which turns a
                                ' non-string value into text and a Nothing value into no text,
                                ' followed by a closing quote.
                                lcSqlnew &= "" & gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.EditValue & "'"
                                If Not lcretval Then
                                    lcSqlnew += ""
                                Else
                                    lcSqlnew += ""
                                End If
                                If gDbType = 1 Then
                                    gnewclientcode = Rnd()
                                    lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                                    CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                                    lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
                                End If
                            End If

                        Else

                            ' Non-LE users with a firm value search on the PAN with lcfirm
                            ' appended. Any hit rejects the PAN, with a message that shows lcfirm
                            ' in the client-code position.
                            lcSqlnew = String.Empty
                            lcSqlnew += "select * from cl_client_details where guid "
                            lcSqlnew = lcSqlnew + " IN (SELECT INVESTORID FROM CMINVESTOR_ID_NEW WHERE PAN='" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim().Replace("'", "''") + "')"
                            lcSqlnew = lcSqlnew + "" + lcfirm + "'"
                            If gDbType = 1 Then
                                gnewclientcode = Rnd()
                                lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                                CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                                lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
                            End If

                            loda = modDataAccess.GetRecord(lcSqlnew, gConstr, gConnectionType, gCraOleConstr(0), lcSql, gDbType)
                            If Not loda Is Nothing Then
                                If loda.Rows.Count > 0 Then
                                    lcSqlnew = String.Empty
                                    lcSqlnew = String.Empty
                                    Dim lcpanlist As String = ""
                                    Dim lcclientlist As String = ""

                                    ' Only clientcode values are gathered here; the firm value
                                    ' itself appears in the message.
                                    For lcrowcount = 0 To loda.Rows.Count - 1
                                        lcclientlist = lcclientlist + loda.Rows(lcrowcount)("clientcode").ToString() + vbCrLf
                                    Next

                                    Dim lres As DialogResult
                                    lres = XtraMessageBox.Show("Pan Exisits for LE HAVING GUID as " + lcclientlist + " for client code  " + lcfirm + "", "Check")
                                    loda.Dispose()
                                    Checkpaninld = False
                                    Exit Function
                                End If
                                loda.Dispose()
                            End If
                            ' Clearing first means that if gAcType is neither "200" nor "LE" with
                            ' a category, no follow-up query exists. The shared step then sets
                            ' loda to Nothing and the result stays True.
                            lcSqlnew = String.Empty
                            ' Unlike the LE-user branch above, a blank gAcType does not qualify
                            ' here; only "200" builds this form.
                            If gAcType = "200" Then
                                lcSqlnew = String.Empty
                                lcSqlnew += "select * from cl_client_details "
                                lcSqlnew += " where guid "
                                lcSqlnew = lcSqlnew + " IN (SELECT INVESTORID FROM CMINVESTOR_ID_NEW WHERE PAN='" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim().Replace("'", "''") + "')"
                                lcSqlnew += ""
                                lcSqlnew += ""
                                If Not lcretval Then
                                    lcSqlnew += ""
                                Else
                                    lcSqlnew += ""
                                End If
                                lcSqlnew = lcSqlnew + "" + lcfirm + "'"
                                If gDbType = 1 Then
                                    gnewclientcode = Rnd()
                                    lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                                    CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                                    lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
                                End If
                            ElseIf gAcType = "LE" And gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.Text <> "" Then
                                lcSqlnew = String.Empty
                                lcSqlnew += "select * from cl_client_details "
                                lcSqlnew += ""
                                lcSqlnew = lcSqlnew + " IN (SELECT INVESTORID FROM CMINVESTOR_ID_NEW WHERE PAN='" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim().Replace("'", "''") + "')"
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew &= "" & gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.EditValue & "'"
                                If Not lcretval Then
                                    lcSqlnew += ""
                                Else
                                    lcSqlnew += ""
                                End If
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew = lcSqlnew + "" + lcfirm + "'"
                                If gDbType = 1 Then
                                    gnewclientcode = Rnd()
                                    lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                                    CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                                    lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
                                End If
                            End If

                        End If

                    Else
                        ' With a blank firm value, the direct PAN search runs for every user
                        ' level. A hit rejects the PAN with the same guid and clientcode lists as
                        ' the LE branch.
                        lcSqlnew = String.Empty
                        lcSqlnew += "select * from cl_client_details where guid "
                        lcSqlnew = lcSqlnew + " IN (SELECT INVESTORID FROM CMINVESTOR_ID_NEW WHERE PAN='" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim().Replace("'", "''") + "')"
                        If gDbType = 1 Then
                            gnewclientcode = Rnd()
                            lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                            CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                            lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
                        End If

                        loda = modDataAccess.GetRecord(lcSqlnew, gConstr, gConnectionType, gCraOleConstr(0), lcSql, gDbType)

                        If Not loda Is Nothing Then
                            If loda.Rows.Count > 0 Then
                                lcSqlnew = String.Empty
                                Dim lcpanlist As String = ""
                                Dim lcclientlist As String = ""

                                For lcrowcount = 0 To loda.Rows.Count - 1
                                    lcpanlist = lcpanlist + loda.Rows(lcrowcount)("guid").ToString() + vbCrLf

                                    lcclientlist = lcclientlist + loda.Rows(lcrowcount)("clientcode").ToString() + vbCrLf
                                Next

                                Dim lres As DialogResult
                                lres = XtraMessageBox.Show("Pan Exisits for LE HAVING GUID as " + lcclientlist + " for client code  " + lcpanlist + "", "Check")
                                Checkpaninld = False
                                loda.Dispose()
                                Exit Function
                            End If
                            loda.Dispose()
                        End If
                        ' LE-level users always get a follow-up query: the guid form for gAcType
                        ' "200" or blank, otherwise the form that adds the category.
                        If UserLevel = "LE" Then
                            If gAcType = "200" Or gAcType = "" Then
                                lcSqlnew = String.Empty
                                lcSqlnew += "select * from cl_client_details "
                                lcSqlnew += " where guid "
                                lcSqlnew = lcSqlnew + " IN (SELECT INVESTORID FROM CMINVESTOR_ID_NEW WHERE PAN='" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim().Replace("'", "''") + "')"
                                lcSqlnew += ""
                                lcSqlnew += ""
                                If Not lcretval Then
                                    lcSqlnew += ""
                                Else
                                    lcSqlnew += ""
                                End If
                                If gDbType = 1 Then
                                    gnewclientcode = Rnd()
                                    lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                                    CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                                    lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
                                End If
                            Else
                                lcSqlnew = String.Empty
                                lcSqlnew += "select * from cl_client_details "
                                lcSqlnew += ""
                                lcSqlnew = lcSqlnew + " IN (SELECT INVESTORID FROM CMINVESTOR_ID_NEW WHERE PAN='" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim().Replace("'", "''") + "')"
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew &= "" & gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.EditValue & "'"
                                If Not lcretval Then
                                    lcSqlnew += ""
                                Else
                                    lcSqlnew += ""
                                End If
                                lcSqlnew += ""
                                lcSqlnew += ""
                            End If
                            ' Here the gDbType 1 transform runs once, after whichever of the two
                            ' follow-up forms was built.
                            If gDbType = 1 Then
                                gnewclientcode = Rnd()
                                lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                                CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                                lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
                            End If
                        Else
                            ' Other user levels get a follow-up only when gComboStatus(16) is
                            ' "1002".
                            If gComboStatus(16) = "1002" Then
                                lcSqlnew = String.Empty
                                ' loda is reset to Nothing; the table from the direct search was
                                ' already disposed above.
                                loda = Nothing
                                lcSqlnew = String.Empty
                                lcSqlnew += "select * from cl_client_details "
                                lcSqlnew += " where guid "
                                lcSqlnew = lcSqlnew + " IN (SELECT INVESTORID FROM CMINVESTOR_ID_NEW WHERE PAN='" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim().Replace("'", "''") + "')"
                                lcSqlnew += ""
                                lcSqlnew += ""
                                If Not lcretval Then
                                    lcSqlnew += ""
                                Else
                                    lcSqlnew += ""
                                End If
                                If gDbType = 1 Then
                                    gnewclientcode = Rnd()
                                    lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                                    CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                                    lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
                                End If
                            End If
                        End If

                    End If
                    ' Shared execution point for whichever follow-up query the first phase built.
                    ' Empty text produces no lookup, and loda is set to Nothing.
                    If lcSqlnew <> "" Then
                        ' And binds tighter than Or, so this reads as gProdType "CL", or gProdType
                        ' matching the second literal together with lnCheckFlag 1.
                        If gProdType = "CL" Or gProdType = "" And lnCheckFlag = 1 Then
                            ' When the query text contains "cdslstatusclient", the client's own
                            ' code from ctxtldowncode is excluded, so the record being entered is
                            ' not counted against itself. The test is > 0, so a match at position
                            ' 0 would not count.
                            If lcSqlnew.IndexOf("cdslstatusclient") > 0 Then
                                lcSqlnew = lcSqlnew + " AND CLICODE != '" + gFrmClientMaster.loUsrLDDetails.ctxtldowncode.Text.Replace("'", "''") + "'"
                            End If
                        End If
                        loda = modDataAccess.GetRecord(lcSqlnew, gConstr, gConnectionType, gCraOleConstr(0), lcSql, gDbType)
                    Else
                        loda = Nothing
                    End If
                    If Not loda Is Nothing Then
                        ' Follow-up rows lead to a join of cl_client_details and cminvestor_id_new
                        ' on guid and PAN. It returns guid, clientcode and category under fixed
                        ' aliases, so the loops can read named columns.
                        If loda.Rows.Count > 0 Then

                            Dim lcpanlist As String = ""
                            Dim lcclientlist As String = ""
                            Dim lcguid As DataTable
                            Dim lclelduccclientcategory As String = ""
                            lcSqlnew = String.Empty
                            lcSqlnew += "select a.investorid as guid,clientcode as clientcode,Uccclientcategory as lelduccclientcategory from cl_client_details a,cminvestor_id_new as b Where "
                            lcSqlnew += ""
                            lcSqlnew += ""
                            lcSqlnew = lcSqlnew + "a.guid=b.investorid and  b.pan='" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim().Replace("'", "''") + "'"
                            If gDbType = 1 Then
                                gnewclientcode = Rnd()
                                lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                                CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                                lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
                            End If

                            lcguid = modDataAccess.GetRecord(lcSqlnew, gConstr, gConnectionType, gCraOleConstr(0), lcSql, gDbType)

                            ' Both lcfirm branches collect the same lists, only with their
                            ' statements in a different order. The category test compares each row
                            ' with the whole accumulated text, so categories A then A give "A",
                            ' newline, "A", newline. A row is skipped only when its value equals
                            ' the entire text built so far.
                            If lcguid.Rows.Count > 0 Then
                                For lcrowcount = 0 To lcguid.Rows.Count - 1
                                    If lcfirm.Trim() <> "" Then
                                        lcpanlist = lcpanlist + lcguid.Rows(lcrowcount)("guid").ToString() + vbCrLf

                                        If lclelduccclientcategory <> lcguid.Rows(lcrowcount)("lelduccclientcategory").ToString() Then
                                            lclelduccclientcategory = lclelduccclientcategory + lcguid.Rows(lcrowcount)("lelduccclientcategory").ToString() + vbCrLf
                                        End If
                                    Else
                                        If lclelduccclientcategory <> lcguid.Rows(lcrowcount)("lelduccclientcategory").ToString() Then
                                            lclelduccclientcategory = lclelduccclientcategory + lcguid.Rows(lcrowcount)("lelduccclientcategory").ToString() + vbCrLf
                                        End If
                                        lcpanlist = lcpanlist + lcguid.Rows(lcrowcount)("guid").ToString() + vbCrLf
                                    End If
                                Next
                            Else
                                ' Without join rows, the lists are taken from loda instead, and
                                ' the PAN is then accepted.
                                For lcrowcount = 0 To loda.Rows.Count - 1
                                    If lcfirm.Trim() <> "" Then
                                        lcpanlist = lcpanlist + loda.Rows(lcrowcount)("guid").ToString() + vbCrLf

                                        If lclelduccclientcategory <> loda.Rows(lcrowcount)("lelduccclientcategory").ToString() Then
                                            lclelduccclientcategory = lclelduccclientcategory + loda.Rows(lcrowcount)("lelduccclientcategory").ToString() + vbCrLf
                                        End If
                                    Else
                                        If lclelduccclientcategory <> loda.Rows(lcrowcount)("lelduccclientcategory").ToString() Then
                                            lclelduccclientcategory = lclelduccclientcategory + loda.Rows(lcrowcount)("lelduccclientcategory").ToString() + vbCrLf
                                        End If
                                        lcpanlist = lcpanlist + loda.Rows(lcrowcount)("guid").ToString() + vbCrLf
                                    End If
                                Next
                                lcguid.Dispose()
                                Checkpaninld = True
                                Exit Function
                            End If
                            lcguid.Dispose()
                            ' Follow-up rows were found, so the outcome now depends on
                            ' gComboStatus(16). For the first status literal, a firm value that
                            ' differs from the trimmed leldfirmname EditValue accepts the PAN. The
                            ' same firm value, or a blank one, rejects it.
                            If gComboStatus(16) = "" Then
                                If lcfirm.Trim() <> "" Then
                                    If lcfirm <> gFrmClientMaster.loUsrLDDetails.leldfirmname.EditValue.Trim Then
                                        Checkpaninld = True
                                        Exit Function
                                    End If
                                    Checkpaninld = False
                                    Exit Function
                                End If
                                Checkpaninld = False
                                Exit Function
                            End If
                            ' Status "1000" runs one more lookup through a new clsValidate. A
                            ' blank result rejects the PAN and any text accepts it.
                            If gComboStatus(16) = "1000" Then
                                Dim lcvalidate As New clsValidate()
                                Dim lcret As String = ""
                                lcSqlnew = String.Empty
                                lcSqlnew += "select * from cl_client_details "
                                lcSqlnew += ""
                                lcSqlnew = lcSqlnew + " IN (SELECT INVESTORID FROM CMINVESTOR_ID_NEW WHERE PAN='" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim().Replace("'", "''") + "')"
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew += ""
                                If gDbType = 1 Then
                                    gnewclientcode = Rnd()
                                    lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                                    CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                                    lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
                                End If

                                lcret = lcvalidate.GetRecord(lcSqlnew, CInt(gDbType))

                                If lcret = "" Then
                                    Checkpaninld = False
                                    Exit Function
                                End If
                                Checkpaninld = True
                                Exit Function
                            End If
                            ' Status "1002" rejects when either UserLevel or gAcType is "LE", and
                            ' accepts otherwise.
                            If gComboStatus(16) = "1002" Then
                                If UserLevel = "LE" Or gAcType = "LE" Then
                                    Checkpaninld = False
                                    Exit Function
                                End If
                                Checkpaninld = True
                                Exit Function
                            End If
                            ' Any other status rejects. Every path inside this follow-up-rows
                            ' block therefore ends the method.
                            Checkpaninld = False
                            Exit Function
                        End If
                    Else
                        ' Setting True here does not exit. Control continues into the second phase
                        ' below, which may still reject the PAN.
                        Checkpaninld = True
                    End If
                End If

                ' Second phase: builds one query keyed on the PAN and the client code typed in
                ' ctxtClientCode, shaped by gAcType "200" and by UserLevel. Here the PAN's quotes
                ' are doubled without trimming it first, unlike in the first phase.
                If gAcType = "200" Then
                    If UserLevel = "LE" Then
                        lcSqlnew = String.Empty
                        lcSqlnew += ""
                        lcSqlnew += ""
                        lcSqlnew += ""
                        lcSqlnew += ""
                        lcSqlnew = lcSqlnew + "" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Replace("'", "''") + "'"
                        lcSqlnew = lcSqlnew + "" + ctxtClientCode.Text + "'"
                        If Not lcretval Then
                            lcSqlnew += ""
                        Else
                            lcSqlnew += ""
                        End If
                    Else
                        ' Non-LE users with gAcType "200" get a query that adds lcfirm ahead of
                        ' the PAN and the client code.
                        lcSqlnew = String.Empty
                        lcSqlnew += ""
                        lcSqlnew += ""
                        lcSqlnew += ""
                        lcSqlnew += ""
                        If Not lcretval Then
                            lcSqlnew += ""
                        Else
                            lcSqlnew += ""
                        End If
                        lcSqlnew = lcSqlnew + "" + lcfirm + "'"
                        lcSqlnew = lcSqlnew + "" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Replace("'", "''") + "'"
                        lcSqlnew = lcSqlnew + "" + ctxtClientCode.Text + "'"
                        ' With status "1002" and a blank firm value, the text just built is
                        ' discarded and rebuilt without lcfirm, so only the PAN and the client
                        ' code are used.
                        If gComboStatus(16) = "1002" And lcfirm.Trim() = "" Then
                            lcSqlnew = String.Empty
                            lcSqlnew += ""
                            lcSqlnew += ""
                            lcSqlnew += ""
                            lcSqlnew += ""
                            If Not lcretval Then
                                lcSqlnew += ""
                            Else
                                lcSqlnew += ""
                            End If
                            lcSqlnew = lcSqlnew + "" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Replace("'", "''") + "'"
                            lcSqlnew = lcSqlnew + "" + ctxtClientCode.Text + "'"
                        End If
                    End If
                Else
                    ' For any other gAcType, both user levels build a query from the PAN, the
                    ' client code and the category EditValue.
                    If UserLevel = "LE" Then
                        lcSqlnew = String.Empty
                        lcSqlnew += ""
                        lcSqlnew += ""
                        lcSqlnew += ""
                        lcSqlnew += ""
                        lcSqlnew += ""
                        lcSqlnew = lcSqlnew + "" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Replace("'", "''") + "'"
                        lcSqlnew = lcSqlnew + "" + ctxtClientCode.Text + "'"
                        lcSqlnew &= "" & gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.EditValue & "'"
                        If Not lcretval Then
                            lcSqlnew += ""
                        Else
                            lcSqlnew += ""
                        End If
                    Else
                        lcSqlnew = String.Empty
                        lcSqlnew += ""
                        lcSqlnew += ""
                        lcSqlnew += ""
                        lcSqlnew += ""
                        lcSqlnew += ""
                        lcSqlnew = lcSqlnew + "" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Replace("'", "''") + "'"
                        lcSqlnew = lcSqlnew + "" + ctxtClientCode.Text + "'"
                        lcSqlnew &= "" & gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.EditValue & "'"
                        lcSqlnew += ""
                        If Not lcretval Then
                            lcSqlnew += ""
                        Else
                            lcSqlnew += ""
                        End If
                    End If
                End If
                ' Unlike the first phase, the gDbType 1 transform runs once here for whichever
                ' query was built, rather than inside each builder.
                If lcSqlnew <> "" Then
                    If gDbType = 1 Then
                        gnewclientcode = Rnd()
                        lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                        CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                        lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
                    End If
                    loda = modDataAccess.GetRecord(lcSqlnew, gConstr, gConnectionType, gCraOleConstr(0), lcSql, gDbType)
                Else
                    loda = Nothing
                End If
                If Not loda Is Nothing Then
                    ' Rows here trigger the same join lookup as in the first phase. Its result
                    ' decides between a hard rejection and an informational message.
                    If loda.Rows.Count > 0 Then
                        Dim lcpanlist As String = ""
                        Dim lcclientlist As String = ""
                        lcSqlnew = String.Empty
                        lcSqlnew += "select a.investorid as guid,clientcode as clientcode,Uccclientcategory as lelduccclientcategory from cl_client_details a,cminvestor_id_new as b Where "
                        lcSqlnew += ""
                        lcSqlnew += ""
                        lcSqlnew = lcSqlnew + "a.guid=b.investorid and  b.pan='" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim().Replace("'", "''") + "'"
                        If gDbType = 1 Then
                            gnewclientcode = Rnd()
                            lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                            CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                            lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
                        End If
                        ' If GetRecord returns Nothing, reading Rows throws, and the Catch block
                        ' rejects the PAN. The same holds for the other join lookups.
                        Dim lcguid As DataTable = modDataAccess.GetRecord(lcSqlnew, gConstr, gConnectionType, gCraOleConstr(0), lcSql, gDbType)
                        If lcguid.Rows.Count > 0 Then
                            ' If the join finds rows and the category EditValue is anything other
                            ' than "UCC006", the PAN is rejected. Focus moves to the category
                            ' field so the user can change it.
                            If gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.EditValue <> "UCC006" Then
                                Dim lres As DialogResult
                                lres = XtraMessageBox.Show("Pan No. not valid Error", "Check")
                                Dim lbfocus As Boolean = gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.Focus()
                                Checkpaninld = False
                                lcguid.Dispose()
                                Exit Function
                            End If
                            ' Client codes are de-duplicated with IndexOf on the accumulated text,
                            ' which is a substring match. After "AB12" has been added, a later
                            ' "AB1" or "B12" is skipped as well.
                            For lcrowcount = 0 To lcguid.Rows.Count - 1
                                If lcclientlist.IndexOf(lcguid.Rows(lcrowcount)("clientcode").ToString()) < 0 Then
                                    lcclientlist = lcclientlist + lcguid.Rows(lcrowcount)("clientcode").ToString() + vbCrLf
                                End If
                            Next
                            Dim lresult As DialogResult
                            ' This message is informational only. The result does not change here;
                            ' the status checks below still decide it.
                            lresult = XtraMessageBox.Show("This pan is already mapped with other clientcode(s)" + vbCrLf + "Clientcode: " + lcclientlist, "Check")
                        Else
                            ' With no join rows and a category other than "UCC006", the rows of
                            ' loda are listed in a message and the PAN is rejected, with both
                            ' tables disposed.
                            If gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.EditValue <> "UCC006" Then
                                For lcrowcount = 0 To loda.Rows.Count - 1
                                    lcpanlist = lcpanlist + loda.Rows(lcrowcount)("guid").ToString() + vbCrLf
                                    If lcclientlist.IndexOf(loda.Rows(lcrowcount)("").ToString()) < 0 Then
                                        lcclientlist = lcclientlist + loda.Rows(lcrowcount)("").ToString() + vbCrLf
                                    End If
                                Next
                                Dim lres As DialogResult
                                lres = XtraMessageBox.Show("" + lcpanlist + "" + lcclientlist, "Check")
                                Checkpaninld = False
                                loda.Dispose()
                                lcguid.Dispose()
                                Exit Function
                            End If
                        End If
                        ' All three tests must hold: status "1002", UserLevel "200" and gAcType
                        ' "200" set True and fall through to the final dispose. Status "1000" runs
                        ' a clsValidate lookup instead. Any other status leaves the result as it
                        ' stood.
                        If gComboStatus(16) = "1002" And UserLevel = "200" And gAcType = "200" Then
                            Checkpaninld = True
                        ElseIf gComboStatus(16) = "1000" Then
                            Dim lcvalidate As New clsValidate()
                            Dim lcret As String = ""
                            lcSqlnew = String.Empty
                            lcSqlnew += ""
                            lcSqlnew += ""
                            lcSqlnew += ""
                            lcSqlnew += ""
                            lcSqlnew += ""
                            lcSqlnew = lcSqlnew + "" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Replace("'", "''") + "'"
                            lcSqlnew = lcSqlnew + "" + ctxtClientCode.Text + "'"
                            lcSqlnew += ""
                            lcSqlnew += ""
                            lcSqlnew += ""
                            If gDbType = 1 Then
                                gnewclientcode = Rnd()
                                lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                                CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                                lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
                            End If

                            ' A blank result from clsValidate rejects the PAN and any text accepts
                            ' it; both outcomes return at once.
                            lcret = lcvalidate.GetRecord(lcSqlnew, CInt(gDbType))

                            If lcret = "" Then
                                Checkpaninld = False
                                Exit Function
                            End If
                            Checkpaninld = True
                            Exit Function
                        End If
                    Else
                        ' No second-phase rows: lcactype "1" runs the join lookup again. The
                        ' ElseIf branch below, chosen by the lcactype and gProdType literals it
                        ' tests, runs the NRI lookup instead.
                        If lcactype = "1" Then
                            Dim lcpanlist As String = ""
                            Dim lcclientlist As String = ""
                            lcSqlnew = String.Empty
                            lcSqlnew += "select a.investorid as guid,clientcode as clientcode,Uccclientcategory as lelduccclientcategory from cl_client_details a,cminvestor_id_new as b Where "
                            lcSqlnew += ""
                            lcSqlnew += ""
                            lcSqlnew = lcSqlnew + "a.guid=b.investorid and  b.pan='" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim().Replace("'", "''") + "'"
                            If gDbType = 1 Then
                                gnewclientcode = Rnd()
                                lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                                CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                                lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
                            End If
                            Dim lcguid As DataTable = modDataAccess.GetRecord(lcSqlnew, gConstr, gConnectionType, gCraOleConstr(0), lcSql, gDbType)
                            If lcguid.Rows.Count > 0 Then
                                ' The rejection needs all three tests to hold: a category other
                                ' than "UCC006", the firm-name test and the status test. It then
                                ' focuses the category field as above.
                                If gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.EditValue <> "UCC006" And gFrmClientMaster.loUsrLDDetails.leldfirmname.EditValue <> "" And gComboStatus(16) = "" Then
                                    Dim lres As DialogResult
                                    lres = XtraMessageBox.Show("Pan No. not valid Error", "Check")
                                    Dim lbfocus As Boolean = gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.Focus()
                                    Checkpaninld = False
                                    lcguid.Dispose()
                                    Exit Function
                                End If
                                ' When the firm-name and status tests hold, the mapped client
                                ' codes are shown for information only, and the result is left
                                ' unchanged.
                                If gFrmClientMaster.loUsrLDDetails.leldfirmname.EditValue = "" And gComboStatus(16) = "" Then
                                    For lcrowcount = 0 To lcguid.Rows.Count - 1
                                        If lcclientlist.IndexOf(lcguid.Rows(lcrowcount)("clientcode").ToString()) < 0 Then
                                            lcclientlist = lcclientlist + lcguid.Rows(lcrowcount)("clientcode").ToString() + vbCrLf
                                        End If
                                    Next
                                    Dim lresult As DialogResult
                                    lresult = XtraMessageBox.Show("This pan is already mapped with other clientcode(s)" + vbCrLf + "Clientcode: " + lcclientlist, "Check")
                                End If
                            Else
                                If gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.EditValue <> "UCC006" And gComboStatus(16) = "" And lcactype = "" Then
                                    For lcrowcount = 0 To loda.Rows.Count - 1
                                        lcpanlist = lcpanlist + loda.Rows(lcrowcount)("guid").ToString() + vbCrLf
                                        If lcclientlist.IndexOf(loda.Rows(lcrowcount)("").ToString()) < 0 Then
                                            lcclientlist = lcclientlist + loda.Rows(lcrowcount)("").ToString() + vbCrLf
                                        End If
                                    Next
                                    Checkpaninld = False
                                End If
                            End If
                        ElseIf lcactype = "" And gProdType <> "" Then
                            Dim lcNriAccountType As String = ""
                            Dim lcNriAccountType1 As String = ""
                            ' Because of Or, a category other than "UCC006" is enough on its own
                            ' to run the NRI lookup.
                            If gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.EditValue <> "UCC006" Or (gComboStatus(16) = "" And (gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.EditValue <> "" AndAlso gFrmClientMaster.loUsrLDDetails.lelduccclientcategory.EditValue <> "")) Then
                                lcSqlnew = String.Empty
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew += ""
                                lcSqlnew = lcSqlnew + "a.guid=b.investorid and  b.pan='" + gFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim().Replace("'", "''") + "'"
                                lcSqlnew += ""
                                lcSqlnew += ""
                                If gComboStatus(16) = "" Then
                                    lcSqlnew += ""
                                End If
                                If gDbType = 1 Then
                                    gnewclientcode = Rnd()
                                    lcSqlnew = lcSqlnew + " or clientcode='" + gnewclientcode
                                    CC.Logger.WriteLog(CC.LogCategory.Info, "Error=" + lcSqlnew)
                                    lcSqlnew = CC.CommonCryptoEngine.EncryptSql(lcSqlnew, "<SQL_ENCRYPTION_KEY>")
                                End If
                                ' Any row rejects the PAN with the NRI message, after loda and the
                                ' lookup table are disposed.
                                Dim lcnriDt As DataTable = modDataAccess.GetRecord(lcSqlnew, gConstr, gConnectionType, gCraOleConstr(0), lcSql, gDbType)
                                If lcnriDt.Rows.Count > 0 Then
                                    XtraMessageBox.Show("Account with NRI category individual flag cannot be opened with same pan of resident indian individual", "Check")
                                    Checkpaninld = False
                                    loda.Dispose()
                                    lcnriDt.Dispose()
                                    Exit Function
                                End If
                            End If
                        End If
                    End If
                End If
                ' Releases the second-phase table on every path that reaches the end of the
                ' account-type block.
                If Not loda Is Nothing Then
                    loda.Dispose()
                End If
            End If
        Catch lcex As Exception
            ' Any exception, such as a failed query or an EditValue conversion, is logged through
            ' LogError and turns the result into False. An error therefore blocks the save instead
            ' of letting it through.
            LogError(lcex, Nothing)
            Checkpaninld = False
        End Try

    End Function


End Class
