' Builds the text of an Oracle SQL query over ldccmkp.brimelin_acu_kradata and returns it without
' running it. The query shape depends on tnAngleselection, and the document-id arguments add
' optional filters. When gcksinsql is "Y", a random suffix is appended and the text is passed
' through CommonCryptoEngine.EncryptSql before it is returned. Errors go to the connection's
' catchoperation handler.
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports Resources

Partial Public Class clsImportExport

    ''' <summary>
    ''' tcclientlist is spliced into the SQL as the name of a joinable source rather than bound as a
    ''' parameter, so callers must pass valid SQL text. If the Catch branch runs, the function name
    ''' is never assigned, so the result is Nothing.
    ''' </summary>
    Public Function setcheckkradoc(loclsconnect As clsconnection, tnAngleselection As Integer, tcclientlist As String, tcmaindocument As String, tcfhdocid As String, tcShdocid As String, tcThdocid As String, gcksinsql As String) As String
        Try
            Dim lcchequedatesql As String = String.Empty
            loclsconnect.WriteLog("Devon " & System.Reflection.MethodBase.GetCurrentMethod().Name & " tnAngleselection: " & tnAngleselection)
            ' Any value other than 1, 2 or 3 leaves the query empty. For example, 4 with gcksinsql
            ' "N" returns "".
            Select Case tnAngleselection
                Case 1


                    ' Only rows whose clientcode matches an accountnumber in the tcclientlist
                    ' source are kept. The cast columns come back as text, with Chequedate cut to
                    ' 10 characters.
                    lcchequedatesql = "select cast(/*+ parallel (A 100)*/ A.Unique_dsno as varchar2(100)) TranNo,cast(A.Chqdate as varchar2(10)) Chequedate,Inhousebr " +
                                                   "from ldccmkp.brimelin_acu_kradata A JOIN " + tcclientlist + " t ON t.accountnumber = A.clientcode  "
                    ' Limits rows to events from the last two days that already have a Datesending
                    ' value.
                    lcchequedatesql = lcchequedatesql + " Where A.dtevents>= current_date-2 and Datesending is not null "
                    ' Each non-empty document id adds a resource fragment, then the id wrapped
                    ' between fragments 1693205 and 20273. The ids are added in this fixed order:
                    ' main, first, second, third.
                    If tcmaindocument <> "" Then
                        lcchequedatesql = lcchequedatesql + StringResources.ReadString(1693136)
                        lcchequedatesql = lcchequedatesql + StringResources.ReadString(1693205) + tcmaindocument + StringResources.ReadString(20273)

                    End If
                    If tcfhdocid <> "" Then
                        lcchequedatesql = lcchequedatesql + StringResources.ReadString(1693136)
                        lcchequedatesql = lcchequedatesql + StringResources.ReadString(1693205) + tcfhdocid + StringResources.ReadString(20273)

                    End If
                    ' Unlike the main and first ids, which both use fragment 1693136, the second
                    ' and third ids use their own leading fragments, 1693435 and 1693504.
                    If tcShdocid <> "" Then

                        lcchequedatesql = lcchequedatesql + StringResources.ReadString(1693435)
                        lcchequedatesql = lcchequedatesql + StringResources.ReadString(1693205) + tcShdocid + StringResources.ReadString(20273)

                    End If
                    If tcThdocid <> "" Then
                        lcchequedatesql = lcchequedatesql + StringResources.ReadString(1693504)
                        lcchequedatesql = lcchequedatesql + StringResources.ReadString(1693205) + tcThdocid + StringResources.ReadString(20273)

                    End If


                Case 2
                    ' Uses a one-day window and keeps only rows whose ID_KCR_fetch is null or 0.
                    ' tcmaindocument has no effect in this case.
                    lcchequedatesql = "Select /*+ parallel (a 100)*/ Unique_dsno from ldccmkp.brimelin_acu_kradata a Where Dtevents>= (current_date - 1) and Datesending is not null and (ID_KCR_fetch is null or ID_KCR_fetch = 0)  "
                    ' Each non-empty id is inserted raw after " AND " together with the fixed text
                    ' that follows. This clause is written in the same order as the ids.
                    If tcfhdocid <> "" Then
                        lcchequedatesql = lcchequedatesql + " AND " + tcfhdocid + " REVENUE_WORLD_CURRENCY_DETAIL Where Document_Type in ("
                    End If
                    If tcShdocid <> "" Then
                        lcchequedatesql = lcchequedatesql + " AND " + tcShdocid + " REVENUE_WORLD_CURRENCY_DETAIL Where Document_Type in ("
                    End If
                    If tcThdocid <> "" Then
                        lcchequedatesql = lcchequedatesql + " AND " + tcThdocid + " REVENUE_WORLD_CURRENCY_DETAIL Where Document_Type in ("
                    End If

                Case 3
                    lcchequedatesql = ""
                    lcchequedatesql = lcchequedatesql + "select A.clientcode as ClientID, A.unique_dsno as requestno,  "
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1693871)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1693984)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1694146)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1645738)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1694294) + tcclientlist + StringResources.ReadString(384080)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(788754)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1694363)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1694777)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1693984)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1694961)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1695109)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1695267)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1695425)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1694294) + tcclientlist + StringResources.ReadString(384080)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(788754)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1695492)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1695906)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1693984)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1696090)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1695109)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1695267)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1696238)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1694294) + tcclientlist + StringResources.ReadString(384080)
                    lcchequedatesql = lcchequedatesql + StringResources.ReadString(1696305)
            End Select

            ' Only the exact string "Y" turns on this step. Any other value, including empty,
            ' returns the plain SQL.
            If gcksinsql = "Y" Then
                ' The Rnd value is added after three spaces and a marker character, so two calls
                ' with the same inputs give different text.
                randomnum = Rnd()
                lcchequedatesql = lcchequedatesql + "   ȣ" + randomnum
                ' The query is logged at Debug level both before and after the transform, so the
                ' plain text can be compared with the result.
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, " lcchequedatesql before ksi " & lcchequedatesql)
                lcchequedatesql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcchequedatesql, "DECRYPTION")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, " lcchequedatesql after ksi " & lcchequedatesql)
            End If

            ' Assigning to the function name sets the return value, which is either the plain SQL
            ' or the transformed text.
            setcheckkradoc = lcchequedatesql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function

End Class
