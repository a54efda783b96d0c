' Both functions build an Oracle query text for broker data by joining fixed fragments read from
' StringResources. The fragment set is chosen by tnAngleselection and by whether tcBrokslabverify
' equals resource 223294. The caller's broker code and firm are placed into the text with each
' single quote doubled. When gcksinsql matches resource 2143, the text gets a random-number
' suffix, is logged, is encrypted with CommonCryptoEngine.EncryptSql and is logged again. Neither
' function runs the query; the caller gets back only the string.
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports Resources

Partial Public Class clsLdmasterdetails

    ''' <summary>
    ''' Builds the delivery-device broker query for selections 1 to 5. Any other tnAngleselection
    ''' leaves the text empty, though the encryption step below can still add its suffix to that
    ''' empty text. Passing Nothing for tcBrokcode or tcFirm raises a NullReferenceException
    ''' wherever Trim or Replace is called on it.
    ''' </summary>
    Public Function getDeliveryDeviceBrok(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal tcBrokcode As String = "", Optional ByVal tcFirm As String = "", Optional ByVal tcBrokslabverify As String = "", Optional gcksinsql As String = "0") As String
        Dim c_sqlquery As String = String.Empty
        ' Each case starts from a fresh assignment, except case 2's blank-code branch, which
        ' appends to the still-empty starting value with the same result.
        Select Case tnAngleselection
            Case 1
                ' The slab flag only picks between two fragment sets. Any value other than
                ' resource 223294, including the default empty string, takes the Else set.
                If tcBrokslabverify = StringResources.ReadString(223294) Then
                    c_sqlquery = StringResources.ReadString(1886277)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1886380)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1886463)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1886546)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1886625)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1886718)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1886789)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1886870)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1887064)
                    ' Trim is used only for the emptiness test. The untrimmed code is what gets
                    ' embedded, so " B01" keeps its leading space in the query.
                    If tcBrokcode.Trim <> String.Empty Then
                        ' Doubling single quotes keeps the value inside its literal. For example,
                        ' a code of AB'C is written as AB''C between fragments 1887105 and 751.
                        c_sqlquery = c_sqlquery + StringResources.ReadString(1887105) & tcBrokcode.Replace("'", "''") & StringResources.ReadString(751)
                    End If
                Else
                    c_sqlquery = StringResources.ReadString(1887150)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1887245)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1887318)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1887385)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1887458)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1887527)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1887610)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1887641)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1887678)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1887735)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1887824)
                    ' The non-slab branch has its own optional broker-code filter, fragment
                    ' 1887877, ended by the same fragment 751.
                    If tcBrokcode.Trim <> String.Empty Then
                        c_sqlquery = c_sqlquery + StringResources.ReadString(1887877) & tcBrokcode.Replace("'", "''") & StringResources.ReadString(751)
                    End If
                End If
            Case 2
                ' Case 2 tests the code before the flag. With a blank broker code the slab flag is
                ' ignored and the fragment set without a filter is used.
                If tcBrokcode.Trim = String.Empty Then
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1887920)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1887969)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1887996)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1888027)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1888062)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1888095)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1888134)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1888167)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(70805)
                ElseIf tcBrokslabverify = StringResources.ReadString(223294) Then
                    ' Here both firm and broker code are required. An empty tcFirm is not dropped
                    ' but embedded as an empty value.
                    c_sqlquery = StringResources.ReadString(1888204)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1888376)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1888542)
                    ' Firm and code values are closed with fragment 13870 here, not with 751 as in
                    ' case 1.
                    c_sqlquery = c_sqlquery + StringResources.ReadString(1888583) & tcFirm.Replace("'", "''") & StringResources.ReadString(13870)
                    c_sqlquery = c_sqlquery + StringResources.ReadString(1888628) & tcBrokcode.Replace("'", "''") & StringResources.ReadString(13870)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1888661)
                Else
                    ' The non-slab branch has the same shape as the slab branch, with firm then
                    ' code, but uses different fragments.
                    c_sqlquery = StringResources.ReadString(1888700)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1888844)
                    c_sqlquery = c_sqlquery + StringResources.ReadString(1888897) & tcFirm.Replace("'", "''") & StringResources.ReadString(13870)
                    c_sqlquery = c_sqlquery + StringResources.ReadString(1888940) & tcBrokcode.Replace("'", "''") & StringResources.ReadString(13870)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1888971)
                End If
            ' Cases 3 and 4 use no caller values, so their text depends only on the slab flag.
            Case 3
                If tcBrokslabverify = StringResources.ReadString(223294) Then
                    c_sqlquery = StringResources.ReadString(1889008)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1889111)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1889204)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1889307)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1889394)
                Else
                    c_sqlquery = StringResources.ReadString(1889437)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1889532)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1889619)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1889704)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1889785)
                End If
            Case 4
                If tcBrokslabverify = StringResources.ReadString(223294) Then
                    c_sqlquery = StringResources.ReadString(1889840)
                Else
                    c_sqlquery = StringResources.ReadString(1890056)
                End If
            ' Case 5 ignores the slab flag and every caller value. getCarryBrok has no matching
            ' case.
            Case 5
                c_sqlquery = StringResources.ReadString(1890272)
                c_sqlquery = c_sqlquery & StringResources.ReadString(1890351)
        End Select
        ' The suffix is added before logging and encryption, so both log lines and the returned
        ' text include it.
        If gcksinsql = StringResources.ReadString(2143) Then
            ' RandomNum is not a local, so each call overwrites the value held outside this
            ' method. Rnd returns a value from 0 up to, but not including, 1, which is joined on
            ' as text.
            RandomNum = Rnd()
            c_sqlquery = c_sqlquery + StringResources.ReadString(2146) & RandomNum
            ' The first log line records the plain query with its suffix. The second line, written
            ' after EncryptSql, records only the encrypted form.
            Logger.WriteLog(LogCategory.Component, StringResources.ReadString(2151) & c_sqlquery)
            c_sqlquery = CommonCryptoEngine.EncryptSql(c_sqlquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Component, StringResources.ReadString(2217) & c_sqlquery)
        End If
        ' The result is plain or encrypted depending only on gcksinsql, so callers must know which
        ' form they asked for.
        Return c_sqlquery
    End Function
    ''' <summary>
    ''' Builds the carry broker query in the same way as getDeliveryDeviceBrok, with its own
    ''' fragments. Here code, firm and slab flag are required parameters, and there is no case 5, so
    ''' selections outside 1 to 4 give empty text.
    ''' </summary>
    Public Function getCarryBrok(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcBrokcode As String, ByVal tcFirm As String, ByVal tcBrokslabverify As String, Optional gcksinsql As String = "0") As String
        Dim c_sqlquery As String = String.Empty
        Select Case tnAngleselection
            Case 1
                If tcBrokslabverify = StringResources.ReadString(223294) Then
                    c_sqlquery = StringResources.ReadString(1890452)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1890571)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1890670)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1890769)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1890866)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1890971)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1891060)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1891155)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1891365)
                    ' Both slab branches here reuse filter fragment 1887105 from
                    ' getDeliveryDeviceBrok, so editing that resource changes both functions.
                    If tcBrokcode.Trim <> String.Empty Then
                        c_sqlquery = c_sqlquery + StringResources.ReadString(1887105) & tcBrokcode.Replace("'", "''") & StringResources.ReadString(751)
                    End If
                Else
                    c_sqlquery = StringResources.ReadString(1891424)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1891545)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1891642)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1891739)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1891832)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1891939)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1891974)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1892011)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1892046)
                    If tcBrokcode.Trim <> String.Empty Then
                        c_sqlquery = c_sqlquery + StringResources.ReadString(1887105) & tcBrokcode.Replace("'", "''") & StringResources.ReadString(751)
                    End If
                End If
            Case 2
                ' The blank code is again checked first, so the slab flag matters only when a
                ' broker code is given.
                If tcBrokcode.Trim = String.Empty Then
                    ' With no code filter this branch ends with fragment 70805, the same closing
                    ' fragment the delivery-device query uses.
                    c_sqlquery = StringResources.ReadString(1892121)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1892160)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1892187)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1892222)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1892259)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1892290)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(70805)
                ElseIf tcBrokslabverify = StringResources.ReadString(223294) Then
                    c_sqlquery = StringResources.ReadString(1892325)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1892485)
                    c_sqlquery = c_sqlquery + StringResources.ReadString(1892542) & tcFirm.Replace("'", "''") & StringResources.ReadString(13870)
                    c_sqlquery = c_sqlquery + StringResources.ReadString(1892589) & tcBrokcode.Replace("'", "''") & StringResources.ReadString(13870)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1892626)
                Else
                    c_sqlquery = StringResources.ReadString(1892669)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1892786)
                    ' This branch reuses firm fragment 1888583, which getDeliveryDeviceBrok uses
                    ' in its slab-verify branch, so the two functions share that text.
                    c_sqlquery = c_sqlquery + StringResources.ReadString(1888583) & tcFirm.Replace("'", "''") & StringResources.ReadString(13870)
                    c_sqlquery = c_sqlquery + StringResources.ReadString(1892861) & tcBrokcode.Replace("'", "''") & StringResources.ReadString(13870)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1892896)
                End If
            ' Case 3 ends each branch with the same closing fragment as case 1 of that branch:
            ' 1891365 for slab and 1892046 otherwise.
            Case 3
                If tcBrokslabverify = StringResources.ReadString(223294) Then
                    c_sqlquery = StringResources.ReadString(1892937)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1893056)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1893165)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1893274)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1891365)
                Else
                    c_sqlquery = StringResources.ReadString(1893379)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1893496)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1893605)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1893712)
                    c_sqlquery = c_sqlquery & StringResources.ReadString(1892046)
                End If
            ' Each slab setting maps to one complete fragment with no caller values.
            Case 4
                If tcBrokslabverify = StringResources.ReadString(223294) Then
                    c_sqlquery = StringResources.ReadString(1893813)
                Else
                    c_sqlquery = StringResources.ReadString(1894057)
                End If
        End Select
        ' This is the same random-suffix, log, encrypt and log tail as in getDeliveryDeviceBrok,
        ' sharing the same RandomNum value and the same resources 2146, 2184, 2151 and 2217.
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            c_sqlquery = c_sqlquery + StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Component, StringResources.ReadString(2151) & c_sqlquery)
            c_sqlquery = CommonCryptoEngine.EncryptSql(c_sqlquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Component, StringResources.ReadString(2217) & c_sqlquery)
        End If
        ' An unmatched selection returns an empty string when encryption is off.
        Return c_sqlquery
    End Function

End Class
