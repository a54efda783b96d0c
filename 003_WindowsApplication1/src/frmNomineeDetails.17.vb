' Option Compare Text makes every string comparison here case-insensitive, so "india" matches
' "India" and a control name matches its Case label in any casing. The code checks the country,
' state and PIN codes typed into the nominee and guardian "ld" fields and copies them into the
' matching cdsl and/or nsdl fields. Which fields receive the copy depends on countrycode: 3 fills
' the cdsl fields, 5 the nsdl fields, and 6 or 7 fills both. Validating the country rebuilds the
' state lookup from the database before anything is copied. The fields countrycode, selectcountry
' and mstlookup are shared by the handlers and set outside them; while selectcountry is empty, the
' country, state and Validated PIN handlers return at once.
Option Compare Text

Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports TORVEDOR.clsMasterLookup
Imports TORVEDOR.Commonfunction

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Routes each copy: 3 goes to the cdsl fields, 5 to the nsdl fields, and 6 or 7 to both; any
    ''' other value copies nothing.
    ''' </summary>
    Private countrycode As Integer
    ''' <summary>
    ''' An empty value disables the country, state and Validated PIN handlers; the state handler
    ''' also compares it with "India".
    ''' </summary>
    Private selectcountry As String
    ''' <summary>
    ''' Builds the SQL text that loads the state list for the country that was typed.
    ''' </summary>
    Private mstlookup As TORVEDOR.clsMasterLookup

    ''' <summary>
    ''' A further nominee PIN box, handled together with the first nominee PIN in
    ''' ctxtldnomineepin_Validated.
    ''' </summary>
    Friend WithEvents ctxtldshnompin As DevExpress.XtraEditors.TextEdit

#Region "Ekyc Nominee"




#Region "Form Validation"
    Private Sub ctxtldnomineecountry_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldnomineecountry.Validating
        If selectcountry = "" Then Exit Sub
        If sender.Text = "" Then Exit Sub
        ' Calls the HandleCreated handler directly so the state list is reloaded for the country
        ' just entered before any default state is applied; the CancelEventArgs is passed on as a
        ' plain EventArgs.
        Call leldnomineestate_HandleCreated(sender, e)
        If sender.Text.Trim = "India" Then

            ' Sets both EditValue and Text because the lookup uses "description" for both its
            ' display and value members.
            If leldnomineestate.Text.ToString.Trim = "" Then
                leldnomineestate.EditValue = "West Bengal"
                leldnomineestate.Text = "West Bengal"
            End If

            If ctxtldnomineecity.Text.ToString.Trim = "" Then
                ctxtldnomineecity.Text = "Kolkata"
            End If
        End If


        ' No country is copied for code 5; only the cdsl country field has a counterpart.
        Select Case countrycode
            Case 3, 6, 7
                lecdslnomineecountry.Text = ctxtldnomineecountry.Text
                lecdslnomineecountry.EditValue = ctxtldnomineecountry.EditValue
        End Select
        Me.leldnomineestate.Focus()
    End Sub


    ''' <summary>
    ''' Clearing DataSource first means the If below always runs, so every call queries the database
    ''' again rather than keeping the previous list.
    ''' </summary>
    Private Sub leldnomineestate_HandleCreated(sender As Object, e As System.EventArgs) Handles leldnomineestate.HandleCreated
        Dim Sqlselect As String = ""
        Dim statecode As String = ""
        Try
            leldnomineestate.Properties.DataSource = Nothing
            If leldnomineestate.Properties.DataSource Is Nothing Then

                Sqlselect = mstlookup.getStateLookup(modMain.dbtype, 3, ctxtldnomineecountry.Text, modMain.conntype)
                Dim dtstate As DataTable = modMain.GetSeriesData(Sqlselect, modMain.conntype)
                leldnomineestate.Properties.DataSource = dtstate.DefaultView
                leldnomineestate.Properties.SearchMode = SearchMode.AutoComplete
                ' With AutoComplete and no popup, typed text is completed from the loaded list
                ' without a dropdown opening.
                leldnomineestate.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                leldnomineestate.Properties.ShowPopupShadow = False
                ' The column is added only on the first load, so repeated reloads do not stack
                ' duplicate "State" columns.
                If leldnomineestate.Properties.Columns.Count = 0 Then
                    leldnomineestate.Properties.Columns.Add(New LookUpColumnInfo("description", 20, "State"))
                End If
                leldnomineestate.Properties.DisplayMember = "description"
                leldnomineestate.Properties.ValueMember = "description"
            End If
        Catch ex As Exception
            ' A failed query is reported through SetError1 and leaves DataSource as Nothing, which
            ' makes leldnomineestate_Validating exit early.
            SetError1(ex, Nothing)
        End Try
    End Sub

    Private Sub leldnomineestate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leldnomineestate.Validating
        If selectcountry = "" Then Exit Sub
        If sender.Text = "" Then Exit Sub
        If leldnomineestate.Properties.DataSource Is Nothing Then Exit Sub

        ' For India, focus moves on to the city box, which the country handler may already have
        ' set to "Kolkata".
        If selectcountry = "India" Then
            ctxtldnomineecity.Focus()
        End If
        Select Case countrycode

            Case 3, 6, 7
                ctxtcdslnomineestate.Text = leldnomineestate.Text
                ctxtcdslnomineestate.EditValue = leldnomineestate.EditValue
        End Select
    End Sub


    ''' <summary>
    ''' One handler serves three nominee PIN boxes. The length check applies only to the box that
    ''' raised the event, but the copy steps below read all three boxes each time. Validated cannot
    ''' cancel, so a short value such as "70001" (5 characters) only shows a message and moves focus
    ''' back.
    ''' </summary>
    Private Sub ctxtldnomineepin_Validated(sender As Object, e As System.EventArgs) Handles ctxtldnomineepin.Validated, ctxtldshnompin.Validated, ctxtldthnompin.Validated

        If selectcountry = "" Then Exit Sub
        If sender.Text = "" Then Exit Sub
        If sender.text.trim.length < 6 Then
            XtraMessageBox.Show("Invalid Length Of  Value", "Incorrect Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
            sender.Focus()
            Exit Sub
        End If
        ' The first nominee PIN is not checked for being empty, so a blank value is copied as
        ' blank whenever another box triggers this handler.
        If ctxtldnomineepin.Text <> "ACHD123" Then
            Select Case countrycode
                Case 3
                    ctxtcdslnomineepin.Text = ctxtldnomineepin.Text
                Case 5
                    ctxtnsdlnomineepin.Text = ctxtldnomineepin.Text
                Case 6, 7
                    ctxtcdslnomineepin.Text = ctxtldnomineepin.Text
                    ctxtnsdlnomineepin.Text = ctxtldnomineepin.Text
            End Select
        End If

        ' The second and third boxes are copied only when filled, so an empty box leaves its
        ' mirror field unchanged.
        If ctxtldshnompin.Text <> "" Then
            Select Case countrycode
                Case 3
                    ctxtcdsl2ndnompin.Text = ctxtldshnompin.Text
                Case 5
                    ctxtnsdl2ndnompincode.Text = ctxtldshnompin.Text
                Case 6, 7
                    ctxtcdsl2ndnompin.Text = ctxtldshnompin.Text
                    ctxtnsdl2ndnompincode.Text = ctxtldshnompin.Text
            End Select
        End If

        If ctxtldthnompin.Text <> "" Then
            Select Case countrycode
                Case 3
                    ctxtcdsl3rdnompin.Text = ctxtldthnompin.Text
                Case 5
                    ctxtnsdl3rdnompincode.Text = ctxtldthnompin.Text
                Case 6, 7
                    ctxtcdsl3rdnompin.Text = ctxtldthnompin.Text
                    ctxtnsdl3rdnompincode.Text = ctxtldthnompin.Text
            End Select
        End If


    End Sub


    ''' <summary>
    ''' Guardian version of the nominee PIN handler: it checks the sender's length the same way,
    ''' then copies all three guardian boxes, each only when it is non-empty.
    ''' </summary>
    Private Sub ctxtldguardianpin_Validated(sender As Object, e As System.EventArgs) Handles ctxtldguardianpin.Validated, ctxtldshguarpin.Validated, ctxtldthguarpin.Validated
        If selectcountry = "" Then Exit Sub
        If sender.Text = "" Then Exit Sub
        If sender.text.trim.length < 6 Then
            Dim exitresult As DialogResult = XtraMessageBox.Show("Invalid Length Of  Value", "Incorrect Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
            sender.Focus()

            Exit Sub
        End If
        If ctxtldguardianpin.Text <> "" Then
            Select Case countrycode
                Case 3
                    ctxtcdslnmguardianpin.Text = ctxtldguardianpin.Text
                Case 5
                    ctxtnsdlnmguardianpin.Text = ctxtldguardianpin.Text
                Case 6, 7
                    ctxtcdslnmguardianpin.Text = ctxtldguardianpin.Text
                    ctxtnsdlnmguardianpin.Text = ctxtldguardianpin.Text
            End Select
        End If

        If ctxtldshguarpin.Text <> "" Then
            Select Case countrycode
                Case 3
                    ctxtcdsl2ndnmguarpin.Text = ctxtldshguarpin.Text
                Case 5
                    ctxtnsdl2ndguarpincode.Text = ctxtldshguarpin.Text
                Case 6, 7
                    ctxtcdsl2ndnmguarpin.Text = ctxtldshguarpin.Text
                    ctxtnsdl2ndguarpincode.Text = ctxtldshguarpin.Text
            End Select
        End If

        If ctxtldthguarpin.Text <> "" Then
            Select Case countrycode
                Case 3
                    ctxtcdsl3rdnmguarpin.Text = ctxtldthguarpin.Text
                Case 5
                    ctxtnsdl3rdguarpincode.Text = ctxtldthguarpin.Text
                Case 6, 7
                    ctxtcdsl3rdnmguarpin.Text = ctxtldthguarpin.Text
                    ctxtnsdl3rdguarpincode.Text = ctxtldthguarpin.Text
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Validating runs before Validated, so it applies the stricter exact-length rule, but only in
    ''' "Nomineeupdation" mode. Setting e.Cancel keeps focus in the box, and the Validated copy
    ''' handlers do not run until the value passes.
    ''' </summary>
    Private Sub ctxtldpin_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldshpin.Validating, ctxtldthpin.Validating, ctxtldnomineepin.Validating, ctxtldguardianpin.Validating
        Try
            If modMain.applicationtype(16) = "Nomineeupdation" Then
                If sender.Text.Trim = "" Then
                    Exit Sub
                End If

                Dim pinfield As String = ""
                ' Chooses the label for the message from the control's Name; a name that matches
                ' no case leaves pinfield empty, and the message then ends with "For ".
                Select Case sender.Name
                    Case "pinfield01"
                        pinfield = "Pin Field 01"
                    Case "pinfield02"
                        pinfield = "Pin Field 02"
                    Case "pinfield03"
                        pinfield = "Pin Field 03"
                    Case "pinfield04"
                        pinfield = "Pin Field 04"
                    Case "pinfield05"
                        pinfield = "Pin Field 05"
                    Case "pinfield06"
                        pinfield = "Pin Field 06"
                    Case "pinfield07"
                        pinfield = "Pin Field 07"
                    Case "pinfield08"
                        pinfield = "Pin Field 08"
                    Case "pinfield09"
                        pinfield = "Pin Field 09"
                    Case "pinfield10"
                        pinfield = "Pin Field 10"
                    Case "pinfield11"
                        pinfield = "Pin Field 11"
                    Case "pinfield12"
                        pinfield = "Pin Field 12"
                End Select

                ' Requires exactly 6 characters after trimming, so "7000011" (7 characters) fails
                ' here even though the Validated handlers accept it.
                If Not sender.Text.Trim.ToString.Length = 6 Then
                    XtraMessageBox.Show("Pin Code Must Be Of 6 Digits For " & pinfield, "Invalid Pin Code")
                    e.Cancel = True
                    sender.focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' Errors are reported rather than rethrown, so an exception here does not set e.Cancel
            ' and focus can leave the box.
            SetError1(ex, Nothing)
        End Try

    End Sub

#End Region


#End Region


End Class
