' Builds SQL text for rows of LD_OCP_COMMON_MODIFY_REQ keyed by a client number, and returns one
' statement for each numeric selector. Both functions follow the same path: they escape the
' number, pick a statement by selector from literals and StringResources text, optionally tag and
' encrypt it, and return the string. Several selectors give identical text in both functions, and
' selector 7 yields "COMMIT;" in each. Any exception is passed to the connection's catchoperation,
' and the function then returns Nothing.
Imports CCMService.Common
Imports Resources

Partial Public Class clsModification


    ''' <summary>
    ''' Returns the statement for selectors 1 to 9 as an untyped (Object) result. Any other selector
    ''' returns an empty string, or its encrypted form when gcksinsql is "1".
    ''' </summary>
    Public Function getnamechangedetails(ByVal loclsconnect As clsconnection, tnAngleselection As Integer, mnNewCommonclientnumber As String, Optional gcksinsql As String = Nothing)
        Dim gcquery As String = String.Empty

        Try
            ' Doubles embedded single quotes so the number stays inside its SQL literal; for
            ' example, O'12 becomes O''12.
            mnNewCommonclientnumber = Replace(mnNewCommonclientnumber, "'", "''")
            Select Case tnAngleselection
                Case 1
                    gcquery = ""
                    gcquery = "INSERT INTO LD_OCP_COMMON_MODIFY_REQ"
                    gcquery += "("
                    gcquery += "SRC_SERV,DROP_DATE_LIST,BLNG_CLTN_NMBR"
                    ' With number 123 the text ends "...BLNG_CLTN_NMBR)", CrLf, "VALUES(", CrLf,
                    ' "('PROV_REL_REQ'),SYSDATE,'123'"; the next line adds ");".
                    gcquery = gcquery + ")" & ControlChars.CrLf & "VALUES(" & ControlChars.CrLf & "('PROV_REL_REQ'),SYSDATE,'" & mnNewCommonclientnumber & "'"
                    gcquery += ");"
                Case 2
                    gcquery = ""
                    gcquery = "INSERT INTO LD_OCP_COMMON_MODIFY_REQ"
                    ' The column list comes from resource text rather than literals. The statement
                    ' is closed by resource 1695425 instead of the literal ");" used in cases 1
                    ' and 3.
                    gcquery += StringResources.ReadString(2660399)
                    gcquery += StringResources.ReadString(2660605)
                    gcquery += StringResources.ReadString(2660684)
                    gcquery += StringResources.ReadString(2660737)
                    gcquery += StringResources.ReadString(2660812)
                    gcquery += StringResources.ReadString(2660980)
                    gcquery += StringResources.ReadString(2661053)
                    gcquery = gcquery + ")" & ControlChars.CrLf & "VALUES(" & ControlChars.CrLf & "('PROV_REL_REQ'),SYSDATE,'" & mnNewCommonclientnumber & "'"
                    gcquery += StringResources.ReadString(1695425)
                Case 3
                    gcquery = ""
                    gcquery = "INSERT INTO LD_OCP_COMMON_MODIFY_REQ"
                    ' Shares resources 2660737 to 2661053 with case 2 but starts with different
                    ' column text.
                    gcquery += StringResources.ReadString(2661217)
                    gcquery += StringResources.ReadString(2661497)
                    gcquery += StringResources.ReadString(2660737)
                    gcquery += StringResources.ReadString(2660812)
                    gcquery += StringResources.ReadString(2660980)
                    gcquery += StringResources.ReadString(2661053)
                    gcquery = gcquery + ")" & ControlChars.CrLf & "VALUES(" & ControlChars.CrLf & "('PROV_REL_REQ'),SYSDATE,'" & mnNewCommonclientnumber & "'"
                    gcquery += ");"
                Case 4
                    gcquery = ""
                    ' Only the closing quote is appended after the number, so the preceding
                    ' resource text must supply the opening quote for the literal to balance.
                    gcquery += StringResources.ReadString(2661548)
                    gcquery = gcquery + StringResources.ReadString(2661762) & mnNewCommonclientnumber & "'"
                Case 5
                    gcquery = ""
                    gcquery += StringResources.ReadString(2661894)
                    gcquery = gcquery + StringResources.ReadString(2662136) & mnNewCommonclientnumber & "'"
                Case 6
                    gcquery = ""
                    gcquery += StringResources.ReadString(2662608)
                    gcquery = gcquery + StringResources.ReadString(2662760) & mnNewCommonclientnumber & "'"
                Case 7
                    ' gcquery is still empty at this point, so the result is exactly "COMMIT;".
                    gcquery += "COMMIT;"
                Case 8
                    gcquery = ""
                    ' Built entirely from resources, so the client number is not used.
                    gcquery += StringResources.ReadString(2663184)
                    gcquery += StringResources.ReadString(2663450)
                    gcquery += StringResources.ReadString(2663616)
                Case 9
                    ' Only this function has selector 9. The client number is not appended here
                    ' either.
                    gcquery = "update LD_OCP_COMMON_MODIFY_REQ set CBR_ATTN_DATE2=SYSDATE"
                    gcquery += StringResources.ReadString(2664070)
            End Select
            ' With the default gcksinsql of Nothing this comparison is False, because VB treats
            ' Nothing as an empty string, so plain SQL is returned.
            If gcksinsql = "1" Then
                randomnum = Rnd()
                ' A fixed literal and the Rnd value are appended before encryption, so the same
                ' statement generally encrypts to different text on each call.
                gcquery = gcquery + "|akdnskdnskdnskdnnksdn" + randomnum
                Logger.WriteLog(LogCategory.Trace, "GGSN Query " & gcquery)
                ' The query is logged at Trace level both before and after EncryptSql, so the
                ' trace shows the plain text and its encrypted form side by side.
                gcquery = CommonCryptoEngine.EncryptSql(gcquery, "SP")
                Logger.WriteLog(LogCategory.Trace, "GGSN Query " & gcquery)
            End If
            Return gcquery
        Catch ex As Exception
            ' No value is returned after this call, so the caller gets Nothing rather than an
            ' empty string.
            loclsconnect.catchoperation(ex)

        End Try
    End Function

    ''' <summary>
    ''' Returns the statement for selectors 1 to 8, with the same escaping, optional encryption and
    ''' error handling as getnamechangedetails.
    ''' </summary>
    Public Function getaddholder(ByVal loclsconnect As clsconnection, tnAngleselection As Integer, mnNewCommonclientnumber As String, Optional gcksinsql As String = Nothing)
        Try
            Dim gcquery As String = String.Empty
            mnNewCommonclientnumber = Replace(mnNewCommonclientnumber, "'", "''")
            ' There is no Case 9 here, so selector 9 yields an empty string, unlike in
            ' getnamechangedetails.
            Select Case tnAngleselection
                Case 1
                    gcquery = ""
                    ' A long statement assembled from seventeen resource pieces, with the escaped
                    ' number placed in the final quoted literal.
                    gcquery += StringResources.ReadString(2664228)
                    gcquery += StringResources.ReadString(2664388)
                    gcquery += StringResources.ReadString(2664628)
                    gcquery += StringResources.ReadString(2664846)
                    gcquery += StringResources.ReadString(2665090)
                    gcquery += StringResources.ReadString(2665320)
                    gcquery += StringResources.ReadString(2665566)
                    gcquery += StringResources.ReadString(2665772)
                    gcquery += StringResources.ReadString(2665966)
                    gcquery += StringResources.ReadString(2666196)
                    gcquery += StringResources.ReadString(2666420)
                    gcquery += StringResources.ReadString(2666620)
                    gcquery += StringResources.ReadString(2666812)
                    gcquery += StringResources.ReadString(2667066)
                    gcquery += StringResources.ReadString(2667320)
                    gcquery += StringResources.ReadString(2667566)
                    gcquery += StringResources.ReadString(2667850)
                    gcquery = gcquery + StringResources.ReadString(2667899) & mnNewCommonclientnumber & "'"
                Case 2
                    gcquery = ""
                    ' The number is again appended last, after resource 2670455.
                    gcquery += StringResources.ReadString(2667996)
                    gcquery += StringResources.ReadString(2668490)
                    gcquery += StringResources.ReadString(2668662)
                    gcquery += StringResources.ReadString(2669230)
                    gcquery += StringResources.ReadString(2669572)
                    gcquery += StringResources.ReadString(2669724)
                    gcquery += StringResources.ReadString(2669992)
                    gcquery += StringResources.ReadString(2670182)
                    gcquery += StringResources.ReadString(2670406)
                    gcquery = gcquery + StringResources.ReadString(2670455) & mnNewCommonclientnumber & "'"
                Case 3
                    gcquery = ""
                    gcquery = "INSERT INTO LD_OCP_COMMON_MODIFY_REQ"
                    gcquery += "("
                    gcquery += "SRC_SERV,DROP_DATE_LIST,BLNG_CLTN_NMBR"
                    ' Gives the same text as selector 1 of getnamechangedetails.
                    gcquery = gcquery + ")" & ControlChars.CrLf & "VALUES(" & ControlChars.CrLf & "('PROV_REL_REQ'),SYSDATE,'" & mnNewCommonclientnumber & "'"
                    gcquery += ");"
                Case 4
                    gcquery = ""
                    ' Cases 4 to 8 use the same resource ids as the matching cases of
                    ' getnamechangedetails, so their output is identical.
                    gcquery += StringResources.ReadString(2661548)
                    gcquery = gcquery + StringResources.ReadString(2661762) & mnNewCommonclientnumber & "'"
                Case 5
                    gcquery = ""
                    gcquery += StringResources.ReadString(2661894)
                    gcquery = gcquery + StringResources.ReadString(2662136) & mnNewCommonclientnumber & "'"
                Case 6
                    gcquery = ""
                    gcquery += StringResources.ReadString(2662608)
                    gcquery = gcquery + StringResources.ReadString(2662760) & mnNewCommonclientnumber & "'"
                Case 7
                    gcquery += "COMMIT;"
                Case 8
                    gcquery = ""
                    gcquery += StringResources.ReadString(2663184)
                    gcquery += StringResources.ReadString(2663450)
                    gcquery += StringResources.ReadString(2663616)
            End Select
            ' Same tagging and encryption step as in getnamechangedetails; it changes randomnum on
            ' every encrypted call.
            If gcksinsql = "1" Then
                randomnum = Rnd()
                gcquery = gcquery + "|akdnskdnskdnskdnnksdn" + randomnum
                Logger.WriteLog(LogCategory.Trace, "GGSN Query " & gcquery)
                gcquery = CommonCryptoEngine.EncryptSql(gcquery, "SP")
                Logger.WriteLog(LogCategory.Trace, "GGSN Query " & gcquery)
            End If
            Return gcquery

        Catch ex As Exception
            ' The function returns Nothing after this call.
            loclsconnect.catchoperation(ex)
        End Try
    End Function

End Class
