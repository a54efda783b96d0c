' Builds a fixed, ordered list of SQL statements whose text is read from the resource table by
' numeric id, and can tag and encrypt each one. The single method getdata reads each statement,
' some of them assembled from two or three resource pieces. When its argument matches resource
' 2143, it appends resource 2146 plus a fresh Rnd() value, logs the text, encrypts it with
' CommonCryptoEngine.EncryptSql under the key read from resource 2184, and logs the result. Each
' finished string is added to an ArrayList, so a statement's position in the returned list is set
' by the order of the Add calls. The field strRandom is shared instance state, rewritten for every
' tagged statement.
Imports CCMService.Common
Imports Resources

Public Class clsClmastModification
    ''' <summary>
    ''' Holds the Rnd() suffix of the most recently tagged statement. getdata overwrites it before
    ''' each use, so after a tagged call it keeps only the last suffix. Two calls running on the
    ''' same instance at once would both write this one field.
    ''' </summary>
    Dim strRandom As String = ""

    ''' <summary>
    ''' Returns 20 strings at fixed positions, indices 0 to 19. Every fragment applies the same test
    ''' against the same argument, so the list holds either all plain statements or all tagged and
    ''' encrypted ones.
    ''' </summary>
    Public Function getdata(Optional ByVal gcksinsql As String = Nothing) As ArrayList
        Dim Sqlstring As String
        Dim colsingle As New ArrayList
        Dim wherecond As String = String.Empty
        ' This statement becomes index 0, recorded in bankcode. The Add return values kept in
        ' locals are never read again; they only mark where each statement lands.
        Sqlstring = StringResources.ReadString(154867)
        If gcksinsql = StringResources.ReadString(2143) Then
            ' Rnd() returns a Single from 0 up to but not including 1. Assigning it to a String
            ' converts it implicitly to text, so the suffix is a decimal such as 0.7055475 rather
            ' than a whole number.
            strRandom = Rnd()
            ' The suffix is appended before encryption. The random text therefore ends up inside
            ' the encrypted string, and two calls with the same base SQL pass different plaintext
            ' to EncryptSql.
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            ' The statement is logged under the SqlLayer category both before and after
            ' encryption, so the log holds the readable statement with its suffix as well as the
            ' encrypted form.
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            ' The key argument is read from resource 2184 on each call, and every fragment in this
            ' method uses that same resource.
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        Dim bankcode As Integer = colsingle.Add(Sqlstring)
        ' Like the other fragments, this one gets a suffix and is encrypted only when
        ' gcksinsql matches resource 2143.
        Sqlstring = StringResources.ReadString(155105)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        Dim branch As Integer = colsingle.Add(Sqlstring)
        Sqlstring = StringResources.ReadString(155303)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        Dim branname As Integer = colsingle.Add(Sqlstring)
        Sqlstring = StringResources.ReadString(155507)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        ' Add returns the new element's index, so line1 is 3 here, after bankcode at 0, branch at
        ' 1 and branname at 2.
        Dim line1 As Integer = colsingle.Add(Sqlstring)
        Sqlstring = StringResources.ReadString(156303)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        Dim Mobile10 As Integer = colsingle.Add(Sqlstring)
        Sqlstring = StringResources.ReadString(156725)
        ' This statement is built from two resource pieces joined with no separator of their own,
        ' so any space between them must come from the resource text. The join happens before
        ' tagging, so the suffix follows the whole statement.
        Sqlstring &= StringResources.ReadString(157079)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        ' The index is not kept, but this entry still occupies position 5, which is why FaxNo
        ' below is 6 rather than 5.
        colsingle.Add(Sqlstring)
        Sqlstring = StringResources.ReadString(157285)
        Sqlstring &= StringResources.ReadString(157627)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        Dim FaxNo As Integer = colsingle.Add(Sqlstring)
        Sqlstring = StringResources.ReadString(157730)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        Dim Phone As Integer = colsingle.Add(Sqlstring)
        Sqlstring = StringResources.ReadString(158008)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        ' RelortherCode is index 8, following Phone at 7.
        Dim RelortherCode As Integer = colsingle.Add(Sqlstring)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        ' This fragment becomes index 9, RelAuthPers, once it is added below.
        Sqlstring = StringResources.ReadString(158274)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        Dim RelAuthPers As Integer = colsingle.Add(Sqlstring)
        Sqlstring = StringResources.ReadString(158578)
        Sqlstring &= StringResources.ReadString(158732)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        ' This unnamed entry sits at index 10, between RelAuthPers at 9 and RelLoc1 at 11.
        colsingle.Add(Sqlstring)
        Sqlstring = StringResources.ReadString(158934)
        Sqlstring &= StringResources.ReadString(159288)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        Dim RelLoc1 As Integer = colsingle.Add(Sqlstring)
        ' Like RelLoc1 above, this statement joins two resource pieces in order, and it becomes
        ' index 12.
        Sqlstring = StringResources.ReadString(159510)
        Sqlstring &= StringResources.ReadString(159700)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        Dim ReLoc2 As Integer = colsingle.Add(Sqlstring)
        Sqlstring = StringResources.ReadString(159902)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        ' Two consecutive unnamed entries take indices 13 and 14, so Relationmobile lands at 15.
        colsingle.Add(Sqlstring)
        Sqlstring = StringResources.ReadString(160144)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        colsingle.Add(Sqlstring)
        Sqlstring = StringResources.ReadString(160516)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        Dim Relationmobile As Integer = colsingle.Add(Sqlstring)
        Sqlstring = StringResources.ReadString(160774)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        ' Relationphone is index 16, followed by Authstatus at 17 and CustomerCode at 18.
        Dim Relationphone As Integer = colsingle.Add(Sqlstring)
        Sqlstring = StringResources.ReadString(161304)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        Dim Authstatus As Integer = colsingle.Add(Sqlstring)
        Sqlstring = StringResources.ReadString(161502)
        ' Three resource pieces are concatenated in this order into one statement before the
        ' optional tagging, so reordering these lines changes the resulting SQL.
        Sqlstring &= StringResources.ReadString(161796)
        Sqlstring &= StringResources.ReadString(162094)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        Dim CustomerCode As Integer = colsingle.Add(Sqlstring)
        Sqlstring = StringResources.ReadString(162302)
        If gcksinsql = StringResources.ReadString(2143) Then
            strRandom = Rnd()
            Sqlstring = Sqlstring & StringResources.ReadString(2146) & strRandom
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2151) & Sqlstring)
            Sqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(Sqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlLayer, StringResources.ReadString(2217) & Sqlstring)
        End If
        ' This is the last entry, at index 19. Inserting a statement anywhere above shifts the
        ' position of every entry after it.
        Dim LASTUPDATEDATE As Integer = colsingle.Add(Sqlstring)
        ' The list is returned without running any statement. Whether the caller receives plain or
        ' encrypted text depends solely on how gcksinsql compared with resource 2143.
        Return colsingle
    End Function
End Class
