' Fills the form's lookup editors with code/description lists when their handles are first
' created, and checks the KYC declaration date against stored dates when that field is validated.
' Each HandleCreated handler serves several editors at once. It asks obj_lookup for a query
' string, runs it through GetDataTable and binds the resulting view. The validation handler builds
' its query with objModify and reads only the first returned row. Text comparison mode makes
' string equality case-insensitive throughout, including the empty-UCIC check.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports TORVEDOR
Imports System.Data.OleDb
Imports CCMService.MainService
Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' When this is empty, the declaration date check exits at once without querying anything.
    ''' </summary>
    Dim strUcic As String
    Dim objModify As clsModification
    Dim obj_lookup As clsMasterLookup
    ''' <summary>
    ''' One handler covers four account-type editors. Because sender is typed Object, every
    ''' .Properties member below is resolved late, at run time.
    ''' </summary>
    Private Sub leAcTypeCentralKyc_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leshAcTypeCentralKyc.HandleCreated, leAcTypeCentralKyc.HandleCreated, lethAcTypeCentralKyc.HandleCreated, leckgurAcTypeCentralKyc.HandleCreated


        Dim strQuery As String = ""
        Dim error_msg As String = ""

        Try

            With sender

                ' This guard binds each editor only once. If a handle is recreated, the event
                ' fires again, and without the guard the two columns would be added a second time.
                If .Properties.DataSource Is Nothing Then

                    strQuery = obj_lookup.getAccounttype(Language, 5, DBConnectionString)

                    .Properties.DataSource = GetDataTable(strQuery, gc_strApplicationPath, gc_strApplicationPath_Log, gc_strDBParams(0), error_msg, DBConnectionString).DefaultView

                    .Properties.Columns.Add(New LookUpColumnInfo("code", 10, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("description", 10, "Description"))

                    .Properties.ValueMember = "code"
                    .Properties.DisplayMember = "description"
                    .Properties.ShowFooter = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Column 0 is the code column, so hiding it leaves only descriptions in the
                    ' dropdown. ValueMember still makes a picked row's code the stored edit value.
                    .Properties.Columns(0).Visible = False

                End If

            End With

        Catch ex As Exception

            ShowException(ex, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' This applies the same one-time binding pattern to eight permanent and correspondence
    ''' address-type editors, using the address-type query with argument 1.
    ''' </summary>
    Private Sub leCorrAddressType_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leshPermanentAddressType.HandleCreated, leshCorrAddressType.HandleCreated, lePermanentAddressType.HandleCreated, leCorrAddressType.HandleCreated,
          lethPermanentAddressType.HandleCreated, lethCorrAddressType.HandleCreated, leckgurPermanentAddressType.HandleCreated, leckgurCorrAddressType.HandleCreated

        Dim strQuery As String = ""
        Dim error_msg As String = ""

        Try

            With sender

                If .Properties.DataSource Is Nothing Then

                    strQuery = obj_lookup.getAddresstype(Language, 1, DBConnectionString)

                    .Properties.DataSource = GetDataTable(strQuery, gc_strApplicationPath, gc_strApplicationPath_Log, gc_strDBParams(0), error_msg, DBConnectionString).DefaultView

                    .Properties.Columns.Add(New LookUpColumnInfo("code", 10, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("description", 10, "Description"))

                    .Properties.ValueMember = "code"
                    .Properties.DisplayMember = "description"
                    .Properties.ShowFooter = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.Columns(0).Visible = False

                End If

            End With

        Catch ex As Exception

            ShowException(ex, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' This applies the same one-time binding pattern to four risk-category editors, with the query
    ''' built by getriskcatcode.
    ''' </summary>
    Private Sub leRiskCategory_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leshRiskCategory.HandleCreated, leRiskCategory.HandleCreated, lethRiskCategory.HandleCreated, leckgurRiskCategory.HandleCreated

        Dim strQuery As String = ""
        Dim error_msg As String = ""

        Try

            With sender

                If .Properties.DataSource Is Nothing Then

                    strQuery = obj_lookup.getriskcatcode(Language, 1, DBConnectionString)

                    .Properties.DataSource = GetDataTable(strQuery, gc_strApplicationPath, gc_strApplicationPath_Log, gc_strDBParams(0), error_msg, DBConnectionString).DefaultView

                    .Properties.Columns.Add(New LookUpColumnInfo("code", 10, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("description", 10, "Description"))

                    .Properties.ValueMember = "code"
                    .Properties.DisplayMember = "description"
                    .Properties.ShowFooter = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.Columns(0).Visible = False

                End If

            End With

        Catch ex As Exception

            ShowException(ex, Nothing)

        End Try

    End Sub

    Private Sub ddpkycDeclarationDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpkycDeclarationDate.Validating

        Try

            Dim strQuery As String = ""
            Dim ds As DataTable
            Dim error_msg As String = ""

            ' A blank date skips the check, so clearing the field is accepted without a warning.
            If strUcic = "" Or sender.Text.Trim = "" Then

                Exit Sub

            Else
                ' Only the typed date text goes into the query; the seven other string arguments
                ' stay empty.
                strQuery = objModify.getkradetails(Language, 24, ddpkycDeclarationDate.Text, "", "", "", "", "", "", "", DBConnectionString)

                ds = GetDataTable(strQuery, gc_strApplicationPath, gc_strApplicationPath_Log, gc_strDBParams(0), error_msg, DBConnectionString)

                ' If the query returns no rows, Rows(0) throws and the Catch reports it through
                ' ShowException. Otherwise the warning appears whenever dpkycNextDueDate is the
                ' same as or later than kraDOB.
                If Not CDate(ds.Rows(0)("dpkycNextDueDate")) < CDate(ds.Rows(0)("kraDOB")) Then

                    Dim dsg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Declaration Date is Less then Next Due Date", "KRA Details")

                    ' Focus returns to the date editor, so the user stays on the field after
                    ' closing the message.
                    sender.Focus()
                    Exit Sub

                End If

            End If

        Catch ex As Exception

            ShowException(ex, Nothing)

        End Try
    End Sub
End Class
