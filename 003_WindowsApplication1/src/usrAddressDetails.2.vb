' Address entry control that fills the correspondence, permanent and service state lookups from
' the shared dataset `dst` and offers F2 search dialogs for city, country and pincode. The search
' dialogs get their query and parameters through the shared `pcSearchQuery` and
' `pcSearchParam01`/`pcSearchParam02` variables, which must be set before
' `frmCommonSearch.ShowDialog` runs. Each search keeps only the first field of the dialog's
' delimited return string. Because of Option Compare Text, every `=` and `<>` string test here
' ignores case. A checkbox copies the correspondence address into the permanent fields, and
' country validation checks the database.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports CCMService.Entity

Partial Public Class usrAddressDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Handles both state lookups. `sender` is an `Object`, so the `.Properties` calls are
    ''' late-bound and resolved at run time.
    ''' </summary>
    Private Sub leState_HandleCreated(sender As Object, e As EventArgs) Handles lepermstate.HandleCreated, lecorrstate.HandleCreated
        Dim strCmd As String = "", strRet As String = ""
        Try

            With sender
                ' This guard keeps a recreated handle from binding the data source again.
                If .Properties.DataSource Is Nothing Then

                    .Properties.DataSource = dst.Tables(DBTables.GetState)
                    .Properties.DisplayMember = ColumnNames.StateName
                    ' The display and value members are both the state name, so `EditValue` holds
                    ' the name, not a code.
                    .Properties.ValueMember = ColumnNames.StateName
                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If

            End With

        Catch ex As Exception
            Errorlog(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtCorrCity_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtCorrCity.KeyDown

        Dim frm As New frmCommonSearch
        Try
            ' If no state is chosen, `EditValue` is Nothing and `ToString` throws. The Catch below
            ' then logs the error and no dialog opens.
            If UCase(Trim(lecorrstate.EditValue.ToString)) = ApplicationConstants.Yes Then

            Else
                If e.KeyCode = Keys.F2 Then
                    ' `frmCommonSearch` reads these shared variables, so they must be set before
                    ' `ShowDialog`.
                    pcSearchQuery = SearchQueryConstants.GetCorrCity
                    pcSearchParam01 = UCase(lecorrstate.Text)
                    Dim resp As DialogResult = frm.ShowDialog(Me)
                    ' The query is cleared after the dialog closes so a later search does not
                    ' reuse it. The parameter is left as it is.
                    pcSearchQuery = ApplicationConstants.EmptyString

                    If (frm.pcSearchRetString <> ApplicationConstants.EmptyString) Then
                        Dim arrSplit() As String
                        ' For a return such as "A", separator, "B", only "A" is written to the
                        ' city box.
                        arrSplit = Split(frm.pcSearchRetString, ApplicationConstants.Split, , CompareMethod.Text)
                        ctxtCorrCity.Text = arrSplit(0).ToString
                    End If
                End If
            End If
        Catch ex As Exception
            Errorlog(ex, Nothing)
        Finally
            frm.Dispose()
        End Try

    End Sub

    Private Sub ctxtPerCity_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtPerCity.KeyDown
        Dim frm As New frmCommonSearch
        Try

            If UCase(Trim(lepermstate.EditValue.ToString)) = ApplicationConstants.Yes Then

            Else
                If e.KeyCode = Keys.F2 Then
                    ' The permanent city search uses the same query constant as the correspondence
                    ' city, with the permanent state as its parameter.
                    pcSearchQuery = SearchQueryConstants.GetCorrCity
                    pcSearchParam01 = UCase(lepermstate.Text)

                    frm.ShowDialog(Me)
                    pcSearchQuery = ApplicationConstants.EmptyString

                    If (frm.pcSearchRetString <> ApplicationConstants.EmptyString) Then

                        Dim arrSplit() As String
                        arrSplit = Split(frm.pcSearchRetString, ApplicationConstants.Split, , CompareMethod.Text)
                        ctxtPerCity.Text = arrSplit(0).ToString
                    End If
                End If

            End If
        Catch ex As Exception
            Errorlog(ex, Nothing)
        Finally
            frm.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Shared by both country boxes. `sender.Text` is read for the parameter and written with the
    ''' result.
    ''' </summary>
    Private Sub ctxtCorrCountry_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtCorrCountry.KeyDown, ctxtPerCountry.KeyDown
        Try
            Dim frm As New frmCommonSearch

            If e.KeyCode = Keys.F2 Then
                pcSearchQuery = SearchQueryConstants.GetCountryT
                pcSearchParam01 = UCase(sender.Text)
                Dim resp As DialogResult = frm.ShowDialog(Me)
                pcSearchQuery = ApplicationConstants.EmptyString
                If (frm.pcSearchRetString <> ApplicationConstants.EmptyString) Then
                    Dim arrSplit() As String
                    arrSplit = Split(frm.pcSearchRetString, ApplicationConstants.Split, , CompareMethod.Text)
                    sender.Text = arrSplit(0).ToString.Trim
                End If
            End If
            frm.Dispose()
        Catch ex As Exception
            Errorlog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same binding pattern as the other state lookups, but it uses the master state table and its
    ''' `Name` column.
    ''' </summary>
    Private Sub leServiceState_HandleCreated(sender As Object, e As EventArgs) Handles leServiceState.HandleCreated
        Dim strCmd As String = "", strRet As String = ""
        Try

            With leServiceState
                If .Properties.DataSource Is Nothing Then

                    .Properties.DataSource = dst.Tables(DBTables.GetMasterState)
                    .Properties.DisplayMember = ColumnNames.Name
                    .Properties.ValueMember = ColumnNames.Name
                    .Properties.ShowPopupShadow = False
                    Dim wdth As Integer = .Properties.BestFit
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If

            End With

        Catch ex As Exception
            Errorlog(ex, Nothing)
        End Try
    End Sub

    Private Sub chkSameAsCorr_CheckStateChanged(sender As Object, e As EventArgs) Handles chkSameAsCorr.CheckStateChanged
        ' Copies only when the box is checked. Unchecking leaves the copied values in place, and
        ' city and country are copied without trimming.
        If chkSameAsCorr.Checked = True Then
            ctxtPerAddress1.Text = ctxtCorrAddress1.Text.Trim
            ctxtPerAddress2.Text = ctxtCorrAddress2.Text.Trim
            ctxtPerAddress3.Text = ctxtCorrAddress3.Text.Trim
            ctxtPerCity.Text = ctxtCorrCity.Text
            ctxtPerCountry.Text = ctxtCorrCountry.Text
            ctxtPerPincode.Text = ctxtCorrPincode.Text.Trim
            lepermstate.Text = lecorrstate.Text.Trim
        End If
    End Sub

    Private Sub ctxtCorrCountry_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtCorrCountry.Validating
        Dim strCmd As String = "", strRet As String = ""
        ' Validation runs only when element 16 of `CustCatArray` equals the IR resident status.
        If CustCatArray(16) = ApplicationConstants.ResidentStatusIR Then
            strCmd &= "select " & ColumnNames.Code & " From " & DBTables.GetCMDataCountry
            strCmd &= " where upper(" & ColumnNames.Name & ")"
            ' Single quotes are doubled so that a name like O'X becomes O''X inside the SQL
            ' literal.
            strCmd &= " = '" & Replace(UCase(ctxtCorrCountry.Text.Trim), "'", "''") & "'"
            strRet = cmnModule.GetRecord(strCmd, 0)
            ' An empty result means no country matched. The text is then cleared and focus returns
            ' to the box.
            If strRet = "" Then
                Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(ApplicationMessages.EnterValidCountry, ApplicationConstants.Title)
                ctxtCorrCountry.Text = ""
                Call ctxtCorrCountry.Focus()
            End If
        End If
    End Sub
    Private Sub ctxtCorrPincode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtCorrPincode.KeyDown
        ' With `mCucat` empty the handler returns before it creates any dialog.
        If mCucat = "" Then Exit Sub
        Dim frm As New frmCommonSearch
        ' `Convert.ToString` returns an empty string for Nothing, so an unset state opens the
        ' search instead of throwing.
        If UCase(Trim(Convert.ToString(lecorrstate.EditValue))) <> ApplicationConstants.Yes AndAlso e.KeyCode = Keys.F2 Then
            pcSearchQuery = SearchQueryConstants.GetZipCorr
            pcSearchParam01 = UCase(lecorrstate.Text)
            ' The pincode search is narrowed by both the correspondence state and the city.
            pcSearchParam02 = UCase(ctxtCorrCity.Text)
            Dim resp As DialogResult = frm.ShowDialog(Me)
            pcSearchQuery = ApplicationConstants.EmptyString
            If (frm.pcSearchRetString <> ApplicationConstants.EmptyString) Then
                Dim arrSplit() As String
                arrSplit = Split(frm.pcSearchRetString, ApplicationConstants.Split, , CompareMethod.Text)
                ctxtCorrPincode.Text = arrSplit(0).ToString
            End If
        End If
        ' The dialog is disposed here whether or not F2 was pressed.
        frm.Dispose()

    End Sub

End Class
