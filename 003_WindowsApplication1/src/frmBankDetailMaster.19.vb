' Event handlers for a bank-details form that copy choices from lookup editors into row handle 0
' of the grvwMFBankDetails grid and keep flag columns consistent when grid cells change. The bank
' lookup is filled from a query built by myclmaster and run through GetDataTable, while the
' product lookup reuses leldproddesc's data source. The bank name Validated handler adds the row
' and seeds its defaults. The product, mode and flag handlers then overwrite single cells of that
' row. Every handler except the two HandleCreated ones does nothing while numflg is empty, and all
' of them send exceptions to ErrorMsgInfo.
Option Compare Text
Imports CCMService.Entity
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DM = TORVEDOR.ldc_ccm
Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Variable Declarations "
    ''' <summary>
    ''' Gate for the syncing handlers: when it equals "" (which VB also treats Nothing as),
    ''' validation and cell-change handlers return at once.
    ''' </summary>
    Dim numflg As String
    Dim funcflg As String
    ''' <summary>
    ''' Builds the bank lookup query text from the login user and funcflg.
    ''' </summary>
    Dim myclmaster As TORVEDOR.clsMasterLookup
#End Region

    Private Sub frmBankDetailMaster_Prebank_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leMFbankpoaflag.Validating
        Try
            If numflg = "" Then Exit Sub
            ' Under Option Compare Text "no" or "No" also counts as NO; any other non-empty text,
            ' not just "YES", writes YES.
            If leMFbankpoaflag.Text = "" Or leMFbankpoaflag.Text = "NO" Then
                grvwMFBankDetails.SetRowCellValue(0, grvwMFBankDetails.Columns("prebank").FieldName, "NO")
            Else
                grvwMFBankDetails.SetRowCellValue(0, grvwMFBankDetails.Columns("prebank").FieldName, "YES")
            End If
        Catch ex As Exception
            ErrorMsgInfo(ex, Me)

        End Try

    End Sub
    Private Sub frmBankDetailMaster_salesflg_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leMFbankdefaultmode.Validating
        If numflg = "" Then Exit Sub
        Try

            ' With no bank chosen there is no seeded row to update, so the mode is ignored.
            If Convert.ToString(leMFBankName.EditValue).Trim = "" Then
                Exit Sub
            End If
            ' An empty mode leaves any salesflg already in the row unchanged.
            If leMFbankdefaultmode.Text = "" Then
            Else
                grvwMFBankDetails.SetRowCellValue(0, "salesflg", leMFbankdefaultmode.Text)
            End If

        Catch ex As Exception
            ErrorMsgInfo(ex, Me)
        End Try
    End Sub
    Private Sub frmBankDetailMaster_BankName_HandleCreated(sender As Object, e As System.EventArgs) Handles leMFBankName.HandleCreated
        Dim strquary, struser As String
        strquary = ""
        struser = ""
        ' Clearing the source first means the next check always passes, so the bank list is
        ' queried again each time the handle is created.
        leMFBankName.Properties.DataSource = Nothing
        Try
            If leMFBankName.Properties.DataSource Is Nothing Then
                strquary = myclmaster.getLDbanklookup(pubLoginUser, 1, funcflg, pubConnection)

                Dim dtbankname As DataTable = GetDataTable(strquary, pubConnection)
                leMFBankName.Properties.DataSource = dtbankname.DefaultView
                leMFBankName.Properties.TextEditStyle = TextEditStyles.HideTextEditor
                leMFBankName.Properties.SearchMode = SearchMode.AutoComplete
                ' Columns are added only when none exist, so repeated handle creation does not
                ' duplicate them.
                If leMFBankName.Properties.Columns.Count = 0 Then
                    leMFBankName.Properties.Columns.Add(New LookUpColumnInfo("bankdesc", 30, "Bank Name"))
                    leMFBankName.Properties.Columns.Add(New LookUpColumnInfo("BANKCODE", 10, "CODE"))
                End If
                ' EditValue is therefore the bank code and Text the description, which the
                ' Validated handler copies into BANKCODE and bankdesc.
                leMFBankName.Properties.DisplayMember = "bankdesc"
                leMFBankName.Properties.ValueMember = "BANKCODE"
            End If
        Catch ex As Exception
            ErrorMsgInfo(ex, Me)
        End Try
    End Sub
    Private Sub frmBankDetailMaster_BankName_Validated(sender As Object, e As System.EventArgs) Handles leMFBankName.Validated
        Try
            If numflg = "" Then
                Exit Sub
            End If
            grvwMFBankDetails.OptionsBehavior.Editable = True
            ' An empty grid is loaded and given a new row before any values are written.
            If grvwMFBankDetails.RowCount = 0 Then
                Call Load_grids("grvwMFBankDetails")
                grvwMFBankDetails.AddNewRow()
            End If
            If leMFBankName.Text.ToString.Trim <> "" Then
                ' A second AddNewRow follows, and the defaults are then written to row handle 0:
                ' the chosen bank, product 0 "Bank DDPI", and 0 for both DEFBANK and defbankcc.
                If grvwMFBankDetails.RowCount > 0 Then
                    grvwMFBankDetails.AddNewRow()
                    With grvwMFBankDetails
                        .SetRowCellValue(0, "BANKCODE", leMFBankName.EditValue.ToString)
                        .SetRowCellValue(0, "bankdesc", leMFBankName.Text.ToString)
                        .SetRowCellValue(0, "PROD_ID", 0)
                        .SetRowCellValue(0, "PROD_DESC", "Bank DDPI")
                        .SetRowCellValue(0, "DEFBANK", 0)
                        .SetRowCellValue(0, "defbankcc", 0)
                    End With
                    leMFbankactype.Enabled = True
                Else
                    ' Reached only when the grid still has no rows after loading, which leaves it
                    ' read-only.
                    grvwMFBankDetails.OptionsBehavior.Editable = False
                End If
            End If
        Catch ex As Exception
            ErrorMsgInfo(ex, Me)
        End Try
    End Sub

    Private Sub frmBankDetailMaster_prodetails_HandleCreated(sender As Object, e As System.EventArgs) Handles leMFproddesc.HandleCreated
        Dim strquary As String = ""
        Dim struser As String = ""
        Try
            With leMFproddesc.Properties
                ' The DataSource reference held by leldproddesc at this moment is copied, so a
                ' later reassignment on leldproddesc is not followed here.
                .DataSource = leldproddesc.Properties.DataSource
                If .Columns.Count = 0 Then
                    .Columns.Add(New LookUpColumnInfo("PROD_DESC", 20, "Product Description"))
                    .Columns.Add(New LookUpColumnInfo("PROD_ID", 10, "Product Id"))
                End If
                .TextEditStyle = TextEditStyles.HideTextEditor
                .ShowPopupShadow = False
                .SearchMode = SearchMode.AutoComplete
                .DisplayMember = "PROD_DESC"
                .ValueMember = "PROD_ID"
                ' PROD_ID is hidden in the popup but stays the value member, so EditValue still
                ' returns the id.
                .Columns("PROD_ID").Visible = False
            End With
        Catch ex As Exception
            ErrorMsgInfo(ex, Me)
        End Try
    End Sub
    Private Sub frmBankDetailMaster_prodetails_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leMFproddesc.Validating
        If numflg = "" Then Exit Sub
        Try
            If Convert.ToString(leMFBankName.EditValue).Trim = "" Then Exit Sub
            ' The product is copied into the row only when GetRowCellValue returns Nothing for
            ' bankdesc.
            If grvwMFBankDetails.GetRowCellValue(0, "bankdesc") Is Nothing Then
                grvwMFBankDetails.SetRowCellValue(0, "PROD_DESC", leMFproddesc.Text)
                grvwMFBankDetails.SetRowCellValue(0, "PROD_ID", leMFproddesc.EditValue)
            End If
            ' Compared as text, so "true" in setting 16 also enables the rule.
            If pubSettings(16) = "True" Then
                ' Under Option Compare Text this comparison ignores case, so ToUpper does not
                ' change the result. It reads leMFproddesc, this section's product lookup.
                If leMFproddesc.Text.ToUpper = "Bank DDPI" Then
                    leMFbankdefaultmode.Text = "LIEN ACCOUNT"
                    grvwMFBankDetails.SetRowCellValue(0, "salesflg", leMFbankdefaultmode.Text)
                End If
            End If
        Catch ex As Exception
            ErrorMsgInfo(ex, Me)
        End Try


    End Sub
    Private Sub frmBankDetailMaster_grvwMFBankDetails_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwMFBankDetails.CellValueChanged
        If numflg = "" Then Exit Sub
        Try
            ' Row handle 0 is skipped, so the writes this file makes to row 0 never run this
            ' logic.
            If e.RowHandle = 0 Then Exit Sub
            If e.Column.FieldName = "DEFBANK" Then
                ' Example: DEFBANK changes to 0 while defaultche is "YES" and CHEQUENO is "  ".
                ' The trimmed cheque number is blank, so defaultche becomes "NO". If CHEQUENO is
                ' Nothing, ToString throws and the error goes to ErrorMsgInfo.
                If e.Value = 1 Then
                    grvwMFBankDetails.SetRowCellValue(e.RowHandle, "defaultche", "YES")
                Else
                    If grvwMFBankDetails.GetRowCellValue(e.RowHandle, "defaultche") = "YES" Then
                        If grvwMFBankDetails.GetRowCellValue(e.RowHandle, "CHEQUENO").ToString.Trim = "" Then
                            grvwMFBankDetails.SetRowCellValue(e.RowHandle, "defaultche", "NO")
                        Else
                            grvwMFBankDetails.SetRowCellValue(e.RowHandle, "defaultche", "YES")
                        End If
                    End If
                End If
            End If

            If e.Column.FieldName = "defbankcc" Then
                ' Only a value of 1 sets createdby; other values leave it as it was. The cells
                ' written here, defaultche and createdby, are not handled by either branch, so an
                ' event raised for them changes nothing.
                If grvwMFBankDetails.GetRowCellValue(e.RowHandle, "defbankcc") = 1 Then
                    grvwMFBankDetails.SetRowCellValue(e.RowHandle, "createdby", "YES")
                End If
            End If
        Catch ex As Exception
            ErrorMsgInfo(ex, Nothing)
        End Try

    End Sub
End Class
