' Looks up the full and masked forms of a stored identity number through an Oracle package
' function, and stores both on the form. The one method builds a select from dual. When the global
' crosscheck crypto flag is 1, it tags the query text and encrypts it. It then runs the query
' through GenerateDataSet using the shared Oracle connection globals. The caller's label picks
' which pair of form-level fields gets the two values, and the masked value is returned. Under
' Option Compare Text, every label comparison in the method ignores case.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Authentication
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Entity

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' dd is the value passed to the package's decrypt function, and aa is the label that chooses
    ''' the target fields. The result is dd unchanged when QC is disabled, or the masked number when
    ''' a row comes back and aa matches a branch. On any other path it is Nothing, because
    ''' decymaskaadhar is never assigned there. A call for a label overwrites that label's two
    ''' fields, so later readers of those fields see the most recent lookup.
    ''' </summary>
    Private Function decymaskaadhar(ByVal dd As String, ByVal aa As String) As String
        Dim sqll As String = ""
        Dim sql As String = ""
        Dim dtAadhar As New DataTable
        ' With IsQCEnabled False, no database call is made and the raw input is returned. Callers
        ' therefore cannot assume the result is masked, and no field is touched.
        If (crosschecklogin.IsQCEnabled = False) Then
            Return dd
        Else
            ' Single quotes in dd are doubled so the value stays one SQL string literal; for
            ' example, ab'c becomes 'ab''c' inside the call. Selecting from dual yields a single
            ' row, and only row 0 is read below.
            sqll = sqll & "select Pkg_Utility_Bak.Func_Get_Decrypted_Aadhar_Number('" & Replace(dd, "'", "''") & "') from dual"
            ' The query text is changed only when the global crypto flag equals exactly 1. The
            ' same flag is also passed to GenerateDataSet as its last argument, so the query's
            ' form and the flag stay in step.
            If gblCrosscheckcryptoflag = 1 Then
                ' Rnd returns a pseudo-random Single in the range 0 up to 1. It is kept in the
                ' shared global and appended on its own line, so the query text differs between
                ' calls even for the same dd.
                gblCrosscheckcryptoQueryStr = Rnd()
                sqll &= vbCrLf & gblCrosscheckcryptoQueryStr
                ' Logging runs before encryption, so the log holds the readable query together
                ' with its appended random line.
                CCMService.Common.Logger.WriteLog(LogCategory.General, sqll)
                ' Encryption replaces sqll as a whole. Text added to sqll after this line would
                ' not be part of the encrypted query.
                sqll = CommonCryptoEngine.EncryptSql(sqll, "<PIPE_KEY>")
            End If
            ' Runs over the shared Oracle connection globals and the first schema type. Every
            ' branch below reads DECRYPTED_MY_NUMBER and DECRYPTED_MASKED_NUMBER by name, so a
            ' result without those columns throws in whichever branch runs.
            dtAadhar = GenerateDataSet(sqll, gbloraconn, gblOraConnRej, gblOraSchemaType(0), sql, gblCrosscheckcryptoflag)
            dtAadhar.Dispose()
            ' An empty result skips every branch. The stored fields keep their earlier values and
            ' the function returns Nothing.
            If dtAadhar.Rows.Count > 0 Then
                ' Each branch follows one pattern: the full number goes into one field, the masked
                ' number into its partner field, and the masked number is returned. For example,
                ' aa = "Nom Pan Allotment Number" lands in the second branch because case is
                ' ignored. There is no fallback branch, so a new label needs its own branch and
                ' field pair.
                If (aa = "PAN ALLOTMENT NUMBER") Then
                    mcldaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcldmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcldmaskaadharnumber
                ElseIf (aa = "NOM PAN ALLOTMENT NUMBER") Then
                    mcldnomaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcldnommaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcldnommaskaadharnumber
                ElseIf (aa = "GUA PAN ALLOTMENT NUMBER") Then
                    mcldguraadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcldgurmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcldgurmaskaadharnumber
                ElseIf (aa = "FH KRA PAN") Then
                    mcfhkraaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcfhkramaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcfhkramaskaadharnumber
                ElseIf (aa = "SH KRA PAN") Then
                    mcshkraaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcshkramaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcshkramaskaadharnumber
                ElseIf (aa = "TH KRA PAN") Then
                    mcthkraaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcthkramaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcthkramaskaadharnumber
                ElseIf (aa = "CORR FH PAN") Then
                    mccdslfhaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mccdslfhmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mccdslfhmaskaadharnumber
                ElseIf (aa = "CORR SH PAN") Then
                    mccdslshaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mccdslshmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mccdslshmaskaadharnumber
                ElseIf (aa = "CORR TH PAN") Then
                    mccdslthaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mccdslthmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mccdslthmaskaadharnumber
                ElseIf (aa = "CORR GUA PAN") Then
                    mccdslguraadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mccdslgurmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mccdslgurmaskaadharnumber
                ElseIf (aa = "CORR1 NOM PAN") Then
                    mccdsl1nmaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mccdsl1nmmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mccdsl1nmmaskaadharnumber
                ElseIf (aa = "CORR1 NOM GUA PAN") Then
                    mccdsl1nmguraadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mccdsl1nmgurmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mccdsl1nmgurmaskaadharnumber
                ElseIf (aa = "CORR2 NOM PAN") Then
                    mccdsl2nmaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mccdsl2nmmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mccdsl2nmmaskaadharnumber
                ElseIf (aa = "CORR2 NOM GUA PAN") Then
                    mccdsl2nmguraadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mccdsl2nmgurmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mccdsl2nmgurmaskaadharnumber
                ElseIf (aa = "CORR3 NOM PAN") Then
                    mccdsl3nmaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mccdsl3nmmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mccdsl3nmmaskaadharnumber
                ElseIf (aa = "CORR3 NOM GUA PAN") Then
                    mccdsl3nmguraadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mccdsl3nmgurmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mccdsl3nmgurmaskaadharnumber
                ElseIf (aa = "NSDL1 NOM PAN") Then
                    mcnsdl1nmaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcnsdl1nmmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcnsdl1nmmaskaadharnumber
                ElseIf (aa = "NSDL2 NOM PAN") Then
                    mcnsdl2nmaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcnsdl2nmmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcnsdl2nmmaskaadharnumber
                ElseIf (aa = "NSDL3 NOM PAN") Then
                    mcnsdl3nmaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcnsdl3nmmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcnsdl3nmmaskaadharnumber
                ElseIf (aa = "FH CORR ID NUMBER") Then
                    mcfhcorrIdaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcfhcorrIdmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcfhcorrIdmaskaadharnumber
                ElseIf (aa = "FH PER ID NUMBER") Then
                    mcfhPerIdaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcfhPerIdmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcfhPerIdmaskaadharnumber
                ElseIf (aa = "SH CORR ID NUMBER") Then
                    mcshcorrIdaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcshcorrIdmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcshcorrIdmaskaadharnumber
                ElseIf (aa = "SH PER ID NUMBER") Then
                    mcshPerIdaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcshPerIdmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcshPerIdmaskaadharnumber
                ElseIf (aa = "TH CORR ID NUMBER") Then
                    mcthcorrIdaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcthcorrIdmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcthcorrIdmaskaadharnumber
                ElseIf (aa = "TH PER ID NUMBER") Then
                    mcthPerIdaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcthPerIdmaskaadharnumber = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcthPerIdmaskaadharnumber
                ElseIf (aa = "DINUID1") Then
                    mcDINUID1 = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcmaskDINUID1 = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcmaskDINUID1
                ElseIf (aa = "OTHER BILL NON UID NUMBER") Then
                    mcotherbillnouid = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcmaskotherbillnouid = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcmaskotherbillnouid
                ElseIf (aa = "POA UID NUMBER") Then
                    mcpoaUID = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcmaskpoaUID = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcmaskpoaUID
                ElseIf (aa = "CLI_DPP_POA_UID1") Then
                    mcdppoaUID1 = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcmaskdppoaUID1 = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcmaskdppoaUID1
                ElseIf (aa = "CR_FATCA_IDENTITY_PROOF_1") Then
                    mcfatca1idproof1 = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcmaskfatca1idproof1 = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcmaskfatca1idproof1
                ElseIf (aa = "CR_FATCA_IDENTITY_PROOF_2") Then
                    mcfatca1idproof2 = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcmaskfatca1idproof2 = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcmaskfatca1idproof2
                ElseIf (aa = "CR_FATCA_IDENTITY_PROOF_3") Then
                    mcfatca1idproof3 = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcmaskfatca1idproof3 = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcmaskfatca1idproof3
                ElseIf (aa = "CR_FATCA_IDENTITY_PROOF_4") Then
                    mcfatca1idproof4 = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcmaskfatca1idproof4 = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcmaskfatca1idproof4
                ElseIf (aa = "CR_FATCA_IDENTITY_PROOF_1_2") Then
                    mcfatca2idproof1 = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcmaskfatca2idproof1 = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcmaskfatca2idproof1
                ElseIf (aa = "CR_FATCA_IDENTITY_PROOF_2_2") Then
                    mcfatca2idproof2 = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcmaskfatca2idproof2 = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcmaskfatca2idproof2
                ElseIf (aa = "CR_FATCA_IDENTITY_PROOF_3_2") Then
                    mcfatca2idproof3 = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcmaskfatca2idproof3 = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcmaskfatca2idproof3
                ElseIf (aa = "CR_FATCA_IDENTITY_PROOF_4_2") Then
                    mcfatca2idproof4 = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcmaskfatca2idproof4 = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcmaskfatca2idproof4
                ElseIf (aa = "CR_FATCA_IDENTITY_PROOF_1_3") Then
                    mcfatca3idproof1 = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcmaskfatca3idproof1 = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcmaskfatca3idproof1
                ElseIf (aa = "CR_FATCA_IDENTITY_PROOF_2_3") Then
                    mcfatca3idproof2 = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcmaskfatca3idproof2 = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcmaskfatca3idproof2
                ElseIf (aa = "CR_FATCA_IDENTITY_PROOF_3_3") Then
                    mcfatca3idproof3 = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcmaskfatca3idproof3 = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcmaskfatca3idproof3
                ElseIf (aa = "CR_FATCA_IDENTITY_PROOF_4_3") Then
                    mcfatca3idproof4 = dtAadhar.Rows(0)("DECRYPTED_MY_NUMBER").ToString
                    mcmaskfatca3idproof4 = dtAadhar.Rows(0)("DECRYPTED_MASKED_NUMBER").ToString
                    decymaskaadhar = mcmaskfatca3idproof4
                End If
            End If
        End If

    End Function

End Class
