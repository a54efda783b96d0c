' Fills FATCA lookup editors with their choice lists the first time each editor's window handle is
' created. One handler serves the three address-type editors with rows from a FATCA_LOOKUP query;
' the other serves the twelve ID-proof editors with a request built from the entity text on
' goApp.loUsrKRADetails. Both skip the default service user, build the request, optionally add a
' random key and encrypt it, load rows through CreateDataView, then set up the editor for
' auto-complete. Option Compare Text makes the string = tests here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports CCMService.Common

Partial Public Class UsrFATCADetMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub leFatcaAddressType_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leFatcaSHAddressType.HandleCreated, leFatcaTHAddressType.HandleCreated, leFatcaAddressType.HandleCreated
        ' When the service user is the default user ID, the editor is left with no data source.
        If gsSvcUsrID = gsDefaultUsrID_ Then Exit Sub
        Dim loCmd As Object
        Dim lsSql As String = ""
        Dim lsErr As String = ""
        Try
            loCmd = sender
            ' Loading runs only while DataSource is Nothing, so a later handle re-creation keeps
            ' the rows already loaded.
            If loCmd.Properties.DataSource Is Nothing Then
                lsSql &= "SELECT DESCRIPTION ""Value"", CODE ""Code"" "
                lsSql &= "FROM FATCA_LOOKUP "
                lsSql &= "WHERE LOOKUP_TYPE = 'ADDRESS_TYPE' "
                ' A row whose ACTIVE is null counts as active because NVL turns null into 'Y'.
                lsSql &= "AND NVL(ACTIVE, 'Y') = 'Y' "
                lsSql &= "ORDER BY DESCRIPTION"
                ' In this mode a random key is appended to the request before it is encrypted. The
                ' log shows the plain request with the key masked as "*", then the encrypted form.
                If gsSvcPswd = gsDefaultUsrID_ Then
                    Dim loKey(3) As Byte
                    System.Security.Cryptography.RandomNumberGenerator.Create().GetBytes(loKey)
                    ' Four random bytes read as a UInt32 and divided by 2^32 give a fraction in
                    ' [0, 1); for example, 2147483648 gives "0.5".
                    NonAdminKey = CStr(BitConverter.ToUInt32(loKey, 0) / 4294967296.0)
                    lsSql = lsSql & "KGK:" & NonAdminKey
                    Logger.WriteLog(LogCategory.Debug, "HandleCreated lsSql =" & lsSql.Replace(NonAdminKey, "*"))
                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, "ZENSATRO")
                    Logger.WriteLog(LogCategory.Debug, "HandleCreated Encr lsSql =" & lsSql)
                End If
                ' The request goes to CreateDataView with the shared connection settings and the
                ' first service host. Its DefaultView becomes the list the editor binds to.
                loCmd.Properties.DataSource = CreateDataView(lsSql, gsOraConnStr, gsSvcDbName, gaSvcHosts(0), lsErr, gsSvcPswd).DefaultView
                loCmd.Properties.ReadOnly = False
                loCmd.Properties.SearchMode = SearchMode.AutoComplete
                loCmd.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                loCmd.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                loCmd.Properties.Columns.Add(New LookUpColumnInfo("Value", 8, "Description"))
                loCmd.Properties.Columns.Add(New LookUpColumnInfo("Code", 8, "Code"))
                loCmd.Properties.ValueMember = "Value"
                loCmd.Properties.DisplayMember = "Code"
                ' Both columns are added so the row holds the code, but only the description
                ' column is shown in the list.
                loCmd.Properties.Columns("Code").Visible = False
                loCmd.Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End If
        Catch ex As Exception
            ' If the failure happens before DataSource is set, it stays Nothing, so the next
            ' HandleCreated tries again.
            DbgShowException(ex, Nothing)
        End Try
    End Sub

    Friend Sub leFatcaIDProof1_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leFatcaSHIDProof1.HandleCreated, leFatcaSHIDProof2.HandleCreated, leFatcaSHIDProof3.HandleCreated, leFatcaSHIDProof4.HandleCreated, leFatcaTHIDProof1.HandleCreated, leFatcaTHIDProof2.HandleCreated, leFatcaTHIDProof3.HandleCreated, leFatcaTHIDProof4.HandleCreated, leFatcaIDProof1.HandleCreated, leFatcaIDProof2.HandleCreated, leFatcaIDProof3.HandleCreated, leFatcaIDProof4.HandleCreated
        If gsSvcUsrID = gsDefaultUsrID_ Then Exit Sub
        Dim loCmd As Object
        Dim lsSql As String = ""
        Dim lsErr As String = ""
        Try
            loCmd = sender
            ' The parent's Tag is cleared on every handle creation, even when the list is already
            ' loaded.
            loCmd.Parent.Tag = Nothing
            If loCmd.Properties.DataSource Is Nothing Then
                ' The request is a prefixed command string, not SQL. It carries the trimmed entity
                ' text between fixed "~"-separated markers.
                lsSql = "FATCACOPY_POID:" & goApp.loUsrKRADetails.ctxtfhkraentity.Text.ToString().Trim() & "~EncAlg" & "~"
                If gsSvcPswd = gsDefaultUsrID_ Then
                    Dim loKey(3) As Byte
                    System.Security.Cryptography.RandomNumberGenerator.Create().GetBytes(loKey)
                    NonAdminKey = CStr(BitConverter.ToUInt32(loKey, 0) / 4294967296.0)
                    lsSql = lsSql & "KGK:" & NonAdminKey
                    Logger.WriteLog(LogCategory.Debug, "HandleCreated lsSql =" & lsSql.Replace(NonAdminKey, "*"))
                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, "ZENSATRO")
                    Logger.WriteLog(LogCategory.Debug, "HandleCreated Encr lsSql =" & lsSql)
                End If
                loCmd.Properties.DataSource = CreateDataView(lsSql, gsOraConnStr, gsSvcDbName, gaSvcHosts(0), lsErr, gsSvcPswd).DefaultView
                loCmd.Properties.ReadOnly = False
                loCmd.Properties.SearchMode = SearchMode.AutoComplete
                loCmd.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                loCmd.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                ' Columns are added only when none exist, so running this setup again does not
                ' create duplicate columns.
                If loCmd.Properties.Columns.Count = 0 Then
                    loCmd.Properties.Columns.Add(New LookUpColumnInfo("Value", 20, "Description"))
                    loCmd.Properties.Columns.Add(New LookUpColumnInfo("Code", 20, "Code"))
                End If
                loCmd.Properties.ValueMember = "Value"
                loCmd.Properties.DisplayMember = "Code"
                loCmd.Properties.Columns("Code").Visible = False
                loCmd.Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End If
        Catch ex As Exception
            DbgShowException(ex, Nothing)
        End Try
    End Sub

End Class
