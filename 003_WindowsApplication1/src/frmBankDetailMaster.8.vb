' Loads lookup lists for the bank detail form and binds them to standalone lookup editors and to
' editor columns of the grids grVwldbankdetails and grvwMFBankDetails. The single dispatcher
' retrievebank picks a branch by the lookup name it receives. It then builds a query through
' getLDbanklookup or getoptupi, or assembles one from grVwMultifirmDetails rows, runs it, and
' attaches the resulting table's DefaultView as a data source. Several repository items and grid
' columns are reached from more than one branch, so the most recent call that binds a given item
' or column decides what the user sees. Text comparison mode makes every string test written with
' =, <> or Select Case in this file case-insensitive, including the branch selection.
Option Compare Text
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Web.Script.Serialization
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.Utils
Imports CCMService.Common

Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    ''' <summary>
    ''' The caller runs this once per lookup name. lookupbank is forwarded to getLDbanklookup as its
    ''' third argument. Each branch that checks its result binds only when the query returned a
    ''' table with at least one row. A failed query or one with no rows therefore leaves the
    ''' editor's previous list and the column's previous editor in place.
    ''' </summary>
    Private Sub retrievebank(ByRef optlookupbanktable As String, ByRef lookupbank As String, ByRef lookupbanks As String)
        Dim dtCash As DataTable
        Dim Sqlstr1 As String = "", retrieve = "", SqlnewVar = "", k As Integer = 0
        ' The two dropdown items used by the Droptaudichk and Droptfilter columns are set up
        ' before the Select. They therefore get Space as their close key and a hidden text box on
        ' every call, whichever branch runs.
        RepositoryItemLookUpEdit4.CloseUpKey = New KeyShortcut(Keys.Space)
        RepositoryItemLookUpEdit4.TextEditStyle = TextEditStyles.HideTextEditor
        RepositoryItemLookUpEdit3.CloseUpKey = New KeyShortcut(Keys.Space)
        RepositoryItemLookUpEdit3.TextEditStyle = TextEditStyles.HideTextEditor

        Try
            ' Under Option Compare Text, a name such as "LDBANK" or "mfBank" selects the same
            ' branch as its lower-case label. A name that matches no case configures nothing
            ' beyond the two items above.
            Select Case optlookupbanktable
                Case "ldbank"
                    ' Selector 1 is also used by the mfbank branch, so both branches load the same
                    ' bank list and differ only in which editors receive it.
                    Sqlstr1 = getLDbanklookup(myQuery, 1, lookupbank, mdbcreds)

                    dtCash = SqlConnectionclass.ExecuteDataTableQuery(Sqlstr1, mdbcreds)
                    If dtCash IsNot Nothing Then
#Disable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.
                        If dtCash.Rows.Count > 0 Then
#Enable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.


                            ' The standalone leldBankName editor and the grid's BankCode column
                            ' are given the same DataView instance, so both read one view of the
                            ' rows.
                            leldBankName.Properties.DataSource = dtCash.DefaultView
                            With RepositoryItemLookUpEdit2

                                .DataSource = Nothing
                                .DataSource = dtCash.DefaultView
                                ' DisplayMember and ValueMember are both BankCode, so the grid
                                ' cell stores exactly the code the user sees.
                                .DisplayMember = "BankCode"
                                .ValueMember = "BankCode"
                                .AutoHeight = False
                                .NullText = ""
                                .SearchMode = SearchMode.AutoComplete
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                            End With
                            grVwldbankdetails.Columns("BankCode").ColumnEdit = RepositoryItemLookUpEdit2
                        End If
                    End If
                    ' These two column editors are assigned outside the row check. They are
                    ' attached to the grid even when the bank query returns Nothing or no rows.
                    grVwldbankdetails.Columns("Droptaudichk").ColumnEdit = RepositoryItemLookUpEdit4
                    grVwldbankdetails.Columns("Droptfilter").ColumnEdit = RepositoryItemLookUpEdit3

                    dtCash = Nothing
                Case "mfbank"

                    dtCash = Nothing

                    ' Mirrors the ldbank branch with the identical selector-1 query, but feeds
                    ' leMFBankName and grvwMFBankDetails instead.
                    Sqlstr1 = getLDbanklookup(myQuery, 1, lookupbank, mdbcreds)

                    dtCash = SqlConnectionclass.ExecuteDataTableQuery(Sqlstr1, mdbcreds)
                    If dtCash IsNot Nothing Then
