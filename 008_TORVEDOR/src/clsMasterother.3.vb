' Builds query text for one of eight variants chosen by tnAngleselection, splicing caller values
' between fixed fragments read from StringResources by numeric id. Text arguments have every
' single quote doubled before insertion, integers are appended directly, and the percentage is
' normalised through ToSqlNumber. When gcKSINSQL equals a marker resource, the finished text gets
' a random suffix, is logged, encrypted with EncryptSql and logged again. Callers therefore
' receive plain or encrypted text depending on that one argument.
Imports System.Globalization
Imports Oracle.ManagedDataAccess.Client
Imports Resources

Partial Public Class clsMasterother

    ''' <summary>
    ''' Each case reads only the arguments it needs, so callers may pass placeholders for the rest;
    ''' a Nothing passed where a case calls Trim raises NullReferenceException.
    ''' </summary>
    Public Function getmBrokerageRedem(ByVal loclsconnect As clsconnection, _
                                    ByVal tnAngleselection As Integer, _
                                    ByVal gcUserId As String, _
                                    ByVal tcBroktype As String, _
                                    ByVal tcUccCode As String, _
                                    ByVal tcFirm As String, _
                                    ByVal tcCommonclientno As Integer, _
                                    ByVal tcPerentage As String, _
                                    ByVal tcBranch As String, _
                                    Optional ByVal gcKSINSQL As String = Nothing) As String
        ' For a tnAngleselection outside 1 to 8 no case matches and the result stays empty, yet it
        ' still goes through the gcKSINSQL block below.
        getmBrokerageRedem = String.Empty

        Select Case tnAngleselection
            Case 1

                getmBrokerageRedem = ""
                ' The user id is trimmed and uppercased before quotes are doubled; for example, "
                ' o'neil " becomes O''NEIL, so the apostrophe stays inside one quoted literal.
                getmBrokerageRedem = StringResources.ReadString(2216731) & Replace(gcUserId.Trim.ToUpper, "'", "''") & StringResources.ReadString(751)

            Case 2

                getmBrokerageRedem = ""
                getmBrokerageRedem = StringResources.ReadString(2216871)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2216974)
                ' The broker type is trimmed, and its quotes are doubled, before it is placed
                ' between its fragments; cases 5, 6 and 7 insert it the same way.
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2217041) & Replace(tcBroktype.Trim, "'", "''") & StringResources.ReadString(13870)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2217096)

            Case 3

                getmBrokerageRedem = ""
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2217151)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2217222)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2217301)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2217382)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2217457)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2217542)
                ' Unlike the user id and branch, tcUccCode and tcFirm are not trimmed, so leading
                ' or trailing spaces reach the text unchanged.
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2217661) & Replace(tcUccCode, "'", "''") & StringResources.ReadString(751)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(1431796) & Replace(tcFirm, "'", "''") & StringResources.ReadString(751)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(1773253)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2217712)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2217886)

            Case 4

                getmBrokerageRedem = ""
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2218028)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2218380)
                ' tcCommonclientno is an Integer, so it is appended unquoted and cannot carry a
                ' quote character.
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2218439) & tcCommonclientno
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2218500)

            Case 5

                getmBrokerageRedem = ""
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2218642)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2216974)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2218711) & Replace(tcBroktype.Trim, "'", "''") & StringResources.ReadString(13870)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2218768) & tcCommonclientno & StringResources.ReadString(384080)

            Case 6

                getmBrokerageRedem = ""
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2218642)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2216974)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2217041) & Replace(tcBroktype.Trim, "'", "''") & StringResources.ReadString(13870)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2218984)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2219089)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2219194) & tcCommonclientno

            Case 7

                ' Cases 7 and 8 do not reset the result and build on the String.Empty assigned at
                ' the start of the method.
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2219299)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2216974)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2217041) & Replace(tcBroktype.Trim, "'", "''") & StringResources.ReadString(13870)
                ' ToSqlNumber throws ArgumentException for a non-numeric percentage, so no text is
                ' returned in that case.
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2219336) & ToSqlNumber(tcPerentage)

            Case 8

                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2219389)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2219426)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2219467)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2219544)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2219637) & Replace(tcBranch.Trim, "'", "''") & StringResources.ReadString(751)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2219726)
                getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2219825)

        End Select

        ' Only a matching gcKSINSQL triggers the suffix, logging and encryption; otherwise the
        ' text built above is returned as is.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' RandomNum is not declared in this method, so the value from Rnd stays set after the
            ' call.
            RandomNum = CStr(Rnd())
            getmBrokerageRedem = getmBrokerageRedem & StringResources.ReadString(2146) & RandomNum

            ' Logging the plain text must come before encryption, because the next line replaces
            ' the only copy with its encrypted form.
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DBQuery, StringResources.ReadString(2151) & getmBrokerageRedem)
            getmBrokerageRedem = CCMService.Common.CommonCryptoEngine.EncryptSql(getmBrokerageRedem, StringResources.ReadString(2184))
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DBQuery, StringResources.ReadString(2217) & getmBrokerageRedem)
        End If
    End Function

    ''' <summary>
    ''' Normalises a number to invariant-culture text; for example, " 12.5 " becomes 12.5 whatever
    ''' the current culture, while "1,5" fails because NumberStyles.Float allows no group
    ''' separators.
    ''' </summary>
    Private Shared Function ToSqlNumber(ByVal tcValue As String) As String
        Dim lnValue As Decimal
        ' The Nothing test comes first so that Trim is never called on a missing value.
        If tcValue Is Nothing OrElse Not Decimal.TryParse(tcValue.Trim, NumberStyles.Float, CultureInfo.InvariantCulture, lnValue) Then
            Throw New ArgumentException("Value is not a valid number.", "tcPerentage")
        End If
        Return lnValue.ToString(CultureInfo.InvariantCulture)
    End Function

End Class
