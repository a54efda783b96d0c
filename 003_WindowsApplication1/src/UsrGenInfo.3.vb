' After the first-name box passes validation, copies the name into controls on the shared
' gfrmClientMaster form and, for one session code, builds a ten-character label identifier from
' the name and a value read from the database. It then sets the display client name and, when an
' application number exists, queries client records whose first name starts with the same letter
' and binds them to the debarred-entity grid. gvSessionFirmName selects the new ("N/A") or
' "Update" path, gvSessionDetails(16) selects which fields are filled, and gbpDeployEnv decides
' whether queries are logged and encrypted first. With Option Compare Text the string equality
' tests ignore case.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraGrid.Columns

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend Sub ctxtGenfirstname_Validated(sender As Object, e As System.EventArgs) Handles ctxtGenfirstname.Validated
        Dim clnt As Integer = 0

        ' A blank or whitespace-only first name leaves every other field untouched.
        If ctxtGenfirstname.Text.ToString.Trim = "" Then
            Exit Sub
        End If
        Try
            ' An empty gvSessionFirmName also exits before any field changes, so the master form
            ' must set its mode before this event fires.
            If gfrmClientMaster.gvSessionFirmName = "" Then Exit Sub
            ' Only this session code generates the label identifier.
            If gvSessionDetails(16) = "1379546" Then
                Dim lvIdentifierSql As String = "Select extract(YEAR From sysdate) From dual"
                Dim lvIdentifier As String
                Dim lvIDLength As Integer
                ' When gbpDeployEnv is 1 the query gets a fresh random key appended after the
                ' separator, is logged in plain form, then encrypted; the same flag goes to
                ' GetRecord.
                If gbpDeployEnv = 1 Then
                    gvRandomKey = CStr(Rnd())
                    lvIdentifierSql = lvIdentifierSql & "<separator>" & gvRandomKey
                    Logger.WriteLog(LogCategory.Query, "<log-prefix>" & lvIdentifierSql)
                    lvIdentifierSql = CommonCryptoEngine.EncryptSql(lvIdentifierSql, "<sql-encryption-key>")
                End If
                lvIdentifier = objDataAccess.GetRecord(lvIdentifierSql, gbpDeployEnv)
                If gfrmClientMaster.gvSessionFirmName = "N/A" Then
                    gvClientCode = lvIdentifier
                    ' Substring(0, 2) needs at least two trimmed characters; a one-character name
                    ' throws and the Catch handles it. On success clnt is 2 and lvIDLength 8, so
                    ' first name "Anna" with identifier "57" gives "An00000057"; PadLeft never
                    ' shortens a longer identifier.
                    clnt = Len(ctxtGenfirstname.Text.Trim.Substring(0, 2))
                    lvIDLength = 10 - clnt
                    gfrmClientMaster.loUsrLDDetails.ctxtldlabelidentifier8.Text = ctxtGenfirstname.Text.Trim.Substring(0, 2) + gvClientCode.PadLeft(lvIDLength, "0"c)
                    gfrmClientMaster.loUsrLDDetails.ctxtldlabelidentifier8.Enabled = False
                    ' Only these account types also copy the first name into the primary-name
                    ' field.
                    If gfrmClientMaster.leAcType.Text.Trim = "LIC OF INDIA-UTI" Or gfrmClientMaster.leAcType.Text.Trim = "LIC MF-UTI" Or gfrmClientMaster.leAcType.Text.Trim = "LIC OF INDIA-SPF" Or gfrmClientMaster.leAcType.Text.Trim = "SOVERIGEN GOLD BONDS" Then
                        gfrmClientMaster.loUsrNSDLDetails.ctxtnsdlprimaryname.Text = ctxtGenfirstname.Text.Trim
                    End If
                ElseIf gfrmClientMaster.gvSessionFirmName = "Update" Then
                    ' In Update mode the identifier is rebuilt only when gvLdBenefID, trimmed,
                    ' differs from the typed name.
                    If gvLdBenefID.Trim <> ctxtGenfirstname.Text Then
                        gvClientCode = lvIdentifier
                        clnt = Len(ctxtGenfirstname.Text.Trim.Substring(0, 2))
                        lvIDLength = 10 - clnt
                        gfrmClientMaster.loUsrLDDetails.ctxtldlabelidentifier8.Text = ctxtGenfirstname.Text.Trim.Substring(0, 2) + gvClientCode.PadLeft(lvIDLength, "0"c)
                        gfrmClientMaster.loUsrLDDetails.ctxtldlabelidentifier8.Enabled = False
                    End If
                End If
            End If
            ' These three session codes mirror the first name into the individual first-name
            ' field.
            If gvSessionDetails(16) = "SP" Or gvSessionDetails(16) = "GR" Or gvSessionDetails(16) = "TC" Then
                gfrmClientMaster.loUsrLDDetails.ctxtldindividualfirstname.Text = ctxtGenfirstname.Text.Trim
            End If

            ' The middle name is joined in only in the Else branch; the GR code also fills the
            ' beneficiary field with the same text.
            If ctxtGenmiddlename.Text.Trim = "" Then
                gfrmClientMaster.ctxtclientname.Text = ctxtGenfirstname.Text.Trim & "" & ctxtGenlastname.Text.Trim
                If gvSessionDetails(16) = "GR" Then
                    gfrmClientMaster.loUsrLDDetails.ctxtbeneficiaryac.Text = ctxtGenfirstname.Text.Trim & "" & ctxtGenlastname.Text.Trim
                End If
            Else
                gfrmClientMaster.ctxtclientname.Text = ctxtGenfirstname.Text.Trim & "" & ctxtGenmiddlename.Text.Trim & IIf(ctxtGenmiddlename.Text.Trim = "", "", "") & ctxtGenlastname.Text.Trim
                If gvSessionDetails(16) = "GR" Then
                    gfrmClientMaster.loUsrLDDetails.ctxtbeneficiaryac.Text = ctxtGenfirstname.Text.Trim & "" & ctxtGenmiddlename.Text.Trim & IIf(ctxtGenmiddlename.Text.Trim = "", "", "") & ctxtGenlastname.Text.Trim
                End If
            End If
            ' First letter plus "%" is a LIKE prefix pattern, e.g. "A%" matches every LDINDFN
            ' starting with A.
            Dim lvenquiry As String = ctxtGenfirstname.Text.Trim.Substring(0, 1) + "%"
            ' The lookup runs only when an application number exists.
            If gvAppNo.Trim <> "" Then
                Dim lvDebarrment As String = String.Empty
                Dim lvKeyID As String = String.Empty
                lvDebarrment += "SELECT CASE WHEN ld.LDTITLE = 167 THEN 'Mr' "
                lvDebarrment += "WHEN ld.LDTITLE = 153 THEN 'Ms' "
                lvDebarrment += " WHEN ld.LDTITLE = 154 THEN 'Mrs' "
                lvDebarrment += " WHEN ld.LDLGLENTITYTYPE = 1 THEN   ld.LDCLNAME  ELSE "
                lvDebarrment += " CASE WHEN ld.LDTITLE = 167 THEN 'Mr' WHEN ld.LDTITLE = 153 THEN 'Ms' WHEN ld.LDTITLE = 154 THEN 'Mrs' END "
                lvDebarrment += " || ' '|| ld.LDINDFN || ' '|| ld.LDINDMN|| ' '|| ld.LDINDLN "
                lvDebarrment += "END CPNAME,p.lcdsname PAN "
                lvDebarrment += "FROM ccmdb.clientdetails ld, FAADM.CBOLISTCODE p where p.lcdname = ld.LDPANNO "
                ' Quotes are doubled so values stay inside their SQL literals; a null EditValue
                ' makes ToString throw into the Catch.
                lvDebarrment = lvDebarrment + "AND p.lcdcslcode =1 AND p.lcdisucode=(SELECT CCMdb.FunGetSeq('13') FROM DUAL) AND ld.LDCLFLAG= '" + gfrmClientMaster.loUsrLDDetails.leldfirmname.EditValue.ToString.Trim.Replace("'", "''") + "'"
                lvDebarrment = lvDebarrment + " AND ld.LDPANNO IS NOT NULL AND ld.LDINDFN like '" + lvenquiry.Replace("'", "''") + "'"
                If gbpDeployEnv = 1 Then
                    gvRandomKey = CStr(Rnd())
                    lvDebarrment = lvDebarrment + "<separator>" + gvRandomKey
                    Logger.WriteLog(LogCategory.Query, "<log-prefix>" + lvDebarrment)
                    lvDebarrment = CommonCryptoEngine.EncryptSql(lvDebarrment, "<sql-encryption-key>")
                End If

                ' The result replaces the grid's data source, then each column's filter popup
                ' becomes a checked list.
                gfrmClientMaster.loUsrLDDetails.grConDebarredEntity.DataSource = funGetDetails(lvDebarrment, gvSystemEnvironment, gvBusinessDate, gvSessionKeys(0), lvKeyID, gbpDeployEnv)
                For iCnt As Integer = 0 To gfrmClientMaster.loUsrLDDetails.grVwDebarredEntity.Columns.Count - 1
                    gfrmClientMaster.loUsrLDDetails.grVwDebarredEntity.Columns(iCnt).OptionsFilter.FilterPopupMode = FilterPopupMode.CheckedList
                Next

            End If
        Catch ex As Exception
            ' Errors go to funErrorHandler without rethrow, so fields set before the failure keep
            ' their new values.
            funErrorHandler(ex, Nothing)
        End Try

    End Sub
End Class
