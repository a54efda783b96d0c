' Three event handlers on this partial user control all act on the shared form object held in
' modGlobal.gofrmcdslholdermove, and each first checks that form's FormMode. The reload handler
' checks for a file uid and its file on disk, clears and re-registers the CDSL and NSDL grids,
' restores control state through CCMFormSerialise.DeSerialise, then sets the KRA detail controls'
' enabled state. The country handler checks the entered value through ValidateEntry and, for
' non-institution clients, sets the KRA country or nationality lookups. Under Option Compare Text
' every string comparison here ignores case.
Option Compare Text

Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub btngenreloaddata_Click(sender As System.Object, e As System.EventArgs) Handles btngenreloaddata.Click
        Try
            If modGlobal.gofrmcdslholdermove.FormMode = "" Then Exit Sub
            If modGlobal.gofrmcdslholdermove.FormMode <> StringTable.GetString(135876) Then Exit Sub
            Dim lcFileName As String = ""
            Dim lcFileUid As Object
            ' FileUid returns Object, and a Boolean False result means no uid is available, so the
            ' user is told and the handler stops.
            lcFileUid = modGlobal.gofrmcdslholdermove.FileUid()
            If lcFileUid.Equals(False) = True Then

                modGlobal.ShowMessage(StringTable.GetString(1388276), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, modGlobal.gofrmcdslholdermove)
                Exit Sub
            End If
            ' The path is the startup folder, a table string, the uid and another table string;
            ' FileUid is called again here rather than reusing lcFileUid.
            lcFileName = System.Windows.Forms.Application.StartupPath & StringTable.GetString(2944655) & modGlobal.gofrmcdslholdermove.FileUid() & StringTable.GetString(130882)
            If System.IO.File.Exists(lcFileName) = False Then
                ' Every early exit happens before the wait cursor is set, so none of them needs to
                ' restore the cursor.
                DevExpress.XtraEditors.XtraMessageBox.Show(StringTable.GetString(1388389), StringTable.GetString(1388438))
                Exit Sub
            End If
            'populate loaddata
            Me.Cursor = Cursors.WaitCursor
            ' The grids are cleared and set up before DeSerialise runs, so control state is
            ' restored onto grids in the state these calls leave them.
            modGlobal.gofrmcdslholdermove.ClearGrids()
            modGlobal.gofrmcdslholdermove.setCDSLGrids(StringTable.GetString(1388796))
            modGlobal.gofrmcdslholdermove.setCDSLGrids(StringTable.GetString(1388825))
            modGlobal.gofrmcdslholdermove.setCDSLGrids(StringTable.GetString(1388854))
            modGlobal.gofrmcdslholdermove.setCDSLGrids(StringTable.GetString(1388883))
            modGlobal.gofrmcdslholdermove.setCDSLGrids(StringTable.GetString(1388910))
            modGlobal.gofrmcdslholdermove.setCDSLGrids(StringTable.GetString(1099237))
            modGlobal.gofrmcdslholdermove.setCDSLGrids(StringTable.GetString(1388931))
            modGlobal.gofrmcdslholdermove.setCDSLGrids(StringTable.GetString(1388946))
            modGlobal.gofrmcdslholdermove.setCDSLGrids(StringTable.GetString(1388965))
            modGlobal.gofrmcdslholdermove.setCDSLGrids(StringTable.GetString(1388992))

            modGlobal.gofrmcdslholdermove.setNSDLGrids(StringTable.GetString(1099220))
            modGlobal.gofrmcdslholdermove.setNSDLGrids(StringTable.GetString(1389019))
            modGlobal.gofrmcdslholdermove.setNSDLGrids(StringTable.GetString(1389034))
            modGlobal.gofrmcdslholdermove.setNSDLGrids(StringTable.GetString(1185488))
            ' DeSerialise gets the same startup path and uid that built the file path checked
            ' above.
            CCMFormSerialise.DeSerialise(Me, System.Windows.Forms.Application.StartupPath, CStr(modGlobal.gofrmcdslholdermove.FileUid()))

            ' Both country lookups are locked after loading, whatever values the restored data
            ' holds.
            modGlobal.gofrmcdslholdermove.loUsrKRADetails.lefhkracorraddresscountry.Enabled = False
            modGlobal.gofrmcdslholdermove.loUsrKRADetails.lefhkrapfrcountry.Enabled = False

            ' RTrim drops trailing spaces before the comparison; on a match the matching
            ' other-state box is enabled, otherwise it is emptied and disabled so no stale text
            ' remains.
            If RTrim(modGlobal.gofrmcdslholdermove.loUsrKRADetails.lefhkrapfrstate.Text) = StringTable.GetString(1248416) Then
                modGlobal.gofrmcdslholdermove.loUsrKRADetails.ctxtfhkrapfrstateother.Enabled = True
            Else
                modGlobal.gofrmcdslholdermove.loUsrKRADetails.ctxtfhkrapfrstateother.Text = ""
                modGlobal.gofrmcdslholdermove.loUsrKRADetails.ctxtfhkrapfrstateother.Enabled = False
            End If
            If RTrim(modGlobal.gofrmcdslholdermove.loUsrKRADetails.lefhkracorraddressstate.Text) = StringTable.GetString(1248416) Then
                modGlobal.gofrmcdslholdermove.loUsrKRADetails.ctxtfhkracorrstateother.Enabled = True
            Else
                modGlobal.gofrmcdslholdermove.loUsrKRADetails.ctxtfhkracorrstateother.Text = ""
                modGlobal.gofrmcdslholdermove.loUsrKRADetails.ctxtfhkracorrstateother.Enabled = False
            End If
            Me.Cursor = Cursors.Arrow
            ' The button is disabled only when the whole reload succeeds; on an exception the
            ' cursor is reset and the error logged, but the button stays enabled.
            btngenreloaddata.Enabled = False
        Catch ex As Exception
            Me.Cursor = Cursors.Arrow
            modGlobal.LogException(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtGencorrecountry_Validated(sender As Object, e As System.EventArgs) Handles ctxtGencorrecountry.Validated
        If modGlobal.gofrmcdslholdermove.FormMode = "" Then Exit Sub
        Dim lblnfound As Boolean
        Dim lcEntryType As String = StringTable.GetString(968932)
        ' The value is read through late binding as a property of a property of the sender, so
        ' this handler depends only on those two member names.
        Dim lcEntryValue As String = CStr(CallByName(CallByName(sender, StringTable.GetString(67369), CallType.Get), StringTable.GetString(1366179), CallType.Get))
        Dim lcKey As String = CStr(CallByName(sender, StringTable.GetString(71271), CallType.Get))
        lblnfound = modGlobal.gofrmcdslholdermove.ValidateEntry(lcEntryType, lcEntryValue, lcKey, "", "")
        ' Whatever lcKey holds after ValidateEntry is written back to the sender's property, even
        ' when no entry was found.
        CallByName(sender, StringTable.GetString(71271), CallType.Let, lcKey)
        If lblnfound = False Then Exit Sub
        ' Institution clients skip the country and nationality sync entirely.
        If chkInstitutionClient.Checked = False Then
            ' This reads the sender's value again instead of using lcEntryValue; on a match the
            ' correspondence country is set and locked, otherwise it is unlocked and nationality
            ' is set.
            If CallByName(CallByName(sender, StringTable.GetString(67369), CallType.Get), StringTable.GetString(1366179), CallType.Get) = StringTable.GetString(1112890) Then
                modGlobal.gofrmcdslholdermove.loUsrKRADetails.lefhkracorraddresscountry.EditValue = StringTable.GetString(1382025)
                modGlobal.gofrmcdslholdermove.loUsrKRADetails.lefhkracorraddresscountry.Text = StringTable.GetString(1386618)
                modGlobal.gofrmcdslholdermove.loUsrKRADetails.lefhkracorraddresscountry.Enabled = False
            Else
                modGlobal.gofrmcdslholdermove.loUsrKRADetails.lefhkracorraddresscountry.Enabled = True
                modGlobal.gofrmcdslholdermove.loUsrKRADetails.lefhkranationality.EditValue = StringTable.GetString(70290)
                modGlobal.gofrmcdslholdermove.loUsrKRADetails.lefhkranationality.Text = StringTable.GetString(1248416)
            End If
        End If
    End Sub

    Private Sub Btncanceldummyrecord_Click(sender As Object, e As System.EventArgs) Handles Btncanceldummyrecord.Click
        ' Only in this form mode does cancelling re-enable the confirm button; in any other mode
        ' the click does nothing.
        If modGlobal.gofrmcdslholdermove.FormMode = StringTable.GetString(135876) Then
            Btnconfirmdummyrecord.Enabled = True
        End If
    End Sub

End Class
