' These methods build SQL statement text as plain strings, and neither one runs the SQL itself.
' Each method picks a fragment by the integer tnAngleselection and joins literal text,
' resource-table text and the caller's values into it. Both end with the same optional step: when
' gcKSINSQL matches resource text 2143, the SQL is tagged, logged, encrypted and logged again. The
' return value is therefore either plain SQL or encrypted SQL, and the caller must know which one
' it asked for.
Imports TORVEDOR.clsConnection
Imports System.Linq
Imports CCMService.Common
Imports Resources

Partial Public Class clsMasterother
#Region "Get Brokerage Variation Setting"
    ''' <summary>
    ''' Returns SQL text for the brokerage variation settings, with the shape chosen by
    ''' tnAngleselection and, in cases 2 and 7, by tcBrokType ("M", "C", "B" or "Z"). The connection
    ''' argument is not read in the code shown here. Firm, branch, brokerage code, exchange and
    ''' family-code values are placed inside quoted SQL literals as given.
    ''' </summary>
    Public Function getBrokerageVariation(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcBrokType As String, tcbranchcode As String, Firm As String, tcFamilyCodeFrom As String, tcbrokecode As String, tcFamilyCodeTo As String, nchkFamilyCode As Boolean, nchkBranchSelection As Boolean, tcOldBrokCode As String, tcExchange As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        ' Starting from an empty string means that any tnAngleselection without a Case, such as 5,
        ' returns an empty string. It also lets the branches below that append with += and no
        ' reset begin from empty text.
        getBrokerageVariation = String.Empty
        Select Case tnAngleselection
            Case 1
                getBrokerageVariation = ""
                getBrokerageVariation += "   SELECT DECODE(NVL(NVL(DECODE(NVL(BRKAPP, 0), 0,( "
                getBrokerageVariation += "  CASE WHEN OLD_SALES='Y' and Exchg in('NSE','MCX','BFO','MCD','MCXComm') THEN ( "
            Case 2
                ' If tcBrokType matches none of the four letters, case 2 adds nothing and the
                ' method returns an empty string, unless the encryption step at the end applies.
                If tcBrokType = "M" Then
                    getBrokerageVariation = ""
                    getBrokerageVariation += "   SELECT DECODE(NVL(SUM(NVL(BRKAPP, 0)), 0), 0,( "
                    getBrokerageVariation += StringResources.ReadString(2258039) & Firm & StringResources.ReadString(13870)
                ElseIf tcBrokType = "C" Then
                    getBrokerageVariation += "   SELECT DECODE(NVL(SUM(NVL(BRKAPP, 0)), 0), 0, ("
                    getBrokerageVariation += StringResources.ReadString(2258232) & Firm & StringResources.ReadString(13870)
                ElseIf tcBrokType = "B" Then
                    getBrokerageVariation += "   SELECT DECODE(NVL(SUM(NVL(BRKAPP, 0)), 0), 0, ( "
                    getBrokerageVariation += StringResources.ReadString(2258425) & Firm & StringResources.ReadString(13870)
                ElseIf tcBrokType = "Z" Then
                    getBrokerageVariation += "   SELECT DECODE(NVL(SUM(NVL(BRKAPP, 0)), 0), 0, ( "
                    getBrokerageVariation += StringResources.ReadString(2258634) & Firm & StringResources.ReadString(13870)
                End If

            Case 3
                getBrokerageVariation = ""
                getBrokerageVariation += "   SELECT DECODE(NVL(SUM(NVL(BRKAPP, 0)), 0), 0, ( "
                getBrokerageVariation += StringResources.ReadString(2259038)
                getBrokerageVariation += StringResources.ReadString(2259121) & Firm & StringResources.ReadString(13870)
                getBrokerageVariation += "     ELSE DATEADD('mm', - 6, System.Date) "
            Case 4
                getBrokerageVariation = ""
                getBrokerageVariation += "   SELECT DECODE(NVL(SUM(NVL(BRKAPP, 0)), 0), 0, ( "
                getBrokerageVariation += StringResources.ReadString(1945099) & Firm & StringResources.ReadString(13870)
                ' tcbranchcode must not be Nothing here, because Trim is called on it. A blank or
                ' all-space code leaves the branch range condition out.
                If tcbranchcode.Trim <> String.Empty Then
                    getBrokerageVariation += "   AND '" & tcbranchcode & "' between BRFROMDT and"
                End If
                getBrokerageVariation += "   CASE WHEN BRLASTDT is Null THEN System.DateDAYS END) "
            Case 6
                getBrokerageVariation = ""
                getBrokerageVariation += "   SELECT DECODE(NVL(SUM(NVL(BRKAPP, 0)), 0), 0, ( "
                getBrokerageVariation += StringResources.ReadString(2037151) & Firm & StringResources.ReadString(13870)
                getBrokerageVariation += StringResources.ReadString(2037218) & tcbrokecode & StringResources.ReadString(13870)
                getBrokerageVariation += " and firm = '" & Firm & StringResources.ReadString(13870)
                getBrokerageVariation += " and firm = '" & Firm & StringResources.ReadString(13870)
                getBrokerageVariation += " From brokapp Where "
                getBrokerageVariation += " Group by brkapp.brdocument) where rownum=1 Union "

            Case 7
                ' Case 7 starts with "SELECT ", then adds column text that depends on the type and
                ' a Firm filter for every type. If tcBrokType matches no letter, only the SELECT
                ' prefix and the Firm filter remain.
                getBrokerageVariation = "    SELECT "
                If tcBrokType = "M" Then
                    getBrokerageVariation += StringResources.ReadString(2260712)
                ElseIf tcBrokType = "C" Then
                    getBrokerageVariation += StringResources.ReadString(2260801)
                ElseIf tcBrokType = "B" Then
                    getBrokerageVariation += StringResources.ReadString(2260894)
                ElseIf tcBrokType = "Z" Then
                    getBrokerageVariation += StringResources.ReadString(2260971)
                End If
                getBrokerageVariation += "  AND Firm='" & Firm & StringResources.ReadString(13870)
                If tcBrokType = "M" Then
                    ' When an old brokerage code is given, both the old and the new code go into
                    ' the filter between resource fragments. Otherwise only tcbrokecode is used.
                    ' The exchange clause is added in both branches.
                    If tcOldBrokCode <> "" Then
                        getBrokerageVariation += StringResources.ReadString(2261662) & tcExchange & StringResources.ReadString(751)
                        getBrokerageVariation += StringResources.ReadString(2261898) & tcOldBrokCode & StringResources.ReadString(2261989) & tcbrokecode & StringResources.ReadString(751)
                    Else
                        getBrokerageVariation += StringResources.ReadString(2261662) & tcExchange & StringResources.ReadString(751)
                        getBrokerageVariation += StringResources.ReadString(2262070) & tcbrokecode & StringResources.ReadString(751)
                    End If
                ElseIf tcBrokType = "C" Then
                    If tcOldBrokCode <> "" Then
                        getBrokerageVariation += StringResources.ReadString(2262149) & tcExchange & StringResources.ReadString(751)
                        getBrokerageVariation += StringResources.ReadString(2262389) & tcOldBrokCode & StringResources.ReadString(2262484) & tcbrokecode & StringResources.ReadString(751)
                    Else
                        getBrokerageVariation += StringResources.ReadString(2262149) & tcExchange & StringResources.ReadString(751)
                        getBrokerageVariation += StringResources.ReadString(2262567) & tcbrokecode & StringResources.ReadString(751)
                    End If
                ElseIf tcBrokType = "B" Then
                    If tcOldBrokCode <> "" Then
                        getBrokerageVariation += StringResources.ReadString(2262648) & tcExchange & StringResources.ReadString(751)
                        getBrokerageVariation += StringResources.ReadString(2262872) & tcOldBrokCode & StringResources.ReadString(2262959) & tcbrokecode & StringResources.ReadString(751)
                    Else
                        getBrokerageVariation += StringResources.ReadString(2262648) & tcExchange & StringResources.ReadString(751)
                        getBrokerageVariation += StringResources.ReadString(2263034) & tcbrokecode & StringResources.ReadString(751)
                    End If
                ElseIf tcBrokType = "Z" Then
                    If tcOldBrokCode <> "" Then
                        getBrokerageVariation += StringResources.ReadString(2263107) & tcExchange & StringResources.ReadString(751)
                        getBrokerageVariation += StringResources.ReadString(2263347) & tcOldBrokCode & StringResources.ReadString(2263442) & tcbrokecode & StringResources.ReadString(751)
                    Else
                        getBrokerageVariation += StringResources.ReadString(2263107) & tcExchange & StringResources.ReadString(751)
                        getBrokerageVariation += StringResources.ReadString(2263525) & tcbrokecode & StringResources.ReadString(751)
                    End If
                End If
                ' The flags mean "all": False adds a filter. For example, tcFamilyCodeFrom "01"
                ' and tcFamilyCodeTo "05" add " and nvl(BRFAMCD,'0') BETWEEN '01' and  '05'"
                ' followed by resource text 751. A null family code is compared as '0'.
                If nchkFamilyCode = False Then
                    getBrokerageVariation += " and nvl(BRFAMCD,'0') BETWEEN '" & tcFamilyCodeFrom & "' and  '" & tcFamilyCodeTo & StringResources.ReadString(751)
                End If
                ' With nchkBranchSelection False, rows are limited to tcbranchcode, and a null
                ' BRANCH is treated as '0'.
                If nchkBranchSelection = False Then
                    getBrokerageVariation += " and nvl(BRANCH,'0')  ='" & tcbranchcode & StringResources.ReadString(13870)
                End If
            Case 8
                ' Case 8 appends to the empty start value, so its text begins with this date CASE
                ' expression and not with a SELECT.
                getBrokerageVariation += "     (case when (BRKTODT is Null or BRKTODT>=system.date)"
                ' The lower date bound is the later of BRKFRDT and six months before the system
                ' date while the record has no end date or has not yet ended. Otherwise the bound
                ' is six months before the previous day.
                getBrokerageVariation += "     then GREATEST(BRKFRDT,dateadd('mm', -6, system.Date)) else DATEADD('mm',-6,system.date-1) end) "
                getBrokerageVariation += "     and firm='" & Firm & StringResources.ReadString(13870)
                getBrokerageVariation += StringResources.ReadString(2264081) & tcbranchcode & StringResources.ReadString(13870)
                getBrokerageVariation += "     and brfamcd  BETWEEN '" & tcFamilyCodeFrom & "' and  '" & tcFamilyCodeTo & StringResources.ReadString(751)
            Case 9
                ' BRFAMCD is compared as text, so the BETWEEN '00' AND '99' test follows character
                ' order. Values inside that range become 1, and all other values are cast to INT.
                getBrokerageVariation = "  WITH Q  AS (  SELECT  BRFIRMCODE FIRM ,  BRBRANCHCODE BRANCH ,   CASE WHEN BRFAMCD  BETWEEN '00' AND '99'  THEN  1  ELSE    CAST(BRFAMCD AS INT)          END AS Brfamcd ,  BRCONTRACTTYPE , BRTRDDATE , BRCTRCODE  "
            Case 10
                getBrokerageVariation = ""
                getBrokerageVariation += StringResources.ReadString(2265170)
                getBrokerageVariation += StringResources.ReadString(2265289)
                ' Case 10 filters the log rows by exchange and by firm.
                getBrokerageVariation += StringResources.ReadString(2265372) & tcExchange & StringResources.ReadString(13870)
                getBrokerageVariation += "   AND BRK_LOG_FIRM ='" & Firm & StringResources.ReadString(13870)
        End Select
        ' The encryption step runs only when the caller passes text equal to resource 2143. With
        ' the default Nothing, the method returns plain SQL.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            ' The random value follows the SQL line-comment marker, so it changes the statement
            ' text without changing what the statement does.
            getBrokerageVariation += ControlChars.NewLine + "-- KSI Number = " + RandomNum
            ' The plain SQL is logged before encryption, because the next line replaces the return
            ' value with the encrypted form.
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) + getBrokerageVariation)
            ' The key or parameter comes from resource 2184. From here on, the method returns only
            ' the encrypted text.
            getBrokerageVariation = CommonCryptoEngine.EncryptSql(getBrokerageVariation, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) + getBrokerageVariation)
        End If
    End Function
