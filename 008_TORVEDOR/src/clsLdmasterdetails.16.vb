' Builds SQL text for three lookups by joining fixed fragments read from StringResources, with the
' fragment set chosen by the mode number passed as tnAngleselection. Codes supplied by the caller
' are spliced in with their apostrophes doubled, in most modes only when they are not blank. Every
' function then runs the same tail: when the optional flag matches resource 2143, it appends a
' Rnd() value, logs the text, passes it through CommonCryptoEngine.EncryptSql and logs the result.
' The functions only return strings; they write nothing besides the RandomNum member.
Imports CCMService.Common
Imports Resources
Partial Public Class clsLdmasterdetails

    ''' <summary>
    ''' Only modes 1 and 3 produce fragments here; any other mode leaves sql as String.Empty before
    ''' the flag tail runs.
    ''' </summary>
    Function getLDEmployeeMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcEmployeeCode As String, Optional ByVal gcksinsql As String = "0") As String
        Dim sql As String = String.Empty
        Dim lnMode As Integer = 0
        lnMode = tnAngleselection
        Select Case lnMode
            Case 1

                sql = StringResources.ReadString(1936924)
                sql &= StringResources.ReadString(1937011)
                sql &= StringResources.ReadString(1937100)
                sql &= StringResources.ReadString(1937201)
                sql &= StringResources.ReadString(1937288)
                sql &= StringResources.ReadString(1937369)
                sql &= StringResources.ReadString(1937462)
                sql &= StringResources.ReadString(1937555)
                sql &= StringResources.ReadString(1937648)
                sql &= StringResources.ReadString(1937721)
                sql &= StringResources.ReadString(1937796)
                sql &= StringResources.ReadString(1937875)
                sql &= StringResources.ReadString(1937954)
                sql &= StringResources.ReadString(1938017)
                sql &= StringResources.ReadString(1938088)
                sql &= StringResources.ReadString(1938173)
                ' The filter is added only when the code has non-blank content, but the code is
                ' appended untrimmed, so " AB " keeps its spaces between fragment 1938230 and
                ' closing fragment 751.
                If tcEmployeeCode.Trim() <> String.Empty Then
                    ' Each apostrophe is doubled, so O'NEIL is spliced in as O''NEIL.
                    sql += StringResources.ReadString(1938230) + tcEmployeeCode.Replace("'", "''") + StringResources.ReadString(751)
                End If
            Case 3
                sql = StringResources.ReadString(1938283)
                sql &= StringResources.ReadString(1938364)
                sql &= StringResources.ReadString(1938435)
        End Select
        ' The flag is compared as a string against resource 2143, so the default "0" takes
        ' whatever branch that comparison gives.
        If gcksinsql = StringResources.ReadString(2143) Then
            ' Rnd() returns a Single in [0,1), and appending it makes repeated calls produce
            ' different text. The value is stored in RandomNum rather than a local, so the last
            ' one stays after the call returns.
            RandomNum = Rnd()
            sql = sql & StringResources.ReadString(2146) & RandomNum
            ' The plain text is logged before EncryptSql replaces sql, and its output is logged
            ' afterwards; callers receive only the transformed string.
            Logger.WriteLog(LogCategory.SQL, StringResources.ReadString(2151) & sql)
            sql = CommonCryptoEngine.EncryptSql(sql, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SQL, StringResources.ReadString(2217) & sql)
        End If
        Return sql
    End Function
    ''' <summary>
    ''' Modes 1 and 2 build different fragment sets, and each takes an optional exchange-code
    ''' filter; mode 3 uses no input; any other mode leaves sql empty.
    ''' </summary>
    Function getLDExchangecreation(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcExchangecode As String, Optional ByVal gcksinsql As String = "0") As String
        Dim sql As String = String.Empty
        Dim lnMode As Integer = 0
        lnMode = tnAngleselection
        Select Case lnMode
            Case 1
                sql = StringResources.ReadString(1938544)
                sql &= StringResources.ReadString(1938619)
                sql &= StringResources.ReadString(1938682)
                sql &= StringResources.ReadString(1938745)
                sql &= StringResources.ReadString(1938812)
                sql &= StringResources.ReadString(1938875)
                sql &= StringResources.ReadString(1938954)
                sql &= StringResources.ReadString(1939051)
                sql &= StringResources.ReadString(1939134)
                sql &= StringResources.ReadString(1939231)
                sql &= StringResources.ReadString(1939320)
                sql &= StringResources.ReadString(1939423)
                sql &= StringResources.ReadString(1939488)
                sql &= StringResources.ReadString(1939577)
                sql &= StringResources.ReadString(1834950)
                If tcExchangecode.Trim() <> String.Empty Then
                    ' Mode 1 opens the exchange filter with fragment 1939670, while mode 2 below
                    ' reuses 1938230, the same opener as the employee builder; both close with
                    ' 751.
                    sql += StringResources.ReadString(1939670) + tcExchangecode.Replace("'", "''") + StringResources.ReadString(751)
                End If
            Case 2
                sql = StringResources.ReadString(1939705)
                sql &= StringResources.ReadString(1939776)
                sql &= StringResources.ReadString(1939823)
                sql &= StringResources.ReadString(1939888)
                sql &= StringResources.ReadString(1939955)
                sql &= StringResources.ReadString(1940018)
                sql &= StringResources.ReadString(1940099)
                sql &= StringResources.ReadString(1940196)
                sql &= StringResources.ReadString(1940269)
                If tcExchangecode.Trim() <> String.Empty Then
                    sql += StringResources.ReadString(1938230) + tcExchangecode.Replace("'", "''") + StringResources.ReadString(751)
                End If
            Case 3
                sql = StringResources.ReadString(1940332)
                sql &= StringResources.ReadString(1940441)
        End Select
        ' The same flag tail as in the employee builder, applied to whichever mode's text was
        ' built.
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            sql = sql & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.SQL, StringResources.ReadString(2151) & sql)
            sql = CommonCryptoEngine.EncryptSql(sql, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SQL, StringResources.ReadString(2217) & sql)
        End If
        Return sql
    End Function
    ''' <summary>
    ''' Seven modes use the family code and the firm independently: the filters are optional in
    ''' modes 2 and 5, but the values are spliced in unconditionally in modes 3 and 4.
    ''' </summary>
    Function getLDFamilyMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcFamilycode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String
        Dim sql As String = String.Empty
        Dim lnMode As Integer = 0
        lnMode = tnAngleselection
        Select Case lnMode
            Case 1
                sql = StringResources.ReadString(1940472)
                sql &= StringResources.ReadString(1940602)
                sql &= StringResources.ReadString(1940762)
                sql &= StringResources.ReadString(1940811)
            Case 2

                sql = StringResources.ReadString(1940872)
                sql &= StringResources.ReadString(1940925)
                sql &= StringResources.ReadString(1940978)
                sql &= StringResources.ReadString(1941031)
                sql &= StringResources.ReadString(1941084)
                sql &= StringResources.ReadString(1941137)
                sql &= StringResources.ReadString(1941182)
                sql &= StringResources.ReadString(1941233)
                sql &= StringResources.ReadString(1941284)
                sql &= StringResources.ReadString(1941333)
                sql &= StringResources.ReadString(1941382)
                sql &= StringResources.ReadString(1941445)
                sql &= StringResources.ReadString(1941508)
                sql &= StringResources.ReadString(1941567)
                sql &= StringResources.ReadString(1941622)
                sql &= StringResources.ReadString(1941709)
                sql &= StringResources.ReadString(1941766)
                sql &= StringResources.ReadString(1941821)
                sql &= StringResources.ReadString(1941900)
                sql &= StringResources.ReadString(1941967)
                sql &= StringResources.ReadString(1942020)
                sql &= StringResources.ReadString(1942091)
                sql &= StringResources.ReadString(1942150)
                sql &= StringResources.ReadString(1942199)
                sql &= StringResources.ReadString(1942242)
                sql &= StringResources.ReadString(1942293)
                sql &= StringResources.ReadString(1942352)
                sql &= StringResources.ReadString(1942415)
                sql &= StringResources.ReadString(1942482)
                sql &= StringResources.ReadString(1942553)
                sql &= StringResources.ReadString(1942622)
                sql &= StringResources.ReadString(1942671)
                sql &= StringResources.ReadString(1942724)
                sql &= StringResources.ReadString(1942835)
                sql &= StringResources.ReadString(1942940)
                sql &= StringResources.ReadString(1942987)
                sql &= StringResources.ReadString(1879094)
                sql &= StringResources.ReadString(1943048)
                sql &= StringResources.ReadString(1943178)
                sql &= StringResources.ReadString(1943249)
                sql &= StringResources.ReadString(1943360)

                ' The two filters are checked separately, so a blank family code with firm X
                ' appends only fragment 1943550, then X, then 751.
                If tcFamilycode.Trim() <> String.Empty Then
                    sql += StringResources.ReadString(1943479) + tcFamilycode.Replace("'", "''") + StringResources.ReadString(751)
                End If
                If tcFirm.Trim() <> String.Empty Then
                    sql += StringResources.ReadString(1943550) + tcFirm.Replace("'", "''") + StringResources.ReadString(751)
                End If

            Case 3
                sql = StringResources.ReadString(1943621)
                sql &= StringResources.ReadString(1943873)
                ' Unlike mode 2, there is no blank check here: an empty family code still produces
                ' fragment 1943970 followed directly by 13870. Values in this mode are closed by
                ' 13870 rather than 751.
                sql &= StringResources.ReadString(1943970) & tcFamilycode.Replace("'", "''") & StringResources.ReadString(13870)
                sql &= StringResources.ReadString(1944065) & tcFirm.Replace("'", "''") & StringResources.ReadString(13870)

            Case 4
                sql = ""
                sql &= StringResources.ReadString(1944158)
                sql &= StringResources.ReadString(1944506)
                ' Mode 4 reads only the firm, wrapped between fragments 1944744 and 1944817, with
                ' no blank check, and is followed by a fixed closing fragment.
                sql &= StringResources.ReadString(1944744) + tcFirm.Replace("'", "''") + StringResources.ReadString(1944817)
                sql &= StringResources.ReadString(1944888)
            Case 5
                sql = StringResources.ReadString(1944949)
                sql &= StringResources.ReadString(1945040)
                ' Only this firm filter is optional; it is inserted before fragment 1945166, so
                ' that fragment comes last whether or not a firm was given.
                If tcFirm.Trim() <> String.Empty Then
                    sql += StringResources.ReadString(1945099) + tcFirm.Replace("'", "''") + StringResources.ReadString(13870)
                End If
                sql &= StringResources.ReadString(1945166)
            Case 6
                ' Modes 6 and 7 read none of the parameters and return fixed text.
                sql = StringResources.ReadString(1945237)
                sql = sql & StringResources.ReadString(1945340)
                sql = sql & StringResources.ReadString(1945467)
                sql = sql & StringResources.ReadString(1945599)
            Case 7
                ' sql is still empty at this point, so appending gives fragment 1945714 alone.
                sql &= StringResources.ReadString(1945714)
        End Select
        ' This tail runs for every mode, including unmatched ones, so with the flag set an unknown
        ' mode returns the EncryptSql output for the random suffix alone.
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            sql = sql & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.SQL, StringResources.ReadString(2151) & sql)
            sql = CommonCryptoEngine.EncryptSql(sql, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SQL, StringResources.ReadString(2217) & sql)
        End If
        Return sql
    End Function
End Class
