' Grid editing logic for a DP details form. SetRepoGridLookupEdit picks a repository name, fetches
' exchange or product rows as XML through rvClsMasterLookup, turns them into a table with
' loadDataTable and binds them as the lookup editor of the matching grid column. The two grid cell
' handlers keep rows consistent: a DOC_TYPE change sets DOCSEQ, and setting DEFAULT_DP on one row
' clears it on every other row. DpsubFound looks up a DP and sub-DP pair on an exchange and leaves
' the rows in the shared dtdpmaster table. Option Compare Text makes string comparisons here
' case-insensitive, including the repository name in the Select Case.
Option Compare Text
Imports CCMService.Entity.LTD
Imports CCMService.Entity.Product
Imports CCMService.Entity.Exchange

Partial Public Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Dim strF As String
    Dim rpiccboffice As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Dim repGL As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim rpdptype As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim dtdpmaster As DataTable
    Dim rvClsMasterLookup As TORVEDOR.clsMasterLookup
    Public Sub SetRepoGridLookupEdit(ByRef Repositoryname As String, ByRef lcfirmcode As String, ByRef lccalledfromMultifirm As String)

        Dim temptable As DataTable
        Dim entityxml As String = ""
        Dim strfilter As String = ""
        Dim doctype As String = ""
        Dim i As Integer = 0
        ' These lines run before the Try, so rpiccboffice must already be assigned or the
        ' exception reaches the caller unlogged.
        rpiccboffice.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        rpiccboffice.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Try
            Select Case Repositoryname
                Case "CMBEXCHMAST"
                    rpdptype.NullText = "Select Exchange"

                    temptable = Nothing
                    entityxml = ""
                    ' The list is scoped to the firm chosen in leFirm. A Nothing EditValue throws
                    ' here, and the Catch logs it without setting the column editor.
                    entityxml = rvClsMasterLookup.getLDExchmast(gstrCompCode, 1, Me.leFirm.EditValue.ToString.Trim, gstrusercode)
                    temptable = loadDataTable(entityxml, gstrusercode)
                    If Not temptable Is Nothing Then
                        If temptable.Rows.Count > 0 Then
                            With rpdptype
                                .DisplayMember = "EXCH_CODE"
                                .ValueMember = "EXCH_CODE"
                                ' The "Select Exchange" prompt is cleared only when rows come
                                ' back. With an empty result the prompt stays.
                                .NullText = ""
                                .DataSource = temptable.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                            End With
                        End If
                    End If
                    ' The exchange editor is attached even when no rows were loaded, unlike the
                    ' product editor below.
                    grVwdpdetails.Columns("EXCH_CODE").ColumnEdit = rpdptype
                    temptable = Nothing
                Case "CMBSIGNDIL"
                    temptable = Nothing
                    entityxml = rvClsMasterLookup.getLDProductmast(gstrCompCode, 1, Me.leFirm.EditValue.ToString.Trim, "", gstrusercode)
                    temptable = loadDataTable(entityxml, gstrusercode)
                    If Not temptable Is Nothing Then
                        If temptable.Rows.Count > 0 Then
                            With repGL
                                .DataSource = temptable.DefaultView
                                .DisplayMember = "PRODUCT_NAME"
                                .ValueMember = "PRODUCT_NAME"


                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                                .NullText = ""
                            End With
                            ' The product editor is attached only when at least one product row
                            ' exists.
                            grVwdpdetails.Columns("PRODUCT_NAME").ColumnEdit = repGL
                        End If
                    End If
                    temptable = Nothing
            End Select
        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Sub

    Private Sub grVwdpdetails_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwdpdetails.CellValueChanged
        Try
            ' While strF is empty, cell changes get no follow-up updates.
            If strF = "" Then

            Else
                If grVwdpdetails.DataSource Is Nothing = True Then Exit Sub
                If grVwdpdetails.RowCount = 0 Then Exit Sub
                If e.Column.FieldName = "DOC_TYPE" Then
                    ' DOC_TYPE 1 sets DOCSEQ to "0006", and any other value sets "0013".
                    If e.Value = 1 Then
                        grVwdpdetails.SetRowCellValue(e.RowHandle, "DOCSEQ", "0006")
                    Else
                        grVwdpdetails.SetRowCellValue(e.RowHandle, "DOCSEQ", "0013")
                    End If
                End If
                Dim rowindex6 As Integer = e.RowHandle
                If e.Column.FieldName = "DEFAULT_DP" Then
                    If e.Value = 1 Then
                        ' Each SetRowCellValue raises CellValueChanged again with value 0, so the
                        ' clearing loop does not repeat.
                        For row = 0 To grVwdpdetails.RowCount - 1
                            If row <> rowindex6 Then
                                grVwdpdetails.SetRowCellValue(row, "DEFAULT_DP", 0)
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' This clears the other rows as soon as the editor value changes, before the edit is
    ''' committed, and it ignores strF.
    ''' </summary>
    Private Sub grVwdpdetails_CellValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwdpdetails.CellValueChanging
        Dim rowindex6 As Integer = e.RowHandle
        If e.Column.FieldName = "DEFAULT_DP" Then
            If e.Value = 1 Then
                For row = 0 To grVwdpdetails.RowCount - 1
                    If row <> rowindex6 Then
                        grVwdpdetails.SetRowCellValue(row, "DEFAULT_DP", 0)
                    End If
                Next
            End If
        End If
    End Sub
    Private Function DpsubFound(ByVal DP_ID As String, ByVal sub_DP_ID As String, ByVal ExchgCode As String) As Boolean
        Try
            Dim entityxml As String = ""
            dtdpmaster = Nothing
            ' The fetched rows stay in dtdpmaster after the call, so callers can read the matching
            ' DP record.
            entityxml = rvClsMasterLookup.getLDDPmaster(gstrCompCode, 3, DP_ID, sub_DP_ID, "", gstrusercode, ExchgCode)
            dtdpmaster = loadDataTable(entityxml, gstrusercode)
            ' If loadDataTable returns Nothing, reading Rows throws, and the Catch logs it before
            ' the function returns False.
            If dtdpmaster.Rows.Count > 0 Then

                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ExceptionLog(ex, Nothing)

        End Try
        Return False
    End Function
End Class
