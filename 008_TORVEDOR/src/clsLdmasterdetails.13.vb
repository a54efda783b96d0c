' Builds query text for two broker grids by joining fixed fragments from the resource table. A
' numeric selection, a slab-verify flag and whether a broker code was supplied decide which
' fragments are used. Only the broker and firm codes come from the caller, and their apostrophes
' are doubled before they are spliced in. Both functions end the same way: when gcksinsql matches
' a resource value, they append a random suffix kept in RandomNum, log the text, pass it through
' CommonCryptoEngine.EncryptSql and log the result.
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports Resources

Partial Public Class clsLdmasterdetails

#Region "LoadDefaultGrid"

    ''' <summary>
    ''' Returns the delivery-brokerage query text for selections 1 to 4. Callers pass the broker
    ''' code, the firm and the slab-verify flag, and the flag decides which of two fragment sets
    ''' each case uses.
    ''' </summary>
    Public Function getDisplayDelBrok(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcBrokcode As String, ByVal tcFirm As String, ByVal tcBrokslabverify As String, Optional ByVal gcksinsql As String = "0") As String
        ' Starts empty, so a selection outside 1 to 4 leaves nothing here. The method then returns
        ' an empty string, or just the random suffix in encrypted form when gcksinsql asks for
        ' encryption.
        Dim lcCondition As String = String.Empty

        Select Case tnAngleselection
            Case 1
                ' Every branch on the slab-verify flag compares it with the same resource text
                ' 223294. Any other value, including an empty string, takes the Else fragments.
                If tcBrokslabverify = StringResources.ReadString(223294) Then
                    lcCondition = StringResources.ReadString(1912138)
                    lcCondition = lcCondition + StringResources.ReadString(1886380)
                    lcCondition = lcCondition + StringResources.ReadString(1886463)
                    lcCondition = lcCondition + StringResources.ReadString(1886546)
                    lcCondition = lcCondition + StringResources.ReadString(1912241)
                    lcCondition = lcCondition + StringResources.ReadString(1886718)
                    lcCondition = lcCondition + StringResources.ReadString(1886789)
                    lcCondition = lcCondition + StringResources.ReadString(1886870)
                    lcCondition = lcCondition + StringResources.ReadString(1887064)

                    ' The broker filter is added only when the code is not blank after trimming,
                    ' so a code of only spaces adds no filter. A Nothing code raises a
                    ' NullReferenceException at Trim.
                    If tcBrokcode.Trim <> String.Empty Then
                        ' The untrimmed code is spliced between a prefix fragment and closing
                        ' fragment 751, with each apostrophe doubled. For example, O'NEIL becomes
                        ' O''NEIL, which keeps the quote from ending the literal early.
                        lcCondition = lcCondition & StringResources.ReadString(1887105) & Replace(tcBrokcode, "'", "''") & StringResources.ReadString(751)
                    End If
                Else
                    ' Built from a different fragment list than the flagged branch, and its broker
                    ' filter uses prefix 1887877 instead of 1887105. Changes to one branch
                    ' therefore do not carry over to the other.
                    lcCondition = StringResources.ReadString(1912334)
                    lcCondition = lcCondition + StringResources.ReadString(1912423)
                    lcCondition = lcCondition + StringResources.ReadString(1912492)
                    lcCondition = lcCondition + StringResources.ReadString(1912561)
                    lcCondition = lcCondition + StringResources.ReadString(1912626)
                    lcCondition = lcCondition + StringResources.ReadString(1912705)
                    lcCondition = lcCondition + StringResources.ReadString(1912738)
                    lcCondition = lcCondition + StringResources.ReadString(1912777)
                    lcCondition = lcCondition + StringResources.ReadString(1912836)
                    lcCondition = lcCondition + StringResources.ReadString(1912923)

                    If tcBrokcode.Trim <> String.Empty Then
                        lcCondition = lcCondition & StringResources.ReadString(1887877) & Replace(tcBrokcode, "'", "''") & StringResources.ReadString(751)
                    End If
                End If
            ' Selection 2 depends first on whether a broker code was given, and only then on the
            ' slab-verify flag.
            Case 2
                ' With a blank broker code, one fixed text is used whatever the flag is, and the
                ' firm is ignored.
                If tcBrokcode.Trim = String.Empty Then
                    lcCondition = StringResources.ReadString(1912970)
                    lcCondition = lcCondition + StringResources.ReadString(1913019)
                    lcCondition = lcCondition + StringResources.ReadString(1913046)
                    lcCondition = lcCondition + StringResources.ReadString(1913077)
                    lcCondition = lcCondition + StringResources.ReadString(1913112)
                    lcCondition = lcCondition + StringResources.ReadString(1913145)
                    lcCondition = lcCondition + StringResources.ReadString(1913184)
                    lcCondition = lcCondition + StringResources.ReadString(1913217)
                    lcCondition = lcCondition + StringResources.ReadString(70805)
                Else
                    If tcBrokslabverify = StringResources.ReadString(223294) Then
                        lcCondition = StringResources.ReadString(1888204)
                        lcCondition = lcCondition + StringResources.ReadString(1913254)
                        lcCondition = lcCondition + StringResources.ReadString(1888542)
                        ' Firm then broker code are each wrapped between their own prefix and
                        ' closing fragment 13870, with apostrophes doubled. The firm is used
                        ' without a blank check, so an empty firm is spliced in as an empty value.
                        lcCondition = lcCondition & StringResources.ReadString(1892542) & Replace(tcFirm, "'", "''") & StringResources.ReadString(13870)
                        lcCondition = lcCondition & StringResources.ReadString(1892861) & Replace(tcBrokcode, "'", "''") & StringResources.ReadString(13870)
                        lcCondition = lcCondition + StringResources.ReadString(1892896)
                    Else
                        ' The non-flagged counterpart uses the same firm-then-broker order with
                        ' its own prefixes.
                        lcCondition = StringResources.ReadString(1888700)
                        lcCondition = lcCondition + StringResources.ReadString(1913422)
                        lcCondition = lcCondition & StringResources.ReadString(1888897) & Replace(tcFirm, "'", "''") & StringResources.ReadString(13870)
                        lcCondition = lcCondition & StringResources.ReadString(1909869) & Replace(tcBrokcode, "'", "''") & StringResources.ReadString(13870)
                        lcCondition = lcCondition + StringResources.ReadString(1913469)
                    End If
                End If
            ' Selection 3 uses one fragment per flag value and takes no caller values, so the
            ' broker code and firm have no effect here.
            Case 3
                If tcBrokslabverify = StringResources.ReadString(223294) Then
                    lcCondition = StringResources.ReadString(1913508)
                Else
                    lcCondition = StringResources.ReadString(1913722)
                End If
            ' Selection 4 exists only in this delivery variant; it also ignores the broker code
            ' and firm.
            Case 4
                If tcBrokslabverify = StringResources.ReadString(223294) Then
                    lcCondition = StringResources.ReadString(1889008)
                    lcCondition = lcCondition + StringResources.ReadString(1913924)
                    lcCondition = lcCondition + StringResources.ReadString(1914019)
                    lcCondition = lcCondition + StringResources.ReadString(1914112)
                    lcCondition = lcCondition + StringResources.ReadString(1889394)
                Else
                    lcCondition = StringResources.ReadString(1914201)
                    lcCondition = lcCondition + StringResources.ReadString(1914294)
                    lcCondition = lcCondition + StringResources.ReadString(1914373)
                    lcCondition = lcCondition + StringResources.ReadString(1914452)
                    lcCondition = lcCondition + StringResources.ReadString(1914525)
                End If
        End Select

        ' The optional finishing step runs only when gcksinsql equals resource text 2143. With the
        ' default "0", that depends on the resource value, and otherwise the plain text is
        ' returned as built.
        If gcksinsql = StringResources.ReadString(2143) Then
            ' Rnd returns a Single from 0 up to but not including 1, and CStr turns it into text.
            ' The suffix therefore makes two calls with identical inputs produce different text,
            ' and the value is also left in RandomNum for other members of the class.
            RandomNum = CStr(Rnd())
            lcCondition = lcCondition & StringResources.ReadString(2146) & RandomNum

            ' The text is logged before and after encryption, so the log holds both forms for each
            ' call that takes this step.
            Logger.WriteLog(LogCategory.All, StringResources.ReadString(2151) & lcCondition)
            ' The second argument comes from resource 2184 and is the same in both functions, so
            ' output from either goes through EncryptSql with the same setting.
            lcCondition = CommonCryptoEngine.EncryptSql(lcCondition, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.All, StringResources.ReadString(2217) & lcCondition)
        End If
        ' The caller receives either the plain concatenation or the encrypted form, depending on
        ' gcksinsql. Nothing in the returned value marks which one it is.
        Return lcCondition
    End Function

    ''' <summary>
    ''' Job-brokerage counterpart of getDisplayDelBrok with the same parameters and flow but
    ''' different fragment lists. The broker filter prefixes 1887105 and 1887877 and the closing
    ''' fragment 751 are shared with the delivery variant.
    ''' </summary>
    Public Function getDisplayJobBrok(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcBrokcode As String, ByVal tcFirm As String, ByVal tcBrokslabverify As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcCondition As String = String.Empty

        ' This function has no case 4, so selection 4 falls through like any unknown value and
        ' yields an empty string, or the encrypted suffix alone.
        Select Case tnAngleselection
            Case 1
                If tcBrokslabverify = StringResources.ReadString(223294) Then
                    lcCondition = StringResources.ReadString(1914574)
                    lcCondition = lcCondition & StringResources.ReadString(1914677)
                    lcCondition = lcCondition & StringResources.ReadString(1914752)
                    lcCondition = lcCondition & StringResources.ReadString(1914835)
                    lcCondition = lcCondition & StringResources.ReadString(1914916)
                    lcCondition = lcCondition & StringResources.ReadString(1915011)
                    lcCondition = lcCondition & StringResources.ReadString(1915104)
                    lcCondition = lcCondition & StringResources.ReadString(1915199)
                    lcCondition = lcCondition & StringResources.ReadString(1915300)
                    lcCondition = lcCondition & StringResources.ReadString(1915413)
                    lcCondition = lcCondition & StringResources.ReadString(1915530)
                    lcCondition = lcCondition & StringResources.ReadString(1915617)
                    lcCondition = lcCondition & StringResources.ReadString(1915688)
                    lcCondition = lcCondition & StringResources.ReadString(1915769)
                    lcCondition = lcCondition & StringResources.ReadString(1915965)
                    lcCondition = lcCondition & StringResources.ReadString(1916078)
                    lcCondition = lcCondition & StringResources.ReadString(1916191)
                    lcCondition = lcCondition & StringResources.ReadString(1916296)
                    lcCondition = lcCondition & StringResources.ReadString(1916411)

                    ' As in the delivery variant, a code of only spaces adds no filter, and the
                    ' untrimmed code is what gets spliced in.
                    If tcBrokcode.Trim <> String.Empty Then
                        lcCondition = lcCondition & StringResources.ReadString(1887105) & Replace(tcBrokcode, "'", "''") & StringResources.ReadString(751)
                    End If
                Else
                    lcCondition = StringResources.ReadString(1916452)
                    lcCondition = lcCondition & StringResources.ReadString(1916545)
                    lcCondition = lcCondition & StringResources.ReadString(1916606)
                    lcCondition = lcCondition & StringResources.ReadString(1916675)
                    lcCondition = lcCondition & StringResources.ReadString(1916740)
                    lcCondition = lcCondition & StringResources.ReadString(1916876)
                    lcCondition = lcCondition & StringResources.ReadString(1916957)
                    lcCondition = lcCondition & StringResources.ReadString(1917040)
                    lcCondition = lcCondition & StringResources.ReadString(1917129)
                    lcCondition = lcCondition & StringResources.ReadString(1917230)
                    lcCondition = lcCondition & StringResources.ReadString(1917335)
                    lcCondition = lcCondition & StringResources.ReadString(1891939)
                    lcCondition = lcCondition & StringResources.ReadString(1912738)
                    lcCondition = lcCondition & StringResources.ReadString(1917410)
                    lcCondition = lcCondition & StringResources.ReadString(1917513)
                    lcCondition = lcCondition & StringResources.ReadString(1917618)
                    lcCondition = lcCondition & StringResources.ReadString(1917717)
                    lcCondition = lcCondition & StringResources.ReadString(1917824)
                    lcCondition = lcCondition & StringResources.ReadString(1917881)

                    If tcBrokcode.Trim <> String.Empty Then
                        lcCondition = lcCondition & StringResources.ReadString(1887877) & Replace(tcBrokcode, "'", "''") & StringResources.ReadString(751)
                    End If
                End If

            Case 2
                ' A blank broker code again picks one fixed text regardless of the flag. Fragments
                ' 1913046 and 1913077 are shared with the delivery version of this case.
                If tcBrokcode.Trim = String.Empty Then
                    lcCondition = StringResources.ReadString(1917930)
                    lcCondition = lcCondition & StringResources.ReadString(1917983)
                    lcCondition = lcCondition & StringResources.ReadString(1913046)
                    lcCondition = lcCondition & StringResources.ReadString(1913077)
                    lcCondition = lcCondition & StringResources.ReadString(1918008)
                    lcCondition = lcCondition & StringResources.ReadString(1918037)
                    lcCondition = lcCondition & StringResources.ReadString(1918070)
                    lcCondition = lcCondition & StringResources.ReadString(1918101)
                    lcCondition = lcCondition & StringResources.ReadString(1918144)
                    lcCondition = lcCondition & StringResources.ReadString(1918173)
                    lcCondition = lcCondition & StringResources.ReadString(1918212)
                    lcCondition = lcCondition & StringResources.ReadString(1918245)
                Else
                    ' Both non-blank branches splice in firm and broker code in that order with
                    ' apostrophes doubled. The flagged branch closes each value with 13870 and
                    ' then appends trailing fragment 1888971.
                    If tcBrokslabverify = StringResources.ReadString(223294) Then
                        lcCondition = StringResources.ReadString(1918302)
                        lcCondition = lcCondition & StringResources.ReadString(1918528)
                        lcCondition = lcCondition & StringResources.ReadString(1918804)
                        lcCondition = lcCondition & StringResources.ReadString(1919086)
                        lcCondition = lcCondition & StringResources.ReadString(1919133) & Replace(tcFirm, "'", "''") & StringResources.ReadString(13870)
                        lcCondition = lcCondition & StringResources.ReadString(1919208) & Replace(tcBrokcode, "'", "''") & StringResources.ReadString(13870)
                        lcCondition = lcCondition & StringResources.ReadString(1888971)
                    Else
                        ' The non-flagged branch closes the firm with fragment 751 and the broker
                        ' code with 13870, and adds no trailing fragment after them.
                        lcCondition = StringResources.ReadString(1898775)
                        lcCondition = lcCondition & StringResources.ReadString(1919273)
                        lcCondition = lcCondition & StringResources.ReadString(1919396)
                        lcCondition = lcCondition & StringResources.ReadString(1919447) & Replace(tcFirm, "'", "''") & StringResources.ReadString(751)
                        lcCondition = lcCondition & StringResources.ReadString(1919492) & Replace(tcBrokcode, "'", "''") & StringResources.ReadString(13870)
                    End If
                End If

            ' Selection 3 takes no caller values, as in the delivery variant.
            Case 3
                If tcBrokslabverify = StringResources.ReadString(223294) Then
                    lcCondition = StringResources.ReadString(1919527)
                Else
                    lcCondition = StringResources.ReadString(1919693)
                End If
        End Select
        ' Same finishing step as in getDisplayDelBrok, using the same resources 2143, 2146, 2151,
        ' 2184 and 2217. Any change to that step has to be made in both functions to keep their
        ' output alike.
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcCondition = lcCondition & StringResources.ReadString(2146) & RandomNum

            Logger.WriteLog(LogCategory.All, StringResources.ReadString(2151) & lcCondition)
            lcCondition = CommonCryptoEngine.EncryptSql(lcCondition, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.All, StringResources.ReadString(2217) & lcCondition)
        End If
        ' When encryption ran, the returned text is the encrypted form, and RandomNum now holds
        ' the suffix from this call.
        Return lcCondition
    End Function

#End Region

End Class
