' Fills the form's country and state lookup editors and checks the length of the text typed into
' ctxtGenisdstdno. FillCDSLLookup loads one country table into the shared DbdtState field and then
' binds both country editors to it through FillLookupFOECDSL, so the table must be loaded before
' the helper runs. The foreign state editor loads its own state table when its handle is created.
' Exceptions are passed to HandleError.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls

Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports TORVEDOR.clsMaster
Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim strcheck As String
    ''' <summary>
    ''' Holds the country rows, not states; both country editors bind to its DefaultView.
    ''' </summary>
    Dim DbdtState As DataTable
    Dim objMasterlookup As clsMasterLookup
    Public Sub FillCDSLLookup()
        Dim strQuery As String = ""


        Dim strCheck1 As String = ""

        strQuery = objMasterlookup.getCountryLookup(gstrCINID, 1, gstrResidentCode)
        ' This must run before the two binding calls below, because FillLookupFOECDSL reads
        ' DbdtState.DefaultView.
        DbdtState = GetDataTable(strQuery, gstrResidentCode)

        FillLookupFOECDSL(lecdslcorrcountry)
        FillLookupFOECDSL(lecdslpermanentcountry)
    End Sub
    Private Sub FillLookupFOECDSL(ByVal lucorcountry As LookUpEdit)
        Dim strQuery As String = ""
        Dim strCheck As String = ""
        Try


            With lucorcountry
                ' Binding only happens while DataSource is empty, so calling this again adds no
                ' duplicate columns and also does not pick up a reloaded DbdtState.
                If .Properties.DataSource Is Nothing Then

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CD_COUNTRY_CODE, 10, COUNTRY_NAME))
                    .Properties.DataSource = DbdtState.DefaultView

                    .Properties.DisplayMember = CD_COUNTRY_CODE
                    ' Display and value are both the country code, so EditValue holds the code.
                    .Properties.ValueMember = CD_COUNTRY_CODE
                    .Properties.ShowPopupShadow = False
                    Dim width As Integer = .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try

    End Sub
    Private Sub ctxtcdslforeignstate_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtcdslforeignstate.HandleCreated
        Dim strQuery As String = ""
        Dim dtState As DataTable
        Dim strCheck As String = ""
        Try


            With ctxtcdslforeignstate
                ' The guard keeps the table from being queried again if the handle is recreated.
                If .Properties.DataSource Is Nothing Then
                    strQuery = objMasterlookup.getStateLookup(gstrCINID, 1, "", gstrResidentCode)

                    dtState = GetDataTable(strQuery, gstrResidentCode)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CD_STATE_CODE, 40, STATE_NAME))
                    .Properties.DataSource = dtState.DefaultView

                    .Properties.DisplayMember = CD_STATE_CODE
                    .Properties.ValueMember = CD_STATE_CODE
                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub
    Private Sub ctxtGenisdstdno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGenisdstdno.Validating
        Try
            ' Length validation is skipped entirely while strcheck is empty.
            If strcheck = "" Then
                Exit Sub
            End If

            If ctxtGenisdstdno.Text = "" Then Exit Sub
            ' For example, with MaxLength 10 and 12 typed characters, the message is shown and the
            ' edit is rejected.
            If ctxtGenisdstdno.Properties.MaxLength < Len(ctxtGenisdstdno.Text) Then
                Dim Result As DialogResult
                Result = XtraMessageBox.Show("Maximum allowed characters exceeded. Note that maximum allowed characters are" & ctxtGenisdstdno.Properties.MaxLength & " only. ", "SybeVex")
                ' Cancelling Validating keeps focus in the editor until the text is shortened.
                e.Cancel = True
                ctxtGenisdstdno.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
End Class