#Disable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.
                        If dtCash.Rows.Count > 0 Then
#Enable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.


                            leMFBankName.Properties.DataSource = dtCash.DefaultView
                            With RepositoryItemLookUpEdit1

                                .DataSource = Nothing
                                .DataSource = dtCash.DefaultView
                                .DisplayMember = "BankCode"
                                .ValueMember = "BankCode"
                                .NullText = ""
                                .AutoHeight = False
                                .SearchMode = SearchMode.AutoComplete
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                            End With
                            grvwMFBankDetails.Columns("BankCode").ColumnEdit = RepositoryItemLookUpEdit1
                        End If
                    End If
                    grvwMFBankDetails.Columns("Droptaudichk").ColumnEdit = RepositoryItemLookUpEdit4
                    grvwMFBankDetails.Columns("Droptfilter").ColumnEdit = RepositoryItemLookUpEdit3


                    dtCash = Nothing
                Case "ldbanktype"

                    dtCash = Nothing

                    ' Selector 2 yields sysaccctype rows. One DataView is shared by the
                    ' leldbankactype and leMFbankactype editors and by RepositoryItemLookUpEdit6.
                    Sqlstr1 = getLDbanklookup(myQuery, 2, lookupbank, mdbcreds)

                    dtCash = SqlConnectionclass.ExecuteDataTableQuery(Sqlstr1, mdbcreds)
                    If dtCash IsNot Nothing Then
#Disable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.
                        If dtCash.Rows.Count > 0 Then
#Enable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.

                            leldbankactype.Properties.DataSource = dtCash.DefaultView
                            leMFbankactype.Properties.DataSource = dtCash.DefaultView
                            With RepositoryItemLookUpEdit6
                                .DataSource = dtCash.DefaultView


                                .DisplayMember = "sysaccctype"
                                .ValueMember = "sysaccctype"


                                .AutoHeight = True
                                .NullText = ""
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                            End With
                            grVwldbankdetails.Columns("sysaccctype").ColumnEdit = RepositoryItemLookUpEdit6

                            ' The ld grid's sysaccctype column gets the editor whatever
                            ' mcmultifirm holds. The MF grid's column gets it only when
                            ' mcmultifirm equals "Y", and under text comparison "y" passes as
                            ' well.
                            If mcmultifirm = "Y" Then
                                grVwldbankdetails.Columns("sysaccctype").ColumnEdit = RepositoryItemLookUpEdit6
                                grvwMFBankDetails.Columns("sysaccctype").ColumnEdit = RepositoryItemLookUpEdit6
                            End If

                        End If
                    End If


                    dtCash = Nothing
                Case "ldbankuse"

                    dtCash = Nothing

                    ' Selector 3 backs four branches: ldbankuse, MFbankuse and both proddesc
                    ' editors. This branch gives the ld grid a grid-style lookup, while MFbankuse
                    ' uses a plain lookup edit for the same rows.
                    Sqlstr1 = getLDbanklookup(myQuery, 3, lookupbank, mdbcreds)

                    dtCash = SqlConnectionclass.ExecuteDataTableQuery(Sqlstr1, mdbcreds)
                    If dtCash IsNot Nothing Then
#Disable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.
                        If dtCash.Rows.Count > 0 Then
#Enable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.


                            With RepositoryItemGridLookUpEdit3
                                .DataSource = dtCash.DefaultView
                                ' Using accountcodedesc as the value means the grid cell stores
                                ' the description text, unlike leldproddesc below, which stores
                                ' accountcode.
                                .DisplayMember = "accountcodedesc"
                                .ValueMember = "accountcodedesc"
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            ' The upaiprovidername branch reassigns this same column to
                            ' RepositoryItemGridLookUpEdit2, so whichever of the two branches runs
                            ' last decides the column's editor.
                            grVwldbankdetails.Columns("accountcodedesc").ColumnEdit = RepositoryItemGridLookUpEdit3

                        End If
                    End If

                    dtCash = Nothing
                Case "MFbankuse"

                    dtCash = Nothing

                    Sqlstr1 = getLDbanklookup(myQuery, 3, lookupbank, mdbcreds)

                    dtCash = SqlConnectionclass.ExecuteDataTableQuery(Sqlstr1, mdbcreds)
                    If dtCash IsNot Nothing Then
