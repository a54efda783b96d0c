' Builds SQL text for an import screen by joining fixed fragments read from StringResources, with
' the fragments picked by an integer selector. getImportLookup builds the lookup query and
' setImportgridHeading builds the grid-heading query. Both may then append a random suffix, log
' the text, and encrypt it. Both share the randomnum field, so it holds the suffix from whichever
' method ran last. Neither method runs the SQL; it returns the string to the caller.
Imports System.Net.Mail
Imports System.Data.DataTableExtensions

Imports Oracle.ManagedDataAccess.Client
Imports System.IO.File
Imports CCMService.Common
Imports Resources

Partial Public Class clsImportExport
    ''' <summary>
    ''' Overwritten on every call that takes the encryption branch, so it only reflects the most
    ''' recent call on this instance.
    ''' </summary>
    Public randomnum As String
    ''' <summary>
    ''' Returns the lookup SQL for selectors 1 to 4. Any other selector leaves the string empty, and
    ''' it gains only the suffix if the flag matches.
    ''' </summary>
    Function getImportLookup(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal gcksinsql As String) As String


        Try
            Dim lcSqlstring As String = String.Empty

            ' The trace entry records the method name and selector, so a log line can be tied to
            ' the case that built the SQL.
            loclsconnect.WriteLog(StringResources.ReadString(235011) + System.Reflection.MethodBase.GetCurrentMethod().Name + StringResources.ReadString(235030) & tnAngleselection)

            ' Cases 1 and 4 assign the first fragment and cases 2 and 3 append to it. All four
            ' start from the empty string, so the result is the same either way.
            Select Case tnAngleselection
                Case 1
                    lcSqlstring = StringResources.ReadString(1527627)
                    lcSqlstring += StringResources.ReadString(1527714)
                    lcSqlstring += StringResources.ReadString(1527809)
                    lcSqlstring += StringResources.ReadString(1527882)
                Case 2
                    lcSqlstring += StringResources.ReadString(1527913)
                    lcSqlstring += StringResources.ReadString(1527996)
                    lcSqlstring += StringResources.ReadString(1528089)
                    lcSqlstring += StringResources.ReadString(1528214)
                Case 3
                    lcSqlstring += StringResources.ReadString(1528247)
                    lcSqlstring += StringResources.ReadString(1528324)
                    lcSqlstring += StringResources.ReadString(788754)
                    lcSqlstring += StringResources.ReadString(1528371)
                    lcSqlstring += StringResources.ReadString(1528470)
                    lcSqlstring += StringResources.ReadString(1528511)
                Case 4
                    lcSqlstring = StringResources.ReadString(1528588)
            End Select
            ' Exact, case-sensitive comparison of the caller's flag against a resource value. Any
            ' other value, including Nothing, returns plain SQL.
            If gcksinsql = StringResources.ReadString(2143) Then
                ' Rnd returns a Single from 0 up to but not including 1, so CStr gives text such
                ' as "0.7055475". That text is stored in the field and appended to the SQL.
                randomnum = CStr(Rnd())
                lcSqlstring += StringResources.ReadString(2146) & randomnum
                Logger.WriteLog(LogCategory.SEC, StringResources.ReadString(2151) + lcSqlstring)
                ' Both the plain and the encrypted text are logged under LogCategory.SEC. Logging
                ' before this line keeps a readable copy of exactly what was encrypted.
                lcSqlstring = CommonCryptoEngine.EncryptSql(lcSqlstring, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.SEC, StringResources.ReadString(2217) & lcSqlstring)
            End If
            Return lcSqlstring
        Catch ex As Exception

            ' If catchoperation returns normally, execution falls out of the function without a
            ' Return. A VB String function then yields Nothing, so callers must handle a Nothing
            ' result.
            loclsconnect.catchoperation(ex)
        End Try


    End Function
    ''' <summary>
    ''' Mirrors getImportLookup but for grid headings. tcFiletype is embedded in cases 1 and 2 only,
    ''' and cases 3 and 4 ignore it.
    ''' </summary>
    Function setImportgridHeading(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcFiletype As String, ByVal gcksinsql As String) As String


        Try
            Dim lcSqlstring As String = String.Empty
            loclsconnect.WriteLog(StringResources.ReadString(235011) + System.Reflection.MethodBase.GetCurrentMethod().Name + StringResources.ReadString(235030) & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcSqlstring += StringResources.ReadString(1528798)
                    lcSqlstring += StringResources.ReadString(1528851)
                    lcSqlstring += StringResources.ReadString(1528912)
                    lcSqlstring += StringResources.ReadString(1529023)
                    lcSqlstring += StringResources.ReadString(1529088)
                    lcSqlstring += StringResources.ReadString(1529155)
                    lcSqlstring += StringResources.ReadString(1529216)
                    lcSqlstring += StringResources.ReadString(1529295)
                    lcSqlstring += StringResources.ReadString(1529334)
                    lcSqlstring += StringResources.ReadString(1529385)
                    lcSqlstring += StringResources.ReadString(1529424)
                    lcSqlstring += StringResources.ReadString(1529475)
                    lcSqlstring += StringResources.ReadString(1529514)
                    lcSqlstring += StringResources.ReadString(1529559)
                    lcSqlstring += StringResources.ReadString(1529670)
                    lcSqlstring += StringResources.ReadString(1529733)
                    lcSqlstring += StringResources.ReadString(1529772)
                    ' The file type is escaped by QuoteLiteralText before it is placed between two
                    ' resource fragments. Case 2 uses a different fragment in front of it and
                    ' omits two fragments that case 1 includes.
                    lcSqlstring &= StringResources.ReadString(1529833) & QuoteLiteralText(tcFiletype) & StringResources.ReadString(751)
                    lcSqlstring += StringResources.ReadString(1529876)
                    lcSqlstring += StringResources.ReadString(1529947)
                Case 2
                    lcSqlstring += StringResources.ReadString(1528798)
                    lcSqlstring += StringResources.ReadString(1528851)
                    lcSqlstring += StringResources.ReadString(1528912)
                    lcSqlstring += StringResources.ReadString(1529023)
                    lcSqlstring += StringResources.ReadString(1529088)
                    lcSqlstring += StringResources.ReadString(1529155)
                    lcSqlstring += StringResources.ReadString(1529216)
                    lcSqlstring += StringResources.ReadString(1529295)
                    lcSqlstring += StringResources.ReadString(1529334)
                    lcSqlstring += StringResources.ReadString(1529385)
                    lcSqlstring += StringResources.ReadString(1529424)
                    lcSqlstring += StringResources.ReadString(1529475)
                    lcSqlstring += StringResources.ReadString(1529514)
                    lcSqlstring += StringResources.ReadString(1529559)
                    lcSqlstring += StringResources.ReadString(1529670)
                    lcSqlstring += StringResources.ReadString(1529733)
                    lcSqlstring &= StringResources.ReadString(1530087) & QuoteLiteralText(tcFiletype) & StringResources.ReadString(751)
                    lcSqlstring += StringResources.ReadString(1529947)
                Case 3
                    lcSqlstring += StringResources.ReadString(1530168)
                    lcSqlstring += StringResources.ReadString(1530237)
                    lcSqlstring += StringResources.ReadString(1530302)
                    lcSqlstring += StringResources.ReadString(1530383)
                    lcSqlstring += StringResources.ReadString(1530460)
                    lcSqlstring += StringResources.ReadString(1530537)
                    lcSqlstring += StringResources.ReadString(1530618)
                    lcSqlstring += StringResources.ReadString(1530685)
                    lcSqlstring += StringResources.ReadString(1530788)
                    lcSqlstring += StringResources.ReadString(1530857)
                    lcSqlstring += StringResources.ReadString(1530900)
                    lcSqlstring += StringResources.ReadString(1530959)
                    lcSqlstring += StringResources.ReadString(1531010)
                    lcSqlstring += StringResources.ReadString(1531063)
                    ' The current time goes in through DateTime.Now.ToString(), whose format
                    ' follows the current culture. The same instant can therefore produce
                    ' different SQL text on machines with different regional settings.
                    lcSqlstring &= StringResources.ReadString(1531110) & DateTime.Now.ToString() & StringResources.ReadString(1531203)

                ' Built purely from fixed fragments, so its output depends only on the flag and
                ' the random suffix.
                Case 4
                    lcSqlstring += StringResources.ReadString(1531234)
                    lcSqlstring += StringResources.ReadString(1531291)
                    lcSqlstring += StringResources.ReadString(1531346)
                    lcSqlstring += StringResources.ReadString(1531409)
                    lcSqlstring += StringResources.ReadString(1531470)
                    lcSqlstring += StringResources.ReadString(1531531)
                    lcSqlstring += StringResources.ReadString(1531594)
                    lcSqlstring += StringResources.ReadString(1531639)

                    lcSqlstring += StringResources.ReadString(1531696)
                    lcSqlstring += StringResources.ReadString(1531753)
                    lcSqlstring += StringResources.ReadString(1531796)

                    lcSqlstring += StringResources.ReadString(1531847)
                    lcSqlstring += StringResources.ReadString(1531894)
                    lcSqlstring += StringResources.ReadString(17672)

            End Select

            ' Same suffix, log and encrypt sequence as in getImportLookup. Callers must pass the
            ' same flag value they later use to decide whether the returned text needs decrypting.
            If gcksinsql = StringResources.ReadString(2143) Then
                randomnum = CStr(Rnd())
                lcSqlstring += StringResources.ReadString(2146) & randomnum
                Logger.WriteLog(LogCategory.SEC, StringResources.ReadString(2151) & lcSqlstring)
                lcSqlstring = CommonCryptoEngine.EncryptSql(lcSqlstring, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.SEC, StringResources.ReadString(2217) & lcSqlstring)
            End If
            Return lcSqlstring
        Catch ex As Exception
            ' Same fall-through as the lookup method: if catchoperation does not throw, the caller
            ' receives Nothing.
            loclsconnect.catchoperation(ex)
        End Try


    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, for example
    ''' O'Brien becomes O''Brien. Nothing is passed back unchanged. The &amp; concatenation at the
    ''' call sites then treats it as an empty string.
    ''' </summary>
    Private Shared Function QuoteLiteralText(ByVal tcValue As String) As String
        If tcValue Is Nothing Then
            Return tcValue
        End If
        ' Replace returns a new string and leaves the caller's argument untouched. A value with no
        ' quotes comes back with the same content.
        Return tcValue.Replace("'", "''")
    End Function

End Class
