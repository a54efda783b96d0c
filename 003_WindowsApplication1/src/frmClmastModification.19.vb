' Fills the user-defined label boxes on the client modification form from one row of
' ldiarymatrixset. ShowLabelidentifier first calls its overload with the current firm number. It
' then picks one of two queries from the user's citizenship and the client category, and may salt
' and encrypt the SQL. The query runs through odp.GetDataTable only while the mdtci cache is
' empty, and CreateSecureSqlNonce supplies the salt. Option Compare Text makes the string
' comparisons in this file ignore case.
Option Compare Text
Imports DevExpress.Charts.Model
Imports DevExpress.Utils.Gesture
Imports CCMService.Common
Imports CCMService.Common.Logger
Imports CCMService.Common.CommonCryptoEngine
Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Cached query result. It is filled only while it is Nothing, so once loaded it is reused by
    ''' later calls in either branch, and nothing in this file clears it.
    ''' </summary>
    Private mdtci As DataTable


    ''' <summary>
    ''' Takes no arguments. It reads CurrentCommonClientNumber, CurrentTransNumber,
    ''' CurrentFirmNumber and settings on bririvikframe, and writes into the text boxes of
    ''' lousruserdefined.
    ''' </summary>
    Private Sub ShowLabelidentifier() 'DAI-1936
        Dim SQL As String = ""
        Dim ErrorMsg As String = ""
        ' The overload runs before the Try block, so an exception thrown from it is not handled by
        ' this method's ProcessError call.
        ShowLabelidentifier(CurrentFirmNumber)
        Try


            ' Under Option Compare Text both tests ignore case, so "ar" or "REGULAR" also take
            ' this branch. Trim is applied only to the citizenship value, not to mCucat.
            If bririvikframe.lousrcitizenship.ToString.Trim = "AR" And mCucat = "Regular" Then
                SQL = ""
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER9,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER10,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER11,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER12,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER13,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER14,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER15,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER16,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER17,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER18,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER19,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER20,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER21,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER22,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER23,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER24,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER25,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER26,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER27,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER28,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER29,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER30"
                SQL = SQL & vbCrLf & "FROM ldiarymatrixset"
                ' The client and firm numbers are concatenated into the text. The statement, nonce
                ' and encryption are redone on every call, even when mdtci already holds data and
                ' the query is then skipped.
                SQL = SQL & vbCrLf & "WHERE ldiarymatsetuidpk=(select clefamilyupd from clients where clcommonnumber=" & CStr(CurrentCommonClientNumber)
                SQL = SQL & ") AND ldfirmnumber=" & CurrentFirmNumber & "" & CurrentFirmNumber & "" 'DAI-4414


                'GST-236 27-05-2023
                If bririvikframe.mdbtype = "" Then
                    ' An empty mdbtype selects the encrypted path. A fresh nonce is stored on
                    ' bririvikframe.mrndkey and appended to the plain SQL before encryption, so
                    ' the encrypted text varies from call to call.
                    bririvikframe.mrndkey = CreateSecureSqlNonce()
                    SQL = SQL & "" & bririvikframe.mrndkey
                    ' The plain statement is logged at Debug level before encryption, and the
                    ' encrypted form is logged after it.
                    Logger.WriteLog(LogCategory.Debug, "" & SQL)
                    SQL = CommonCryptoEngine.EncryptSql(SQL, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "" & SQL)
                End If
                ' Runs only when no cached table exists, and only against the first entry of
                ' odpdbservers.
                If mdtci Is Nothing Then mdtci = odp.GetDataTable(SQL, bririvikframe.odpdbname, bririvikframe.odpdbuser, bririvikframe.odpdbservers(0), ErrorMsg, bririvikframe.mdbtype)
            Else
                ' Taken for any other citizenship or category, including an empty one.
                SQL = ""
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER9,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER10,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER11,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER12,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER13,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER14,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER15,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER16,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER17,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER18,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER19,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER20,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER21,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER22,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER23,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER24,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER25,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER26,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER27,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER28,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER29,"
                SQL = SQL & vbCrLf & "LDLABELIDENTIFIER30"
                SQL = SQL & vbCrLf & "FROM ldiarymatrixset"
                SQL = SQL & vbCrLf & "WHERE ldiarymatsetuidpk=(select clefamilyupd from clients where clcommonnumber="
                ' This branch also filters on the current transaction number and the client common
                ' number held on the ldiarymatrixset row itself.
                SQL = SQL & ") AND  ldtransnumber          =  " & CStr(CurrentTransNumber)
                SQL = SQL & "  AND ldcommonnumber        = " & CStr(CurrentCommonClientNumber)
                SQL = SQL & " AND ldfirmnumber=" & CurrentFirmNumber & "" & CurrentFirmNumber & "" 'DAI-4414
                'GST-236 27-05-2023
                If bririvikframe.mdbtype = "" Then
                    bririvikframe.mrndkey = CreateSecureSqlNonce()
                    SQL = SQL & "" & bririvikframe.mrndkey
                    Logger.WriteLog(LogCategory.Debug, "" & SQL)
                    SQL = CommonCryptoEngine.EncryptSql(SQL, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "" & SQL)
                End If
                If mdtci Is Nothing Then mdtci = odp.GetDataTable(SQL, bririvikframe.odpdbname, bririvikframe.odpdbuser, bririvikframe.odpdbservers(0), ErrorMsg, bririvikframe.mdbtype)

            End If
            'End DAI-1936
            With mdtci
                ' An empty result leaves every text box as it was. If mdtci is still Nothing,
                ' reading Rows throws and control goes to the Catch below.
                If .Rows.Count > 0 Then
                    ' Only the first row is read. ToString turns a DBNull column into an empty
                    ' string before Trim.
                    lousruserdefined.ctxtldlabelidentifier1.Text = .Rows(0)("ldlabelidentifier1").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier2.Text = .Rows(0)("ldlabelidentifier2").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier3.Text = .Rows(0)("ldlabelidentifier3").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier4.Text = .Rows(0)("ldlabelidentifier4").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier5.Text = .Rows(0)("ldlabelidentifier5").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier6.Text = .Rows(0)("ldlabelidentifier6").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier7.Text = .Rows(0)("ldlabelidentifier7").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier8.Text = .Rows(0)("ldlabelidentifier8").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier9.Text = .Rows(0)("ldlabelidentifier9").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier10.Text = .Rows(0)("ldlabelidentifier10").ToString.Trim

                    lousruserdefined.ctxtldlabelidentifier11.Text = .Rows(0)("ldlabelidentifier11").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier12.Text = .Rows(0)("ldlabelidentifier12").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier13.Text = .Rows(0)("ldlabelidentifier13").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier14.Text = .Rows(0)("ldlabelidentifier14").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier15.Text = .Rows(0)("ldlabelidentifier15").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier16.Text = .Rows(0)("ldlabelidentifier16").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier17.Text = .Rows(0)("ldlabelidentifier17").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier18.Text = .Rows(0)("ldlabelidentifier18").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier19.Text = .Rows(0)("ldlabelidentifier19").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier20.Text = .Rows(0)("ldlabelidentifier20").ToString.Trim

                    lousruserdefined.ctxtldlabelidentifier21.Text = .Rows(0)("ldlabelidentifier21").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier22.Text = .Rows(0)("ldlabelidentifier22").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier23.Text = .Rows(0)("ldlabelidentifier23").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier24.Text = .Rows(0)("ldlabelidentifier24").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier25.Text = .Rows(0)("ldlabelidentifier25").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier26.Text = .Rows(0)("ldlabelidentifier26").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier27.Text = .Rows(0)("ldlabelidentifier27").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier28.Text = .Rows(0)("ldlabelidentifier28").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier29.Text = .Rows(0)("ldlabelidentifier29").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier30.Text = .Rows(0)("ldlabelidentifier30").ToString.Trim

                    ' Box 28 is made read-only only after a row has been loaded. With no row, its
                    ' Enabled state is left unchanged.
                    lousruserdefined.ctxtldlabelidentifier28.Enabled = False

                End If
            End With
        Catch ex As Exception
            ' Any failure in building, fetching or binding is passed to ProcessError with this
            ' form, and the method returns without rethrowing.
            Call ProcessError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a random fraction in the range [0, 1) as text, built from cryptographic random
    ''' bytes.
    ''' </summary>
    Private Shared Function CreateSecureSqlNonce() As String
        ' An upper bound of 3 gives four elements, exactly the bytes ToUInt32 reads.
        Dim bytes(3) As Byte
        Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
            rng.GetBytes(bytes)
        End Using
        ' Shifting right by 8 keeps the top 24 bits, 0 to 16777215, and dividing by 2^24 gives a
        ' value below 1. Single holds that value exactly because its significand has 24 bits. For
        ' example, a UInt32 of 2147483648 shifts to 8388608, and 8388608 / 16777216 = 0.5. CStr
        ' formats with the current culture, so the decimal separator can differ between machines.
        Return CStr(CSng((BitConverter.ToUInt32(bytes, 0) >> 8) / 16777216.0))
    End Function
End Class