#Disable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.
                        If dtCash.Rows.Count > 0 Then
#Enable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.

                            ' Unlike the ld grid, the MF grid's accountcodedesc column uses a
                            ' plain lookup with autocomplete search and no popup shadow.
                            With RepositoryItemLookUpEdit5
                                .DataSource = Nothing
                                .DataSource = dtCash.DefaultView
                                .DisplayMember = "accountcodedesc"
                                .ValueMember = "accountcodedesc"
                                .SearchMode = SearchMode.AutoComplete

                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                                .ShowPopupShadow = False
                            End With


                            grvwMFBankDetails.Columns("accountcodedesc").ColumnEdit = RepositoryItemLookUpEdit5


                        End If
                    End If

                    dtCash = Nothing
                Case "leldproddesc"

                    ' This branch has no row-count check. A Nothing result sets DataSource to
                    ' Nothing, and a table with no rows binds an empty list, so the editor's old
                    ' items are dropped rather than kept as in the grid branches.
                    Sqlstr1 = getLDbanklookup(myQuery, 3, lookupbank, mdbcreds)

                    dtCash = SqlConnectionclass.ExecuteDataTableQuery(Sqlstr1, mdbcreds)

                    With leldproddesc.Properties

                        ' Popup columns are added only while the collection is empty, so repeated
                        ' calls do not duplicate them.
                        If .Columns.Count = 0 Then
                            .Columns.Add(New LookUpColumnInfo("accountcodedesc", 20, "Account Code"))
                            .Columns.Add(New LookUpColumnInfo("accountcode", 10, "Code"))


                        End If

                        .DataSource = If(dtCash IsNot Nothing, dtCash.DefaultView, Nothing)

                        .TextEditStyle = TextEditStyles.Standard
                        .ShowPopupShadow = False

                        .SearchMode = SearchMode.AutoComplete

                        .DisplayMember = "accountcodedesc"
                        ' The text box shows the description while EditValue holds accountcode.
                        ' Hiding the accountcode column keeps it out of the popup, but it still
                        ' supplies the value.
                        .ValueMember = "accountcode"
                        .Columns("accountcode").Visible = False
                    End With
                Case "leMFproddesc"
                    ' Same setup as leldproddesc, applied to leMFproddesc with the same selector-3
                    ' query and the same clearing behaviour when the result is missing.
                    Sqlstr1 = getLDbanklookup(myQuery, 3, lookupbank, mdbcreds)

                    dtCash = SqlConnectionclass.ExecuteDataTableQuery(Sqlstr1, mdbcreds)

                    With leMFproddesc.Properties
                        ' Set the ComboBox Properties
                        If .Columns.Count = 0 Then
                            .Columns.Add(New LookUpColumnInfo("accountcodedesc", 20, "Account Code"))
                            .Columns.Add(New LookUpColumnInfo("accountcode", 10, "Code"))


                        End If

                        .DataSource = If(dtCash IsNot Nothing, dtCash.DefaultView, Nothing)

                        .TextEditStyle = TextEditStyles.Standard
                        .ShowPopupShadow = False
                        .SearchMode = SearchMode.AutoComplete

                        .DisplayMember = "accountcodedesc"
                        .ValueMember = "accountcode"
                        .Columns("accountcode").Visible = False

                    End With
                Case "beneficiarylistname"
                    ' NullText is set before the query runs, so it takes effect even when no rows
                    ' come back.
                    RepositoryItemLookUpEdit10.NullText = ""
                    dtCash = Nothing
                    Sqlstr1 = getLDbanklookup(myQuery, 4, lookupbank, mdbcreds)

                    dtCash = SqlConnectionclass.ExecuteDataTableQuery(Sqlstr1, mdbcreds)


                    If dtCash IsNot Nothing Then
#Disable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.
                        If dtCash.Rows.Count > 0 Then
