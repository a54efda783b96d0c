' Looks up a bank's IFSC from its MICR code and copies PAN verification codes into a CDSL
' user-defined field. GetIFCICode trims the MICR and checks it with IsDigitsOnly, builds a query
' on the MICR/IFSC view, and runs it through loCommon.ExecuteQuery. When sqlhashingrequired is 1,
' a random tag is appended to the query, which is then encrypted before it runs. VerifyPAN shows
' the IPANCheck dialog and then refreshes ntxtcdsluserdifineddata5. Both routines pass exceptions
' to gousectrlcaption instead of rethrowing them.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class FrmClientMaster_New
    Inherits XtraForm

#Region "IFSC Code implementation"
    Public Function GetIFCICode(ByVal lcbankmicr As String) As String
        Try
            ' If an exception or a multi-row result leaves this value unchanged, the function
            ' returns the literal "GetIFCICode" rather than an IFSC.
            GetIFCICode = "GetIFCICode"

            Dim lcsql As String = ""
            Dim lcerror As String = ""
            Dim ldtpickup As DataTable = Nothing
            Dim lcmicr As String = Trim(lcbankmicr)

            ' Only all-digit strings reach the query, where the value is placed as a bare numeric
            ' literal.
            If Not IsDigitsOnly(lcmicr) Then
                GetIFCICode = ""
                Return GetIFCICode
            End If

            lcsql = String.Empty
            lcsql += " select distinct IFSC "
            lcsql += " from RBI VW_NSDL_RBI_MICR_IFSC where "
            lcsql += "VW_NSDL_RBI_MICR_IFSC.MICR = " & lcmicr & " "

            If sqlhashingrequired = 1 Then
                sqlhashingstringfe = Rnd()
                lcsql += "|FE:" & sqlhashingstringfe
                Logger.WriteLog(LogCategory.Debug, "GetIFCICode: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
            End If

            ldtpickup = loCommon.ExecuteQuery(lcsql, oraconstr, decryptionpassword, goconnectiondetails(0), lcerror, sqlhashingrequired)
            ' No rows gives "" and one row gives its first column. With several rows, the message
            ' is shown unless gocurentrecord(16) is "System.Data.DataRowView", in which case the
            ' first row's IFSC is used.
            If ldtpickup.Rows.Count > 0 Then
                If ldtpickup.Rows.Count > 1 And gocurentrecord(16) <> "System.Data.DataRowView" And gocurentrecord(16) <> "System.Data.DataRowView" Then
                    Dim lores As DialogResult = XtraMessageBox.Show("Duplicate Row. Data is not Perfect")
                Else
                    GetIFCICode = ldtpickup.Rows(0).Item(0).ToString
                End If
            Else
                GetIFCICode = ""
            End If
        Catch ex As Exception
            Call gousectrlcaption(ex, Nothing)
        End Try
        Return GetIFCICode
    End Function

    Private Shared Function IsDigitsOnly(ByVal lcvalue As String) As Boolean
        ' A null or blank MICR returns False, so GetIFCICode returns "".
        If String.IsNullOrEmpty(lcvalue) Then Return False
        For Each lcch As Char In lcvalue
            Dim lncode As Integer = AscW(lcch)
            ' Codes 48 to 57 are the characters 0 to 9. For example, "400002" passes, while "40A"
            ' fails at A (65).
            If lncode < 48 OrElse lncode > 57 Then Return False
        Next
        Return True
    End Function
#End Region
    Public Sub VerifyPAN(ByVal lcfieldname As String)

        Try

            IPANCheck.SetParam(lcfieldname, "NSDLCDSL")

            IPANCheck.ShowDialog()
            ' Option Compare Text makes these field-name matches case-insensitive. All three
            ' branches build the same text, and other names leave the field unchanged.
            If lcfieldname = "CDSL_User_Difined_Data_5" Then
                loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = goclientmasterform.loUsrCDSLDetails.lefhcdslpanverificationcode.EditValue + goclientmasterform.loUsrCDSLDetails.leshcdslpanverificationcode.EditValue + goclientmasterform.loUsrCDSLDetails.lethcdslpanverificationcode.EditValue
            ElseIf lcfieldname = "CDSLFHpanverificationcode" Then
                loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = goclientmasterform.loUsrCDSLDetails.lefhcdslpanverificationcode.EditValue + goclientmasterform.loUsrCDSLDetails.leshcdslpanverificationcode.EditValue + goclientmasterform.loUsrCDSLDetails.lethcdslpanverificationcode.EditValue
            ElseIf lcfieldname = "CDSLSHPanverificationcode" Then
                loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = goclientmasterform.loUsrCDSLDetails.lefhcdslpanverificationcode.EditValue + goclientmasterform.loUsrCDSLDetails.leshcdslpanverificationcode.EditValue + goclientmasterform.loUsrCDSLDetails.lethcdslpanverificationcode.EditValue
            End If

        Catch ex As Exception
            Call gousectrlcaption(ex, Nothing)
        End Try
    End Sub

End Class
