' Fills labels on the form's detail control in two ways: one sub-broker name label picked by a
' key, and thirty numbered identifier labels for a firm. Both methods build their SQL the same
' way: decrypted fragments are joined with the caller's values after their single quotes are
' doubled. When CommonData.IsEncrypt is 1, a random suffix is added and the text is encrypted
' before it goes to a data helper. Each method catches its own exceptions and hands them to
' CommonData.handleException instead of letting them reach the caller. Option Compare Text makes
' every string comparison here case-insensitive, including the key checks and the code matches.
Option Compare Text

Imports LdSchil.PLV

Imports CCMService.Common

Imports DevExpress.XtraEditors

Imports CommonForms.ClientLevel

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' ShowLabelidentifier sets this table reference to Nothing at the end of any run that gets
    ''' that far without an exception.
    ''' </summary>
    Private c3242c5c1ca2998e99909c52ce22b2edd As DataTable

    ''' <summary>
    ''' Setsubbrokname runs its lookup through this object's GetRecord, so it must be assigned
    ''' before that method is called.
    ''' </summary>
    Private moValidator As clsValidate

    ''' <summary>
    ''' Looks up one sub-broker name for a firm number and sub-broker code, then writes it into one
    ''' of four name labels chosen by lcTooltip. The text is either cut to 25 characters or padded
    ''' to 30.
    ''' </summary>
    Public Sub Setsubbrokname(ByVal lcTooltip As String, ByVal lcsubcode As String, ByVal lcfirmno As String)

        Try
            Dim lcQuery As String = ""
            lcQuery = String.Empty

            lcQuery = lcQuery + clsEncryption.DecryptString("A0LOwBAJmF8lA7JmG2TJpTn2NlGxlF==")
            lcQuery = lcQuery + clsEncryption.DecryptString("fqnSlqVRkKbeq.carmaBcsKRrbaVe4jIcVJKX2VKGOGQV0PPl8ck0A==")
            ' Replace doubles each single quote in the caller's value, so 12'3 becomes 12''3 and
            ' the quote stays inside the quoted literal. The same is done for lcsubcode on the
            ' next line.
            lcQuery = lcQuery + clsEncryption.DecryptString("Jq5OhOrz3IbcHsviYIbbsru==") + Replace(lcfirmno, "'", "''") + clsEncryption.DecryptString("A0Y==")
            lcQuery = lcQuery + clsEncryption.DecryptString("fqnSlqVRkKbeq.carma2rimsswp7KVY==") + Replace(lcsubcode, "'", "''") + clsEncryption.DecryptString("A0Y==")

            ' In encrypted mode a fresh Rnd value is appended to the query and also stored in the
            ' shared CommonData.lcnRandom, which is overwritten on every encrypted query. The
            ' plain query is logged before EncryptSql replaces it with the encrypted text.
            If CommonData.IsEncrypt = 1 Then
                CommonData.lcnRandom = CStr(Rnd())
                lcQuery = lcQuery & "" & CommonData.lcnRandom
                Logger.WriteLog(LogCategory.PRINT, "UsrLDDetails Setsubbrokname lcQuery  " & lcQuery)
                lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "M5QlkZ67C.carmacrimsswpNHVilN2xWX57GPbsaswpXlVafcuraVTbcnd8")
            End If


            ' The encryption flag is passed along with the query, so GetRecord receives plain or
            ' encrypted SQL matching the mode used above.
            Dim lcprice = moValidator.GetRecord(lcQuery, CInt(CommonData.IsEncrypt))
            ' A result equal to the empty string leaves all four labels as they were.
            If lcprice <> "" Then
                ' The length test runs on the trimmed value. A 40-character name shows its first
                ' 25 characters, while a 10-character name gets 20 trailing spaces to reach 30.
                ' Every label written here therefore ends up 25 or 30 characters long.
                If lcprice.ToString().Trim().Length > 25 Then
                    ' lcTooltip is matched against four decrypted keys, one per label, ignoring
                    ' case. A key that matches none of them sets no label.
                    If lcTooltip = clsEncryption.DecryptString("ccji==") Then
                        loUsrLDDetails.lblsubbroker1name.Text = lcprice.ToString().Trim().Substring(0, 25)
                    ElseIf lcTooltip = clsEncryption.DecryptString("ccjj==") Then
                        loUsrLDDetails.lblsubbroker2name.Text = lcprice.ToString().Trim().Substring(0, 25)
                    ElseIf lcTooltip = clsEncryption.DecryptString("ccjk==") Then
                        loUsrLDDetails.lblsubbroker3name.Text = lcprice.ToString().Trim().Substring(0, 25)
                    ElseIf lcTooltip = clsEncryption.DecryptString("ccjl==") Then
                        loUsrLDDetails.lblsubbroker4name.Text = lcprice.ToString().Trim().Substring(0, 25)
                    End If
                Else
                    ' PadRight never shortens text, and this branch only sees values of 25
                    ' characters or fewer, so the result is always exactly 30 characters.
                    If lcTooltip = clsEncryption.DecryptString("ccji==") Then
                        loUsrLDDetails.lblsubbroker1name.Text = lcprice.ToString().Trim.PadRight(30)
                    ElseIf lcTooltip = clsEncryption.DecryptString("ccjj==") Then
                        loUsrLDDetails.lblsubbroker2name.Text = lcprice.ToString().Trim.PadRight(30)
                    ElseIf lcTooltip = clsEncryption.DecryptString("ccjk==") Then
                        loUsrLDDetails.lblsubbroker3name.Text = lcprice.ToString().Trim.PadRight(30)
                    ElseIf lcTooltip = clsEncryption.DecryptString("ccjl==") Then
                        loUsrLDDetails.lblsubbroker4name.Text = lcprice.ToString().Trim.PadRight(30)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure in building the query, the lookup or a label write ends here, and labels
            ' already written keep their new text.
            CommonData.handleException(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Resets all thirty identifier labels to default texts, then overwrites the ones whose slot
    ''' number appears in the firm's rows. Each row also sets a code value from its third column.
    ''' </summary>
    Public Sub ShowLabelidentifier(ByVal lcfirmnumber As String)


        Try
            Dim lcQuery As String = ""
            Dim lcPrint As String = ""
            Dim loDtData As DataTable = Nothing

            ' These defaults are written before the query runs. A slot with no row, or a query
            ' that fails, therefore shows the default rather than text left over from an earlier
            ' firm.
            loUsrLDDetails.LabelControl89.Text = clsEncryption.DecryptString("ccm//WRapy1qZkQ==")
            loUsrLDDetails.LabelControl168.Text = clsEncryption.DecryptString("ccm//WRapy1u/db6      ")
            loUsrLDDetails.LabelControl163.Text = clsEncryption.DecryptString("ccm//WRapz1uhwsY=")
            loUsrLDDetails.LabelControl91.Text = clsEncryption.DecryptString("ccm//WRapzZ2roQ==")
            loUsrLDDetails.LabelControl164.Text = clsEncryption.DecryptString("ccm//WRapzp5pis=")
            loUsrLDDetails.LabelControl92.Text = clsEncryption.DecryptString("ccm/iZ+qsaiA")
            loUsrLDDetails.LabelControl165.Text = clsEncryption.DecryptString("ccm/iZ+qsd+8rcU=")
            loUsrLDDetails.LabelControl144.Text = clsEncryption.DecryptString("ccm/iZ+qseKpoQ==")
            loUsrLDDetails.LabelControl90.Text = clsEncryption.DecryptString("ccm/iZ+qse3Zuc8=")
            loUsrLDDetails.LabelControl145.Text = clsEncryption.DecryptString("ccm/iZ+qse7pYg==")
            loUsrLDDetails.LabelControl166.Text = clsEncryption.DecryptString("ccm/iZ+qsfKphtA=")
            loUsrLDDetails.LabelControl146.Text = clsEncryption.DecryptString("ccm/iZ+qsg7phtA=")
            loUsrLDDetails.LabelControl167.Text = clsEncryption.DecryptString("ccm/iZ+qsh7phtA=")
            loUsrLDDetails.LabelControl147.Text = clsEncryption.DecryptString("ccm/iZ+qsi7phtA=")
            loUsrLDDetails.LabelControl93.Text = clsEncryption.DecryptString("ccm/iZ+qsmVaVc8=")
            loUsrLDDetails.LabelControl148.Text = clsEncryption.DecryptString("ccm/iZ+qsnVaVc8=")
            loUsrLDDetails.LabelControl94.Text = clsEncryption.DecryptString("ccm/iZ+qsqmj2 9w=")
            loUsrLDDetails.LabelControl149.Text = clsEncryption.DecryptString("ccm/iZ+qsrmj2 9w=")
            loUsrLDDetails.LabelControl95.Text = clsEncryption.DecryptString("ccm/iZ+qstW2kw==")
            loUsrLDDetails.LabelControl150.Text = clsEncryption.DecryptString("ccm/iZ+qsuW2kw==")
            loUsrLDDetails.LabelControl96.Text = clsEncryption.DecryptString("ccm/iZ+qsxrGs40=")
            loUsrLDDetails.LabelControl151.Text = clsEncryption.DecryptString("ccm/iZ+qsyrGs40=")
            loUsrLDDetails.LabelControl97.Text = clsEncryption.DecryptString("ccm/iZ+qs2vKzRw==")
            loUsrLDDetails.LabelControl152.Text = clsEncryption.DecryptString("ccm/iZ+qs3vKzRw==")
            loUsrLDDetails.LabelControl143.Text = clsEncryption.DecryptString("ccm/iZ+qs5sZicc=")
            loUsrLDDetails.LabelControl153.Text = clsEncryption.DecryptString("ccm/iZ+qs6sZicc=")
            loUsrLDDetails.LabelControl142.Text = clsEncryption.DecryptString("ccm/iZ+qs+7qBlck=")
            loUsrLDDetails.LabelControl154.Text = clsEncryption.DecryptString("ccm/iZ+qs/7qBlck=")
            loUsrLDDetails.LabelControl155.Text = clsEncryption.DecryptString("ccm/iZ+qtA7qBlck=")
            loUsrLDDetails.LabelControl156.Text = clsEncryption.DecryptString("ccm/iZ+qtB7qBlck=")

            ' The query depends only on the firm number, again with its single quotes doubled
            ' before being placed between the decrypted fragments.
            lcQuery = String.Empty
            lcQuery = lcQuery + clsEncryption.DecryptString("A0LOwBAJmF8lA7JiUOfUwvEZu3dito8=")
            lcQuery = lcQuery + clsEncryption.DecryptString("fqnSlqVRkKbeq.carmaBOHk14VBPkF==") + Replace(lcfirmnumber, "'", "''") + clsEncryption.DecryptString("A0ZRTVeBrb1PeVk=")
            ' This is the same encrypted-mode path as in Setsubbrokname: a random suffix stored in
            ' CommonData.lcnRandom, a log of the plain text, then EncryptSql with the same key.
            If CommonData.IsEncrypt = 1 Then
                CommonData.lcnRandom = CStr(Rnd())
                lcQuery = lcQuery & "" & CommonData.lcnRandom
                Logger.WriteLog(LogCategory.PRINT, " UsrLDDetails ShowLabelidentifier lcQuery  " & lcQuery)
                lcQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQuery, "M5QlkZ67C.carmacrimsswpNHVilN2xWX57GPbsaswpXlVafcuraVTbcnd8")
            End If
            ' The helper gets the common database, its owner, the first entry of the connection
            ' details, the empty lcPrint and the encryption flag.
            loDtData = loDLForm.GetAnyRecord(lcQuery, CommonData.CommonDatabase, CommonData.CommonOwner, CommonData.ConnectionDetails(0), lcPrint, CommonData.IsEncrypt)
            ' With no rows, only the defaults set above remain and the table is not disposed.
            If loDtData.Rows.Count > 0 Then
                For lnI As Integer = 0 To loDtData.Rows.Count - 1
                    ' Val reads the leading number and CInt rounds it. A column value of 2.5 gives
                    ' Val 2.5 and CInt 2, so the check below compares 2.5 with 2 and skips the
                    ' row. A value of 3.0 gives 3 and passes.
                    Dim lnLoop As Integer = CInt(Val(loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GOv4m7n9ebytkfOHC9aes=")).ToString()))
                    ' A row is used for the slot its own number column names, so "01" fills slot
                    ' 1, and a non-numeric value throws and goes to the handler. Row order and gaps
                    ' do not matter: if slot 2 is missing, only slot 2 keeps its default.
                    If loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GOv4m7n9ebytkfOHC9aes=")).ToString() = lnLoop Then
                        Dim lcStr_Value As String = loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString()
                        Dim identifier As String = clsEncryption.DecryptString("sfDUlchmr7WLqcjHi8mxv+ls47Gvrcq5pTD0w7yNigo1Og==") & lnLoop & clsEncryption.DecryptString("A0o=")
                        ' The slot number picks a fixed label, and the label numbers do not follow
                        ' slot order; for example, slot 2 writes LabelControl168. A slot below 1
                        ' or above 30 writes no label, though the code step after this Select Case
                        ' still runs for that row.
                        Select Case lnLoop
                            Case 1
                                ' The shown text is a decrypted prefix followed by the value
                                ' padded to 20 characters. AB becomes AB plus 18 spaces, and a
                                ' 25-character value keeps all 25 because PadRight does not
                                ' truncate.
                                loUsrLDDetails.LabelControl89.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 2
                                loUsrLDDetails.LabelControl168.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 3
                                loUsrLDDetails.LabelControl163.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 4
                                loUsrLDDetails.LabelControl91.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 5
                                loUsrLDDetails.LabelControl164.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 6
                                loUsrLDDetails.LabelControl92.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 7
                                loUsrLDDetails.LabelControl165.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 8
                                loUsrLDDetails.LabelControl144.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 9
                                loUsrLDDetails.LabelControl90.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 10
                                loUsrLDDetails.LabelControl145.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 11
                                loUsrLDDetails.LabelControl166.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 12
                                loUsrLDDetails.LabelControl146.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 13
                                loUsrLDDetails.LabelControl167.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 14
                                loUsrLDDetails.LabelControl147.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 15
                                loUsrLDDetails.LabelControl93.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 16
                                loUsrLDDetails.LabelControl148.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 17
                                loUsrLDDetails.LabelControl94.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 18
                                loUsrLDDetails.LabelControl149.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 19
                                loUsrLDDetails.LabelControl95.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 20
                                loUsrLDDetails.LabelControl150.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 21
                                loUsrLDDetails.LabelControl96.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 22
                                loUsrLDDetails.LabelControl151.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 23
                                loUsrLDDetails.LabelControl97.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 24
                                loUsrLDDetails.LabelControl152.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 25
                                loUsrLDDetails.LabelControl143.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 26
                                loUsrLDDetails.LabelControl153.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 27
                                loUsrLDDetails.LabelControl142.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 28
                                loUsrLDDetails.LabelControl154.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 29
                                loUsrLDDetails.LabelControl155.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                            Case 30
                                loUsrLDDetails.LabelControl156.Text = clsEncryption.DecryptString("ccm//WRapy1f") & loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7GU0pqg2Lifwwl43gCnhs=")).ToString().PadRight(20)
                        End Select
                        ' The third column is trimmed and matched, ignoring case, against three
                        ' decrypted codes. A match sets identifier to the text 0, 1 or 2, since
                        ' the integer is converted to String; any other value keeps the text built
                        ' above.
                        Dim lcOrpValue As String = loDtData.Rows(lnI)(clsEncryption.DecryptString("jKw0ockHr7G5va+u9ebhx6EVwbk=")).ToString().Trim
                        Select Case lcOrpValue
                            Case clsEncryption.DecryptString("ccm//w==")
                                identifier = 0
                            Case clsEncryption.DecryptString("ccjvpQ==")
                                identifier = 1
                            Case clsEncryption.DecryptString("ccj0pQ==")
                                identifier = 2
                        End Select
                    End If
                Next
                ' Disposal happens only when rows were returned and the loop finished without
                ' throwing.
                loDtData.Dispose()
            End If
            ' The field is cleared whether or not rows were found, but an exception skips this
            ' line and leaves it unchanged.
            c3242c5c1ca2998e99909c52ce22b2edd = Nothing
        Catch ex As Exception
            ' An exception partway through the loop keeps the labels already filled. The remaining
            ' slots show their defaults.
            CommonData.handleException(ex, Nothing)
        End Try
    End Sub

End Class
