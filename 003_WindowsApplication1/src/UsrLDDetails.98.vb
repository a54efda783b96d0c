' Handles editing events on an LD details user control and manages the credentials and database
' connection it uses. Choosing certain entries in a lookup copies its value into one column of
' every row of one of two grids. A trade code is checked against the client master when the field
' is validated. Pressing F2 in a rule cell opens a search dialog and writes the first returned
' field back to the focused row. ldconnectionstring fills the tcSql fields that checkconnection
' later passes to CCMInitconnection, so it must run before a connection is opened. Text comparison
' makes string equality tests in this code case-insensitive.
Option Compare Text

Imports DevExpress.XtraBars
Imports System.Drawing.Drawing2D
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel

Imports System.IO

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' checkconnection reads and writes the gcConn connection of this object. It is not assigned in
    ''' this code, so it must be set before checkconnection runs, because every branch dereferences
    ''' it.
    ''' </summary>
    Dim mobjdb As clientlevel.Cliole

    Private Sub leSLBM1per_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leSLBM1per.Validating
        ' No grid is changed while no client is loaded.
        If gfrmClientMaster.pcClientCode = "" Then Exit Sub

        ' Indexes 3 and 6 target the first grid, and 11 and 14 target the second. Any other index
        ' leaves both grids untouched. Every row gets the same value, so a grid with no rows is a
        ' no-op.
        If sender.SelectedIndex = "3" Then

            For i As Integer = 0 To grVwldsubbrk1and2.RowCount - 1
                grVwldsubbrk1and2.SetRowCellValue(i, "LDSlabbrkubw", sender.EditValue)
            Next
        ElseIf sender.SelectedIndex = "6" Then

            For i As Integer = 0 To grVwldsubbrk1and2.RowCount - 1
                grVwldsubbrk1and2.SetRowCellValue(i, "LDSlabbrkuaw", sender.EditValue)
            Next
        ElseIf sender.SelectedIndex = "11" Then

            For i As Integer = 0 To grVwldsubbrk3and4.RowCount - 1
                grVwldsubbrk3and4.SetRowCellValue(i, "LDSlabbrknub", sender.EditValue)
            Next
        ElseIf sender.SelectedIndex = "14" Then

            For i As Integer = 0 To grVwldsubbrk3and4.RowCount - 1
                grVwldsubbrk3and4.SetRowCellValue(i, "LDSlabbrknuw", sender.EditValue)
            Next
        End If
    End Sub

    Private Sub ctxtLDSLBMTrade_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtLDSLBMTrade.Validating
        Try

            If gfrmClientMaster.pcClientCode = "" Then Exit Sub
            ' An empty entry is accepted without a lookup.
            If sender.EditValue.ToString = "" Then Return
            Dim lcNewSrManagerCode As String = ""
            ' lcNewSrManagerCode is passed in but is not read afterwards.
            Dim lbValid As Boolean = gfrmClientMaster.ValidateEntry("USR_LDDetails", ctxtLDSLBMTrade.Text, lcNewSrManagerCode, "", "")
            ' The entry is cleared only when the code is invalid and none of the view, delete,
            ' authorize, copy or reject modes is active.
            If lbValid = False And gfrmClientMaster.pbViewMode = False And gfrmClientMaster.pbDeleteMode = False And gfrmClientMaster.pbAuthorizeMode = False And gfrmClientMaster.pbCopyMode = False And gfrmClientMaster.pbRejectMode = False Then
                Dim msg As DialogResult = XtraMessageBox.Show("Entered Invalid code LDSlbmtrdubw", "Information")
                ctxtLDSLBMTrade.Text = ""
                ctxtLDSLBMTrade.Focus()
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub RepoldSLBMRule1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RepoldSLBMRule1.KeyDown
        Dim mcfrmsr1 As New frmCommonSearch
        Try
            ' The row handle is captured before the modal dialog opens, so the result goes to the
            ' row that was focused when F2 was pressed.
            Dim ln_LookUpIndex As Integer = grVwldexchbase.FocusedRowHandle

            If gfrmClientMaster.pcClientCode = "" Then

            Else
                If e.KeyCode = Keys.F2 Then
                    gcSearchType = "LDRuleback1/2"
                    ' gcSearchType and gcSearchFilter are shared globals set only for this search.
                    ' The type is reset to empty as soon as the dialog closes.
                    gcSearchFilter = DirectCast(leldfirmname, DevExpress.XtraEditors.LookUpEdit).EditValue
                    Dim DialogResult5 As DialogResult = mcfrmsr1.ShowDialog(Me)
                    gcSearchType = ""
                    If mcfrmsr1.pcSearchRetString <> "" Then
                        ' The result holds fields joined by <<>>, and only the first is stored.
                        ' For example, "R1<<>>Desc" stores R1.
                        Dim lcDtlData() As String = Split(mcfrmsr1.pcSearchRetString, "<<>>")
                        grVwldexchbase.SetRowCellValue(ln_LookUpIndex, "ldrulecaption2", lcDtlData(0).ToString)
                    End If
                End If
            End If

        Catch ex As Exception
            LogError(ex, Nothing)
        Finally
            ' The dialog is created on every key press, and disposing it in Finally releases it
            ' even when F2 was not pressed or an error occurred.
            mcfrmsr1.Dispose()
        End Try
    End Sub

    Public Function ldconnectionstring()
        Try
            Dim lcSrCode1 As String = ""
            Dim ds1 As New DataTable
            Dim whereCond1 As String = ""

            whereCond1 = "select org_sqlsource  ,org_sqluser ,org_sqlusercredential from ORG_SQLCredentials1 "

            ' When query encryption is on, a nonce is appended after a ~#~ marker and the whole
            ' string is then encrypted.
            If gcEncryptQuery = "Y" Then
                Dim lbNonce(3) As Byte
                Using lorng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
                    lorng.GetBytes(lbNonce)
                End Using
                ' Four random bytes form a UInt32. Shifting right by 8 keeps 24 bits, and dividing
                ' by 2^24 gives a fraction in [0,1). For example, 0x80000000 gives
                ' 8388608/16777216 = 0.5.
                gcQueryNonce = CStr(CSng((BitConverter.ToUInt32(lbNonce, 0) >> 8) / 16777216.0))
                whereCond1 = whereCond1 & "~#~" & gcQueryNonce
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Log, "Query before encryption : " & whereCond1)
                whereCond1 = CCMService.Common.CommonCryptoEngine.EncryptSql(whereCond1, "ENCRYPTION_KEY_PLACEHOLDER")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Log, "Query after encryption : " & whereCond1)
            End If
            ds1 = clsDBAccess.ReadDataTable(whereCond1, gcServiceUrl, gcLoginUser, gaSessionTokens(0), lcSrCode1, gcEncryptQuery)

            ' Only a Nothing table is checked. If the table has no rows, Rows(0) throws, the Catch
            ' logs the error, and the tc fields keep their earlier values.
            If ds1 IsNot Nothing Then

                tcSqlsource = CryptingEngine.Decrypt(ds1.Rows(0)("org_sqlsource"), "DECRYPTION_KEY_PLACEHOLDER")
                tcSqluser = CryptingEngine.Decrypt(ds1.Rows(0)("org_sqluser"), "DECRYPTION_KEY_PLACEHOLDER")
                tcSqlUsercredential = CryptingEngine.Decrypt(ds1.Rows(0)("org_sqlusercredential"), "DECRYPTION_KEY_PLACEHOLDER")

            End If

            ds1 = Nothing
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' With lbconnopen True, the connection is opened when it is missing or closed. With False, it
    ''' is closed only when it is open. Any stroption other than db, compared case-insensitively,
    ''' does nothing.
    ''' </summary>
    Public Function checkconnection(lbconnopen As Boolean, stroption As String)
        Try
            If stroption = "db" Then

                If lbconnopen = True Then
                    If mobjdb.gcConn IsNot Nothing Then
                        If mobjdb.gcConn.State = ConnectionState.Closed Then
                            Dim opensqlconn As String = mobjdb.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
                        End If
                    Else
                        Dim opensqlconn As String = mobjdb.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
                    End If
                End If
                If lbconnopen = False Then
                    If mobjdb.gcConn IsNot Nothing Then
                        If mobjdb.gcConn.State = ConnectionState.Open Then
                            mobjdb.gcConn.Close()
                        End If
                    End If

                End If
            End If
        Catch objExcept As Exception
            LogError(objExcept.StackTrace, Me)
            LogError(objExcept.InnerException, Me)
        End Try
    End Function
End Class
