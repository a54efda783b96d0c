' Builds the text of an Oracle exec call to radmin.cfdb_zalberix_home.sp_return_xml_structure from
' a firm number, data string and script, escaping quotes first. On request, the call gets a random
' suffix, is logged, and is passed through CommonCryptoEngine.EncryptSql before return.
Imports CCMService.Common

Imports System.Data.OleDb
Imports System.Diagnostics
Imports System.Net.Mail
Imports System.DateTime
Imports System.Runtime.InteropServices

Partial Public Class clsClientReports



    Public Function getscriptname(ByVal angleselection As Integer, ByVal strscript As String, ByVal mnfirmnumber As String, ByVal userid As String, ByVal userpass As String, ByVal datastring As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim outstring As String = ""
        Dim ALLstring As String = ""
        Dim firmselection As String = ""

        ' Doubling single quotes keeps each value inside its quoted literal, e.g. O'Brien becomes
        ' 'O''Brien'.
        mnfirmnumber = Replace(mnfirmnumber, "'", "''")
        strscript = Replace(strscript, "'", "''")
        datastring = Replace(datastring, "'", "''")

        ' Selections 1 and 2 build identical text; any other value leaves outstring empty.
        Select Case angleselection
            Case 1
                outstring = "exec radmin.cfdb_zalberix_home.sp_return_xml_structure('" + mnfirmnumber + "', "

                ' The database base64-decodes these arguments, so datastring and strscript must arrive
                ' base64-encoded.
                outstring = outstring + "UTL_RAW.cast_to_varchar2(UTL_ENCODE.base64_decode(UTL_RAW.cast_to_raw('" + datastring + "'))), UTL_RAW.cast_to_varchar2(UTL_ENCODE.base64_decode(UTL_RAW.cast_to_raw('" + strscript + "'))))"

                outstring = outstring + ""
            Case 2
                outstring = ""
                outstring = "exec radmin.cfdb_zalberix_home.sp_return_xml_structure('" + mnfirmnumber + "', "
                outstring = outstring + "UTL_RAW.cast_to_varchar2(UTL_ENCODE.base64_decode(UTL_RAW.cast_to_raw('" + datastring + "'))), UTL_RAW.cast_to_varchar2(UTL_ENCODE.base64_decode(UTL_RAW.cast_to_raw('" + strscript + "'))))"

                outstring = outstring + ""
        End Select

        ' Only when gcKSINSQL equals 1 is the text suffixed, logged and encrypted; otherwise the
        ' plain call is returned.
        If gcKSINSQL = 1 Then
            ' Rnd gives a value in [0, 1), kept in the class field _randomSuffix and appended
            ' after a space.
            _randomSuffix = Rnd()
            outstring = outstring + " " + _randomSuffix

            Logger.WriteLog(LogCategory.Debug, "Decrypted Sql is  " + outstring)

            outstring = CommonCryptoEngine.EncryptSql(outstring, "encrypt")

            Logger.WriteLog(LogCategory.Debug, "Encrypted Sql is  " + outstring)
        End If


        Return outstring

    End Function


End Class
