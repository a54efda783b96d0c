' Fills DevExpress lookup editors with their choice lists the first time each editor's window
' handle is created. Both handlers follow the same path: build a SQL query, encrypt it when
' running against the CCMDB environment, fetch the rows through GetDataSet and bind the table's
' DefaultView with one visible column. Option Compare Text makes the gblGetEnv string comparisons
' case-insensitive. Each handler writes the shared gblRandomNo before querying.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Serves five account-type editors. It works on the late-bound sender, so each editor must
    ''' expose Properties with DataSource, Columns and related members.
    ''' </summary>
    Private Sub leAcTypeCentralKyc_HandleCreated(sender As Object, e As EventArgs) Handles leAcTypeCentralKyc.HandleCreated, leshAcTypeCentralKyc.HandleCreated, lethAcTypeCentralKyc.HandleCreated, leckpoaAcTypeCentralKyc.HandleCreated, leckgurAcTypeCentralKyc.HandleCreated
        Dim str As String = ""
        Dim str1 As String = ""
        Try
            With sender
                ' Binding happens only while DataSource is still Nothing, so a recreated handle
                ' keeps the existing list.
                If .Properties.DataSource Is Nothing Then

                    ' Merges distinct scheme codes from gl_master with trimmed account names from
                    ' the scheme map, both limited to fixed code lists.
                    str = "select distinct a.prodScheme accType from cbsdbintf.gl_master a "
                    str = str & " where a.prodScheme in ('SBS','SBP','CAS')"
                    str = str & "union select distinct TRIM(s.accountname) accType from ld_schemeaccounttypemap s"
                    str = str & " where s.accountname in ('SBA','NORELSAV','NORELREC','RELSAV','RELREC','COSREC','CCRREC')"

                    ' In CCMDB, a new Rnd value is appended and the text is encrypted. The query
                    ' is logged both before and after encryption.
                    If gblGetEnv = "CCMDB" Then
                        gblRandomNo = CStr(Rnd())
                        str = str & "" & gblRandomNo
                        Logger.WriteLog(LogCategory.Debug, "Query=>" & str)
                        str = CommonCryptoEngine.EncryptSql(str, True)
                        Logger.WriteLog(LogCategory.Debug, "Query=>" & str)
                    End If
                    ' str1 stays empty and only the first organization id is sent.
                    .Properties.DataSource = GetDataSet(str, gblConnectionString, gblUserId, gblOrganizationId(0), str1, gblGetEnv).DefaultView
                    ' The same field is added as two columns. Hiding column 0 below leaves the
                    ' second one as the only visible column.
                    Dim lcccValue = .Properties.Columns.Add(New LookUpColumnInfo("accType", 10, "accType"))
                    Dim lcccOCC = .Properties.Columns.Add(New LookUpColumnInfo("accType", 10, "accType"))
                    .Properties.ValueMember = "accType"
                    .Properties.DisplayMember = "accType"
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.Columns(0).Visible = False

                End If
            End With
        Catch ex As Exception
            ' Errors are logged and swallowed. DataSource stays Nothing, so the next handle
            ' creation tries again.
            LogException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow for ten permanent and correspondence address-type editors.
    ''' </summary>
    Private Sub LePermanentAddressType_HandleCreated(sender As Object, e As EventArgs) Handles lePermanentAddressType.HandleCreated, leCorrAddressType.HandleCreated, leshCorrAddressType.HandleCreated, leshPermanentAddressType.HandleCreated, lethCorrAddressType.HandleCreated, lethPermanentAddressType.HandleCreated, leckpoaPermanentAddressType.HandleCreated, leckpoaCorrAddressType.HandleCreated, leckgurPermanentAddressType.HandleCreated, leckgurCorrAddressType.HandleCreated
        Dim str As String = ""
        Dim str1 As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then

                    ' Only ACTIVE address types are listed.
                    str = "Select distinct(AddressType) from zensatro.ld_addresstypemap where Status='ACTIVE'"
                    If gblGetEnv = "CCMDB" Then
                        gblRandomNo = CStr(Rnd())
                        str = str & "" & gblRandomNo
                        Logger.WriteLog(LogCategory.Debug, "Query=>" & str)
                        str = CommonCryptoEngine.EncryptSql(str, True)
                        Logger.WriteLog(LogCategory.Debug, "Query=>" & str)
                    End If
                    .Properties.DataSource = GetDataSet(str, gblConnectionString, gblUserId, gblOrganizationId(0), str1, gblGetEnv).DefaultView
                    Dim lcccValue = .Properties.Columns.Add(New LookUpColumnInfo("AddressType", 10, "AddressType"))
                    Dim lcccOCC = .Properties.Columns.Add(New LookUpColumnInfo("AddressType", 10, "AddressType"))
                    .Properties.ValueMember = "AddressType"
                    .Properties.DisplayMember = "AddressType"
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

End Class
