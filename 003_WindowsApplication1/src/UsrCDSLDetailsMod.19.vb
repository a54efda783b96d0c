' Handles editing events on a CDSL details user control. F2 in the dividend bank grid opens a
' search dialog and writes its result into the focused row, and for account type 3 the first bank
' row is copied into standalone fields. A pin code typed in the NRI grid is turned into a country
' code by a database query, and grids gain an empty row once their last row is filled. Every
' handler first returns when ZENSATROMod.frmInputParam.strClientId is empty. Search type, search
' value and the SQL random key pass to other code through ZENSATROMod fields. Option Compare Text
' makes every string comparison here case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports System.Data
Imports System.Reflection
Imports DevExpress.XtraEditors
Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Row handle in grvwcdslmultiplereffornri whose BenPinCode is read when focus leaves that
    ''' column.
    ''' </summary>
    Private nriRowIndex As Integer

    Private Sub RepocdslNRIdivibankmicr_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RepocdslNRIdivibankmicr.KeyDown
        Try
            Dim rowSelectAllItem As Integer
            If ZENSATROMod.frmInputParam.strClientId = "" Then
                Exit Sub
            End If

            If grvwcdsldividendbankdetails.DataSource Is Nothing Then
                Exit Sub
            End If
            rowSelectAllItem = grvwcdsldividendbankdetails.FocusedRowHandle
            ' A row with an empty BankCode is left alone, so F2 does nothing on it.
            If grvwcdsldividendbankdetails.GetRowCellValue(rowSelectAllItem, "BankCode").ToString = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                Dim ofrmCommonSearch As New frmCommonSearch()
                ' The search form reads strSearchType and strSearchValue from ZENSATROMod, so both
                ' must be set before ShowDialog. The type is reset afterwards so later searches do
                ' not inherit it.
                ZENSATROMod.strSearchType = "CLEARINGMASTER"
                ' Calls a public static Strings method, whose name is decoded at run time, on the
                ' cell's editing value. A DBNull editing value is replaced by an empty string
                ' first.
                ZENSATROMod.strSearchValue = CStr(GetType(Strings).InvokeMember(EncodedStrings.Decode(1210147), BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.Static, Nothing, Nothing, New Object() {IIf(IsDBNull(grvwcdsldividendbankdetails.EditingValue), "", grvwcdsldividendbankdetails.EditingValue)}))
                ofrmCommonSearch.ShowDialog(Me)
                ZENSATROMod.strSearchType = ""
                If ofrmCommonSearch.pcSearchRetString <> "" Then
                    Dim strArray() As String

                    ' The result is pipe-delimited: index 0 is the bank name, 1 the code, 2 the
                    ' swift code and 3 the address. With fewer than four parts GetValue throws,
                    ' and the Catch reports the error.
                    strArray = Split(ofrmCommonSearch.pcSearchRetString, "|")
                    grvwcdsldividendbankdetails.SetRowCellValue(rowSelectAllItem, "BankCode", strArray.GetValue(1).ToString.Trim)
                    ' BankName is stored at exactly 30 characters. A 45-character name keeps its
                    ' first 30, and "State Bank" (10) is padded with 20 spaces.
                    If strArray.GetValue(0).ToString.Length > 30 Then
                        grvwcdsldividendbankdetails.SetRowCellValue(rowSelectAllItem, "BankName", strArray.GetValue(0).ToString.Substring(0, 30))
                    Else
                        grvwcdsldividendbankdetails.SetRowCellValue(rowSelectAllItem, "BankName", strArray.GetValue(0).ToString.PadRight(30))
                    End If
                    grvwcdsldividendbankdetails.SetRowCellValue(rowSelectAllItem, "BankSwiftCode", strArray.GetValue(2).ToString.Trim)
                    grvwcdsldividendbankdetails.SetRowCellValue(rowSelectAllItem, "BankAddress", strArray.GetValue(3).ToString.Trim)
                    ' Only for account type 3 and only when row 0 was edited are the standalone
                    ' fields refreshed from grid columns 1, 2, 5 and 6.
                    If ZENSATROMod.frmInputParam.lnAccounttype = 3 And rowSelectAllItem = 0 Then
                        ctxtcdsldivibankmicr.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(1)).ToString
                        lblcdsldivibankname.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(2)).ToString
                        ctxtcdsldivibankifsccode.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(5)).ToString
                        ctxtcdsldivibankid.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(6)).ToString

                    End If
                End If


            End If
        Catch ex As Exception
            ZENSATROMod.ShowError(ex, Nothing)
        End Try

    End Sub
    Private Sub grvwcdsldividendbankdetails_ValidateRow(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwcdsldividendbankdetails.ValidateRow
        Try
            If ZENSATROMod.frmInputParam.strClientId = "" Then
                Exit Sub
            End If

            If grvwcdsldividendbankdetails.DataSource Is Nothing Then
                Exit Sub
            End If
            ' Mirroring happens only while the grid holds at most one row and row 0 has focus.
            If grvwcdsldividendbankdetails.RowCount > 1 Then
                Exit Sub
            End If
            If grvwcdsldividendbankdetails.FocusedRowHandle <> 0 Then
                Exit Sub
            End If
            If ZENSATROMod.frmInputParam.lnAccounttype = 3 Then

                ctxtcdsldivibankmicr.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(1)).ToString
                lblcdsldivibankname.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(2)).ToString
                ctxtcdsldivibankacnumber.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(3)).ToString
                ctxtcdsldivibankifsccode.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(5)).ToString
                ctxtcdsldivibankid.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(6)).ToString
                ' EditValue is set from column 7 and Text from column 4, so the lookup holds the
                ' key while its display text comes from a separate column.
                lecdsldivibankactype.EditValue = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(7)).ToString
                lecdsldivibankactype.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(4)).ToString

            End If
        Catch ex As Exception
            ZENSATROMod.ShowError(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwcdslmultiplereffornri_FocusedColumnChanged(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwcdslmultiplereffornri.FocusedColumnChanged
        Try

            If ZENSATROMod.frmInputParam.strClientId = "" Then
                Exit Sub
            End If

            If grvwcdslmultiplereffornri.DataSource Is Nothing Then
                Exit Sub
            End If

            ' Reacts only when the user leaves the BenPinCode column, so the pin is complete
            ' before it is looked up.
            If e.PrevFocusedColumn.FieldName = "BenPinCode" Then
                Dim BAddress As String = grvwcdslmultiplereffornri.GetRowCellValue(nriRowIndex, "BenPinCode").ToString
                If BAddress.Trim <> "" Then
                    ' Column 5 of the row receives the country code. An empty string comes back
                    ' when no pin row matches.
                    grvwcdslmultiplereffornri.SetRowCellValue(nriRowIndex, grvwcdslmultiplereffornri.Columns(5), GetCountryCodeFromPin(BAddress).ToString)
                    ' When the last row has focus, for example handle 2 of 3 rows, a new row is
                    ' added and focused so entry can continue.
                    If grvwcdslmultiplereffornri.RowCount = grvwcdslmultiplereffornri.FocusedRowHandle + 1 Then
                        grvwcdslmultiplereffornri.AddNewRow()
                        grvwcdslmultiplereffornri.UpdateCurrentRow()
                        grvwcdslmultiplereffornri.FocusedRowHandle = grvwcdslmultiplereffornri.RowCount - 1
                    End If

                End If
            End If
        Catch ex As Exception
            ZENSATROMod.ShowError(ex, Nothing)
        End Try


    End Sub
    ''' <summary>
    ''' Builds a query that joins countrymaster with pincodemaster on PIN, runs it through
    ''' DataAccess and returns a column of the first row. Exceptions are not caught here and reach
    ''' the caller's Catch.
    ''' </summary>
    Friend Function GetCountryCodeFromPin(ByRef pinCode As String) As String
        Dim resultvalue As String
        resultvalue = ""
        If ZENSATROMod.frmInputParam.strClientId = "" Then
            Return resultvalue
        End If
        Dim strSqlString As String = ""
        Dim errorCode As String = ""
        Dim rstdt As DataTable
        strSqlString = ""
        strSqlString += EncodedStrings.Decode(2937818)
        strSqlString += " LEFT JOIN pincodemaster on pincodemaster.PIN=countrymaster.code "
        ' Single quotes in the pin are doubled so the value stays inside the quoted SQL literal.
        strSqlString = strSqlString & " WHERE PINCODEMASTER.PIN = '" & Replace(pinCode, "'", "''") & "'"

        If ZENSATROMod.strSqlEncryption = EncodedStrings.Decode(38015) Then
            ' Rnd gives a value in [0, 1). Its text is stored in the shared
            ' ZENSATROMod.strRandomKey and appended to the query before encryption.
            ZENSATROMod.strRandomKey = CStr(Rnd())

            strSqlString = strSqlString & EncodedStrings.Decode(38018) & ZENSATROMod.strRandomKey

            ' The query is logged at TRACE level both before and after EncryptSql.
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.TRACE, EncodedStrings.Decode(38023) & strSqlString)
            strSqlString = CCMService.Common.CommonCryptoEngine.EncryptSql(strSqlString, EncodedStrings.Decode(38056))
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.TRACE, EncodedStrings.Decode(38089) & strSqlString)
        End If

        rstdt = DataAccess.RetrieveDataTable(strSqlString, ZENSATROMod.strServerName, ZENSATROMod.strDatabaseName, ZENSATROMod.arrConnectionParams(0), errorCode, ZENSATROMod.strSqlEncryption)
        If Not rstdt Is Nothing Then
            If rstdt.Rows.Count > 0 Then
                ' Only the first matching row is used. A DBNull in that column makes CStr throw.
                resultvalue = CStr(rstdt.Rows(0)(EncodedStrings.Decode(2924032)))
            End If
        End If
        rstdt = Nothing
        Return resultvalue
    End Function
    Private Sub grvwcdslboasnames_Click(sender As Object, e As System.EventArgs) Handles grvwcdslboasnames.Click
        Try
            If ZENSATROMod.frmInputParam.strClientId = "" Then
                Exit Sub
            End If
            ' Runs only when the last row has focus and its BoId is filled, so at most one empty
            ' row is appended per click.
            If grvwcdslboasnames.RowCount - 1 = grvwcdslboasnames.FocusedRowHandle Then
                Dim rowSelectAllItem As Integer = grvwcdslboasnames.FocusedRowHandle
                If grvwcdslboasnames.GetRowCellValue(rowSelectAllItem, "BoId").ToString.Trim <> "" Then
                    ' AddNewRow is late-bound on sender, the view raising the event.
                    sender.AddNewRow()
                    grvwcdslboasnames.UpdateCurrentRow()
                    grvwcdslboasnames.FocusedRowHandle = grvwcdslboasnames.RowCount - 1
                End If
            End If
        Catch ex As Exception
            ZENSATROMod.ShowError(ex, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Repeats the click handler's row-append check, so a new row also appears when a filled last
    ''' row is validated.
    ''' </summary>
    Private Sub grvwcdslboasnames_ValidateRow(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwcdslboasnames.ValidateRow
        Try
            If ZENSATROMod.frmInputParam.strClientId = "" Then
                Exit Sub
            End If
            If grvwcdslboasnames.RowCount - 1 = grvwcdslboasnames.FocusedRowHandle Then
                Dim rowSelectAllItem As Integer = grvwcdslboasnames.FocusedRowHandle
                If grvwcdslboasnames.GetRowCellValue(rowSelectAllItem, "BoId").ToString.Trim <> "" Then
                    sender.AddNewRow()
                    grvwcdslboasnames.UpdateCurrentRow()
                    grvwcdslboasnames.FocusedRowHandle = grvwcdslboasnames.RowCount - 1
                End If
            End If
        Catch ex As Exception
            ZENSATROMod.ShowError(ex, Nothing)
        End Try


    End Sub

    Private Sub ddpcdslguardiandob_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpcdslguardiandob.Validating
        If ZENSATROMod.frmInputParam.strClientId = "" Then
            Exit Sub
        End If


        ' Blank dates are accepted. Otherwise ValidDOB checks the DateTime and its text, and a
        ' failed check cancels validation, which keeps focus on the editor.
        If sender.Text.Trim <> "" Then
            If Not ZENSATROMod.frmInputParam.ValidDOB(sender.DateTime, sender.datetext) Then
                e.Cancel = True
            End If
        End If

    End Sub

#Region "signature"

    ''' <summary>
    ''' Shows the POA signature image in the shared frmsignview instance as a modal dialog. Nothing
    ''' happens when no image is loaded.
    ''' </summary>
    Private Sub picCDSLPOASign_DoubleClick(sender As Object, e As EventArgs) Handles picCDSLPOASign.DoubleClick
        If picCDSLPOASign.Image Is Nothing Then
            Exit Sub
        End If
        My.Forms.frmsignview.PictureEdit1.Image = picCDSLPOASign.Image
        My.Forms.frmsignview.boolsignature = True

        Dim rt As DialogResult = My.Forms.frmsignview.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' Same as the POA signature handler, but for PictureEdit1's image.
    ''' </summary>
    Private Sub PictureEdit1_DoubleClick(sender As Object, e As EventArgs) Handles PictureEdit1.DoubleClick
        If PictureEdit1.Image Is Nothing Then
            Exit Sub
        End If
        My.Forms.frmsignview.PictureEdit1.Image = PictureEdit1.Image
        My.Forms.frmsignview.boolsignature = True

        Dim rt As DialogResult = My.Forms.frmsignview.ShowDialog(Me)
    End Sub

#End Region

    Private Sub ctxtcdslguardianaddress3_Validated(sender As Object, e As System.EventArgs) Handles ctxtcdslguardianaddress3.Validated
        Try


            If ZENSATROMod.frmInputParam.strClientId = "" Then
                Exit Sub
            End If
            If sender.Text.Trim <> "" Then
                If ctxtcdslguardianaddress2.Text.Trim = "" Then
                    Dim sd As DialogResult = XtraMessageBox.Show(EncodedStrings.Decode(1698102), EncodedStrings.Decode(1698163))
                    ctxtcdslguardianaddress2.Text = sender.Text
                    sender.Text = ""
                    ctxtcdslguardianaddress2.Focus()
                End If
            End If
        Catch ex As Exception
            ZENSATROMod.ShowError(ex, Nothing)
        End Try
    End Sub
End Class
