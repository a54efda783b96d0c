' Handles the form's contact-search request by building a SQL query over contacts, document items
' and client corporations and passing it to a common search dialog. The first field of the chosen
' row is used as the contact ID to reload the form. When encryption is on, the query makes an
' encrypt-then-decrypt round trip with a random salt appended and then stripped. Option Compare
' Text makes the string = tests below case-insensitive.
Option Compare Text

Partial Public Class frmInstitutionalClient
    Inherits DevExpress.XtraEditors.XtraForm

    Dim objcmf As LDcommonFunctions

    Dim piClientCorpNo As Integer
    Dim pcClientContactID As String

    Private Sub btnSearchCon_Click() Handles Me.SearchContactRequested
        Try
            Dim lsSQL As String
            Dim objForm As frmCommonSearch

            objForm = New frmCommonSearch

            lsSQL = ""
            lsSQL = lsSQL & CCMService.Common.cc_SelectStr
            lsSQL = lsSQL & vbCrLf & "  cditms.itm_nme as DocumentOf,"
            lsSQL = lsSQL & vbCrLf & "  cdicot.cot_nme as Contact_Person,"
            lsSQL = lsSQL & vbCrLf & "  cdicot.cot_ctyp as Contact_Type,"
            lsSQL = lsSQL & vbCrLf & "  cdicbr.cbr_nme as Client_Corp,"
            lsSQL = lsSQL & CCMService.Common.cc_FromStr
            ' The left join to cdicbr keeps contacts with no live corporation, leaving Client_Corp
            ' empty for them.
            lsSQL = lsSQL & vbCrLf & vbTab & "RIGHT JOIN cdicot ON cdicot.cot_clnno=cdiclm.clm_clnno and cdicot.cot_seqno='1' and cdicot.cot_sts<>'9' left join cdicbr on cdicbr.cbr_cbrno=cdicot.cot_cbrno and cdicbr.cbr_sts<>'9' "
            lsSQL = lsSQL & CCMService.Common.cc_GetJointStr
            lsSQL = lsSQL & ""

            If gsCryptoFlag = CCMService.Common.CommonCryptoEngine.CryptoFlagEncrypted Then
                gsSQLSalt = CStr(Rnd())
                lsSQL = lsSQL & CCMService.Common.CommonCryptoEngine.gTokenInfo.SubQuerieDelimiter & gsSQLSalt
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "SQL before encryption: " & lsSQL)
                lsSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSQL, "<sql-encryption-key>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "SQL after encryption: " & lsSQL)
            End If

            If gsCryptoFlag = CCMService.Common.CommonCryptoEngine.CryptoFlagEncrypted Then
                lsSQL = CCMService.Common.CommonCryptoEngine.DecryptSql(lsSQL, "<sql-decryption-key>")
                Dim pcSQLArray() As String
                ' Split with no limit on the sub-query delimiter; element 0 is the SQL before the
                ' appended salt, so the salt never reaches the search form.
                pcSQLArray = Split(lsSQL, CCMService.Common.CommonCryptoEngine.gTokenInfo.SubQuerieDelimiter, -1, CompareMethod.Text)
                lsSQL = pcSQLArray(0)
            End If
            pcmultisearch = ""
            With objForm
                .pcColWidth = "195,100,110,150"
                .pcSearchFormCap = "Search Institutional Client Contact"
                .Height = 348
                .SearchSQL = lsSQL
                .SearchFiledsList = "1|cot_nme|2|cot_ctyp|3|cbr_nme"
                Dim result As DialogResult = .ShowDialog(Me)
            End With

            ' An empty return string means no row was picked, and the form keeps its current data.
            If objForm.pcSearchRetString = "" Then
                Exit Sub
            End If

            Dim pcArray() As String
            pcArray = Split(objForm.pcSearchRetString, CCMService.Common.csWinInputDelimiter, -1, CompareMethod.Text)

            ' A return string without the delimiter yields the whole string here.
            pcClientContactID = pcArray(0).ToString()
            ' Clearing first stops values from the previous contact surviving where the fill finds
            ' nothing.
            objcmf.LD_ClearControls(Me)

            FillInsClientCorpDetails(pcClientContactID.ToString)

            ' This runs after FillInsClientCorpDetails, so it sees whatever value that call leaves
            ' in piClientCorpNo.
            FillLinkageInCorp(piClientCorpNo)

            Me.chkldSTTtax.Enabled = False

        Catch ex As Exception
            ' A failure in any fill step is logged, and the form stays as far as it got.
            LogError(ex, Nothing)
        End Try
    End Sub

End Class