#Enable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.


                            ' RepositoryItemLookUpEdit10 serves the beneficiaryname column of both
                            ' grids, so rebinding it changes the list in both.
                            With RepositoryItemLookUpEdit10
                                .DisplayMember = "beneficiaryname"
                                .ValueMember = "beneficiaryname"
                                .DataSource = dtCash.DefaultView
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .ShowPopupShadow = False
                                .SearchMode = SearchMode.AutoComplete
                            End With


                            grVwldbankdetails.Columns("beneficiaryname").ColumnEdit = RepositoryItemLookUpEdit10

                            grvwMFBankDetails.Columns("beneficiaryname").ColumnEdit = RepositoryItemLookUpEdit10

                        End If
                    End If


                    dtCash = Nothing
                Case "optupiname"
                    Sqlstr1 = getoptupi(myQuery, 1, mdbcreds)

                    ' Rows come from optsourcerepo.getbeneficiarynamedata rather than
                    ' ExecuteDataTableQuery. That call receives the getoptupi query, enterpriseid,
                    ' empEmailID and the first element of loggedinentid.
                    dtCash = optsourcerepo.getbeneficiarynamedata(Sqlstr1, enterpriseid, empEmailID, loggedinentid(0), retrieve, mdbcreds)

                    If dtCash IsNot Nothing Then
#Disable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.
                        If dtCash.Rows.Count > 0 Then
#Enable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.

                            With RepositoryItemGridLookUpEdit1
                                'adding source
                                .DataSource = Nothing
                                .DataSource = dtCash.DefaultView
                                .DisplayMember = "beneficiaryname"
                                .ValueMember = "beneficiaryname"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True

                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor

                            End With

                            ' This replaces whatever beneficiarylistname put on the ld grid's
                            ' beneficiaryname column, so the later of the two branches decides the
                            ' editor.
                            grVwldbankdetails.Columns("beneficiaryname").ColumnEdit = RepositoryItemGridLookUpEdit1

                        End If
                    End If

                    dtCash = Nothing
                Case "optupimfname"
                    ' Runs the same query as optupiname and reconfigures the same
                    ' RepositoryItemGridLookUpEdit1. The ld grid's column, if it already uses this
                    ' item, sees the refreshed list too.
                    Sqlstr1 = getoptupi(myQuery, 1, mdbcreds)

                    dtCash = optsourcerepo.getbeneficiarynamedata(Sqlstr1, enterpriseid, empEmailID, loggedinentid(0), retrieve, mdbcreds)

                    If dtCash IsNot Nothing Then
#Disable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.
                        If dtCash.Rows.Count > 0 Then
#Enable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.

                            With RepositoryItemGridLookUpEdit1
                                'adding source
                                .DataSource = Nothing
                                .DataSource = dtCash.DefaultView
                                .DisplayMember = "beneficiaryname"
                                .ValueMember = "beneficiaryname"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True

                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor

                            End With

                            grvwMFBankDetails.Columns("beneficiaryname").ColumnEdit = RepositoryItemGridLookUpEdit1

                        End If
                    End If

                    dtCash = Nothing
                Case "upaiprovidername"
                    ' Selector 5 fills RepositoryItemGridLookUpEdit2, which then takes over the ld
                    ' grid's accountcodedesc column from the ldbankuse editor.
                    Sqlstr1 = getLDbanklookup(myQuery, 5, lookupbank, mdbcreds)

                    dtCash = SqlConnectionclass.ExecuteDataTableQuery(Sqlstr1, mdbcreds)
                    If dtCash IsNot Nothing Then
#Disable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.
                        If dtCash.Rows.Count > 0 Then
