' Builds SQL command text for brokerage slab verification and brokerage file generation. Each
' statement is put together from fragments read out of StringResources, chosen by a numeric
' selector and, for verification, by a string value. Both functions then share the same optional
' finishing step: append a random suffix, log the text, encrypt it with CommonCryptoEngine, and
' log it again. That step writes to the class-level RandomNum, so the last call to finish leaves
' its suffix there. Callers get back either plain SQL or its encrypted form, depending on the
' optional gcKSINSQL argument.
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.SqlClient
Imports System.Math
Imports CCMService.Common
Imports Resources

Partial Public Class clsMasterother

    ''' <summary>
    ''' Returns the verification query for the given selector and tccytevo value. The result is an
    ''' empty string when no branch matches. The loclsconnect argument is accepted but the shown
    ''' body never reads it.
    ''' </summary>
    Public Function getBrokerageSlabverify(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccytevo As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim lcSql As String = String.Empty
        ' Only selector 1 produces text. Any other value skips to the optional encryption step
        ' with lcSql still empty.
        Select Case tnAngleselection
            Case 1
                ' The outer If and the inner ElseIf chain act as one ordered lookup of tccytevo
                ' against nine resource values. The first match wins, and a value matching none of
                ' them leaves lcSql empty. Each branch resets lcSql before concatenating, so
                ' fragments from an earlier call can never carry over.
                If tccytevo = StringResources.ReadString(2219880) Then
                    lcSql = ""
                    lcSql = StringResources.ReadString(2236968)
                    lcSql = lcSql & StringResources.ReadString(2237282)
                    lcSql = lcSql & StringResources.ReadString(2237391)
                Else
                    ' Branches differ only in which fragments they join and how many: two, three
                    ' or five. Adding a new tccytevo value means adding an ElseIf here with its
                    ' own fragment IDs.
                    If tccytevo = StringResources.ReadString(2220581) Then
                        lcSql = ""
                        lcSql = lcSql & StringResources.ReadString(2237462)
                        lcSql = lcSql & StringResources.ReadString(2237784)
                        lcSql = lcSql & StringResources.ReadString(2237895)
                    ElseIf tccytevo = StringResources.ReadString(2221250) Then
                        lcSql = ""
                        lcSql = lcSql & StringResources.ReadString(2237968)
                        lcSql = lcSql & StringResources.ReadString(2238316)
                    ElseIf tccytevo = StringResources.ReadString(2222038) Then
                        lcSql = ""
                        lcSql = lcSql & StringResources.ReadString(2238450)
                        lcSql = lcSql & StringResources.ReadString(2238852)
                        lcSql = lcSql & StringResources.ReadString(2239004)
                        lcSql = lcSql & StringResources.ReadString(2222872)
                        lcSql = lcSql & StringResources.ReadString(2239107)
                    ElseIf tccytevo = StringResources.ReadString(2223058) Then
                        lcSql = ""
                        lcSql = lcSql & StringResources.ReadString(2239182)
                        lcSql = lcSql & StringResources.ReadString(2239538)
                        lcSql = lcSql & StringResources.ReadString(2239659)
                    ElseIf tccytevo = StringResources.ReadString(2223778) Then
                        lcSql = ""
                        lcSql = lcSql & StringResources.ReadString(2239736)
                        lcSql = lcSql & StringResources.ReadString(2240122)
                        lcSql = lcSql & StringResources.ReadString(2240256)
                    ElseIf tccytevo = StringResources.ReadString(2224594) Then
                        lcSql = ""
                        lcSql = lcSql & StringResources.ReadString(2240345)
                        lcSql = lcSql & StringResources.ReadString(2240689)
                        lcSql = lcSql & StringResources.ReadString(2240802)
                    ElseIf tccytevo = StringResources.ReadString(2225325) Then
                        lcSql = ""
                        lcSql = lcSql & StringResources.ReadString(2240875)
                        lcSql = lcSql & StringResources.ReadString(2241245)
                        lcSql = lcSql & StringResources.ReadString(2241375)
                    ElseIf tccytevo = StringResources.ReadString(2226023) Then
                        lcSql = ""
                        lcSql = lcSql & StringResources.ReadString(2241458)
                        lcSql = lcSql & StringResources.ReadString(2241852)
                        lcSql = lcSql & StringResources.ReadString(2241998)
                    End If
                End If
        End Select
        ' Runs only when gcKSINSQL equals the resource value 2143, so calling with the default
        ' Nothing normally returns plain SQL. It still runs on an empty lcSql, which then yields
        ' an encrypted suffix alone.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd returns a Single in the range [0, 1). For example, 0.7055475 becomes the text
            ' "0.7055475", which is appended after the 2146 fragment. The result is stored in the
            ' shared RandomNum rather than in a local variable.
            RandomNum = CStr(Rnd())
            lcSql = lcSql & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) & lcSql)
            ' The SQL is logged at DEBUG before encryption and again after it. The order matters:
            ' encrypting first would lose the readable form in the log. The key passed to
            ' EncryptSql comes from resource 2184.
            lcSql = CommonCryptoEngine.EncryptSql(lcSql, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) & lcSql)
        End If
        ' The caller receives either plain SQL or its encrypted text. Nothing in the returned
        ' string marks which one it is, so the caller must know which gcKSINSQL value it passed.
        Return lcSql
    End Function
    ''' <summary>
    ''' Returns one of three file-generation statements selected by tnAngleselection. Any other
    ''' selector value yields an empty string.
    ''' </summary>
    Public Function getBrokerageFileGenerate(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim lcSql As String = String.Empty
        ' Selector 1 joins 26 fragments, selector 2 joins 7 and selector 3 joins 8. The pieces are
        ' simply concatenated in order, so reordering these lines changes the SQL text.
        Select Case tnAngleselection
            Case 1

                lcSql = ""
                ' Fragments are appended with no separator added between them, so any spacing the
                ' SQL needs must already be inside the resource strings.
                lcSql = lcSql & StringResources.ReadString(2242089)
                lcSql = lcSql & StringResources.ReadString(2242327)
                lcSql = lcSql & StringResources.ReadString(2242450)
                lcSql = lcSql & StringResources.ReadString(2242569)
                lcSql = lcSql & StringResources.ReadString(2242644)
                lcSql = lcSql & StringResources.ReadString(2242735)
                lcSql = lcSql & StringResources.ReadString(2242846)
                lcSql = lcSql & StringResources.ReadString(2242959)
                lcSql = lcSql & StringResources.ReadString(2243068)
                lcSql = lcSql & StringResources.ReadString(2243179)
                lcSql = lcSql & StringResources.ReadString(2243212)
                lcSql = lcSql & StringResources.ReadString(2243356)
                lcSql = lcSql & StringResources.ReadString(2243439)
                lcSql = lcSql & StringResources.ReadString(2243583)
                lcSql = lcSql & StringResources.ReadString(2243666)
                lcSql = lcSql & StringResources.ReadString(2243810)
                lcSql = lcSql & StringResources.ReadString(2243893)
                lcSql = lcSql & StringResources.ReadString(2243932)
                lcSql = lcSql & StringResources.ReadString(2243977)
                lcSql = lcSql & StringResources.ReadString(2244042)
                lcSql = lcSql & StringResources.ReadString(2244176)
                lcSql = lcSql & StringResources.ReadString(2244364)
                lcSql = lcSql & StringResources.ReadString(2244542)
                lcSql = lcSql & StringResources.ReadString(2244672)
                lcSql = lcSql & StringResources.ReadString(2244795)
                lcSql = lcSql & StringResources.ReadString(2244979)
            ' Because Select Case branches do not fall through, selector 2 builds only its own
            ' statement and never reuses the fragments from case 1.
            Case 2

                lcSql = ""
                lcSql = lcSql & StringResources.ReadString(2245117)
                lcSql = lcSql & StringResources.ReadString(2245285)
                lcSql = lcSql & StringResources.ReadString(2245481)
                lcSql = lcSql & StringResources.ReadString(2245671)
                lcSql = lcSql & StringResources.ReadString(2245772)
                lcSql = lcSql & StringResources.ReadString(2245827)
                lcSql = lcSql & StringResources.ReadString(2245910)
            ' After this case, control goes to the same suffix, logging and encryption step used
            ' by getBrokerageSlabverify.
            Case 3

                lcSql = ""
                lcSql = lcSql & StringResources.ReadString(2246094)
                lcSql = lcSql & StringResources.ReadString(2246157)
                lcSql = lcSql & StringResources.ReadString(2246272)
                lcSql = lcSql & StringResources.ReadString(2246337)
                lcSql = lcSql & StringResources.ReadString(2246456)
                lcSql = lcSql & StringResources.ReadString(2246573)
                lcSql = lcSql & StringResources.ReadString(2246644)
                lcSql = lcSql & StringResources.ReadString(2246743)

        End Select

        ' This block is identical to the one in getBrokerageSlabverify, including its update of
        ' RandomNum. A change to the finishing step has to be made in both functions.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcSql = lcSql & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) & lcSql)
            lcSql = CommonCryptoEngine.EncryptSql(lcSql, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) & lcSql)
        End If

        ' An unmatched selector with gcKSINSQL not matching returns an empty string rather than
        ' raising an error.
        Return lcSql
    End Function

End Class
