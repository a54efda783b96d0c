' Backs a user control for entering a proxy's details: it fills three lookup boxes, offers F2
' search help for city, country and PIN, and filters and checks the entered values. The lookups
' take their rows from tables in the DataSet frmClmastModification.dst. Most handlers exit at once
' while frmClmastModification.mCucat is empty. Search help passes its context to frmCommonSearch
' through the globals pHelpon, pSqlQuery and pSqlQuery1, and reads back a "¥"-separated result.
' Option Compare Text makes every =, <> and string comparison in this file case-insensitive.
Option Compare Text
Imports LdSchil
Imports DevExpress.XtraEditors
Public Class usrProxyDetails
    ''' <summary>
    ''' One clsValidate instance kept for the control's lifetime; the three Validating lookups use
    ''' its GetRecord, and an empty result is taken as "not found".
    ''' </summary>
    Dim movalidate As New clsValidate

    Private Sub leproxygender_HandleCreated(sender As Object, e As EventArgs) Handles leproxygender.HandleCreated
        Dim vsql As String = "" : Dim vmaxdate As String = ""
        Try


            With leproxygender
                ' HandleCreated can fire again if the handle is recreated, so binding happens only
                ' while DataSource is still unset; otherwise Columns.Add would add a duplicate
                ' GENDER column.
                If .Properties.DataSource Is Nothing Then
                    .Properties.DataSource = frmClmastModification.dst.Tables("TBLGENDER")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FHGENDER", 20, "GENDER"))
                    ' Display and value use the same column, so EditValue holds the shown gender
                    ' text itself.
                    .Properties.DisplayMember = "FHGENDER"
                    .Properties.ValueMember = "FHGENDER"
                End If

            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub leProxyRelation_HandleCreated(sender As Object, e As EventArgs) Handles leProxyRelation.HandleCreated
        Dim vsql As String = "" : Dim vmaxdate As String = ""
        Try


            With leProxyRelation
                If .Properties.DataSource Is Nothing Then
                    ' Same bind-once rule as the gender lookup, here over the TBLPROXYRELATION
                    ' table.
                    .Properties.DataSource = frmClmastModification.dst.Tables("TBLPROXYRELATION")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CRELATION", 20, "RELATION"))
                    .Properties.DisplayMember = "CRELATION"
                    .Properties.ValueMember = "CRELATION"
                End If

            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub leproxystate_HandleCreated(sender As Object, e As EventArgs) Handles leproxystate.HandleCreated
        Dim vsql As String = "" : Dim vmaxdate As String = ""
        Try


            With leproxystate
                If .Properties.DataSource Is Nothing Then
                    ' The state text chosen here is later used by the city and PIN search help and
                    ' by the PIN check.
                    .Properties.DataSource = frmClmastModification.dst.Tables("TBLSTATE")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCORROSSTATE", 20, "STATE"))
                    .Properties.DisplayMember = "CCORROSSTATE"
                    .Properties.ValueMember = "CCORROSSTATE"
                End If

            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtproxycity_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtproxycity.KeyDown
        Dim cShowSearch As frmCommonSearch
        Try
            Dim dr() As String
            If frmClmastModification.mCucat = "" Then Exit Sub
            ' Convert.ToString turns an empty state into "", so no exception is raised here. A
            ' state of "OTHERS" turns off F2 help for the city.
            If UCase(Trim(Convert.ToString(leproxystate.EditValue))) <> "OTHERS" Then
                If e.KeyCode = Keys.F2 Then
                    ' The globals are set before the modal dialog opens so they are in place while
                    ' it runs; pHelpon is cleared again afterwards.
                    pHelpon = "CITY"
                    pSqlQuery = UCase(leproxystate.Text)
                    cShowSearch = New frmCommonSearch
                    cShowSearch.ShowDialog(Me)
                    pHelpon = ""
                    If cShowSearch.pcSearchRetString <> "" Then
                        ' Only the first "¥"-separated field is used; for example a result of
                        ' "PUNE¥MH" puts "PUNE" in the box.
                        dr = Split(cShowSearch.pcSearchRetString, "¥")
                        ctxtproxycity.Text = dr(0).ToString()
                    End If
                    cShowSearch.Dispose()
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtproxycountry_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtproxycountry.KeyDown
        Try
            Dim cShowSearch As frmCommonSearch
            Dim dr() As String
            If frmClmastModification.mCucat = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                pHelpon = "COUNTRY"
                ' sender is late-bound, so this handler works on whichever control raised the
                ' event, here ctxtproxycountry.
                pSqlQuery = UCase(sender.Text)
                cShowSearch = New frmCommonSearch
                cShowSearch.ShowDialog(Me)
                pHelpon = ""
                If cShowSearch.pcSearchRetString <> "" Then
                    dr = Split(cShowSearch.pcSearchRetString, "¥")
                    ' Unlike the city help, the chosen country value is trimmed before it is
                    ' written back.
                    sender.Text = dr(0).ToString().Trim()
                End If
                cShowSearch.Dispose()
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtproxypan_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtproxypan.Validating
        Dim oValidate As New clsValidate.CustomValidationRule
        Dim vflag As Boolean = False
        Dim valphastring As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ "
        Dim valphastring1 As String = "1234567890"
        Try
            If frmClmastModification.mCucat = "" Then Exit Sub
            ' The PAN must be exactly 10 characters after trimming, as in "ABCDE1234F".
            If sender.text.trim.ToString().Length <> 10 Then
                XtraMessageBox.Show("Please Enter Correct PAN", Me.Text)
                ' An empty PAN may still be left.
                If sender.Text.Trim() <> "" Then e.Cancel = True
                ' Focus is requested even when the box is empty and the move is not cancelled.
                sender.Focus()
                Exit Sub
            End If
            If sender.Text.ToString() <> "" Then
                ' The three calls check fixed slices: for "ABCDE1234F", Substring(0,5) is "ABCDE",
                ' Substring(5,4) is "1234" and Substring(9,1) is "F".
                vflag = oValidate.Validate(sender, sender.Text.ToString().Substring(0, 5), valphastring1, "PAN Validation", False)
                If vflag = False Then
                    XtraMessageBox.Show("First 5 digits should be Characters", "ZENSATRO -  PAN Validation")
                    e.Cancel = True
                    sender.focus()
                    Exit Sub
                End If

                vflag = oValidate.Validate(sender, sender.Text.ToString().Substring(5, 4), valphastring, "PAN Validation", False)
                If vflag = False Then
                    XtraMessageBox.Show("Next 4 Characters from Sixth Character should be Numeric", "ZENSATRO -  PAN Validation")
                    e.Cancel = True
                    sender.focus()
                    Exit Sub
                End If

                vflag = oValidate.Validate(sender, sender.Text.ToString().Substring(9, 1), valphastring1, "PAN Validation", False)
                If vflag = False Then
                    XtraMessageBox.Show("Last digit should be Characters", "ZENSATRO -  PAN Validation")
                    e.Cancel = True
                    sender.focus()
                    Exit Sub
                End If

                ' 4TH CHARACTER
                Dim mPan As String
                ' For "ABCDE1234F" the 4th character is "D", which is not in the allowed set, so
                ' the move is cancelled; under Option Compare Text a lowercase letter is accepted
                ' like its capital.
                mPan = sender.Text.Substring(3, 1)
                If mPan <> "C" And mPan <> "P" And mPan <> "H" And mPan <> "F" And mPan <> "A" And mPan <> "T" And mPan <> "B" And mPan <> "L" And mPan <> "J" And mPan <> "G" Then
                    XtraMessageBox.Show("Wrong 4th character enter", "ZENSATRO -  PAN Validation")
                    e.Cancel = True
                    sender.focus()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtproxypin_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtproxypin.KeyDown
        Dim cShowSearch As frmCommonSearch
        Dim dr() As String
        ' This handler has no Try block, so an error raised here is not passed to CatchOperations.
        If frmClmastModification.mCucat = "" Then Exit Sub
        If UCase(Trim(Convert.ToString(leproxystate.EditValue))) <> "OTHERS" Then
            If e.KeyCode = Keys.F2 Then
                pHelpon = "PIN"
                pSqlQuery = UCase(leproxystate.Text)
                ' PIN help passes both the state and the city, so pSqlQuery1 is set along with
                ' pSqlQuery.
                pSqlQuery1 = UCase(ctxtproxycity.Text)
                cShowSearch = New frmCommonSearch
                cShowSearch.ShowDialog(Me)
                pHelpon = ""
                If cShowSearch.pcSearchRetString <> "" Then
                    dr = Split(cShowSearch.pcSearchRetString, "¥")
                    ctxtproxypin.Text = dr(0).ToString()
                End If
                cShowSearch.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' One KeyPress handler for nine text boxes. Each box's allowed characters come from its own
    ''' Properties.Tag, with "|" appended.
    ''' </summary>
    Private Sub ctxtproxycontact_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtproxycountry.KeyPress, ctxtproxypin.KeyPress, ctxtproxycontact.KeyPress, ctxtproxycity.KeyPress, ctxtproxyname.KeyPress, ctxtproxypan.KeyPress, ctxtproxyaddress3.KeyPress, ctxtproxyaddress1.KeyPress, ctxtproxyaddress2.KeyPress
        Try
            Dim oValidate As New clsValidate.CustomValidationRule
            Dim vCheck As Boolean = oValidate.Validate(sender, e.KeyChar, sender.Properties.Tag & "|", " Validation", False)
            ' Setting KeyChar to ChrW(0) drops the keystroke, so a rejected character never
            ' reaches the box.
            If vCheck = False Then e.KeyChar = ChrW(0)
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub ddpproxydob_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpproxydob.Validating
        Dim vnewdate As String
        Dim i As Long = 0
        Dim dayspassed As Integer = 0 : Dim vmsg As String = ""
        ' The guard sits before the Try, so in this mode the handler returns without touching the
        ' database.
        If frmClmastModification.mCucat = "" Then Exit Sub
        Try


            If ddpproxydob.Text <> "" Then
                vnewdate = ""
                ' The server's date is used, not the local clock. Add_months(...,216) adds 18
                ' years: a DOB of 15/06/2010 gives 15/06/2028. Quotes in the entered text are
                ' doubled so they stay inside the SQL literal.
                vnewdate = vnewdate + "Select to_char(sysdate,'dd/mm/yyyy') as ""SYSDATE"", Add_months((to_date('" & ddpproxydob.Text.Replace("'", "''") & "' , 'dd/mm/yyyy')),216) as ""DOB"" from dual "
                Dim dt As DataTable = LD_DataTable(vnewdate, gcUserId, gcUserPass, gcDataString(0), vmsg)
                ' A Nothing table from LD_DataTable ends the check with no message and no cancel.
                If dt Is Nothing Then Exit Sub
                If dt.Rows.Count > 0 Then

                    ' A birth date after the server's current date blocks leaving the field.
                    If CDate(ddpproxydob.Text) > CDate(dt.Rows(0).Item("SYSDATE")) Then
                        XtraMessageBox.Show("Date of Birth can not greater than today's date", "ZENSATRO -   Error")
                        e.Cancel = True
                        ddpproxydob.Focus()
                        Exit Sub
                    End If

                    If 0 < Month(CDate(ddpproxydob.Text)) > 12 Then XtraMessageBox.Show("Enter Valid DOB", "ZENSATRO -  Invalid DOB ")

                    ' A DOB plus 18 years that is still after today marks a person under 18. That
                    ' blocks the field only when gCompanyinfo(16) is "0035"; for other values it
                    ' is allowed.
                    If CDate(dt.Rows(0).Item("DOB")) > CDate(dt.Rows(0).Item("SYSDATE")) Then
                        If gCompanyinfo(16) = "0035" Then
                            XtraMessageBox.Show("Client can not be minor", "ZENSATRO - DOB validation")
                            e.Cancel = True
                            ddpproxydob.Focus()
                            Exit Sub
                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub usrProxyDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The enabled state is changed only for head-office logins; under other login types the
        ' layout group keeps its designed state.
        If gLoginType = LoginType.HO Then
            ' Editing is allowed only when mCucat is "U" and oneditclick is True; any other
            ' combination disables the whole group.
            If frmClmastModification.mCucat = "U" And frmClmastModification.oneditclick = True Then
                LayoutControlGroup1.Enabled = True
            Else
                LayoutControlGroup1.Enabled = False
            End If
        End If
    End Sub

    Private Sub ctxtproxycountry_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtproxycountry.Validating
        Try
            If frmClmastModification.mCucat = "" Then Exit Sub
            Dim vsql As String = "", vresult As String = ""
            ' The country check runs only when gCompanyinfo(16) is "0035"; otherwise any text is
            ' accepted.
            If gCompanyinfo(16) = "0035" Then
                vsql = vsql & "SELECT TBLCCMKRACOUNTRY.CCOUNTRYDESC  AS ""Country name""  "
                vsql = vsql & "FROM TBLCCMKRACOUNTRY "
                ' The stray space before the closing quote is removed by the SQL trim, and UPPER
                ' on both sides makes the match case-insensitive.
                vsql = vsql & "Where UPPER(trim(CCOUNTRYDESC)) = UPPER(trim('" & sender.Text.Trim().Replace("'", "''") & " ')) "
                vresult = movalidate.GetRecord(vsql)
                If vresult = "" Then
                    XtraMessageBox.Show("Enter Correct Country, Press F2 for help", "ZENSATRO -  Error")
                    ' On failure the box is cleared and focus requested, but e.Cancel is left
                    ' unset.
                    ctxtproxycountry.Text = ""
                    ctxtproxycountry.Focus()

                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtproxypin_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtproxypin.Validating
        Try
            If frmClmastModification.mCucat = "" Then Exit Sub
            Dim vsql As String = "", vresult As String = ""
            If gCompanyinfo(16) = "0035" Then
                ' The PIN must exist for the selected state in the remote table reached through
                ' the cmldlink database link.
                vsql = " select CPINCODE from tblldbsestatecitypin@cmldlink "
                ' The state comes from leproxystate.Text, so a PIN is rejected if it is checked
                ' before a matching state is chosen.
                vsql = vsql & " where CSTATEDESC= trim('" & leproxystate.Text.Trim.Replace("'", "''") & " ')  and CPINCODE = '" & ctxtproxypin.Text.Trim().Replace("'", "''") & "'"
                vresult = movalidate.GetRecord(vsql)
                If vresult = "" Then
                    XtraMessageBox.Show("Enter Correct PIN, Press F2 for help", "ZENSATRO -  Error")
                    ctxtproxypin.Text = ""
                    ctxtproxypin.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtproxycity_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtproxycity.Validating
        Try
            If frmClmastModification.mCucat = "" Then Exit Sub
            Dim vsql As String = "", vresult As String = ""
            ' Unlike the country and PIN checks, this one runs whatever the value of
            ' gCompanyinfo(16).
            vsql = vsql & "select  tblldbsestatecity.ccitydesc ""City"" from tblldbsestatecity@cmldlink"
            ' Only the stored description is trimmed in SQL, and the comparison is done by the
            ' database, so Option Compare Text does not make it case-insensitive.
            vsql = vsql & " where trim(tblldbsestatecity.ccitydesc)='" & ctxtproxycity.Text.Trim.Replace("'", "''") & "'"
            vresult = movalidate.GetRecord(vsql)
            If vresult = "" Then
                XtraMessageBox.Show("Enter Correct City, Press F2 for help", "ZENSATRO -  Error")
                ' An empty city also fails the lookup unless a blank description exists, so the
                ' box is cleared and the message shown.
                ctxtproxycity.Text = ""
                ctxtproxycity.Focus()
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtproxycontact_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtproxycontact.Validating
        Try
            If frmClmastModification.mCucat = "" Then Exit Sub
            Dim objcommonFunctions As New LDcommonFunctions
            ' An empty contact number skips the check; a non-empty one must pass LD_MobileCheck.
            If sender.text <> "" Then
                If objcommonFunctions.LD_MobileCheck(sender.Text) = False Then
                    ' A failed check only requests focus; e.Cancel stays unset, so the check
                    ' itself does not block leaving the field.
                    sender.Focus()
                    objcommonFunctions = Nothing
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
End Class