#Enable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.

                            With RepositoryItemGridLookUpEdit2
                                'adding source
                                .DataSource = Nothing
                                .DataSource = dtCash.DefaultView
                                .DisplayMember = "accountcodedesc"
                                .ValueMember = "accountcodedesc"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True

                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            grVwldbankdetails.Columns("accountcodedesc").ColumnEdit = RepositoryItemGridLookUpEdit2


                        End If
                    End If

                    dtCash = Nothing
                Case "multifirmtran"
                    dtCash = Nothing
                    ' The query here is built from grid rows rather than fetched from
                    ' getLDbanklookup. Each qualifying row of grVwMultifirmDetails contributes one
                    ' select fragment that ends with its firmcode.
                    Sqlstr1 = ""

                    With grVwMultifirmDetails
                        For rowindex As Integer = 0 To .RowCount - 1
                            ' The scan ends at the first row whose trimmed firmcode meets this
                            ' test, so flagged rows below that row are never included.
                            If .GetRowCellValue(rowindex, "firmcode").ToString().Trim() = "" Then
                                Exit For
                            End If
                            ' Only rows whose updatedt compares equal to 1 contribute a fragment.
                            ' Other rows are passed over but do not end the scan.
                            If .GetRowCellValue(rowindex, "updatedt") = 1 Then
                                ' UNION is added only once the string already holds a fragment.
                                ' For example, flagged firms A then B yield the fragment for A,
                                ' then UNION, then the fragment for B.
                                If (Sqlstr1 <> "") Then
                                    Sqlstr1 = Sqlstr1 & " UNION "


                                End If
                                Sqlstr1 = Sqlstr1 & ("select accountcode||LDBANKACCTYPE||'$' " & .GetRowCellValue(rowindex, "firmcode") & "")
                            End If
                        Next
                    End With

                    ' If no row contributed, nothing is queried and RepositoryItemLookUpEdit11
                    ' keeps its previous data.
                    If Sqlstr1 <> "" Then
                        Sqlstr1 = Sqlstr1 & ""
                        ' The nonce-and-encrypt path runs only when mdbcreds passes this
                        ' comparison. Otherwise the assembled text is sent unchanged.
                        If mdbcreds = "" Then
                            Dim nonceBytes(3) As Byte
                            Using nonceRng = System.Security.Cryptography.RandomNumberGenerator.Create()
                                nonceRng.GetBytes(nonceBytes)
                            End Using
                            ' Shifting a random UInt32 right by 8 keeps its top 24 bits, and
                            ' dividing by 16777216 gives a fraction in [0, 1). For example, bytes
                            ' forming 0x80000000 shift to 8388608, which gives 0.5. CStr formats
                            ' the Single with the current culture.
                            querynonce = CStr(CSng((BitConverter.ToUInt32(nonceBytes, 0) >> 8) / 16777216.0))
                            ' The nonce text is appended to the query and stays in querynonce. The
                            ' query is logged, encrypted by CommonCryptoEngine.EncryptSql, and the
                            ' encrypted form is logged as well.
                            Sqlstr1 = Sqlstr1 & "" & querynonce
                            Logger.WriteLog(LogCategory.Debug, "" & Sqlstr1)
                            Sqlstr1 = CommonCryptoEngine.EncryptSql(Sqlstr1, "SQL_ENCRYPTION_KEY")
                            Logger.WriteLog(LogCategory.Debug, "" & Sqlstr1)
                        End If

                        ' The same call runs the text whether or not it was encrypted above,
                        ' always passing mdbcreds.
                        dtCash = SqlConnectionclass.ExecuteDataTableQuery(Sqlstr1, mdbcreds)

                        If dtCash IsNot Nothing Then
#Disable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.
                            If dtCash.Rows.Count > 0 Then
#Enable Warning BC42016 ' Conversion from 'Char' to 'String' is not supported.

                                ' Display and value are both firmcode. Only the MF grid's firmcode
                                ' column receives this editor.
                                With RepositoryItemLookUpEdit11
                                    .DataSource = dtCash.DefaultView
                                    .DisplayMember = "firmcode"
                                    .ValueMember = "firmcode"
                                    .CloseUpKey = New KeyShortcut(Keys.Space)
                                    .TextEditStyle = TextEditStyles.HideTextEditor
                                    .NullText = ""
                                End With

                                grvwMFBankDetails.Columns("firmcode").ColumnEdit = RepositoryItemLookUpEdit11
                            End If
                        End If
                    End If

                    dtCash = Nothing


            End Select
        Catch ex As Exception
            ' Any exception in any branch is logged against this form and not rethrown. The caller
            ' carries on, and bindings made before the failure stay in place.
            SqlConnectionclass.WriteLog(ex, Me)
        End Try
    End Sub

End Class
