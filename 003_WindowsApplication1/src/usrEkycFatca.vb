' Fills the country-of-birth lookup from the database the first time its handle is created. On
' load, the control hands itself to a shared read-only routine. The lookup is filled only while it
' has no data source, and query errors are shown to the user.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.TextEdit
Imports TORVEDOR

Public Class usrEkycFatca
    ''' <summary>
    ''' Builds the lookup query that loads the country list for this control.
    ''' </summary>
    Public m_clsRekycdetails As New clsRekycdetails
    Private Sub usrEkycFatca_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call clsCommonMaster.LD_ReadOnly_ekyc(Me, True)
    End Sub

    Private Sub lefatcaCountryOfBorth_HandleCreated(sender As Object, e As EventArgs) Handles lefatcaCountryOfBorth.HandleCreated
        Dim strquery As String = ""
        Dim errmsg As String = ""
        Try
            ' Filling only when the data source is empty keeps a recreated handle from reloading
            ' the data or adding the columns a second time.
            If sender.properties.DataSource Is Nothing Then

                strquery += m_clsRekycdetails.getlookupvalues(7, clsCls.COUNTRY)

                Dim dtCountry As Object = CLSSQLCONNCLS.SQLOPERATION(strquery, clsCls.RETURNDT, clsCls.CONNSTRING, clsCls.CONNPARAMS(0), errmsg, clsCls.COUNTRY)
                ' A non-empty errmsg means the query failed, so the lookup is left unbound.
                If errmsg <> "" Then
                    XtraMessageBox.Show(errmsg)
                    Exit Sub
                End If
                sender.properties.DataSource = dtCountry.DefaultView
                sender.properties.EditValue = False
                sender.properties.autosearchmode = SearchMode.AutoComplete
                sender.properties.popupshowmode = ShowDropDown.Never
                sender.properties.alwayspostediting = New KeyShortcut(Keys.Space)

                sender.properties.columns.add(New LookUpColumnInfo(CONST_TXT_CODES.LENCOUNTRY_DES, 20, "Country"))

                sender.properties.columns.add(New LookUpColumnInfo(CONST_TXT_CODES.LENCOUNTRY_COD, 20, "Code"))

                sender.properties.displaymember = CONST_TXT_CODES.LENCOUNTRY_DES
                ' The display and value members are both the description column, so EditValue
                ' holds the country name and the hidden code column is never selected.
                sender.properties.valuemember = CONST_TXT_CODES.LENCOUNTRY_DES
                sender.properties.columns(CONST_TXT_CODES.LENCOUNTRY_COD).Visible = False
                sender.properties.textstyle = (TextEditStyles.HideTextEditor)

            End If
        Catch ex As Exception
            ' Errors are logged and shown, and the lookup keeps whatever was set before the failure.
            clsCls.Logs(ex, Nothing)
            XtraMessageBox.Show(If(errmsg <> "", errmsg, ex.Message))
        End Try
    End Sub

End Class
