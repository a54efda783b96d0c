' Runs an automatic processing pass for one charge code. It builds an Oracle connection string
' from encrypted app settings, looks up the code's status, loads one record of charge data into
' members of DataService, then hands off to ProcessAR. Each query is built as text, tagged with a
' random trailing comment, logged, encrypted with EncryptSql and run through GetDataTable_Auto
' with the connection string. The status comes from CCM_ACCCHARGE, falling back to
' CCM_ACCCHARGE_HIS, and the record comes from CCM_ARACC. Outcomes are returned as strings rather
' than thrown: a fixed "no data" text, the ProcessAR message prefixed with "ERROR:", or an
' exception message.
Imports Oracle.ManagedDataAccess.Client
Imports System.Configuration
Imports CCMService.Common

Partial Public Class DataService
    Implements IDataService
    ''' <summary>
    ''' Tự động xử xử lý doanh số
    ''' </summary>
    Public Function AutoProcessaccount(ByVal tcClientcode As String, ByVal tcModify As String) As String Implements IDataService.AutoProcessaccount
        ' Declared outside the Try so the Finally block can close it whether the method returns
        ' normally, returns early or fails.
        Dim oraCon As OracleConnection = Nothing
        Try
            ' VB identifiers are case-insensitive, so both e members named here are the same
            ' member. When tcModify matches it, strModi takes that same value, and any other
            ' tcModify selects the HIS variant.
            If tcModify = e.msTED_Proc_Ccdc_aracc Then
                strModi = e.msTED_Proc_Ccdc_ARACC
            Else
                strModi = e.msTED_Proc_Ccdc_HISARACC
            End If

            logEvent(Common.LogCategory.Debug, "Bắt đầu thực hiện xử lý auto:" & tcClientcode)

            Dim org As Integer = 0

            Dim v_secode As String = ""
            ' The user and password settings are stored encrypted and go through Decrypt. The
            ' database name setting is used as-is as the Data Source. The setting keys themselves
            ' come from e.
            Dim v_systemurl As String = ConfigurationManager.AppSettings(e.DBUserEncrypt)
            Dim v_systempassword As String = ConfigurationManager.AppSettings(e.DBPasswEncrypt)
            Dim v_systemdatabase As String = ConfigurationManager.AppSettings(e.DBNameEncrypt)

            systemurl = Decrypt(v_systemurl)
            systempassword = Decrypt(v_systempassword)
            systemdatabase = v_systemdatabase
            oraCon = New OracleConnection()
            ' Stored in the shared strConnectionString, which every query below is given. oraCon
            ' is opened with the same string, but the queries go through GetDataTable_Auto, not
            ' through oraCon.
            strConnectionString = "User Id=" & systemurl _
                                   + ";Password=" & systempassword _
                                   + ";Data Source=" & systemdatabase _
                                   + ";"
            oraCon = New OracleConnection(strConnectionString)
            oraCon.Open()
            Dim sqlcmd As String = ""
            Dim dtb As New DataTable
            ' The code is padded on the right to 10 characters before comparison, e.g. "AB1"
            ' becomes "AB1" plus seven spaces; a code of 10 or more characters is left unpadded.
            ' Single quotes are then doubled so the value stays inside the SQL literal.
            sqlcmd = " SELECT Status FROM CCM_ACCCHARGE WHERE BACCCHARGECODE='" & tcClientcode.PadRight(10, " ").Replace("'", "''") & "' "
            logEvent(Common.LogCategory.Debug, " Lấy dữ liệu bảng charge " & sqlcmd)
            ' Rnd() yields a value in [0,1), appended after "--", an SQL line comment. The
            ' statement text therefore differs on each call while the query itself is unchanged.
            RandomNum = CStr(Rnd())
            sqlcmd = sqlcmd & " --" & RandomNum
            ' The plain SQL is logged here, before encryption, so the log shows readable
            ' statements.
            Logger.WriteLog(Common.LogCategory.Debug, "03 Debug:" & sqlcmd)
            ' GetDataTable_Auto receives the encrypted statement text plus the connection string.
            sqlcmd = CommonCryptoEngine.EncryptSql(sqlcmd, e.EncriptKey)
            dtb = GetDataTable_Auto(sqlcmd, strConnectionString)
            ' With no row in the live table, the same lookup is repeated against the history
            ' table. The method stops with "No data A" only when both are empty.
            If dtb.Rows.Count = 0 Then
                sqlcmd = " SELECT Status FROM CCM_ACCCHARGE_HIS WHERE BACCCHARGECODE='" & tcClientcode.PadRight(10, " ").Replace("'", "''") & "' "
                logEvent(Common.LogCategory.Debug, " Lấy dữ liệu bảng charge " & sqlcmd)

                RandomNum = CStr(Rnd())
                sqlcmd = sqlcmd & " --" & RandomNum
                Logger.WriteLog(Common.LogCategory.Debug, "03 Debug:" & sqlcmd)
                sqlcmd = CommonCryptoEngine.EncryptSql(sqlcmd, e.EncriptKey)
                dtb = GetDataTable_Auto(sqlcmd, strConnectionString)
                If dtb.Rows.Count = 0 Then
                    Return "No data A"
                End If
            End If
            ' Only the first row is used. ToString on a DBNull gives an empty string, so a null
            ' Status becomes "".
            Dim v_Status As String = dtb.Rows(0)("Status").ToString().Trim()

            logEvent(Common.LogCategory.Debug, "03 Debug:" & v_Status)
            sqlcmd = String.Empty
            ' The column list is assembled piece by piece. Each name must match the field lookups
            ' further down exactly, or reading the row throws and the Catch returns the message.
            sqlcmd = sqlcmd + " SELECT BACCCHARGECODE, STATUS, AVAILABLE, TOBRANCHCODE, ITEMID, QUANCLAIMTEMP, AMTCLAIMTEMPVAT"
            sqlcmd = sqlcmd + " , AMTCLAIMTEMP, BRKCLAIMCODE, BKQUANCLAIMTEMP, BKAMTCLAIMTEMPVAT, BKAMTCLAIMTEMP, QUANCLAIM"
            sqlcmd = sqlcmd + " , QUANAPPROVED, AMTCLAIMVAT, AMTCLAIM, CUSTACCCODE, FR_DATE, TO_DATE, DOCUMENT, BRAND, BRANDNAME"
            sqlcmd = sqlcmd + " , REROUTETOAGENCY, KEYACCCODE, PARENTCODE, BEHALFOF, POLEVVENDOR, BONUSSCHEMEID, PROMOLEVEL, PROMOWEIGHT"
            sqlcmd = sqlcmd + " , PROMOAMOUNTVAT, PROMOAMOUNT, PROMOID, STARTDATE, ENDDATE, BONUSSCHEMETYPE, DISTRDISCAMTVAT"
            sqlcmd = sqlcmd + " , DISTRDISCAMT, BONUSSCHEMELEVEL, CUSTACCCODECHARGE, CUSTACCCODEVENDOR, TOBRANCHCODEVENDOR, REBATESCHEMEID"
            sqlcmd = sqlcmd + " , REBATESCHEMETYPE, REBATEAPPLICABILITY, REBATESCHEMEPRIORITY, AMTDISTRVAT, AMTDISTR, AMOUNTREBATEVAT"
            sqlcmd = sqlcmd + " , AMOUNTREBATE, PROMOTIONLEVEL, VENDORCOSTLEVEL, BASEQUANLEVEL, BASEWEIGHTLEVEL, BASEAMOUNTLEVEL"
            sqlcmd = sqlcmd + " , CYCLETRIGGERAMT, REBATEQUANTY, REBATEWEIGHT, CYCLEVALUE, CYCLEFROMDATE, CYCLETODATE, RESULTINC"
            sqlcmd = sqlcmd + " , RESULTREBATEAMTVAT, RESULTREBATEAMT, RESULTREBATEAMTUNITVAT, RESULTREBATEAMTUNIT, IMPCODE, NEWQUANHAVETAX"
            sqlcmd = sqlcmd + " , NEWVATRATE, NEWRETAILPRICE, CURRENTRETAILPRICE, MINRETAILPRICE, REFITEM, ITEMBRAND, ITEMDESCR"
            sqlcmd = sqlcmd + " , ITEMPACKKING, FR_COST, DISTRIBUTIONCOSTID, SCCODE, OLDRATE, SALE_BK_QUANT, SALE_NORM_QUANT"
            ' LEVEL is double-quoted because it is a reserved word in Oracle SQL.
            sqlcmd = sqlcmd + " , SALE_VALUE, REBATEAMOUNT, MARGIN, OLDCOSTPRICE, ""LEVEL"", APPROVEDDATE, APPROVEDSTAFF"
            sqlcmd = sqlcmd + " , RESULTCUSTACCODE, RESULTTOBRANCHCODE, RESULTITEMID, ITEMCODE_TKMS, Reroutebrand"
            sqlcmd = sqlcmd + " , CIP, VENDPRICE, FREEITEM, SUGGESTNEWVENDPRICE, REASON, PROMOPRICE, PRICECHANGEFROMDATE"
            sqlcmd = sqlcmd + " , PRICECHANGETODATE, MAKINGPRICELIST, PRICETOACCCODE, PRICETOBRANCH, VENDORCOSTID, NEWQUANHAVETAXAPPROV"
            sqlcmd = sqlcmd + " , RESULTINCAPPROV, REROUTECODE, RRTYPE, SUGGESTDISCOUNTAMT, USEDISCOUNTAMT, PERCENTREBATE"
            sqlcmd = sqlcmd + " , PERCENTTARGET, AMTACHIEVENOVAT, AMTREMAINNOVAT, QUANACHIEVE, REMAINQUAN, WEIGHTACHIEVE"
            sqlcmd = sqlcmd + " , REMAINWEIGHT, VALUEACHIEVE, REMAINVALUE, BONUSLEVEL, REBATELEVEL, DISCAMT, DISCAMTVAT, REBATEAMT"
            sqlcmd = sqlcmd + " , REBATEAMTVAT, MINLEVEL, MINQUAN, MINWEIGHT, MINVAL, TOTALQUANADJUST, TOTALWEIGHTADJUST"
            sqlcmd = sqlcmd + " , TOTALVALUEADJUST, TOTALDISCADJUSTQUAN, TOTALDISCADJUSTWEIGHT, TOTALDISCADJUSTVALUE"
            sqlcmd = sqlcmd + " , MINDISCAMT, MINDISCAMTUNIT, MINREBATEAMT, MINREBATEAMTUNIT, ADVQUAN, ADVWEIGHT, ADVAMT"
            sqlcmd = sqlcmd + " , RESULTSALE_VALUE_VAT, VENDORREBATE, VENDORADVQUAN, VENDORADVWEIGHT, VENDORADVAMT"
            sqlcmd = sqlcmd + " , RESULTFIXEDAMT, RESULTFIXEDAMTVAT, RESULTINCAMT, RESULTINCAMTVAT, TOTALRESULTINCAMT"
            sqlcmd = sqlcmd + " , TOTALRESULTINCAMTVAT, INCAMT, INCAMTVAT, TOTALINCAMT, TOTALINCAMTVAT, FIXEDAMT, FIXEDAMTVAT"
            sqlcmd = sqlcmd + " , TOTALFIXEDAMT, TOTALFIXEDAMTVAT, OTHERAMT, OTHERAMTVAT, TOTALOTHERAMT, TOTALOTHERAMTVAT"
            sqlcmd = sqlcmd + " , TOTALAMT, TOTALAMTVAT, NEWQUANTOTALADJUST, NEWWEIGHTTOTALADJUST, NEWVALUETOTALADJUST"
            sqlcmd = sqlcmd + " , MONTHACHIEVE, QUARTERACHIEVE, MONTHDEPEND, CYCLELEVEL, CYCLEPROMOAMT, CYCLEPROMOQUAN"
            sqlcmd = sqlcmd + " , TOACCODE, AGREEMENTCODE, DEPARTMENTCODE, NEWITEM, DESCR, LASTDATE, SERVICEID, STAFFID"
            sqlcmd = sqlcmd + " , ITEMPROSTATUS, SYSTEMCODE, SMBRANDCODE, ADDVATIN, EXCVATIN, PURCHASETYPE, VENDORACCCODE,SBRAND"
            sqlcmd = sqlcmd + " ,DISTRDISCAMTVATVEN,DISTRDISCAMTVEN,AMTDISTRVATVEN,AMTDISTRVEN,QUANAPPROVED_HIS,SERVICEIDINIT,KEYACCCODEVENDOR,DISTRTAX, TOTALDISTRTAX,DISCBTTVEN,AMTDISTRVATBTTVEN,AMTDISTRBTTVEN,QUANAPPROVED_BTT"
            sqlcmd = sqlcmd & " ,QUANTITYPN,FREESCHEME,DISCATEGORY,AMTDI"
            ' There is no WHERE clause, so the values copied below come from whichever row the
            ' database returns first, independently of tcClientcode.
            sqlcmd = sqlcmd & " FROM CCM_ARACC"
            RandomNum = CStr(Rnd())
            sqlcmd = sqlcmd & " --" & RandomNum
            Logger.WriteLog(Common.LogCategory.Debug, "03 Debug:" & sqlcmd)
            sqlcmd = CommonCryptoEngine.EncryptSql(sqlcmd, e.EncriptKey)
            dtb = GetDataTable_Auto(sqlcmd, strConnectionString)
            ' Each value is copied into a member that is not declared in this method, so it keeps
            ' state beyond this call and is already set when ProcessAR runs.
            If dtb IsNot Nothing AndAlso dtb.Rows.Count > 0 Then
                v_BACCCHARGECODE = dtb.Rows(0)("BACCCHARGECODE").ToString().Trim
                v_BRANCHCODE = dtb.Rows(0)("TOBRANCHCODE").ToString().Trim
                v_ITEMID = dtb.Rows(0)("ITEMID").ToString().Trim
                v_QUANCLAIMTEMP = dtb.Rows(0)("QUANCLAIMTEMP").ToString().Trim
                v_AMTCLAIMTEMPVAT = dtb.Rows(0)("AMTCLAIMTEMPVAT").ToString().Trim
                v_AMTCLAIMTEMP = dtb.Rows(0)("AMTCLAIMTEMP").ToString().Trim
                v_BRKCLAIMCODE = dtb.Rows(0)("BRKCLAIMCODE").ToString().Trim
                v_BKQUANCLAIMTEMP = dtb.Rows(0)("BKQUANCLAIMTEMP").ToString().Trim
                v_BKAMTCLAIMTEMPVAT = dtb.Rows(0)("BKAMTCLAIMTEMPVAT").ToString().Trim
                v_BKAMTCLAIMTEMP = dtb.Rows(0)("BKAMTCLAIMTEMP").ToString().Trim
                v_QUANCLAIM = dtb.Rows(0)("QUANCLAIM").ToString().Trim
                v_QUANAPPROVED = dtb.Rows(0)("QUANAPPROVED").ToString().Trim
                v_AMTCLAIMVAT = dtb.Rows(0)("AMTCLAIMVAT").ToString().Trim
                v_AMTCLAIM = dtb.Rows(0)("AMTCLAIM").ToString().Trim
                v_CUSTACCCODE = dtb.Rows(0)("CUSTACCCODE").ToString().Trim
                v_FR_DATE = dtb.Rows(0)("FR_DATE").ToString().Trim
                v_TO_DATE = dtb.Rows(0)("TO_DATE").ToString().Trim
                v_DOCUMENT = dtb.Rows(0)("DOCUMENT").ToString().Trim
                v_BRAND = dtb.Rows(0)("BRAND").ToString().Trim
                v_BRANDNAME = dtb.Rows(0)("BRANDNAME").ToString().Trim
                v_REROUTETOAGENCY = dtb.Rows(0)("REROUTETOAGENCY").ToString().Trim
                v_KEYACCCODE = dtb.Rows(0)("KEYACCCODE").ToString().Trim
                v_PARENTCODE = dtb.Rows(0)("PARENTCODE").ToString().Trim
                v_BEHALFOF = dtb.Rows(0)("BEHALFOF").ToString().Trim
                v_POLEVVENDOR = dtb.Rows(0)("POLEVVENDOR").ToString().Trim
                v_BONUSSCHEMEID = dtb.Rows(0)("BONUSSCHEMEID").ToString().Trim
                v_PROMOLEVEL = dtb.Rows(0)("PROMOLEVEL").ToString().Trim
                v_PROMOWEIGHT = dtb.Rows(0)("PROMOWEIGHT").ToString().Trim
                v_PROMOAMOUNTVAT = dtb.Rows(0)("PROMOAMOUNTVAT").ToString().Trim
                v_PROMOAMOUNT = dtb.Rows(0)("PROMOAMOUNT").ToString().Trim
                v_PROMOID = dtb.Rows(0)("PROMOID").ToString().Trim
                v_STARTDATE = dtb.Rows(0)("STARTDATE").ToString.Trim
                v_ENDDATE = dtb.Rows(0)("ENDDATE").ToString.Trim
                v_BONUSSCHEMETYPE = dtb.Rows(0)("BONUSSCHEMETYPE").ToString.Trim
                v_DISTRDISCAMTVAT = dtb.Rows(0)("DISTRDISCAMTVAT").ToString.Trim
                v_DISTRDISCAMT = dtb.Rows(0)("DISTRDISCAMT").ToString.Trim
                ' From here on most values are not trimmed, so any surrounding spaces in the
                ' stored text are kept.
                v_BONUSSCHEMELEVEL = dtb.Rows(0)("BONUSSCHEMELEVEL").ToString
                v_CUSTACCCODECHARGE = dtb.Rows(0)("CUSTACCCODECHARGE").ToString
                v_CUSTACCCODEVENDOR = dtb.Rows(0)("CUSTACCCODEVENDOR").ToString
                v_TOBRANCHCODEVENDOR = dtb.Rows(0)("TOBRANCHCODEVENDOR").ToString
                v_REBATESCHEMEID = dtb.Rows(0)("REBATESCHEMEID").ToString
                v_REBATESCHEMETYPE = dtb.Rows(0)("REBATESCHEMETYPE").ToString
                v_REBATEAPPLICABILITY = dtb.Rows(0)("REBATEAPPLICABILITY").ToString
                v_REBATESCHEMEPRIORITY = dtb.Rows(0)("REBATESCHEMEPRIORITY").ToString
                v_AMTDISTRVAT = dtb.Rows(0)("AMTDISTRVAT").ToString.Trim
                v_AMTDISTR = dtb.Rows(0)("AMTDISTR").ToString.Trim
                v_AMOUNTREBATEVAT = dtb.Rows(0)("AMOUNTREBATEVAT").ToString.Trim
                v_AMOUNTREBATE = dtb.Rows(0)("AMOUNTREBATE").ToString
                ' The raw text is compared with "Y" exactly, case and spacing included, so "y" or
                ' "Y " give False. IIf evaluates both branches and returns Object, which is
                ' converted on assignment.
                v_PROMOTIONLEVEL = IIf(dtb.Rows(0)("PROMOTIONLEVEL").ToString() = "Y", True, False)
                v_VENDORCOSTLEVEL = IIf(dtb.Rows(0)("VENDORCOSTLEVEL").ToString() = "Y", True, False)
                v_BASEQUANLEVEL = dtb.Rows(0)("BASEQUANLEVEL").ToString.Trim
                v_BASEWEIGHTLEVEL = dtb.Rows(0)("BASEWEIGHTLEVEL").ToString
                v_BASEAMOUNTLEVEL = dtb.Rows(0)("BASEAMOUNTLEVEL").ToString
                ' This column is stored encrypted. A blank or whitespace-only value becomes ""
                ' without calling Decrypt, and anything else is decrypted.
                If Trim(dtb.Rows(0)("CYCLETRIGGERAMT").ToString()) = "" Then
                    v_CYCLETRIGGERAMT = ""
                Else
                    v_CYCLETRIGGERAMT = Decrypt(dtb.Rows(0)("CYCLETRIGGERAMT").ToString())
                End If
                v_REBATEQUANTY = IIf(dtb.Rows(0)("REBATEQUANTY").ToString() = "Y", True, False)
                v_REBATEWEIGHT = dtb.Rows(0)("REBATEWEIGHT").ToString()
                v_CYCLEVALUE = dtb.Rows(0)("CYCLEVALUE").ToString()
                v_CYCLEFROMDATE = dtb.Rows(0)("CYCLEFROMDATE").ToString()
                v_CYCLETODATE = dtb.Rows(0)("CYCLETODATE").ToString()
                v_RESULTINC = dtb.Rows(0)("RESULTINC").ToString()
                v_RESULTREBATEAMTVAT = dtb.Rows(0)("RESULTREBATEAMTVAT").ToString()
                v_RESULTREBATEAMT = dtb.Rows(0)("RESULTREBATEAMT").ToString()
                v_RESULTREBATEAMTUNITVAT = dtb.Rows(0)("RESULTREBATEAMTUNITVAT").ToString()
                v_RESULTREBATEAMTUNIT = dtb.Rows(0)("RESULTREBATEAMTUNIT").ToString()
                v_IMPCODE = dtb.Rows(0)("IMPCODE").ToString()
                v_NEWQUANHAVETAX = dtb.Rows(0)("NEWQUANHAVETAX").ToString()
                v_NEWVATRATE = dtb.Rows(0)("NEWVATRATE").ToString()
                v_NEWRETAILPRICE = dtb.Rows(0)("NEWRETAILPRICE").ToString()
                v_CURRENTRETAILPRICE = dtb.Rows(0)("CURRENTRETAILPRICE").ToString()
            Else
                ' Reached when CCM_ARACC returns no rows or GetDataTable_Auto returns Nothing.
                Return "PLEASE CHECK ITEM - NO DATA B"
            End If

            ' strAR_CODE takes a fixed value from e, set before ProcessAR runs.
            strAR_CODE = e.lcChilkat

            ' Environ reads the UserProfile environment variable of the account the service runs
            ' under, normally a profile folder path. An unset variable yields an empty string.
            p_tddm01 = Environ("UserProfile")

            ' ProcessAR receives the status found by the charge lookup and the original tcModify,
            ' not strModi. Only Item2 of the returned Tuple is used; the Item1 flag is not
            ' consulted here.
            Dim LogMsg As Tuple(Of Boolean, String) = ProcessAR(v_Status, tcModify)

            oraCon.Close()
            ' The result is "ERROR:" followed by ProcessAR's Item2 message, with the same prefix
            ' whatever Item1 holds.
            Return "ERROR:" & LogMsg.Item2
        Catch ex As Exception

            ' Any exception, including failure to open the connection or to decrypt a setting, is
            ' turned into a returned "ERROR " string with its message; nothing is rethrown.
            Return "ERROR " & ex.Message
        Finally
            ' Runs after every return path, including the early "no data" returns. Close on an
            ' already closed OracleConnection does not throw, so closing again after the explicit
            ' Close above is harmless.
            If oraCon IsNot Nothing Then
                oraCon.Close()
            End If
        End Try

    End Function

End Class
