' Fills the address fields for a nominee, a guardian, the 2nd and 3rd nominees and their
' guardians, using pin-code and country lookups that run against gPara.CurrConstr. When a country
' field validates as INDIA, an ISD code is filled in. When a pin validates, the state and city are
' looked up by that pin. Pressing F2 in a pin box opens a search dialog that fills the pin, state
' and city. cdslCountryNameForPin maps each pin control's name to its country control's name, and
' both fill routines branch on that name to pick which state and city boxes to write. Option
' Compare Text makes every string comparison here case-insensitive, so "India" and "india" also
' match "INDIA".
Option Compare Text

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports LdSchil.ListBox
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.GridControl
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils


Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' One handler serves all six country lookups and tells them apart by sender.Name. It only acts
    ''' when the text is INDIA; any other country leaves the ISD boxes untouched.
    ''' </summary>
    Private Sub lecdslnmguardiancountry_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lecdslnmguardiancountry.Validating, lecdsl2ndnomcountry.Validating, lecdsl2ndnmguarcountry.Validating, lecdsl3rdnomcountry.Validating, lecdsl3rdnmguarcountry.Validating, lecdslnomineecountry.Validating
        If sender.Text.ToString = "INDIA" Then
            Dim lccountry As String = ""
            Dim lccountrycode As String = ""
            Dim ISDno As String = ""
            Dim dtCountry As DataTable = Nothing
            ' The lookup returns query text, which GetDataTable runs. The ISD code is read from
            ' the second column only when exactly one row comes back. With zero or several rows
            ' ISDno stays "", and the assignments below then write "" into boxes that were blank
            ' or held +91.
            lccountry = getCountryLookup(gPara.CurrAppId, 2, gPara.CurrConstr)
            dtCountry = GetDataTable(lccountry, gPara.CurrConstr)
            If dtCountry.Rows.Count = 1 Then
                ISDno = dtCountry.Rows(0)(1).ToString.Trim
            End If

            If sender.Name = "lecdslnomineecountry" Then

                ' A box is overwritten only when it is blank or still holds the +91 default, so an
                ' ISD code the user typed survives a repeated validation. Or is not
                ' short-circuiting, so both Trim calls always run.
                If ctxtcdslnomISDno.Text.Trim = "" Or ctxtcdslnomISDno.Text.Trim = "+91" Then
                    ctxtcdslnomISDno.Text = ISDno
                End If
            ElseIf sender.Name = "lecdslnmguardiancountry" Then
                If ctxtcdslNomGuarIsdno1.Text.Trim = "" Or ctxtcdslNomGuarIsdno1.Text.Trim = "+91" Then
                    ctxtcdslNomGuarIsdno1.Text = ISDno
                End If
            ElseIf sender.Name = "lecdsl2ndnomcountry" Then
                If ctxtcdsl2ndnomIsdno.Text.Trim = "" Or ctxtcdsl2ndnomIsdno.Text.Trim = "+91" Then
                    ctxtcdsl2ndnomIsdno.Text = ISDno
                End If
            ElseIf sender.Name = "lecdsl2ndnmguarcountry" Then
                If ctxtcdsl2ndnomgurisdno.Text.Trim = "" Or ctxtcdsl2ndnomgurisdno.Text.Trim = "+91" Then
                    ctxtcdsl2ndnomgurisdno.Text = ISDno
                End If
            ElseIf sender.Name = "lecdsl3rdnomcountry" Then
                If ctxtcdsl3rdnomISDno.Text.Trim = "" Or ctxtcdsl3rdnomISDno.Text.Trim = "+91" Then
                    ctxtcdsl3rdnomISDno.Text = ISDno
                End If
            ElseIf sender.Name = "lecdsl3rdnmguarcountry" Then
                If ctxtcdsl3rdnomgurISDno.Text.Trim = "" Or ctxtcdsl3rdnomgurISDno.Text.Trim = "+91" Then
                    ctxtcdsl3rdnomgurISDno.Text = ISDno
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns Object, and it never assigns a result, so
    ''' callers get Nothing. It takes the pin and a country control name, fills one state/city pair
    ''' only when exactly one row matches, warns when several rows match, and does nothing visible
    ''' when none match.
    ''' </summary>
    Public Function checkcdslstatecitypin(ByVal lcpincode As String, ByVal lccontrolname As String)
        Dim lcStateCity As String = ""
        Dim lcRetCode As String = ""
        Dim dtStateCity As DataTable = Nothing
        Dim lcStateCode As String = ""
        Dim lcStateForSearch As String = ""
        Dim lcCityForSearch As String = ""

        Try
            lcStateCity = getCDSLStatepin(gPara.CurrAppId, 1, lcpincode, gPara.CurrConstr)
            dtStateCity = GetDataTable(lcStateCity, gPara.CurrConstr)
            ' The row's DPTM_CODE and CITY must both be non-blank before anything is written. The
            ' boxes then get DPTM_DESC and CCModifiedBy.
            If dtStateCity.Rows.Count = 1 Then

                lcStateForSearch = dtStateCity.Rows(0)("DPTM_CODE").ToString.Trim
                lcCityForSearch = dtStateCity.Rows(0)("CITY").ToString.Trim

                If lcStateForSearch = "" Then
                    ' The message does not cancel the Validating event, because no CancelEventArgs
                    ' is passed in here. Focus still leaves the pin box and the state and city
                    ' boxes keep their old text.
                    Dim vmessage1 As DialogResult = XtraMessageBox.Show("State Code should not be Blank", "State Code Check")

                    Exit Function
                End If

                If lcCityForSearch = "" Then
                    Dim vmessage1 As DialogResult = XtraMessageBox.Show("City Code should not be Blank", "City Code Check")

                    Exit Function
                End If

                ' lccontrolname is a country control name, normally produced by
                ' cdslCountryNameForPin. A name matching none of these six branches writes
                ' nothing.
                If lccontrolname = "lecdslnomineecountry" Then
                    ctxtcdslnomineestate.Text = dtStateCity.Rows(0)("DPTM_DESC").ToString.Trim
                    ctxtcdslnomineecity.Text = dtStateCity.Rows(0)("CCModifiedBy").ToString.Trim
                ElseIf lccontrolname = "lecdslnmguardiancountry" Then
                    ctxtcdslnmguardianstate.Text = dtStateCity.Rows(0)("DPTM_DESC").ToString.Trim
                    ctxtcdslnmguardiancity.Text = dtStateCity.Rows(0)("CCModifiedBy").ToString.Trim
                ElseIf lccontrolname = "lecdsl2ndnomcountry" Then
                    ctxtcdsl2ndnomstate.Text = dtStateCity.Rows(0)("DPTM_DESC").ToString.Trim
                    ctxtcdsl2ndnomcity.Text = dtStateCity.Rows(0)("CCModifiedBy").ToString.Trim
                ElseIf lccontrolname = "lecdsl2ndnmguarcountry" Then
                    ctxtcdsl2ndnmguardianstate.Text = dtStateCity.Rows(0)("DPTM_DESC").ToString.Trim
                    ctxtcdsl2ndnmguarcity.Text = dtStateCity.Rows(0)("CCModifiedBy").ToString.Trim
                ElseIf lccontrolname = "lecdsl3rdnomcountry" Then
                    ctxtcdsl3rdnomstate.Text = dtStateCity.Rows(0)("DPTM_DESC").ToString.Trim
                    ctxtcdsl3rdnomcity.Text = dtStateCity.Rows(0)("CCModifiedBy").ToString.Trim
                ElseIf lccontrolname = "lecdsl3rdnmguarcountry" Then
                    ctxtcdsl3rdnmguardianstate.Text = dtStateCity.Rows(0)("DPTM_DESC").ToString.Trim
                    ctxtcdsl3rdnmguarcity.Text = dtStateCity.Rows(0)("CCModifiedBy").ToString.Trim
                End If
            ElseIf dtStateCity.Rows.Count > 1 Then
                Dim vmessage1 As DialogResult = XtraMessageBox.Show("Multiple records found for State.")
                Exit Function
            End If

        Catch ex As Exception
            ' Lookup or column errors, such as a missing DPTM_CODE column, are reported through
            ' HandleException rather than raised to the Validating caller.
            HandleException(ex, Nothing)
        End Try

    End Function
    ''' <summary>
    ''' Shared by all six pin boxes. A blank pin returns at once, so leaving an empty pin box
    ''' triggers no database query.
    ''' </summary>
    Private Sub ctxtcdslnmguardianpincode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslnmguardianpin.Validating, ctxtcdslnomineepin.Validating, ctxtcdsl2ndnompin.Validating, ctxtcdsl2ndnmguarpin.Validating, ctxtcdsl3rdnompin.Validating, ctxtcdsl3rdnmguarpin.Validating
        Try
            If sender.Text = "" Then
                Return
            End If
            checkcdslstatecitypin(sender.Text, cdslCountryNameForPin(sender.Name))

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Maps each pin box to the country control whose branch writes its state and city, e.g.
    ''' ctxtcdsl2ndnompin gives lecdsl2ndnomcountry. Any other name comes back unchanged, which
    ''' matches no branch in the fill routines, so nothing is updated.
    ''' </summary>
    Private Function cdslCountryNameForPin(ByVal lcPinName As String) As String
        Select Case lcPinName
            Case "ctxtcdslnomineepin"
                Return "lecdslnomineecountry"
            Case "ctxtcdslnmguardianpin"
                Return "lecdslnmguardiancountry"
            Case "ctxtcdsl2ndnompin"
                Return "lecdsl2ndnomcountry"
            Case "ctxtcdsl2ndnmguarpin"
                Return "lecdsl2ndnmguarcountry"
            Case "ctxtcdsl3rdnompin"
                Return "lecdsl3rdnomcountry"
            Case "ctxtcdsl3rdnmguarpin"
                Return "lecdsl3rdnmguarcountry"
            Case Else
                Return lcPinName
        End Select
    End Function
    ''' <summary>
    ''' F2 in any of the six pin boxes opens the state/pin search for that box. Other keys pass
    ''' through untouched.
    ''' </summary>
    Private Sub ctxtcdslnmguardianpin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtcdslnmguardianpin.KeyDown, ctxtcdslnomineepin.KeyDown, ctxtcdsl2ndnompin.KeyDown, ctxtcdsl2ndnmguarpin.KeyDown, ctxtcdsl3rdnompin.KeyDown, ctxtcdsl3rdnmguarpin.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                Call getcdslstatecitypin(sender)

            End If

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmCommonSearch modally with a state/pin query filtered by the box's current text,
    ''' then writes the chosen pin back into the box and the state and city into the matching pair.
    ''' When pcHelpReturn is empty, it returns before showing the dialog, and the Finally block
    ''' still disposes the unused search form.
    ''' </summary>
    Public Function getcdslstatecitypin(ByVal locontrol As Object)
        Dim lcStateCity As String = ""
        Dim lcRetCode As String = ""
        Dim dtStateCity As DataTable = Nothing
        Dim lcStateCode As String = ""
        Dim lcStateForSearch As String = ""
        Dim lcCityForSearch As String = ""
        Dim lcControlName As String = cdslCountryNameForPin(locontrol.Name)

        Try
            Dim retval As New frmCommonSearch
            Try
                If pcHelpReturn = "" Then
                    Exit Function
                End If
                Dim retval1 As frmCommonSearch = retval

                If Trim(locontrol.Text) <> "" Then
                    lcStateCode = locontrol.Text
                End If

                lcStateCity = getCDSLStatepin(gPara.CurrAppId, 1, lcStateCode, gPara.CurrConstr)

                ' When CurrConstr is "1", the query text arrives encrypted. It is decrypted, and
                ' only the part before the first carriage return is kept as the search SQL.
                If gPara.CurrConstr = "1" Then
                    lcStateCity = CCMService.Common.CommonCryptoEngine.DecryptSql(lcStateCity, "YOUR_SQL_DECRYPTION_KEY")

                    Dim GetStCity() As String = Split(lcStateCity, Chr(13))
                    lcStateCity = GetStCity(0)
                End If
                With retval1
                    ' The first assignment clears the form-level pcSearchFormCap. The second,
                    ' dot-qualified one sets the caption on the search dialog itself.
                    pcSearchFormCap = ""
                    .pcSearchFormCap = "State/Pincode"
                    .StartPosition = FormStartPosition.CenterParent
                    ' Four captions separated by tildes, one for each column the search SQL is
                    ' expected to return.
                    .SearchFiledsList = "State/Pincode Code~State/Pincode Description~Pincode~City"
                    .SearchSQL = lcStateCity
                    Dim DtCusSearchTextLoad As String = .ctxtSreachText.Text.ToUpper
                    Dim DtCusSearchVal As System.Windows.Forms.DialogResult = .ShowDialog(Me)
                    ' An empty return string leaves the pin, state and city boxes exactly as they
                    ' were.
                    If .pcSearchRetString <> "" Then
                        ' Parts are separated by Chr(3) in the order pin, city, state. For example
                        ' "400001"+Chr(3)+"Mumbai"+Chr(3)+"Maharashtra" puts 400001 in the pin
                        ' box, Mumbai in city and Maharashtra in state. Fewer than three parts
                        ' throws, and the inner Catch reports it.
                        Dim getCustRetVal() As String = Split(retval1.pcSearchRetString, Chr(3))

                        lcStateCode = getCustRetVal(0).Trim
                        lcCityForSearch = getCustRetVal(1).Trim
                        lcStateForSearch = getCustRetVal(2).Trim
                        locontrol.Text = lcStateCode

                        If lcControlName = "lecdslnomineecountry" Then
                            ctxtcdslnomineestate.Text = lcStateForSearch
                            ctxtcdslnomineecity.Text = lcCityForSearch
                        ElseIf lcControlName = "lecdslnmguardiancountry" Then
                            ctxtcdslnmguardianstate.Text = lcStateForSearch
                            ctxtcdslnmguardiancity.Text = lcCityForSearch
                        ElseIf lcControlName = "lecdsl2ndnomcountry" Then
                            ctxtcdsl2ndnomstate.Text = lcStateForSearch
                            ctxtcdsl2ndnomcity.Text = lcCityForSearch
                        ElseIf lcControlName = "lecdsl2ndnmguarcountry" Then
                            ctxtcdsl2ndnmguardianstate.Text = lcStateForSearch
                            ctxtcdsl2ndnmguarcity.Text = lcCityForSearch
                        ElseIf lcControlName = "lecdsl3rdnomcountry" Then
                            ctxtcdsl3rdnomstate.Text = lcStateForSearch
                            ctxtcdsl3rdnomcity.Text = lcCityForSearch
                        ElseIf lcControlName = "lecdsl3rdnmguarcountry" Then
                            ctxtcdsl3rdnmguardianstate.Text = lcStateForSearch
                            ctxtcdsl3rdnmguarcity.Text = lcCityForSearch
                        End If

                    End If
                End With
            Catch ex As Exception
                HandleException(ex, Nothing)
            Finally
                ' Runs on normal completion, on the early exit and after an exception, so the
                ' search form is always disposed.
                retval.Dispose()
            End Try
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Loads the customer status lookup only while it has no DataSource, so later handle
    ''' re-creations do not query again. The status list is filtered by the trimmed ntxtcdslproduct
    ''' text, so the product should already be set when this handle is created.
    ''' </summary>
    Private Sub lecdslcuststatus_HandleCreated(sender As Object, e As EventArgs) Handles lecdslcuststatus.HandleCreated
        Dim lcCDSLCustSubstatus As String = ""
        Dim leCDSLCustDefault As String = ""
        Try
            With lecdslcuststatus
                If ntxtcdslproduct.Text.ToString Is Nothing Then
                    Exit Sub
                End If

                If .Properties.DataSource Is Nothing Then

                    lcCDSLCustSubstatus = getCDSLCustomerStatus(gPara.CurrAppId, 1, ntxtcdslproduct.Text.ToString.Trim, gPara.CurrConstr)
                    .Properties.DataSource = GetDataTable(lcCDSLCustSubstatus, gPara.CurrConstr).DefaultView
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Autocomplete with the drop-down never shown means the value is chosen by
                    ' typing, not from a popup list.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False

                    ' Columns are added only when none exist, which avoids duplicate columns if
                    ' designer columns are present. StatusCode stays the hidden value member while
                    ' Statusdescription is what the user sees.
                    If (.Properties.Columns.Count = 0) Then
                        Dim c1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Statusdescription", 10, "Status Description"))
                        Dim c2 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StatusCode", 10, "Status Code"))
                    End If

                    .Properties.Columns("StatusCode").Visible = False
                    .Properties.DisplayMember = "Statusdescription"
                    .Properties.ValueMember = "StatusCode"

                    ' This sets lecdslcustsubstatus, not the list just loaded. Index 0 selects
                    ' that lookup's first row.
                    lecdslcustsubstatus.ItemIndex = 0
                End If

            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Each text change is forwarded to the EditValueChanged handler, so typing in the status box
    ''' runs the same code as picking a value. Its exceptions are reported here.
    ''' </summary>
    Private Sub lecdslcuststatus_TextChanged(sender As Object, e As EventArgs) Handles lecdslcuststatus.TextChanged
        Try
            Me.lecdslcuststatus_EditValueChanged(sender, e)
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
End Class
