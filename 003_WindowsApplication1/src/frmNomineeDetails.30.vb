' Mirrors the third nominee's telephone and guardian details into depository-specific controls.
' The source values are typed into the ldth-prefixed controls, and the targets are the cdsl- and
' nsdl-prefixed controls. Every handler picks its targets from the form-level DepositoryType: 2
' and 3 go to cdsl controls, 4 and 5 to nsdl controls, and 6 and 7 to both, though some handlers
' cover only part of that range. Most handlers run on Validated and EditValueChanged, so targets
' follow each edit, while the guardian name is split only on Validated. The two state lookups are
' filled from the database when their handles are created, using objNomineeBLL and the g-prefixed
' connection globals. Option Compare Text makes text comparisons in this file case-insensitive.
Option Compare Text

Imports TORVEDOR.CCMNomineeBLL
Imports TORVEDOR.CCMNomineeDTO
Imports CCMService.Entity
Imports CCMService.Authentication
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports CCMService.Common.Constants.Messages.Toast
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common.Constants.Rules
Imports CCMService.Common.Constants
Imports CCMService.Common.Constants.Labels
Imports CCMService.Common.Constants.Forms.CustomerOnboarding
Imports CCMService.Common.Constants.Messages

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Copies the telephone text on every edit. Types 2, 3, 6 and 7 also keep the text in the
    ''' source's AccessibleDescription. Type 5 fills only the nsdl field, and types 4 and any other
    ''' value copy nothing here.
    ''' </summary>
    Private Sub CBx3rdNomineeYes_CheckedChanged(sender As Object, e As EventArgs) Handles ctxtldthnomtel1.Validated, ctxtldthnomtel1.EditValueChanged
        Select Case DepositoryType
            Case 2, 3, 6, 7
                ctxtcdsl3rdnomPhone.Text = sender.Text
                sender.Properties.AccessibleDescription = sender.Text
                Dim hc As String = GetMaskedValue("", CStr(sender.Text))
            Case 5
                'ADDON13AUG17018-22AUG17
                ctxtnsdl3rdnomntelno.Text = sender.Text
                'ADDON13AUG17018-22AUG17
        End Select
    End Sub

    ''' <summary>
    ''' Runs only on Validated, so the split happens once the name is complete. A blank name clears
    ''' the earlier copied parts and returns early.
    ''' </summary>
    Private Sub CBx3rdGuardianNameYes_CheckedChanged(sender As Object, e As EventArgs) Handles ctxtldthguarname.Validated

        ' The check trims the text, but the 4-to-7 branch below copies the untrimmed sender text.
        ' A name of only spaces can therefore reach the nsdl field as spaces.
        If ctxtldthguarname.Text.ToString().Trim() = "" Then
            Select Case DepositoryType
                Case 2, 3, 6, 7
                    ' The first name is cleared to an empty string, while the middle and last
                    ' names are set to one space, matching the single space the split below writes
                    ' into unused parts.
                    ctxtcdsl3rdnmguarfirstname.Text = ""
                    ctxtcdsl3rdnmguarmiddlename.Text = " "
                    ctxtcdsl3rdnmguarlastname.Text = " "
            End Select
            ' This is a separate Select, not a Case of the one above, so types 6 and 7 both clear
            ' the cdsl parts and copy the name to the nsdl field.
            Select Case DepositoryType
                Case 4, 5, 6, 7
                    ctxtnsdl3rdnomguarname.Text = sender.Text
            End Select
            Exit Sub
        End If

        Dim valu As String = ctxtldthguarname.Text.Trim()
        Dim space As Integer = 0
        ' The branch below depends on what getSpace returns. values comes from splitting on single
        ' spaces, so two spaces in a row give an empty entry. For example, with "A B C D" and a
        ' result of 3, first is A, middle is "B C" and last is D. A result above 4 puts every
        ' part between the first and the last into middle.
        space = CInt(getSpace(ctxtldthguarname.Text.Trim()))

        Dim values() As String = valu.Split(" "c)
        Select Case DepositoryType

            ' Types 2 and 3 fill only the split cdsl parts. Each unused part is set to a single
            ' space rather than left empty.
            Case 2, 3
                If space = 0 Then
                    ctxtcdsl3rdnmguarfirstname.Text = values(0)
                    ctxtcdsl3rdnmguarmiddlename.Text = " "
                    ctxtcdsl3rdnmguarlastname.Text = " "
                ElseIf space = 1 Then
                    ctxtcdsl3rdnmguarfirstname.Text = values(0)
                    ctxtcdsl3rdnmguarmiddlename.Text = " "
                    ctxtcdsl3rdnmguarlastname.Text = values(1)
                ElseIf space = 2 Then
                    ctxtcdsl3rdnmguarfirstname.Text = values(0)
                    ctxtcdsl3rdnmguarmiddlename.Text = values(1)
                    ctxtcdsl3rdnmguarlastname.Text = values(2)
                ElseIf space = 3 Then
                    ctxtcdsl3rdnmguarfirstname.Text = values(0)
                    ctxtcdsl3rdnmguarmiddlename.Text = String.Join(" ", values(1), values(2))
                    ctxtcdsl3rdnmguarlastname.Text = values(3)
                ElseIf space = 4 Then
                    ctxtcdsl3rdnmguarfirstname.Text = values(0)
                    ctxtcdsl3rdnmguarmiddlename.Text = String.Join(" ", values(1), values(2), values(3))
                    ctxtcdsl3rdnmguarlastname.Text = values(4)
                ElseIf space > 4 Then
                    ctxtcdsl3rdnmguarfirstname.Text = values(0)
                    ' String.Join starts at index 1 and takes Length minus 2 entries, so it leaves
                    ' out the first and last parts. For "A B C D E F", values has 6 entries and
                    ' middle becomes "B C D E".
                    ctxtcdsl3rdnmguarmiddlename.Text = String.Join(" ", values, 1, values.Length - 2)
                    ' The last name is taken from the end of the array whatever the count, so no
                    ' part between the first and the last is lost.
                    ctxtcdsl3rdnmguarlastname.Text = values(values.Length - 1)
                End If
                'ADDON13AUG17018-22AUG17
            Case 4, 5
                ' The nsdl side keeps the whole name in one field, unsplit.
                ctxtnsdl3rdnomguarname.Text = sender.Text
                'ADDON13AUG17018-22AUG17
            Case 6, 7
                ' Types 6 and 7 repeat the cdsl split used for 2 and 3, and then also copy the
                ' whole name to the nsdl field.
                If space = 0 Then
                    ctxtcdsl3rdnmguarfirstname.Text = values(0)
                    ctxtcdsl3rdnmguarmiddlename.Text = " "
                    ctxtcdsl3rdnmguarlastname.Text = " "
                ElseIf space = 1 Then
                    ctxtcdsl3rdnmguarfirstname.Text = values(0)
                    ctxtcdsl3rdnmguarmiddlename.Text = " "
                    ctxtcdsl3rdnmguarlastname.Text = values(1)
                ElseIf space = 2 Then
                    ctxtcdsl3rdnmguarfirstname.Text = values(0)
                    ctxtcdsl3rdnmguarmiddlename.Text = values(1)
                    ctxtcdsl3rdnmguarlastname.Text = values(2)
                ElseIf space = 3 Then
                    ctxtcdsl3rdnmguarfirstname.Text = values(0)
                    ctxtcdsl3rdnmguarmiddlename.Text = String.Join(" ", values(1), values(2))
                    ctxtcdsl3rdnmguarlastname.Text = values(3)
                ElseIf space = 4 Then
                    ctxtcdsl3rdnmguarfirstname.Text = values(0)
                    ctxtcdsl3rdnmguarmiddlename.Text = String.Join(" ", values(1), values(2), values(3))
                    ctxtcdsl3rdnmguarlastname.Text = values(4)
                ElseIf space > 4 Then
                    ctxtcdsl3rdnmguarfirstname.Text = values(0)
                    ctxtcdsl3rdnmguarmiddlename.Text = String.Join(" ", values, 1, values.Length - 2)
                    ctxtcdsl3rdnmguarlastname.Text = values(values.Length - 1)
                End If
                ctxtnsdl3rdnomguarname.Text = sender.Text
        End Select

    End Sub

    ''' <summary>
    ''' Runs only on Validated. The source's AccessibleDescription is carried over along with the
    ''' text. All types other than 2, 3, 6 and 7 copy nothing.
    ''' </summary>
    Private Sub CBx3rdGuardianPanYes_CheckedChanged(sender As Object, e As EventArgs) Handles ctxtldthguarpan.Validated
        Select Case DepositoryType
            Case 2, 3, 6, 7
                ctxtcdsl3rdnmguarpan.Text = sender.Text
                ctxtcdsl3rdnmguarpan.Properties.AccessibleDescription = sender.Properties.AccessibleDescription
            Case Else
        End Select
    End Sub

    Private Sub CBx3rdGuardianAddress1Yes_CheckedChanged(sender As Object, e As EventArgs) Handles ctxtldthguaradd1.Validated, ctxtldthguaradd1.EditValueChanged
        Select Case DepositoryType
            Case 2, 3
                ctxtcdsl3rdnmguaraddress1.Text = sender.Text
            Case 4, 5
                ctxtnsdl3rdguaraddress1.Text = sender.Text
            Case 6, 7
                ctxtcdsl3rdnmguaraddress1.Text = sender.Text
                ctxtnsdl3rdguaraddress1.Text = sender.Text
        End Select
    End Sub

    Private Sub CBx3rdGuardianAddress2Yes_CheckedChanged(sender As Object, e As EventArgs) Handles ctxtldthguaradd2.Validated, ctxtldthguaradd2.EditValueChanged
        Select Case DepositoryType
            Case 2, 3
                ctxtcdsl3rdnmguaraddress2.Text = sender.Text
            Case 4, 5
                ctxtnsdl3rdguaraddress2.Text = sender.Text
            Case 6, 7
                ctxtcdsl3rdnmguaraddress2.Text = sender.Text
                ctxtnsdl3rdguaraddress2.Text = sender.Text
        End Select
    End Sub

    Private Sub CBx3rdGuardianAddress3Yes_CheckedChanged(sender As Object, e As EventArgs) Handles ctxtldthguaradd3.Validated, ctxtldthguaradd3.EditValueChanged
        Select Case DepositoryType
            Case 2, 3
                ctxtcdsl3rdnmguaraddress3.Text = sender.Text
            Case 4, 5
                ctxtnsdl3rdguaraddress3.Text = sender.Text
            Case 6, 7
                ctxtcdsl3rdnmguaraddress3.Text = sender.Text
                ctxtnsdl3rdguaraddress3.Text = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' The country is trimmed and upper-cased. Both Text and EditValue are set so the cdsl lookup's
    ''' value agrees with what it shows.
    ''' </summary>
    Private Sub CBx3rdGuardianCountryYes_CheckedChanged(sender As Object, e As EventArgs) Handles ctxtldthguarcountry.Validated, ctxtldthguarcountry.EditValueChanged
        Select Case DepositoryType
            Case 2, 3, 6, 7
                lecdsl3rdnmguarcountry.Text = sender.Text.Trim.ToUpper
                lecdsl3rdnmguarcountry.EditValue = sender.Text.Trim.ToUpper
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Builds the guardian state list once, when the control's handle is created, from whatever the
    ''' guardian country text holds at that moment.
    ''' </summary>
    Private Sub leldthguarstate_HandleCreated(sender As Object, e As EventArgs) Handles leldthguarstate.HandleCreated
        Dim Stateq As String = ""
        Dim tablename As String = ""
        Try
            With leldthguarstate
                ' DataSource is cleared first, so the If below always runs and the list is rebuilt
                ' each time the handle is recreated.
                .Properties.DataSource = Nothing
                If .Properties.DataSource Is Nothing Then
                    Const Const_POSTMASTER_REGION As Integer = 8
                    ' getStateLookup returns a query string, which GetLookupDataTable runs. The
                    ' table's DefaultView becomes the data source.
                    Stateq = objNomineeBLL.getStateLookup(gProcessType, Const_POSTMASTER_REGION, ctxtldthguarcountry.Text, gConn)
                    .Properties.DataSource = GetLookupDataTable(Stateq, gDbProvider, gDbUser, gDbNames(0), tablename, gConn).DefaultView
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    ' The "name" column is added only when no columns exist, so a recreated handle
                    ' does not add a duplicate.
                    If Not .Properties.Columns.Count > 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("name", 20, "State"))
                    End If
                    ' Display and value members are both "name", so EditValue holds the state name
                    ' itself, which the Validated handler copies on.
                    .Properties.DisplayMember = "name"
                    .Properties.ValueMember = "name"
                End If
            End With
        Catch ex As Exception
            ' Any failure in building the lookup goes to HandleError instead of escaping the
            ' event.
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Copies both Text and EditValue of the guardian state for types 2, 3, 6 and 7.
    ''' </summary>
    Private Sub leldthguarstate_Validated(sender As Object, e As EventArgs) Handles leldthguarstate.Validated, leldthguarstate.EditValueChanged
        Select Case DepositoryType
            Case 2, 3, 6, 7
                ctxtcdsl3rdnmguardianstate.Text = sender.Text
                ctxtcdsl3rdnmguardianstate.EditValue = sender.EditValue
        End Select
    End Sub

    Private Sub CBx3rdGuardianCityYes_CheckedChanged(sender As Object, e As EventArgs) Handles ctxtldthguarcity.Validated, ctxtldthguarcity.EditValueChanged
        Select Case DepositoryType
            Case 2, 3
                ctxtcdsl3rdnmguarcity.Text = sender.Text
            Case 4, 5
                ctxtnsdl3rdnomaddress4.Text = sender.Text
            Case 6, 7
                ctxtcdsl3rdnmguarcity.Text = sender.Text
                ctxtnsdl3rdnomaddress4.Text = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' Runs on leldthnomstate.HandleCreated and fills the nominee state lookup, keyed on the
    ''' nominee country text. Apart from the control and country, the steps are the same as the
    ''' guardian state setup.
    ''' </summary>
    Private Sub CBxRelationYes_CheckedChanged(sender As Object, e As EventArgs) Handles leldthnomstate.HandleCreated
        Dim Stateq As String = ""
        Dim tablename As String = ""
        Try
            With leldthnomstate
                .Properties.DataSource = Nothing
                If .Properties.DataSource Is Nothing Then
                    Const Const_POSTMASTER_REGION As Integer = 8
                    Stateq = objNomineeBLL.getStateLookup(gProcessType, Const_POSTMASTER_REGION, ctxtldthnomcountry.Text, gConn)
                    .Properties.DataSource = GetLookupDataTable(Stateq, gDbProvider, gDbUser, gDbNames(0), tablename, gConn).DefaultView
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    If Not .Properties.Columns.Count > 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("name", 20, "State"))
                    End If
                    .Properties.DisplayMember = "name"
                    .Properties.ValueMember = "name"
                End If
            End With
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the guardian state handler, only Text is copied here, not EditValue. Types outside 2,
    ''' 3, 6 and 7 copy nothing.
    ''' </summary>
    Private Sub LeldthnomState_Validated(sender As Object, e As EventArgs) Handles leldthnomstate.Validated, leldthnomstate.EditValueChanged
        Select Case DepositoryType
            Case 2, 3, 6, 7
                ctxtcdsl3rdnomstate.Text = sender.Text

        End Select
    End Sub

End Class
