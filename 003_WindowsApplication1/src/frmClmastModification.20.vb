' Loads a client's share-holding rows and stakeholder details from the CRM database and shows them
' in the segment-details control. The two result tables are kept in form fields, so each query
' runs only while its table is still Nothing, and later calls just rebind the cached data. The
' query filter uses the client and firm numbers when both firm values are empty, and the client
' and transaction numbers otherwise. When gQueryEncryption is empty, a random token from
' GetSecureRandomFraction is appended, the text is logged and encrypted, and then it is sent. With
' Option Compare Text, string comparisons in this file ignore case.
Option Compare Text
Imports TORVEDOR.Clsdbaselayer
Imports TORVEDOR.Br
Imports System.Security.Cryptography
Imports TORVEDOR.clscompetency
Imports CCMService.Common
Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Cached share-holding rows, bound to the segment grid; once filled, later loads skip its
    ''' query.
    ''' </summary>
    Dim dtshareholding As DataTable
    ''' <summary>
    ''' Cached stakeholder row; only row 0 is read.
    ''' </summary>
    Dim dtshareholdingtype As DataTable
#Region "Procedure to load share holding detail"
    ''' <summary>
    ''' Builds both queries, fills any table still Nothing, then copies the results into
    ''' lousrsegmentdetails. Any exception goes to RaiseExceptionAndEmail.
    ''' </summary>
    Private Sub subloadsharholding()
        Dim lstrqueryshareholding As String = ""
        Dim lstrqueryshareholdingtype As String = ""
        Dim lstrError As String = ""
        Dim lstrErrorType As String = ""

        Try
            ' And evaluates both sides. This branch is taken only when both gCurrentFirmNumber and
            ' mCucat are empty.
            If gCurrentFirmNumber.ToString().Trim() = "" And mCucat = "" Then

                lstrqueryshareholding = ""
                lstrqueryshareholdingtype = ""
                lstrqueryshareholding &= ""
                lstrqueryshareholding &= ""
                lstrqueryshareholding &= "" & CurrentCommonClientNumber
                lstrqueryshareholding &= "" & CurrentFirmNumber & "" & CurrentFirmNumber & ""
                lstrqueryshareholding &= ""
                lstrqueryshareholding &= ""
                If gQueryEncryption = "" Then
                    ' gQueryToken is overwritten for each query, so after this method it holds the
                    ' token of the last query built.
                    gQueryToken = CStr(GetSecureRandomFraction())
                    lstrqueryshareholding &= "" & gQueryToken
                    Logger.WriteLog(LogCategory.Debug, "" & lstrqueryshareholding)
                    lstrqueryshareholding = CommonCryptoEngine.EncryptSql(lstrqueryshareholding, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "" & lstrqueryshareholding)
                End If

                lstrqueryshareholdingtype &= ""
                lstrqueryshareholdingtype &= ""
                lstrqueryshareholdingtype &= "" & CurrentCommonClientNumber
                If gQueryEncryption = "" Then
                    gQueryToken = CStr(GetSecureRandomFraction())
                    lstrqueryshareholdingtype &= "" & gQueryToken
                    Logger.WriteLog(LogCategory.Debug, "" & lstrqueryshareholdingtype)
                    lstrqueryshareholdingtype = CommonCryptoEngine.EncryptSql(lstrqueryshareholdingtype, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "" & lstrqueryshareholdingtype)
                End If

                ' This branch passes Nothing as the last argument, while the other branch passes
                ' gQueryEncryption.
                If dtshareholding Is Nothing Then dtshareholding = gdatasettoall(lstrqueryshareholding, gCrmdb, gDbProvider, gDbServers(0), lstrError, Nothing)
                If dtshareholdingtype Is Nothing Then dtshareholdingtype = gdatasettoall(lstrqueryshareholdingtype, gCrmdb, gDbProvider, gDbServers(0), lstrErrorType, Nothing)

            Else

                lstrqueryshareholding = ""
                lstrqueryshareholdingtype = ""

                lstrqueryshareholding &= ""
                lstrqueryshareholding &= "" & CurrentCommonClientNumber
                lstrqueryshareholding &= "" & CurrentTransNumber
                If gQueryEncryption = "" Then
                    gQueryToken = CStr(GetSecureRandomFraction())
                    lstrqueryshareholding &= "" & gQueryToken
                    Logger.WriteLog(LogCategory.Debug, "" & lstrqueryshareholding)
                    lstrqueryshareholding = CommonCryptoEngine.EncryptSql(lstrqueryshareholding, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "" & lstrqueryshareholding)
                End If

                lstrqueryshareholdingtype &= ""
                lstrqueryshareholdingtype &= "" & CurrentCommonClientNumber
                lstrqueryshareholdingtype &= "" & CurrentTransNumber
                If gQueryEncryption = "" Then
                    gQueryToken = CStr(GetSecureRandomFraction())
                    lstrqueryshareholdingtype &= "" & gQueryToken
                    Logger.WriteLog(LogCategory.Debug, "" & lstrqueryshareholdingtype)
                    lstrqueryshareholdingtype = CommonCryptoEngine.EncryptSql(lstrqueryshareholdingtype, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "" & lstrqueryshareholdingtype)
                End If

                If dtshareholding Is Nothing Then dtshareholding = gdatasettoall(lstrqueryshareholding, gCrmdb, gDbProvider, gDbServers(0), lstrError, gQueryEncryption)
                If dtshareholdingtype Is Nothing Then dtshareholdingtype = gdatasettoall(lstrqueryshareholdingtype, gCrmdb, gDbProvider, gDbServers(0), lstrErrorType, gQueryEncryption)

            End If

            ' If a table is still Nothing here, reading .Rows throws, and the Catch handles it.
            With dtshareholding
                ' With no rows, the grid keeps whatever DataSource it already had.
                If .Rows.Count > 0 Then
                    lousrsegmentdetails.grconSegment.DataSource = dtshareholding
                End If
            End With

            With dtshareholdingtype
                If .Rows.Count > 0 Then
                    ' The CPAN1STAKEHOLDER column feeds the holding-type editor.
                    lousrsegmentdetails.lestockholdingtype.EditValue = .Rows(0)("CPAN1STAKEHOLDER").ToString().Trim()
                    lousrsegmentdetails.ctxtclientname2.Text = .Rows(0)("CNAME2NDSTKHOLDER").ToString().Trim()
                    lousrsegmentdetails.ctxtclientname3.Text = .Rows(0)("CNAME3RDSTKHOLDER").ToString().Trim()
                    lousrsegmentdetails.ctxtclientpan2.Text = .Rows(0)("CPAN2NDSTKHOLDER").ToString().Trim()
                    lousrsegmentdetails.ctxtclientpan3.Text = .Rows(0)("CPAN3RDSTKHOLDER").ToString().Trim()

                End If
            End With

        Catch ex As Exception
            RaiseExceptionAndEmail(ex, Me)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Returns a value in [0, 1) built from 24 cryptographically random bits.
    ''' </summary>
    Private Shared Function GetSecureRandomFraction() As Single
        Dim lbytes(3) As Byte
        Using lrng As RandomNumberGenerator = RandomNumberGenerator.Create()
            lrng.GetBytes(lbytes)
        End Using
        ' Shifting right by 8 keeps the top 24 bits (0 to 16777215), and dividing by 2^24 scales
        ' them. For example, 0xFFFFFFFF becomes 16777215 / 16777216 ≈ 0.99999994. 24 bits fit a
        ' Single's precision exactly.
        Return CSng((BitConverter.ToUInt32(lbytes, 0) >> 8) / 16777216.0)
    End Function
End Class
