' Fills the address-proof and update-type lookup editors from master lookup data when their window
' handles are created, and checks required fields before focus can leave them. Each lookup fetch
' calls objMasterLookup, then passes the returned string and the session globals to DecryptData,
' and the DefaultView of the result becomes the editor's data source. Each Validating handler
' shows an exclamation tooltip through objToolTip and cancels the event, which keeps focus on the
' empty control. Option Compare Text makes every string comparison here case-insensitive,
' including the "ADHAAR CARD" and "Pan Not Available" tests.
Option Compare Text

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Shared by every Validating handler below to show the warning balloon beside the offending
    ''' control.
    ''' </summary>
    Dim objToolTip As CCMToolTipCtrl
    ''' <summary>
    ''' Source of lookup rows for all HandleCreated handlers here; it must be assigned before any of
    ''' those editors creates its handle.
    ''' </summary>
    Dim objMasterLookup As TORVEDOR.clsMasterLookup

    ''' <summary>
    ''' One handler serves six address-proof editors, so sender is typed Object and .Properties is
    ''' resolved by late binding at run time.
    ''' </summary>
    Private Sub lefhkracorraddressproof_HandleCreated(sender As Object, e As EventArgs) Handles lefhkracorraddressproof.HandleCreated, leshkracorraddproof.HandleCreated, lethkracorraddproof.HandleCreated, lefhkraPFRAddproof.HandleCreated, leshkrapfraddproof.HandleCreated, lethkrapfraddproof.HandleCreated
        Dim ObjResult As String = ""
        Dim Message As String = ""

        Try

            ' Loads only while no data source is set, so a recreated handle neither refetches nor
            ' adds the two columns a second time.
            If sender.Properties.DataSource Is Nothing Then

                ObjResult = objMasterLookup.getAddressproof(gEnterpriseId, 1, "", gSessionID)

                With sender
                    .Properties.DataSource = DecryptData(ObjResult, gSessionToken, gServerSessionKey, gClientSessionKey(0), Message, gSessionID).DefaultView
                    .Properties.ShowFooter = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' With the drop-down never opening on its own and Space as the close-up key,
                    ' the user opens and closes the list with Space or the button.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("addressproofID", 20, "Proof ID"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("addressproofValue", 20, "Address Proof"))
                    ' The editor shows addressproofValue as its text while its edit value holds
                    ' addressproofID, so the Validating checks on Text see the displayed name.
                    .Properties.DisplayMember = "addressproofValue" : .Properties.ValueMember = "addressproofID"
                    ' The ID column stays in the column list so it can serve as the value, but is
                    ' hidden from the popup.
                    .Properties.Columns("addressproofID").Visible = False
                End With
            End If
        Catch ex As Exception
            ' The error is shown rather than rethrown; if it came before the data source was set,
            ' the guard above still sees Nothing and the next handle creation retries.
            PopException(ex, Me)
        End Try
    End Sub
    Private Sub lefhkracorraddressproof_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lefhkracorraddressproof.Validating

        ' An empty Text means nothing is selected, since the text editor is disabled and text
        ' comes only from the list.
        If lefhkracorraddressproof.Text = "" Then
            objToolTip.ShowToolTip(lefhkracorraddressproof, "Select Correspondance Address Proof", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub
    'Adrress proof lookupedit update
    Private Sub leKraAddnlUpdateType_HandleCreated(sender As Object, e As EventArgs) Handles leKraAddnlUpdateType.HandleCreated
        Dim ObjResult As String = ""
        Dim Message As String = ""

        ' Unlike the shared address-proof handler, this clears and refetches the list on every
        ' handle creation.
        leKraAddnlUpdateType.Properties.DataSource = Nothing

        Try


            ObjResult = objMasterLookup.getAddnlUpdateType(gEnterpriseId, 1, gSessionID)
            With leKraAddnlUpdateType
                .Properties.DataSource = DecryptData(ObjResult, gSessionToken, gServerSessionKey, gClientSessionKey(0), Message, gSessionID).DefaultView

                ' Columns persist across refetches, so they are added only on the first run to
                ' avoid duplicates.
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("addnladdrproofid", 20, "ID"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("addnladdrprooftype", 20, "Address Proof"))
                End If
                .Properties.DisplayMember = "addnladdrprooftype" : .Properties.ValueMember = "addnladdrproofid"
                .Properties.Columns.Item("addnladdrproofid").Visible = False
                .Properties.ShowPopupShadow = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            End With
            If leKraAddnlUpdateType.Text.Trim = "" Then
            End If
        Catch ex As Exception
            PopException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Same setup as leKraAddnlUpdateType, applied to a second update-type editor with the same
    ''' lookup call and columns.
    ''' </summary>
    Private Sub leshkraupdatetype_HandleCreated(sender As Object, e As EventArgs) Handles leshkraupdatetype.HandleCreated
        Dim ObjResult As String = ""
        Dim Message As String = ""

        leshkraupdatetype.Properties.DataSource = Nothing

        Try


            ObjResult = objMasterLookup.getAddnlUpdateType(gEnterpriseId, 1, gSessionID)
            With leshkraupdatetype
                .Properties.DataSource = DecryptData(ObjResult, gSessionToken, gServerSessionKey, gClientSessionKey(0), Message, gSessionID).DefaultView

                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("addnladdrproofid", 20, "ID"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("addnladdrprooftype", 20, "Address Proof"))
                End If
                .Properties.DisplayMember = "addnladdrprooftype" : .Properties.ValueMember = "addnladdrproofid"
                .Properties.Columns.Item("addnladdrproofid").Visible = False
                .Properties.ShowPopupShadow = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            End With
            If leshkraupdatetype.Text.Trim = "" Then
            End If
        Catch ex As Exception
            PopException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Same setup again for a third update-type editor; the three handlers must be kept in step
    ''' when the column names change.
    ''' </summary>
    Private Sub lethkraupdatetype_HandleCreated(sender As Object, e As EventArgs) Handles lethkraupdatetype.HandleCreated
        Dim ObjResult As String = ""
        Dim Message As String = ""

        lethkraupdatetype.Properties.DataSource = Nothing

        Try


            ObjResult = objMasterLookup.getAddnlUpdateType(gEnterpriseId, 1, gSessionID)
            With lethkraupdatetype
                .Properties.DataSource = DecryptData(ObjResult, gSessionToken, gServerSessionKey, gClientSessionKey(0), Message, gSessionID).DefaultView

                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("addnladdrproofid", 20, "ID"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("addnladdrprooftype", 20, "Address Proof"))
                End If
                .Properties.DisplayMember = "addnladdrprooftype" : .Properties.ValueMember = "addnladdrproofid"
                .Properties.Columns.Item("addnladdrproofid").Visible = False
                .Properties.ShowPopupShadow = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            End With
            If lethkraupdatetype.Text.Trim = "" Then
            End If
        Catch ex As Exception
            PopException(ex, Me)
        End Try
    End Sub
    Private Sub leKraAddnlUpdateType_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leKraAddnlUpdateType.Validating
        ' Requires an update-type selection before focus can leave this editor.
        If leKraAddnlUpdateType.Text = "" Then
            objToolTip.ShowToolTip(leKraAddnlUpdateType, "Select Addnl - Reasons", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub
    Private Sub ctxtfhkracorrrefid_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtfhkracorrrefid.Validating

        ' The method does not return after cancelling, so the Aadhaar copy below still runs even
        ' on an empty reference.
        If ctxtfhkracorrrefid.Text = "" Then
            objToolTip.ShowToolTip(ctxtfhkracorrrefid, "Enter Reference No", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If

        ' Case-insensitive because of Option Compare Text: a proof shown as "Adhaar Card " trims
        ' and matches, and the reference number is copied into the Aadhaar field.
        If lefhkracorraddressproof.Text.ToString.Trim = "ADHAAR CARD" Then

            ctxtfhkraadharno.Text = ctxtfhkracorrrefid.Text
        End If

    End Sub

    Private Sub ddpfhkracorrproofdt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpfhkracorrproofdt.Validating
        ' And evaluates both sides, so column 16 of _CurrentRow is read even when the date is
        ' filled. With an empty date and that column holding "PAN NOT AVAILABLE", the comparison
        ' counts as equal and the date is not required.
        If ddpfhkracorrproofdt.Text = "" And _CurrentRow(16) <> "Pan Not Available" Then
            objToolTip.ShowToolTip(ddpfhkracorrproofdt, "Enter Corr.Address Proof Date", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub

    Private Sub lefhkraPFRAddproof_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lefhkraPFRAddproof.Validating
        ' Same required-selection rule as the correspondence address proof, applied to the
        ' permanent-residence proof.
        If lefhkraPFRAddproof.Text = "" Then
            objToolTip.ShowToolTip(lefhkraPFRAddproof, "Select Permanent Residence Address Proof", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub

    Private Sub ctxtfhkraPFRrefid_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtfhkraPFRrefid.Validating
        ' Same rule as the correspondence reference number, but no value is copied to the Aadhaar
        ' field here.
        If ctxtfhkraPFRrefid.Text = "" Then
            objToolTip.ShowToolTip(ctxtfhkraPFRrefid, "Enter Reference No", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub

    Private Sub ddpfhkrapfrproofdt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpfhkrapfrproofdt.Validating
        ' The permanent-address proof date is required only when column 16 of the current row is
        ' not "Pan Not Available", matching the correspondence date check.
        If _CurrentRow(16) <> "Pan Not Available" Then
            If ddpfhkrapfrproofdt.Text = "" Then
                objToolTip.ShowToolTip(ddpfhkrapfrproofdt, "Enter P Address Proof Date", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        End If
    End Sub
End Class
