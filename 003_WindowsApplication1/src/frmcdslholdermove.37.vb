' Handles editing events on the CDSL holder, nominee and guardian grids and on the delete-holder
' check boxes. A loaded contact id, read from this form or from the client master form, gates most
' handlers. F2 on a state editor opens a state search, and F2 on a pin editor opens a district and
' pin search whose pick is written into the focused row of the matching grid in loUsrCDSLDetails.
' Leaving a country editor set to India looks up a code and stores it in that grid's country-code
' column. Option Compare Text makes every string comparison below, including tags and item names,
' case-insensitive.
Option Compare Text
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraExport.Helpers
Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Contact id for this form; while it is empty both delete check boxes ignore state changes.
    ''' </summary>
    Friend pnincontactid As String
#Region " Navigation and refresh Part statrt here"

    ''' <summary>
    ''' Arms single-click SH holder deletion only after the user confirms; unchecking the box takes
    ''' no action.
    ''' </summary>
    Private Sub chkdeleteshholder_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chkdeleteshholder.CheckStateChanged

        Dim lcstr As String
        Dim lcmodified As Boolean

        ' Exits before any prompt when no contact is loaded, so checking the box then changes
        ' nothing else.
        If Me.pnincontactid = "" Then
            Exit Sub
        End If
        If chkdeleteshholder.Checked = True Then
            Dim ans As DialogResult
            ans = XtraMessageBox.Show("This will delete SH Holder for single click, do you want to delete it", "Single click to Delete !  CONFIRM " & Me.Text, MessageBoxButtons.YesNo)

            If ans = Windows.Forms.DialogResult.Yes Then
                ' Checks only the bar item named delshholder, clears every other item's check, and
                ' makes every item visible whatever its previous visibility.
                For Each x As Object In BarManagerdata.Items
                    If x.Name = "delshholder" Then
                        x.Checked = True
                    Else
                        x.Checked = False
                    End If
                    x.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Next
                Me.KNOMDetailsMove()
                Me.KCDSLHValueDetailsMove()
                Me.KRADetailsMove()
                ' Disabling the box after confirmation keeps it checked, so the mode cannot be
                ' switched off from here; after No it stays enabled and checked.
                chkdeleteshholder.Enabled = False
            Else
                chkdeleteshholder.Enabled = True
            End If
        Else


        End If
    End Sub

    ''' <summary>
    ''' Does the same work as the SH handler, step for step, for the TH holder check box.
    ''' </summary>
    Private Sub chkdeletethholder_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chkdeletethholder.CheckStateChanged

        Dim lcstr As String
        Dim lcmodified As Boolean

        If Me.pnincontactid = "" Then
            Exit Sub
        End If
        If chkdeletethholder.Checked = True Then
            Dim ans As DialogResult
            ans = XtraMessageBox.Show("This will delete TH Holder for single click, do you want to delete it", "Single click to Delete !  CONFIRM " & Me.Text, MessageBoxButtons.YesNo)

            If ans = Windows.Forms.DialogResult.Yes Then
                For Each x As Object In BarManagerdata.Items
                    If x.Name = "delshholder" Then
                        x.Checked = True
                    Else
                        x.Checked = False
                    End If
                    x.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Next
                Me.KNOMDetailsMove()
                Me.KCDSLHValueDetailsMove()
                Me.KRADetailsMove()
                chkdeletethholder.Enabled = False
            Else
                chkdeletethholder.Enabled = True
            End If
        Else


        End If
    End Sub

    ''' <summary>
    ''' Filters each character typed into the nominee and guardian text editors through a validation
    ''' rule chosen by the editor's Tag.
    ''' </summary>
    Private Sub txtKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles repolenomfname.KeyPress, repolenommname.KeyPress, repolenomlname.KeyPress,
         repolenomadd1.KeyPress, repolenomadd2.KeyPress, repolenomadd3.KeyPress, _
       repolenomPin.KeyPress, repolenomCity.KeyPress, repolenomPan.KeyPress, _
       repolenomEmail.KeyPress, repolenomFax.KeyPress, repolenomISD.KeyPress, repolenomPhone.KeyPress, repolenomUID.KeyPress, repolenomguarfname.KeyPress, repolenomguarmname.KeyPress, repolenomguarlname.KeyPress,
         repolenomguaradd1.KeyPress, repolenomguaradd2.KeyPress, repolenomguaradd3.KeyPress, _
       repolenomguarPin.KeyPress, repolenomguarCity.KeyPress, repolenomguarPan.KeyPress, _
       repolenomguarEmail.KeyPress, repolenomguarFax.KeyPress, repolenomguarISD.KeyPress, repolenomguarPhone.KeyPress, repolenomguarUID.KeyPress

        Try
            Dim lcColumnValueobj As New clsValidate.CustomValidationRule()
            ' The rule key is the editor's Tag followed by a dot, so every editor needs a
            ' non-empty Tag; a missing Tag throws and is silently caught below.
            Dim lcresult As Boolean = lcColumnValueobj.Validate(sender, e.KeyChar, sender.Tag.ToString & ".", "toAscii", False)
            If lcresult = False Then
                ' A rejected key has its character overwritten before the editor handles it; any
                ' exception leaves the typed character unchanged.
                e.KeyChar = ""
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' F2 on a state editor opens the shared search form and puts the first field of the chosen row
    ''' into the editor.
    ''' </summary>
    Private Sub cmbKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repolenomState.KeyDown, repolenomguarState.KeyDown, repolecdslholderState.KeyDown
        Dim lobjPincode As New frmCommonSearch
        Try
            ' Exit Sub still runs the Finally block, so the search form is disposed on every path.
            If gofrmClientMaster.pnincontactid = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                pcSearchFiled = "state.state_code"
                Dim loRes As System.Windows.Forms.DialogResult = lobjPincode.ShowDialog(Me)
                ' Resets the shared search field right after the dialog so later searches do not
                ' inherit the state filter.
                pcSearchFiled = ""
                If lobjPincode.pcSearchRetString <> "" Then
                    Dim words As String() = Split(lobjPincode.pcSearchRetString, lobjcommon.pcCsvStr)
                    sender.text = words(0).ToString
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        Finally
            lobjPincode.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' F2 on a pin editor picks which grid to update from the sender's Tag, then runs the district
    ''' and pin search.
    ''' </summary>
    Private Sub cmbKeyDownpinfetch(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repolenomPin.KeyDown, repolenomguarPin.KeyDown, repolecdslholderPin.KeyDown

        Try
            If e.KeyCode = Keys.F2 Then
                Dim lcstr As String = ""
                ' If no tag matches, lcstr stays empty and the search still runs but writes no
                ' grid cell.
                If sender.tag = "repolenomState" Then
                    lcstr = "repolenomPin"
                End If
                If sender.tag = "repolenomguarState" Then
                    lcstr = "repolenomguarPin"
                End If
                If sender.tag = "repolecdslholderState" Then
                    lcstr = "repolecdslholderPin"
                End If
                Dim lobj As Object = getcdslstatecitypin(sender, lcstr)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Shows a district search and writes the chosen city to the control and the chosen pin and
    ''' state to the focused row of the grid named by lcstr.
    ''' </summary>
    Public Function getcdslstatecitypin(ByVal locontrol As Object, ByVal lcstr As String)
        Dim lcsql As String = ""
        Dim lcopt As String = ""
        Dim ladatatab As DataTable = Nothing
        Dim lccity As String = ""
        Dim lcpincode As String = ""
        Dim lcstate As String = ""
        Dim lccontrolname As String = locontrol.name
        Try
            Dim lobjPincode As New frmCommonSearch
            Try
                ' Exit Try skips the dialog when the client master has no contact, leaving
                ' everything unchanged.
                If gofrmClientMaster.pnincontactid = "" Then
                    Exit Try
                End If
                Dim lobjcity As New frmCommonSearch
                'city
                lcsql = ""
                lcsql = lcsql + "select case when city.district_name is null then '' else city.district_name end as [City],"
                lcsql = lcsql + "case when state.state_name is null then '' else state.state_name end as [State],"
                lcsql = lcsql + "case when dc_pin_code is null then '' else dc_pin_code end as [Pin Code] ,city.id as [Pcode]  from dc_pin_code_list_view_cls city join state on city.state_code=state.state_code "
                lcsql = lcsql + "where home_state_cd ='MPO'"
                ' Text already typed becomes a prefix filter; quotes are doubled, so O'Hara
                ' becomes like 'O''Hara%'.
                If Trim(locontrol.text) <> "" Then
                    lcsql = lcsql + " and (city.district_name like '" & CStr(locontrol.text).Replace("'", "''") & "%')"
                End If
                With lobjcity
                    pcSearchFiled = ""
                    .pcSearchFormCap = "District&PINCode Search and Selection"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "City (Sort)[50],State (Search)[50],[PinCode] (Search)[10]"
                    .SearchSQL = lcsql
                    .ctxtSreachText.Text.ToUpper()
                    .ShowDialog(Me)
                    If .pcSearchRetString <> "" Then
                        ' Splitting on the common CSV separator yields fields in query column
                        ' order: city, state, then pin.
                        Dim words As String() = Split(lobjcity.pcSearchRetString, lobjcommon.pcCsvStr)
                        lccity = words(0).Trim
                        lcstate = words(1).Trim
                        lcpincode = words(2).Trim
                        locontrol.text = lccity
                        Dim lnfecusrow As Integer = 0
                        ' Each branch writes to the row index stored by loUsrCDSLDetails for that
                        ' grid, not to the grid's current focus.
                        If lcstr = "repolenomPin" Then
                            lnfecusrow = loUsrCDSLDetails.mnFocusrownom
                            loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(lnfecusrow, "repolenomPin", lcpincode)
                            loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(lnfecusrow, "repolenomState", lcstate)
                        End If
                        If lcstr = "repolenomguarPin" Then
                            lnfecusrow = loUsrCDSLDetails.mnFocusrownomguar
                            loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(lnfecusrow, "repolenomguarPin", lcpincode)
                            loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(lnfecusrow, "repolenomguarState", lcstate)
                        End If
                        If lcstr = "repolecdslholderPin" Then
                            lnfecusrow = loUsrCDSLDetails.mnFocusrowcdslholder
                            loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnfecusrow, "repolecdslholderPin", lcpincode)
                            loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnfecusrow, "repolecdslholderState", lcstate)
                        End If
                    End If
                End With
            Catch ex As Exception
                ShowErrorMessage(ex, Nothing)
            End Try
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' On leaving a country editor set to India, stores the Pcode of the first lookup row in the
    ''' matching grid's country-code column.
    ''' </summary>
    Private Sub iCitystate_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles repolenomcountry.Validating, repolenomguarcountry.Validating, repolecdslholdercountry.Validating
        Try
            ' Validation is never cancelled, so focus always moves on; other countries leave the
            ' code column untouched.
            If sender.text.ToUpper = "INDIA" Then
                Dim lcsql As String = ""
                Dim lctext As String = ""
                Dim lcpincode As String = ""
                Dim laData1 As DataTable = Nothing

                lcsql = lcsql + "select case when city.district_name is null then '' else city.district_name end as [City],"
                lcsql = lcsql + "case when state.state_name is null then '' else state.state_name end as [State],"
                lcsql = lcsql + "case when dc_pin_code is null then '' else dc_pin_code end as [Pin Code],city.id as [Pcode]  from dc_pin_code_list_view_cls city join state on city.state_code=state.state_code "
                lcsql = lcsql + "where home_state_cd ='MPO'"
                ' In SERVICE mode the query is tagged with a random nonce, logged, encrypted, and
                ' logged again before it is run.
                If pcDatabaseType = "SERVICE" Then
                    Dim lbRandom(3) As Byte
                    Using loRandom As New System.Security.Cryptography.RNGCryptoServiceProvider()
                        loRandom.GetBytes(lbRandom)
                    End Using
                    ' Takes four random bytes, keeps the top 24 bits and divides by 2^24, giving a
                    ' fraction in [0, 1); 0x80000000 becomes 8388608 / 16777216 = 0.5.
                    pcSqlNonce = CStr(CSng((BitConverter.ToUInt32(lbRandom, 0) >> 8) / 16777216.0))
                    ' Appended as a SQL comment, the nonce makes each query text differ without
                    ' changing its result.
                    lcsql = lcsql + " -- " + pcSqlNonce
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "SQL : " + lcsql)
                    lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted SQL : " + lcsql)
                End If
                laData1 = GetDataTable(lcsql, pcDatabaseType)
                ' With no rows, an empty string is written to the code column.
                If laData1.Rows.Count() > 0 Then lcpincode = laData1.Rows(0)("Pcode").ToString.Trim
                Dim lnfecusrow As Integer = 0
                ' The sender's Tag picks the grid and its stored focus row, as in the pin search.
                If sender.tag = "repolenomcountry" Then
                    lnfecusrow = loUsrCDSLDetails.mnFocusrownom
                    loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(lnfecusrow, "repolenomcountrycode", lcpincode)
                End If
                If sender.tag = "repolenomguarcountry" Then
                    lnfecusrow = loUsrCDSLDetails.mnFocusrownomguar
                    loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(lnfecusrow, "repolenomguarcountrycode", lcpincode)
                End If
                If sender.tag = "repolecdslholdercountry" Then
                    lnfecusrow = loUsrCDSLDetails.mnFocusrowcdslholder
                    loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnfecusrow, "repolecdslholdercountrycode", lcpincode)
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub
#End Region
End Class
