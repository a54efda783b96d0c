' Builds SQL command text for client closing stages, document masters and document proof masters.
' Each function picks a query with a numeric selector and assembles it from fragments read through
' StringResources. Caller strings pass through EscapeSqlLiteral before being spliced in, while
' integer ids are appended as their text. All three functions end with the same optional step:
' when gcKSINSQL matches a resource value, a random suffix is appended, the text is logged before
' and after encryption, and the encrypted form is returned. That step writes the class-level
' RandomNum, which all three functions share with the rest of the partial class.
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client
Imports Resources
Partial Public Class clsMasterother
    ''' <summary>
    ''' Returns the query for tnAngleselection. A selector outside 1 to 9 leaves lcSqlstring as
    ''' String.Empty, and that empty text still goes through the encryption step when gcKSINSQL
    ''' matches.
    ''' </summary>
    Public Function getClosingStageDeptWise(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcClientCode As String, ByVal tcDoccumentClossed As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim lcSqlstring As String = String.Empty

        Select Case tnAngleselection

            Case 1
                lcSqlstring = ""
                lcSqlstring = StringResources.ReadString(2367992)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2368194)
                lcSqlstring = lcSqlstring & StringResources.ReadString(1188138)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2368340)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2368514)
                ' The client code is spliced three times, each copy escaped separately and wrapped
                ' by its own pair of fragments, so all three filters use the same value.
                lcSqlstring = lcSqlstring & StringResources.ReadString(2368684) & EscapeSqlLiteral(tcClientCode) & StringResources.ReadString(2368757)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2368768) & EscapeSqlLiteral(tcClientCode) & StringResources.ReadString(2368845)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2368854) & EscapeSqlLiteral(tcClientCode) & StringResources.ReadString(20273)
            Case 2
                lcSqlstring = ""
                ' A single fragment pair keyed only by the escaped, untrimmed client code.
                lcSqlstring = StringResources.ReadString(2368941) & EscapeSqlLiteral(tcClientCode) & StringResources.ReadString(751)
            Case 3
                ' Cases 3, 6, 7 and 9 take no caller values, so their text depends only on the
                ' resources read.
                lcSqlstring = StringResources.ReadString(2369133)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2369279)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2369352)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2369558)
            Case 4
                lcSqlstring = StringResources.ReadString(2369768)
                ' Filters on both client code and the document-closed value, each escaped;
                ' tcClientCode is used untrimmed here, unlike cases 5 and 8.
                lcSqlstring = lcSqlstring & StringResources.ReadString(2117703) & EscapeSqlLiteral(tcClientCode) & StringResources.ReadString(2369837) & EscapeSqlLiteral(tcDoccumentClossed) & StringResources.ReadString(751)
            Case 5
                ' Trim is called on tcClientCode, so a Nothing value raises NullReferenceException
                ' here; surrounding spaces are dropped before escaping.
                lcSqlstring = StringResources.ReadString(2369886) & EscapeSqlLiteral(tcClientCode.Trim()) & StringResources.ReadString(751)
            Case 6
                lcSqlstring = lcSqlstring & StringResources.ReadString(2369993)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2370253)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2370511)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2370584)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2370732)
            Case 7
                ' Eighteen fragments are appended in order, and that order is the order of the SQL
                ' text, so moving any of these lines changes the query.
                lcSqlstring = StringResources.ReadString(804547)
                lcSqlstring = lcSqlstring & StringResources.ReadString(804699)
                lcSqlstring = lcSqlstring & StringResources.ReadString(804867)
                lcSqlstring = lcSqlstring & StringResources.ReadString(805041)
                lcSqlstring = lcSqlstring & StringResources.ReadString(195475)
                lcSqlstring = lcSqlstring & StringResources.ReadString(805054)
                lcSqlstring = lcSqlstring & StringResources.ReadString(805075)
                lcSqlstring = lcSqlstring & StringResources.ReadString(805194)
                lcSqlstring = lcSqlstring & StringResources.ReadString(805295)
                lcSqlstring = lcSqlstring & StringResources.ReadString(805354)
                lcSqlstring = lcSqlstring & StringResources.ReadString(805369)
                lcSqlstring = lcSqlstring & StringResources.ReadString(805398)
                lcSqlstring = lcSqlstring & StringResources.ReadString(805451)
                lcSqlstring = lcSqlstring & StringResources.ReadString(805585)
                lcSqlstring = lcSqlstring & StringResources.ReadString(805895)
                lcSqlstring = lcSqlstring & StringResources.ReadString(805912)
                lcSqlstring = lcSqlstring & StringResources.ReadString(806039)
                lcSqlstring = lcSqlstring & StringResources.ReadString(806205)
            Case 8
                lcSqlstring = lcSqlstring & StringResources.ReadString(2370894)
                ' ToString on a String gives back the same text, and Trim then strips surrounding
                ' spaces before escaping; the closed-document value is escaped as given.
                lcSqlstring = lcSqlstring & StringResources.ReadString(149672) & EscapeSqlLiteral(tcClientCode.ToString().Trim()) & StringResources.ReadString(2370959) & EscapeSqlLiteral(tcDoccumentClossed) & StringResources.ReadString(751)
            Case 9
                lcSqlstring = ""
                lcSqlstring = lcSqlstring & StringResources.ReadString(2183561)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2183765)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2184023)
        End Select
        ' Encryption happens only when gcKSINSQL equals the text read from resource 2143;
        ' otherwise the plain query is returned unchanged.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd returns a Single from 0 up to but not including 1, so two calls with identical
            ' inputs usually produce different plain text and different ciphertext.
            RandomNum = Rnd()
            lcSqlstring = lcSqlstring & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & lcSqlstring)
            ' Encryption runs after the suffix is appended, so the random value is part of the
            ' encrypted text; the key argument comes from resources.
            lcSqlstring = CommonCryptoEngine.EncryptSql(lcSqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & lcSqlstring)
        End If
        ' The caller receives either plain SQL or EncryptSql output, depending on the gcKSINSQL
        ' value it passed.
        Return lcSqlstring
    End Function
    ''' <summary>
    ''' Follows the same selector-then-encrypt pattern for document master queries; case 4 also
    ''' branches on mCucat.
    ''' </summary>
    Public Function getDocumentMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcDocumentCode As String, ByVal tnDocumentid As Integer, ByVal tcDocumenttype As String, mCucat As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim lcSqlstring As String = String.Empty

        Select Case tnAngleselection
            Case 1
                lcSqlstring = ""
                lcSqlstring = StringResources.ReadString(2371020)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2371121)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2371208)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2371311)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2371418)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2371539)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2371636)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2371727)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2371840)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2371943)
            Case 2
                lcSqlstring = ""
                ' tnDocumentid is an Integer and is concatenated without escaping; for example, 42
                ' yields the fragment followed by "42".
                lcSqlstring = StringResources.ReadString(2372018) & tnDocumentid
            Case 3
                lcSqlstring = ""
                lcSqlstring = lcSqlstring & StringResources.ReadString(2372662)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2372818)
            Case 4
                ' When mCucat equals the resource value, only a fixed fragment is used, and
                ' tcDocumenttype and tcDocumentCode are ignored.
                If mCucat = StringResources.ReadString(2159538) Then
                    lcSqlstring = lcSqlstring & StringResources.ReadString(2372937)

                Else
                    lcSqlstring = lcSqlstring & StringResources.ReadString(2373085)
                    ' Type and code filters are added together, gated only on the type being
                    ' non-blank, so a blank code with a non-blank type still adds a code filter
                    ' with an empty literal. tcDocumenttype must not be Nothing on this path
                    ' because Trim is called on it.
                    If tcDocumenttype.Trim <> String.Empty Then
                        lcSqlstring = lcSqlstring & StringResources.ReadString(2373223) & EscapeSqlLiteral(tcDocumenttype) & StringResources.ReadString(13870)
                        lcSqlstring = lcSqlstring & StringResources.ReadString(2373290) & EscapeSqlLiteral(tcDocumentCode) & StringResources.ReadString(13870)
                    End If
                End If
            Case 5
                ' Unlike case 4, type and code are always spliced here, even when blank.
                lcSqlstring = StringResources.ReadString(2373363) & EscapeSqlLiteral(tcDocumenttype) & StringResources.ReadString(2373585) & EscapeSqlLiteral(tcDocumentCode) & StringResources.ReadString(13870)
            Case 6
                lcSqlstring = ""
                lcSqlstring = lcSqlstring & StringResources.ReadString(2373664)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2373779)
                ' The integer id is appended last, unescaped, as in case 2.
                lcSqlstring = lcSqlstring & StringResources.ReadString(2373820) & tnDocumentid

        End Select
        ' Same tail as the other functions; it overwrites the shared RandomNum on each encrypted
        ' call.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            'Code to Encrypt the SQl Query with RND() 
            RandomNum = Rnd()
            lcSqlstring = lcSqlstring & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & lcSqlstring)
            lcSqlstring = CommonCryptoEngine.EncryptSql(lcSqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & lcSqlstring)
            'Code to Encrypt the SQl Query with RND()
        End If
        Return lcSqlstring
    End Function
    ''' <summary>
    ''' Builds proof master queries; only case 1 reads tcProofid and tcGroupcode, as optional
    ''' filters.
    ''' </summary>
    Public Function GetDocumentProofMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, tcProofid As String, tcGroupcode As String, Optional gcKSINSQL As String = Nothing) As String
        Dim lcSqlstring As String = String.Empty
        Select Case tnAngleselection
            Case 1
                lcSqlstring = ""
                lcSqlstring = lcSqlstring & StringResources.ReadString(2373887)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2373968)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2374043)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2374247)
                ' Each filter is added only when its argument is non-blank after Trim, so neither
                ' argument may be Nothing in case 1. For example, a proof id of " P1 " with a
                ' blank group code adds only the proof filter, holding "P1".
                If tcProofid.Trim() <> String.Empty Then
                    lcSqlstring = lcSqlstring & StringResources.ReadString(2374302) & EscapeSqlLiteral(tcProofid.Trim()) & StringResources.ReadString(13870)
                End If
                ' The group code is checked trimmed but escaped untrimmed, so any leading or
                ' trailing spaces reach the query text.
                If tcGroupcode.Trim() <> String.Empty Then
                    lcSqlstring = lcSqlstring & StringResources.ReadString(2374375) & EscapeSqlLiteral(tcGroupcode) & StringResources.ReadString(13870)
                End If
                ' The closing fragment is appended after the optional filters, so it ends the
                ' query whichever filters were added.
                lcSqlstring = lcSqlstring & StringResources.ReadString(2374438)
            Case 2
                lcSqlstring = ""
                lcSqlstring = lcSqlstring & StringResources.ReadString(2374497)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2374586)
            Case 3
                lcSqlstring = ""
                lcSqlstring = lcSqlstring & StringResources.ReadString(2374734)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2374839)
                lcSqlstring = lcSqlstring & StringResources.ReadString(2374960)

        End Select
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcSqlstring = lcSqlstring & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & lcSqlstring)
            lcSqlstring = CommonCryptoEngine.EncryptSql(lcSqlstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & lcSqlstring)
        End If
        ' Returns plain or encrypted text, the same as the other two functions.
        Return lcSqlstring
    End Function
End Class
