' Case-insensitive comparison makes each Text check against a BRIMELIN_Constants value ignore
' letter case. The Validating handlers enable or disable a dependent editor from the value just
' chosen and move focus to the next field, so entry skips inputs that do not apply. The
' HandleCreated handlers fill lookup editors when their window handles are made. They ask
' oMasterLookup for a query string, run it through CLS.FillCombo with the connection settings in
' C_Glob, and bind the result. Errors go to C_Glob.Catchexp, except in the LeAcType handler, which
' has no Try block.
Option Compare Text

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Every HandleCreated handler below calls a member on this field, so it must reference an
    ''' object before those lookup controls get their handles.
    ''' </summary>
    Private oMasterLookup As TORVEDOR.clsMasterLookup

    Private Sub leshkraresstatus_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leshkraresstatus.Validating
        Try
            ' A status equal to SK_RS disables the proof field and jumps focus to the ISD number.
            ' Any other value re-enables proof and moves focus there.
            If leshkraresstatus.Text = BRIMELIN_Constants.SK_RS Then
                leshkraresproof.Enabled = False
                ctxtshkraisdno.Focus()
            Else
                leshkraresproof.Enabled = True
                leshkraresproof.Focus()
            End If
        Catch ex As Exception
            C_Glob.Catchexp(ex, Me)
        End Try
    End Sub

    Private Sub leshkrapanattached_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leshkrapanattached.Validating
        Try
            ' Only SK_YES enables the exemption category. Any other text, including empty, leaves
            ' it disabled.
            If leshkrapanattached.Text = BRIMELIN_Constants.SK_YES Then
                leshkrapanexmpcatg.Enabled = True

            Else
                leshkrapanexmpcatg.Enabled = False
            End If
        Catch ex As Exception
            C_Glob.Catchexp(ex, Me)
        End Try
    End Sub

    Private Sub lethkracorrstate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lethkracorrstate.Validating
        Try
            ' The free-text state box is enabled only for STATE_OTHER. Otherwise it is disabled
            ' and focus goes on to the country lookup.
            If lethkracorrstate.Text = BRIMELIN_Constants.STATE_OTHER Then
                ctxtthkracorrstateother.Enabled = True
                ctxtthkracorrstateother.Focus()
            Else
                ctxtthkracorrstateother.Enabled = False
                lethkracorrcountry.Focus()
            End If
        Catch ex As Exception
            C_Glob.Catchexp(ex, Me)
        End Try
    End Sub

    Private Sub lethkrapfrstate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lethkrapfrstate.Validating
        Try
            If lethkrapfrstate.Text = BRIMELIN_Constants.STATE_OTHER Then
                ctxtthkrapfrstateother.Enabled = True
                ctxtthkrapfrstateother.Focus()
            Else
                ctxtthkrapfrstateother.Enabled = False
                lethkrapfrcountry.Focus()
            End If
        Catch ex As Exception
            C_Glob.Catchexp(ex, Me)
        End Try
    End Sub

    Private Sub lethkranationality_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lethkranationality.Validating
        Try
            ' Choosing KRA_OTHERS opens the other-nationality lookup. Any other choice disables it
            ' and moves focus to the Aadhaar number field.
            If lethkranationality.Text = BRIMELIN_Constants.KRA_OTHERS Then
                lethkraothernationality.Enabled = True
                lethkraothernationality.Focus()
            Else
                lethkraothernationality.Enabled = False
                ctxtthkraadharno.Focus()
            End If
        Catch ex As Exception
            C_Glob.Catchexp(ex, Me)
        End Try
    End Sub

    Private Sub lethkraresstatus_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lethkraresstatus.Validating
        Try
            If lethkraresstatus.Text = BRIMELIN_Constants.SK_RS Then
                lethkraresproof.Enabled = False
                ctxtthkraisdno.Focus()
            Else
                lethkraresproof.Enabled = True
                lethkraresproof.Focus()
            End If
        Catch ex As Exception
            C_Glob.Catchexp(ex, Me)
        End Try
    End Sub

    Private Sub lethkrapancopyattached_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lethkrapancopyattached.Validating
        Try
            ' This handler is the reverse of the leshkrapanattached one: SK_YES here disables the
            ' exemption category, and any other value enables it.
            If lethkrapancopyattached.Text = BRIMELIN_Constants.SK_YES Then
                lethkrapanexmpcateg.Enabled = False
            Else
                lethkrapanexmpcateg.Enabled = True
            End If
        Catch ex As Exception
            C_Glob.Catchexp(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves three IPV flag lookups, so it works only through the late-bound sender
    ''' and never names a control.
    ''' </summary>
    Private Sub leipvflag_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leshkraipvflag.HandleCreated, lethkraipvflag.HandleCreated, lefhkraipvflag.HandleCreated
        Dim strfilter As String = ""
        Dim strstring As String = ""
        Try
            ' A handle can be created again for the same control. The Nothing check stops a second
            ' load, which would also add the column a second time.
            If sender.properties.datasource Is Nothing Then
                strfilter = oMasterLookup.getipvflag(C_Glob.LocalMembshipNo, 1, C_Glob.UserId)
                sender.properties.datasource = CLS.FillCombo(strfilter, C_Glob.ConnectionString, C_Glob.ProviderName, C_Glob.DataSources(0), strstring, C_Glob.UserId).DefaultView
                sender.properties.ShowHeader = False
                sender.properties.searchmode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                sender.properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                sender.properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' The single visible column reads the "Present Address" field under the caption
                ' "Account Type". It is both display and value member, so the stored value equals
                ' the shown text.
                sender.properties.columns.add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Present Address", 20, "Account Type"))
                sender.properties.displaymember = "Present Address"
                sender.properties.valuemember = "Present Address"
                ' With typing disabled and the drop-down never opening by itself, the user picks
                ' by autocomplete keys or opens the list, and Space closes it.
                sender.properties.textEditstyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            End If
        Catch ex As Exception
            C_Glob.Catchexp(ex, Nothing)
        End Try
    End Sub

    Private Sub LeAcType_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles LeAcType.HandleCreated
        Dim strstring As String = ""
        Dim strfilter As String = ""

        ' Here strstring carries the query and strfilter stays empty, the reverse of the other
        ' handlers. The numeric argument (1, 2, 3) is all that differs between the lookups.
        strstring = oMasterLookup.getAccounttype(C_Glob.LocalMembshipNo, 2, C_Glob.UserId)
        LeAcType.Properties.DataSource = CLS.FillCombo(strstring, C_Glob.ConnectionString, C_Glob.ProviderName, C_Glob.DataSources(0), strfilter, C_Glob.UserId)
        ' The integers 1 and 2 are converted to the strings "1" and "2", so the bound data must
        ' have fields with those names. Nothing guards against a reload here, so each new handle
        ' refills the source.
        LeAcType.Properties.DisplayMember = 1
        LeAcType.Properties.ValueMember = 2
    End Sub

    Private Sub lekraAcHolderTypeFlag_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lekraAcHolderTypeFlag.HandleCreated, leshkraAcHolderTypeFlag.HandleCreated, lethkraAcHolderTypeFlag.HandleCreated, leckgurkraAcHolderTypeFlag.HandleCreated
        Dim strfilter As String = ""
        Dim strstring As String = ""
        Try
            If sender.properties.datasource Is Nothing Then
                strfilter = oMasterLookup.getAccounttype(C_Glob.LocalMembshipNo, 3, C_Glob.UserId)
                sender.properties.datasource = CLS.FillCombo(strfilter, C_Glob.ConnectionString, C_Glob.ProviderName, C_Glob.DataSources(0), strstring, C_Glob.UserId).DefaultView
                sender.properties.columns.add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ValueField", 10, "Caption"))
                sender.properties.columns.add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DisplayField", 10, "Caption"))
                sender.properties.valuemember = "ValueField"
                sender.properties.displaymember = "DisplayField"
                sender.properties.ShowHeader = False
                sender.properties.searchmode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' Column 0 is ValueField. Hiding it leaves only DisplayField visible, while the
                ' selected value still comes from ValueField.
                sender.properties.columns(0).Visible = False
            End If
        Catch ex As Exception
            C_Glob.Catchexp(ex, Nothing)
        End Try
    End Sub
End Class
