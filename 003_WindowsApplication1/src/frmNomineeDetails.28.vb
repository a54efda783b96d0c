' Keeps the ldsh nominee and guardian entry controls in step with their cdsl2nd and nsdl2nd
' counterparts, and SNO decides which targets each handler updates. Most copy handlers run on both
' Validated and EditValueChanged, so targets follow every edit. The two state lookups are bound to
' a state list fetched and deserialized for the country in the matching country box. The country
' Validating handlers call those binders directly, so the list follows a newly entered country
' before focus moves on. Option Compare Text makes the string tests against "Select" and "Weblist"
' ignore case.
Option Compare Text

Imports WindowsApplication1.clsCommonUtility
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Mask
Imports System.ComponentModel
Imports Oracle.ManagedDataAccess.Client
Imports WindowsApplication1.nsdl
Imports Oracle.ManagedDataAccess.Types
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraScheduler.iCalendar.Components
Imports DevExpress.XtraEditors.Button
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.TableLayout
Imports DevExpress.Xpo.DB.Helpers

Partial Public Class frmNomineeDetails
    Inherits XtraForm

    ''' <summary>
    ''' For SNO 2, 3, 6 or 7 the PAN text and its AccessibleDescription go to the cdsl guardian PAN
    ''' box. Any other SNO leaves it untouched. This handler runs only on Validated, so the copy
    ''' happens when focus leaves.
    ''' </summary>
    Private Sub ctxtldshguarapan_Validated(sender As Object, e As EventArgs) Handles ctxtldshguarapan.Validated
        Select Case SNO
            Case 2, 3, 6, 7
                Me.ctxtcdsl2ndnmguarpan.Text = sender.Text
                Me.ctxtcdsl2ndnmguarpan.Properties.AccessibleDescription = sender.Properties.AccessibleDescription
        End Select
    End Sub
    Private Sub ctxtldshguaradd1_Validated(sender As Object, e As EventArgs) Handles ctxtldshguaradd1.Validated, ctxtldshguaradd1.EditValueChanged
        Select Case SNO
            Case 3
                Me.ctxtcdsl2ndnmguaraddress1.Text = sender.Text
            Case 5
                Me.ctxtnsdl2ndguaraddress1.Text = sender.Text
            Case 6, 7
                Me.ctxtcdsl2ndnmguaraddress1.Text = sender.Text
                Me.ctxtnsdl2ndguaraddress1.Text = sender.Text
        End Select

    End Sub
    Private Sub ctxtldshguaradd2_Validated(sender As Object, e As EventArgs) Handles ctxtldshguaradd2.Validated, ctxtldshguaradd2.EditValueChanged
        Select Case SNO
            Case 3
                Me.ctxtcdsl2ndnmguaraddress2.Text = sender.Text
            Case 5
                Me.ctxtnsdl2ndguaraddress2.Text = sender.Text
            Case 6, 7
                Me.ctxtcdsl2ndnmguaraddress2.Text = sender.Text
                Me.ctxtnsdl2ndguaraddress2.Text = sender.Text
        End Select

    End Sub
    Private Sub ctxtldshguaradd3_Validated(sender As Object, e As EventArgs) Handles ctxtldshguaradd3.Validated, ctxtldshguaradd3.EditValueChanged
        Select Case SNO
            Case 2, 3
                Me.ctxtcdsl2ndnmguaraddress3.Text = sender.Text
            Case 4, 5
                Me.ctxtnsdl2ndguaraddress3.Text = sender.Text
            Case 6, 7
                Me.ctxtcdsl2ndnmguaraddress3.Text = sender.Text
                Me.ctxtnsdl2ndguaraddress3.Text = sender.Text
        End Select

    End Sub
    ''' <summary>
    ''' Text and EditValue both receive the country text, so the target's value matches what it
    ''' shows.
    ''' </summary>
    Private Sub ctxtldshguarcountry_Validated(sender As Object, e As EventArgs) Handles ctxtldshguarcountry.Validated, ctxtldshguarcountry.EditValueChanged
        Select Case SNO
            Case 2, 3, 6, 7
                Me.lecdsl2ndnmguarcountry.Text = sender.Text
                Me.lecdsl2ndnmguarcountry.EditValue = sender.Text
        End Select

    End Sub
    ''' <summary>
    ''' Runs as the HandleCreated handler and is also called from ctxtldshguarcountry_Validating to
    ''' rebuild the state list for the current country.
    ''' </summary>
    Private Sub leldshguarstate_HandleCreated(sender As Object, e As EventArgs) Handles leldshguarstate.HandleCreated

        Dim query As String = ""
        Dim UnseriliseMsg As String = ""
        Try
            With leldshguarstate
                .Properties.DataSource = Nothing
                If .Properties.DataSource Is Nothing Then
                    ' The request is built from whatever ctxtldshguarcountry holds at this moment,
                    ' so the list is only as current as that box.
                    query = nsdlWSlookupsClass.getStateLookup(DpApiKey, 8, ctxtldshguarcountry.Text, APIAUTHCODE)
                    ' Any exception from the fetch or the binding is caught below and passed to
                    ' SendExcepToDB, so the form keeps running.
                    .Properties.DataSource = GenericMethod.DeserializeObject(query, DpServiceUrl, DpClientCode, DpRequestTypes(0), UnseriliseMsg, APIAUTHCODE).DefaultView
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    ' A column is added only when none exists, so rebinding on each country change
                    ' does not stack duplicate columns.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("Key", 20, "StateCode"))
                    End If
                    ' Display and value members are the same field, so EditValue holds the same
                    ' state text the user sees.
                    .Properties.DisplayMember = "Key"
                    .Properties.ValueMember = "Key"
                End If
            End With
        Catch ex As Exception
            Call SendExcepToDB(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' For SNO 2, 3, 6 or 7 this copies both Text and EditValue into the cdsl guardian state.
    ''' </summary>
    Private Sub leldshguarstate_Validated(sender As Object, e As EventArgs) Handles leldshguarstate.Validated, leldshguarstate.EditValueChanged
        Select Case SNO
            Case 2, 3, 6, 7
                Me.ctxtcdsl2ndnmguardianstate.Text = sender.Text
                Me.ctxtcdsl2ndnmguardianstate.EditValue = sender.EditValue
        End Select
    End Sub
    Private Sub ctxtldshguarcity_Validated(sender As Object, e As EventArgs) Handles ctxtldshguarcity.Validated, ctxtldshguarcity.EditValueChanged
        Select Case SNO
            Case 2, 3
                Me.ctxtcdsl2ndnmguarcity.Text = sender.Text
            Case 4, 5
                Me.ctxtnsdl2ndguaraddress4.Text = sender.Text
            Case 6, 7
                Me.ctxtcdsl2ndnmguarcity.Text = sender.Text
                Me.ctxtnsdl2ndguaraddress4.Text = sender.Text

        End Select

    End Sub
    ''' <summary>
    ''' Nominee counterpart of the guardian state binder, keyed on ctxtldshnomcountry instead.
    ''' </summary>
    Private Sub leldshnomstate_HandleCreated(sender As Object, e As EventArgs) Handles leldshnomstate.HandleCreated

        Dim query As String = ""
        Dim UnseriliseMsg As String = ""
        Try
            With leldshnomstate
                .Properties.DataSource = Nothing
                If .Properties.DataSource Is Nothing Then
                    query = nsdlWSlookupsClass.getStateLookup(DpApiKey, 8, ctxtldshnomcountry.Text, APIAUTHCODE)
                    .Properties.DataSource = GenericMethod.DeserializeObject(query, DpServiceUrl, DpClientCode, DpRequestTypes(0), UnseriliseMsg, APIAUTHCODE).DefaultView
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("Key", 20, "StateCode"))
                    End If
                    .Properties.DisplayMember = "Key"
                    .Properties.ValueMember = "Key"
                End If
            End With
        Catch ex As Exception
            Call SendExcepToDB(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Copies only Text, whereas the guardian state handler also copies EditValue.
    ''' </summary>
    Private Sub leldshnomstate_Validated(sender As Object, e As EventArgs) Handles leldshnomstate.Validated, leldshnomstate.EditValueChanged
        Select Case SNO
            Case 2, 3, 6, 7
                Me.ctxtcdsl2ndnomstate.Text = sender.Text
        End Select
    End Sub
    ''' <summary>
    ''' Does nothing when strSelectedText or the country text is empty. Otherwise it rebinds the
    ''' nominee states first, so the defaults and focus change below act on the refreshed list.
    ''' </summary>
    Private Sub ctxtldshnomcountry_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldshnomcountry.Validating
        If (strSelectedText = "") Then

        Else
            If (sender.Text = "") Then
            Else
                leldshnomstate_HandleCreated(leldshnomstate, e)
                ' On a "Weblist" match in any case, an empty state or city is set to "Rest of the
                ' World". Values already entered are kept.
                If (sender.Text.CriteriaName = "Weblist") Then
                    If (leldshnomstate.Text.ToString().Trim() = String.Empty) Then
                        Me.leldshnomstate.EditValue = "Rest of the World"
                        Me.leldshnomstate.Text = "Rest of the World"
                    End If
                    If (ctxtldshnomcity.Text.ToString().Trim() = String.Empty) Then
                        Me.ctxtldshnomcity.Text = "Rest of the World"
                    End If

                End If
                ' The nominee country is mirrored here, not in a Validated handler, so the copy
                ' happens only when the guards above pass.
                Select Case SNO
                    Case 2, 3, 6, 7
                        Me.lecdsl2ndnomcountry.Text = ctxtldshnomcountry.Text
                        Me.lecdsl2ndnomcountry.EditValue = ctxtldshnomcountry.Text
                End Select
                ' Sends focus to leldnomineestate; the returned Boolean is not used.
                Dim B As Boolean = Me.leldnomineestate.Focus()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Moves focus to the nominee city only when a selection text exists, the state is non-empty,
    ''' the lookup is bound and strSelectedText equals "Select" in any case.
    ''' </summary>
    Private Sub leldshnomstate_Validating(sender As Object, e As CancelEventArgs) Handles leldshnomstate.Validating
        If (strSelectedText = "") Then
        Else
            If (sender.Text = "") Then
            Else
                If (Me.leldshnomstate.Properties.DataSource Is Nothing) Then
                Else
                    If (strSelectedText = "Select") Then
                        Dim B As Boolean = Me.ctxtldshnomcity.Focus()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Matches the nominee country flow, except that ctxtldshguarcountry_Validated already handles
    ''' the cdsl copy and focus goes to leldguardianstate.
    ''' </summary>
    Private Sub ctxtldshguarcountry_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldshguarcountry.Validating
        If (strSelectedText = "") Then
        Else
            If (sender.Text = "") Then
            Else
                leldshguarstate_HandleCreated(leldshguarstate, e)
                If (sender.Text.CriteriaName = "Weblist") Then
                    If (leldshguarstate.Text.ToString().Trim() = String.Empty) Then
                        Me.leldshguarstate.EditValue = "Rest of the World"
                        Me.leldshguarstate.Text = "Rest of the World"
                    End If
                    If (ctxtldshguarcity.Text.ToString().Trim() = String.Empty) Then
                        Me.ctxtldshguarcity.Text = "Rest of the World"
                    End If


                End If

                Dim B As Boolean = Me.leldguardianstate.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Guardian counterpart of leldshnomstate_Validating, moving focus to the guardian city under
    ''' the same four conditions.
    ''' </summary>
    Private Sub leldshguarstate_Validating(sender As Object, e As CancelEventArgs) Handles leldshguarstate.Validating
        If (strSelectedText = "") Then

        Else
            If (sender.Text = "") Then
            Else
                If (Me.leldshguarstate.Properties.DataSource Is Nothing) Then

                Else
                    If (strSelectedText = "Select") Then

                        Me.ctxtldshguarcity.Focus()
                    End If
                End If
            End If
        End If
    End Sub
End Class
