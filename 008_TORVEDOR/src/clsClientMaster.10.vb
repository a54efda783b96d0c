' Builds SQL text for client and bank lookups by joining fragments read from StringResources with
' caller values, doubling each single quote in those values first so a value cannot close its
' literal early. Each function logs its name and the selection number through loclsconnect, picks
' fragments with a Select Case on tnAngleselection, and can then mark and encrypt the text before
' returning it. Encryption runs only when gcksinsql equals resource 2143. On that path the class
' member randomnum is overwritten, so concurrent calls on one instance share it. Any exception
' goes to loclsconnect.catchoperation and the function returns Nothing, because its name is never
' assigned.
Imports TORVEDOR.clsconnection
Imports System.Reflection
Imports CCMService.Common
Imports Resources
Partial Public Class clsClientMaster
#Region ""

    ''' <summary>
    ''' Returns the query text for selection 1 or 2. Both filter on tncommonclientnumber and
    ''' tcFirmcode. Selection 2 is a much longer statement assembled from about forty fragments. Any
    ''' other selection leaves lcsql empty, so the result is an empty string unless the encryption
    ''' path adds to it.
    ''' </summary>
    Public Function getLDDPdetails(loclsconnect As clsconnection, tnAngleselection As Integer, tcClientcode As String, tncommonclientnumber As String, tcFirmcode As String, Optional gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog(StringResources.ReadString(235011) & MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & CStr(tnAngleselection))

            Select Case tnAngleselection
                Case 1
                    ' Case 1 starts by assigning, while Case 2 appends to the empty initial value;
                    ' both begin from a fresh string.
                    lcsql = StringResources.ReadString(53021)
                    lcsql = lcsql & StringResources.ReadString(360455)
                    lcsql = lcsql & StringResources.ReadString(360570)
                    lcsql = lcsql & StringResources.ReadString(360718)
                    lcsql = lcsql & StringResources.ReadString(360769)
                    lcsql = lcsql & StringResources.ReadString(360830)
                    ' Quote doubling keeps the literal intact: a client number such as 12'3 is
                    ' spliced in as 12''3.
                    lcsql = lcsql & StringResources.ReadString(360992) & Replace(tncommonclientnumber, "'", "''") & StringResources.ReadString(53021)
                    lcsql = lcsql & StringResources.ReadString(361083) & Replace(tcFirmcode, "'", "''") & StringResources.ReadString(253554)
                Case 2
                    lcsql = lcsql & StringResources.ReadString(361158)
                    lcsql = lcsql & StringResources.ReadString(361233)
                    lcsql = lcsql & StringResources.ReadString(361304)
                    lcsql = lcsql & StringResources.ReadString(361403)
                    lcsql = lcsql & StringResources.ReadString(361490)
                    lcsql = lcsql & StringResources.ReadString(361573)
                    lcsql = lcsql & StringResources.ReadString(361652)
                    lcsql = lcsql & StringResources.ReadString(361731)
                    lcsql = lcsql & StringResources.ReadString(361844)
                    lcsql = lcsql & StringResources.ReadString(361933)
                    lcsql = lcsql & StringResources.ReadString(362024)
                    lcsql = lcsql & StringResources.ReadString(362061)
                    lcsql = lcsql & StringResources.ReadString(362104)
                    lcsql = lcsql & StringResources.ReadString(362217)
                    lcsql = lcsql & StringResources.ReadString(362320)
                    lcsql = lcsql & StringResources.ReadString(362450)
                    lcsql = lcsql & StringResources.ReadString(362626)
                    lcsql = lcsql & StringResources.ReadString(362653)
                    lcsql = lcsql & StringResources.ReadString(362766)
                    lcsql = lcsql & StringResources.ReadString(362793)
                    lcsql = lcsql & StringResources.ReadString(362824)
                    lcsql = lcsql & StringResources.ReadString(362851)
                    lcsql = lcsql & StringResources.ReadString(362910)
                    lcsql = lcsql & StringResources.ReadString(362985)
                    lcsql = lcsql & StringResources.ReadString(363131)
                    lcsql = lcsql & StringResources.ReadString(363291)
                    lcsql = lcsql & StringResources.ReadString(363374)
                    lcsql = lcsql & StringResources.ReadString(363538)
                    lcsql = lcsql & StringResources.ReadString(363708)
                    lcsql = lcsql & StringResources.ReadString(363862)
                    lcsql = lcsql & StringResources.ReadString(364020)
                    lcsql = lcsql & StringResources.ReadString(364176)
                    lcsql = lcsql & StringResources.ReadString(364350)
                    lcsql = lcsql & StringResources.ReadString(364407)
                    lcsql = lcsql & StringResources.ReadString(364506)
                    lcsql = lcsql & StringResources.ReadString(364599)
                    lcsql = lcsql & StringResources.ReadString(364696)
                    lcsql = lcsql & StringResources.ReadString(364781)
                    lcsql = lcsql & StringResources.ReadString(364876) & Replace(tncommonclientnumber, "'", "''")
                    lcsql = lcsql & StringResources.ReadString(364979) & Replace(tcFirmcode, "'", "''") & StringResources.ReadString(751)
                    lcsql = lcsql & StringResources.ReadString(365068)
                    lcsql = lcsql & StringResources.ReadString(365163)

            End Select

            ' An omitted gcksinsql is Nothing, which Visual Basic string comparison treats as an
            ' empty string, so plain SQL is returned unless the caller passes the matching value.
            If gcksinsql = StringResources.ReadString(2143) Then
                ' Rnd without Randomize repeats the same sequence in each process run. Even so,
                ' each call within a run gets the next value, so the plaintext differs between
                ' calls.
                randomnum = Rnd()
                lcsql = lcsql & StringResources.ReadString(2146) & randomnum
                ' The plaintext is logged before encryption and the encrypted form after, both
                ' under the Debug category.
                Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringResources.ReadString(2151) & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, StringResources.ReadString(2184))
                Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringResources.ReadString(2217) & lcsql)
            End If
            ' Assigning to the function name sets the return value. Reaching this line means no
            ' exception occurred.
            getLDDPdetails = lcsql

        Catch ex As Exception
            ' After catchoperation handles the exception, execution falls out of the function with
            ' the return value unassigned, so the caller receives Nothing.
            loclsconnect.catchoperation(ex)

        End Try


    End Function

    ''' <summary>
    ''' With no As clause the function returns Object. Selection 1 filters on firm and product
    ''' description, selection 2 on bank name and firm, and selection 3 on MICR with an optional
    ''' IFSC. Unmatched selections yield an empty string.
    ''' </summary>
    Function validateBankEntry(loclsconnect As clsconnection, tnAngleselection As Integer, tcFirm As String, tcProductdesc As String, tcBankname As String, tcCDSLMicr As String, tcCDSLIfsc As String, Optional gcksinsql As String = Nothing)

        Try
            Dim lcsql As String = String.Empty
            loclsconnect.WriteLog(StringResources.ReadString(235011) & MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & CStr(tnAngleselection))

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & StringResources.ReadString(365210)
                    ' Each caller value is closed with the same resource 13870 fragment, so the
                    ' fragments concatenate in a fixed order. Reordering these lines changes the
                    ' generated SQL.
                    lcsql = lcsql & StringResources.ReadString(365388) & Replace(tcFirm, "'", "''") & StringResources.ReadString(13870)
                    lcsql = lcsql & StringResources.ReadString(365487) & Replace(tcProductdesc, "'", "''") & StringResources.ReadString(13870)
                Case 2
                    lcsql = ""
                    lcsql = lcsql & StringResources.ReadString(365598) & Replace(tcBankname, "'", "''") & StringResources.ReadString(13870)
                    lcsql = lcsql & StringResources.ReadString(365786) & Replace(tcFirm, "'", "''") & StringResources.ReadString(13870)
                Case 3
                    lcsql = ""
                    lcsql = lcsql & StringResources.ReadString(365855)
                    lcsql = lcsql & StringResources.ReadString(366157)
                    lcsql = lcsql & StringResources.ReadString(366270) & Replace(tcCDSLMicr, "'", "''") & StringResources.ReadString(13870)
                    ' The IFSC condition is added only for a non-empty value. Because Nothing
                    ' compares equal to an empty string here, a Nothing IFSC is also left out and
                    ' the lookup uses MICR alone.
                    If Not tcCDSLIfsc = "" Then
                        lcsql = lcsql & StringResources.ReadString(366361) & Replace(tcCDSLIfsc, "'", "''") & StringResources.ReadString(13870)
                    End If
            End Select


            ' This is the same marking and encryption step as in getLDDPdetails, applied to the
            ' bank-validation query.
            If gcksinsql = StringResources.ReadString(2143) Then
                randomnum = Rnd()
                lcsql = lcsql & StringResources.ReadString(2146) & randomnum
                Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringResources.ReadString(2151) & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, StringResources.ReadString(2184))
                Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringResources.ReadString(2217) & lcsql)
            End If
            ' If the Select matched nothing, this returns the empty string set at declaration, or
            ' its encrypted form.
            validateBankEntry = lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try

    End Function

    ''' <summary>
    ''' Also returns Object. Only selection 1 produces SQL: a check against firm, tcLDcode, bank
    ''' code and bank account number. Each value is quote-doubled and followed by resource 751.
    ''' </summary>
    Function validateBankInPayreco(loclsconnect As clsconnection, tnAngleselection As Integer, tcFirm As String, tcLDcode As String, tcBankcode As String, tcBankacno As String, Optional gcksinsql As String = Nothing)

        Try
            Dim lcsql As String = String.Empty
            loclsconnect.WriteLog(StringResources.ReadString(235011) & MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & CStr(tnAngleselection))

            Select Case tnAngleselection
                Case 1
                    ' Assignment rather than appending starts the query from its first fragment.
                    ' The four conditions follow in a fixed order.
                    lcsql = StringResources.ReadString(366436)
                    lcsql = lcsql & StringResources.ReadString(366525) & Replace(tcFirm, "'", "''") & StringResources.ReadString(751)
                    lcsql = lcsql & StringResources.ReadString(366600) & Replace(tcLDcode, "'", "''") & StringResources.ReadString(751)
                    lcsql = lcsql & StringResources.ReadString(366667) & Replace(tcBankcode, "'", "''") & StringResources.ReadString(751)
                    lcsql = lcsql & StringResources.ReadString(366742) & Replace(tcBankacno, "'", "''") & StringResources.ReadString(751)
            End Select


            ' Encryption is again gated on gcksinsql matching resource 2143 and rewrites randomnum
            ' before use.
            If gcksinsql = StringResources.ReadString(2143) Then
                randomnum = Rnd()
                lcsql = lcsql & StringResources.ReadString(2146) & randomnum
                Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringResources.ReadString(2151) & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, StringResources.ReadString(2184))
                Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringResources.ReadString(2217) & lcsql)
            End If
            ' The returned text may be encrypted, so a caller that passed the flag must not treat
            ' it as plain SQL.
            validateBankInPayreco = lcsql

        Catch ex As Exception
            ' Errors while reading resources, logging or encrypting all end here. The caller sees
            ' Nothing rather than an exception.
            loclsconnect.catchoperation(ex)
        End Try

    End Function

#End Region

End Class
