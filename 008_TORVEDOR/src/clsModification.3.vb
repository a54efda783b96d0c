Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports Resources

Partial Public Class clsModification
    ''' <summary>
    ''' Returns the query as a String typed as Object. A selection outside 1 to 8 gives an empty
    ''' string. tcClientcode is used only by selection 2, and tcCommonClientno only by selections 5,
    ''' 6 and 7.
    ''' </summary>
    Public Function getClientFeesModification(loclsconnect As clsconnection, tnAngleselection As Integer, tcClientcode As String, tcCommonClientno As Integer, Optional gcksinsql As String = Nothing) As Object
        Dim lcSQL As String = String.Empty

        Select Case tnAngleselection ' To decide whether to choose FUND or COVERAGE level angles.
            Case 1
                ' These angles are listed as 2B in ANGLEC in the NS_SCREEN_ANGLEC_TBL
                ' They are displayed at FUND level on SGU046 along with 19C, 2x and 3A
                lcSQL = ""
                lcSQL &= StringResources.ReadString(2544647) '- Line 1
                lcSQL &= StringResources.ReadString(2544783) '- Line 2 
                lcSQL &= StringResources.ReadString(182978) '- Line 3 
                lcSQL &= StringResources.ReadString(2544870) '- Line 4 
                lcSQL &= StringResources.ReadString(605786) '- Line 5 
                lcSQL &= StringResources.ReadString(2545042) '- Line 6 
                lcSQL &= StringResources.ReadString(2545153) '- Line 7 
                lcSQL &= StringResources.ReadString(2545262) '- Line 8 
                lcSQL &= StringResources.ReadString(2322703) '- Line 9 
                lcSQL &= StringResources.ReadString(2545416) '- Line 10 
                lcSQL &= StringResources.ReadString(2545578) '- Line 11 
                lcSQL &= StringResources.ReadString(2545740) '- Line 12 
                lcSQL &= StringResources.ReadString(574290) '- Line 13 
            Case 2 ' These angles are listed as 3A in ANGLEC in the NS_SCREEN_ANGLEC_TBL also
                ' They are displayed at FUND level on SGU046 along with 19C, 2B and 2x
                lcSQL = ""
                lcSQL &= StringResources.ReadString(2545821) '  - Line 1
                lcSQL &= StringResources.ReadString(648780) '  - Line 2 
                lcSQL &= StringResources.ReadString(2545940) '  - Line 3 
                ' Doubling single quotes keeps a code such as O'BRIEN inside one SQL literal, as
                ' O''BRIEN.
                lcSQL &= StringResources.ReadString(2546035) & Replace(tcClientcode, "'", "''") & StringResources.ReadString(751) '  - Line 4
            Case 3
                ' These angles are listed as NTF in ANGLEC in the NS_SCREEN_ANGLEC_TBL  
                lcSQL = ""
                lcSQL &= StringResources.ReadString(2546102)  '  - Line 1
                lcSQL &= StringResources.ReadString(2546234) '  - Line 2 
            ' Only one case runs, so lcSQL is still empty here even without a reset.
            Case 4
                '- Line 1
                lcSQL &= StringResources.ReadString(2546341) 'These angles are listed as 2x in ANGLEC in the NS_SCREEN_ANGLEC_TBL
                '- Line 2
                lcSQL &= StringResources.ReadString(2546477) 'These angles are listed as ANNUAL in ANGLEC in the NS_SCREEN_ANGLEC_TBL  
                '- Line 3
                lcSQL &= StringResources.ReadString(2546653) 'These angles are listed as 19C in ANGLEC in the NS_SCREEN_ANGLEC_TBL  
                '- Line 4
                lcSQL &= StringResources.ReadString(2546730) 'These angles are listed as APP in ANGLEC in the NS_SCREEN_ANGLEC_TBL  
            Case 5 'INVESTMENTS 
                lcSQL = ""
                lcSQL = StringResources.ReadString(2546866)
                lcSQL &= StringResources.ReadString(2547138)
                lcSQL &= StringResources.ReadString(2547344)
                lcSQL &= StringResources.ReadString(2547471)
                lcSQL &= StringResources.ReadString(2547550)
                lcSQL &= StringResources.ReadString(2547639)
                lcSQL &= StringResources.ReadString(2547760)
                ' tcCommonClientno is an Integer, so it always adds only digits (1234 adds "1234")
                ' and needs no quote escaping.
                lcSQL &= StringResources.ReadString(2379611) & tcCommonClientno & StringResources.ReadString(253554)
                lcSQL &= StringResources.ReadString(2547877)
                lcSQL &= StringResources.ReadString(2548000)
                lcSQL &= StringResources.ReadString(2548166)
                lcSQL &= StringResources.ReadString(2309427)
                lcSQL &= StringResources.ReadString(2309563)
            Case 6
                lcSQL = ""
                lcSQL &= StringResources.ReadString(2548332)
                lcSQL &= StringResources.ReadString(2548516)
                lcSQL &= StringResources.ReadString(2548613)
                ' When the number is 0, the client-number filter is left out entirely.
                If tcCommonClientno <> 0 Then
                    lcSQL &= StringResources.ReadString(2548654) & tcCommonClientno & StringResources.ReadString(53021)
                End If
                lcSQL &= StringResources.ReadString(2548737)

            Case 7
                lcSQL = ""
                lcSQL &= StringResources.ReadString(2548802)
                lcSQL &= StringResources.ReadString(2549082)
                lcSQL &= StringResources.ReadString(2549121) & tcCommonClientno & StringResources.ReadString(53021)
                lcSQL &= StringResources.ReadString(2549202)
            Case 8
                lcSQL = ""
                lcSQL &= StringResources.ReadString(2549265)
        End Select
        ' With the default Nothing this block is skipped, and the plain, untagged query is
        ' returned.
        If gcksinsql = StringResources.ReadString(2143) Then
            ' Rnd() gives a value from 0 up to but not including 1, stored as text. The public
            ' field keeps only the tag from the latest call on this instance.
            randomnum = Rnd()
            ' The tag is added before logging and encryption so that both include it.
            lcSQL &= StringResources.ReadString(2146) & randomnum
            Logger.WriteLog(LogCategory.General, StringResources.ReadString(2151) & lcSQL)
            ' Encryption comes last because its output is no longer plain query text.
            lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.General, StringResources.ReadString(2217) & lcSQL)
        End If
        Return lcSQL
    End Function


End Class
