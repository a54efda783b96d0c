' Builds SQL text for account-merging and CDD-modification lookups from resource-stored fragments,
' choosing a query layout by an integer selection. Each method concatenates fragments in a fixed
' order, splices caller values in after doubling single quotes, and returns the text. When the
' optional flag equals a resource value, both methods append a suffix carrying a new Rnd value,
' log the plain text, encrypt it with a resource key and log the encrypted form. The suffix value
' is kept in the shared randomnum field until the next flagged call.
Imports CCMService
Imports CCMService.Common
Imports Resources

Partial Public Class clsModification
    ''' <summary>
    ''' Holds the text of the random suffix from the last flagged call of either method, and is
    ''' Nothing until the first such call.
    ''' </summary>
    Public randomnum As String

    ''' <summary>
    ''' Declared with no As clause, so the String is returned as Object. tcPannumber and tcFirm are
    ''' trimmed before use, so for selections 1 and 2 neither may be Nothing.
    ''' </summary>
    Function getAccountmerging(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcPannumber As String, _
                               ByVal tcFirm As String, Optional ByVal gcksinsql As String = Nothing)
        Dim tcsql As String = String.Empty
        Select Case tnAngleselection

            Case 1
                tcsql &= StringResources.ReadString(2493945)
                tcsql &= StringResources.ReadString(2493964)
                tcsql &= StringResources.ReadString(2494112)
                tcsql &= StringResources.ReadString(2494244)
                tcsql &= StringResources.ReadString(2494361)
                tcsql &= StringResources.ReadString(2494470)
                tcsql &= StringResources.ReadString(2494614)
                tcsql &= StringResources.ReadString(2494744)
                tcsql &= StringResources.ReadString(2494878)
                tcsql &= StringResources.ReadString(2494989)
                tcsql &= StringResources.ReadString(2495116)
                tcsql &= StringResources.ReadString(2495239)
                tcsql &= StringResources.ReadString(2495294)
                tcsql &= StringResources.ReadString(2495355)
                tcsql &= StringResources.ReadString(2495416)
                tcsql &= StringResources.ReadString(2495485)
                tcsql &= StringResources.ReadString(2495556)
                tcsql &= StringResources.ReadString(2495623)
                tcsql &= StringResources.ReadString(2495728)
                tcsql &= StringResources.ReadString(2495900)
                tcsql &= StringResources.ReadString(2496048)
                tcsql &= StringResources.ReadString(2496147)
                tcsql &= StringResources.ReadString(2496048)
                tcsql &= StringResources.ReadString(2496254)
                tcsql &= StringResources.ReadString(2496048)
                tcsql &= StringResources.ReadString(2496367)
                tcsql &= StringResources.ReadString(2496048)
                tcsql &= StringResources.ReadString(2496480)
                tcsql &= StringResources.ReadString(2496048)
                tcsql &= StringResources.ReadString(2496595)
                ' Trimming comes before quote doubling, so " AB'C " becomes AB''C, which stays
                ' inside one literal once resource 751 closes it.
                tcsql &= StringResources.ReadString(2496710) & tcPannumber.Trim.Replace("'", "''") & StringResources.ReadString(751)
                ' tcFirm is placed into two separate conditions, and each copy is trimmed and
                ' escaped on its own.
                tcsql &= StringResources.ReadString(2496801) & tcFirm.Trim.Replace("'", "''") & StringResources.ReadString(751)
                tcsql &= StringResources.ReadString(2496904) & tcFirm.Trim.Replace("'", "''") & StringResources.ReadString(751)

            ' Selection 2 repeats selection 1, except that the second fragment is replaced by two
            ' others and one more fragment follows the firm conditions. Any change to a shared
            ' fragment must be made in both cases.
            Case 2
                tcsql &= StringResources.ReadString(2493945)
                tcsql &= StringResources.ReadString(2497009)
                tcsql &= StringResources.ReadString(2497062)
                tcsql &= StringResources.ReadString(2494112)
                tcsql &= StringResources.ReadString(2494244)
                tcsql &= StringResources.ReadString(2494361)
                tcsql &= StringResources.ReadString(2494470)
                tcsql &= StringResources.ReadString(2494614)
                tcsql &= StringResources.ReadString(2494744)
                tcsql &= StringResources.ReadString(2494878)
                tcsql &= StringResources.ReadString(2494989)
                tcsql &= StringResources.ReadString(2495116)
                tcsql &= StringResources.ReadString(2495239)
                tcsql &= StringResources.ReadString(2495294)
                tcsql &= StringResources.ReadString(2495355)
                tcsql &= StringResources.ReadString(2495416)
                tcsql &= StringResources.ReadString(2495485)
                tcsql &= StringResources.ReadString(2495556)
                tcsql &= StringResources.ReadString(2495623)
                tcsql &= StringResources.ReadString(2495728)
                tcsql &= StringResources.ReadString(2495900)
                tcsql &= StringResources.ReadString(2496048)
                tcsql &= StringResources.ReadString(2496147)
                tcsql &= StringResources.ReadString(2496048)
                tcsql &= StringResources.ReadString(2496254)
                tcsql &= StringResources.ReadString(2496048)
                tcsql &= StringResources.ReadString(2496367)
                tcsql &= StringResources.ReadString(2496048)
                tcsql &= StringResources.ReadString(2496480)
                tcsql &= StringResources.ReadString(2496048)
                tcsql &= StringResources.ReadString(2496595)
                tcsql &= StringResources.ReadString(2496710) & tcPannumber.Trim.Replace("'", "''") & StringResources.ReadString(751)
                tcsql &= StringResources.ReadString(2496801) & tcFirm.Trim.Replace("'", "''") & StringResources.ReadString(751)
                tcsql &= StringResources.ReadString(2496904) & tcFirm.Trim.Replace("'", "''") & StringResources.ReadString(751)
                tcsql &= StringResources.ReadString(2497212)

            Case 3

        End Select

        ' Selections that add no fragments, such as 3 or any value other than 1 and 2, arrive here
        ' with tcsql empty. That empty text is returned unless the flag matches.
        If (gcksinsql = StringResources.ReadString(2143)) Then
            ' Rnd returns a Single from 0 up to but not including 1. Assigning it to the String
            ' field converts it once, and that same text is appended, so the suffix and randomnum
            ' always match.
            randomnum = Rnd()
            tcsql &= StringResources.ReadString(2146) & randomnum
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & tcsql)
            ' Encryption runs after the suffix is appended, so the suffix ends up inside the
            ' ciphertext. The log line after it records the encrypted form, which is what gets
            ' returned.
            tcsql = Common.CommonCryptoEngine.EncryptSql(tcsql, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & tcsql)
        End If

        Return tcsql
    End Function


    ''' <summary>
    ''' Works like getAccountmerging, but values are not trimmed: Replace only doubles quotes, so
    ''' leading and trailing spaces reach the SQL unchanged. tcpanno is used by selections 3, 5 and
    ''' 6, and tccategorycode only by selection 7.
    ''' </summary>
    Function getCDDModification(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcpanno As String, ByVal tccategorycode As String, _
                                Optional ByVal gcksinsql As String = Nothing)
        Dim tcsql As String = String.Empty

        ' Some cases reset tcsql before appending and others append directly. Because tcsql starts
        ' empty and only one case runs, both forms produce the same text.
        Select Case tnAngleselection

            Case 1
                tcsql = ""
                tcsql &= StringResources.ReadString(2497311)

            Case 2
                tcsql = ""
                tcsql &= StringResources.ReadString(2497605)

            Case 3
                tcsql = ""
                tcsql &= StringResources.ReadString(2498005)
                tcsql &= StringResources.ReadString(2498082) & Replace(tcpanno, "'", "''") & StringResources.ReadString(2498274)
                tcsql &= StringResources.ReadString(1643486)

            Case 4
                tcsql &= StringResources.ReadString(2498287)

            Case 5
                tcsql &= StringResources.ReadString(2498475)
                tcsql &= StringResources.ReadString(2498590)
                tcsql &= StringResources.ReadString(2498732)
                tcsql &= StringResources.ReadString(2498815)
                tcsql &= StringResources.ReadString(2498884)
                tcsql &= StringResources.ReadString(2498967)
                tcsql &= StringResources.ReadString(2499040)
                tcsql &= StringResources.ReadString(2499111)
                tcsql &= StringResources.ReadString(2499178)
                tcsql &= StringResources.ReadString(2499261)
                tcsql &= StringResources.ReadString(2499364)
                tcsql &= StringResources.ReadString(2499463)
                tcsql &= StringResources.ReadString(2499588)
                tcsql &= StringResources.ReadString(2499703)
                ' Selection 5 builds the longest query: fourteen fixed fragments come before the
                ' escaped PAN value, and one more fragment follows its closing fragment.
                tcsql &= StringResources.ReadString(2499792) & Replace(tcpanno, "'", "''") & StringResources.ReadString(2499990)
                tcsql &= StringResources.ReadString(2500001)

            Case 6
                tcsql = ""
                tcsql = StringResources.ReadString(2500173)
                tcsql &= StringResources.ReadString(2500371) & Replace(tcpanno, "'", "''") & StringResources.ReadString(2500543)

            Case 7
                tcsql = ""
                tcsql &= StringResources.ReadString(2500699)
                ' The category code is closed with resource 751, the same fragment that closes the
                ' values in getAccountmerging.
                tcsql &= StringResources.ReadString(2500790) & Replace(tccategorycode, "'", "''") & StringResources.ReadString(751)

            Case 8

        End Select

        ' Same tail as in getAccountmerging, and it writes the same randomnum field. After calls
        ' to both methods, the field holds the suffix from whichever flagged call ran last.
        If ((gcksinsql = StringResources.ReadString(2143))) Then
            randomnum = Rnd()
            tcsql &= StringResources.ReadString(2146) & randomnum
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & tcsql)
            tcsql = Common.CommonCryptoEngine.EncryptSql(tcsql, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & tcsql)
        End If

        Return tcsql
    End Function

End Class