#End Region
#Region "Get CKYC Setting"
    ''' <summary>
    ''' Returns the CKYC consent SQL chosen by tnAngleselection. Any number other than 1 or 2 gives
    ''' an empty string before the optional encryption step.
    ''' </summary>
    Public Function getCKYCConsentSetting(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcConsent As String, tcField As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        getCKYCConsentSetting = String.Empty
        Select Case tnAngleselection
            Case 1
                getCKYCConsentSetting = ""
                getCKYCConsentSetting += " SELECT "
            Case 2
                getCKYCConsentSetting = ""
                ' tcConsent is placed as a column expression and tcField as its alias, with 1 used
                ' when the value is null. For example, "C1" and "F1" give "NVL(C1,1) as F1".
                getCKYCConsentSetting += "  SELECT CKYCCONSENT_CODE, CKYCCONSENT_DESCRIPTION,NVL(" & tcConsent & ",1) as " & tcField & StringResources.ReadString(751)
        End Select
        ' This step works the same way as in getBrokerageVariation: it tags the SQL, logs the
        ' plain text, encrypts with resource 2184 and logs the encrypted result, which becomes the
        ' return value.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCKYCConsentSetting += ControlChars.NewLine + "-- KSI Number = " + RandomNum
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) + getCKYCConsentSetting)
            getCKYCConsentSetting = CommonCryptoEngine.EncryptSql(getCKYCConsentSetting, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) + getCKYCConsentSetting)
        End If
    End Function
#End Region
End Class
