' Checks a downcode and a terminal ID typed on this client form for clashes while the form is in
' add or edit mode, warning the user and sometimes holding focus on the field. Each check asks
' objGeneral.getInstitutionalClientMast for query text, chosen by a numeric code plus the firm
' name and the field value. It then runs that text through GetRecord, or through GetDataTable, and
' treats any non-blank result as a hit. After a warning, lookup 20 is run with the firm and the
' downcode: a blank answer cancels validation in add mode, and a non-blank one lets the user move
' on. The handlers share the mode string, mintcloudperiod and the validator and query helper
' fields, which must be set before the user edits the fields.
Option Compare Text

Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Entity

Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Mode of the form; an empty value switches both Validating handlers off, otherwise it is
    ''' compared with ClsMode.Add and ClsMode.EDIT, and Option Compare Text makes those comparisons
    ''' ignore case.
    ''' </summary>
    Dim mstrmodeltoggle As String
    Dim mobjclsvalidate As clsValidate
    ''' <summary>
    ''' Passed as the fourth argument of lookup 22 in edit mode, where add mode passes an empty
    ''' string.
    ''' </summary>
    Dim mintcloudperiod As Integer
    ''' <summary>
    ''' Builds the query text for every lookup below; neither handler checks it for Nothing, so an
    ''' unset field ends in the Catch block.
    ''' </summary>
    Dim objGeneral As TORVEDOR.clsMasterother

    ''' <summary>
    ''' Runs when the downcode box loses focus; the duplicate checks come first, then the display
    ''' terminal ID is derived from the tail of the downcode.
    ''' </summary>
    Private Sub ctxtLDowncode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtLDowncode.Validating
        Try
            If mstrmodeltoggle = "" Then
                Return
            End If
            Dim oVal As New clsValidate
            Dim strquery As String
            Dim strstatus As String
            Dim strmasterdowncode As String = ""
            Dim strclientmastername As String = ""
            Dim dt As New DataTable
            ' And binds tighter than Or, so this reads Add Or (EDIT And alert flag "Y"); VB's Or
            ' and And do not short-circuit, so every operand is evaluated.
            If mstrmodeltoggle = ClsMode.Add Or mstrmodeltoggle = ClsMode.EDIT And gstralert_ledgername = "Y" Then
                strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 19, "", "", leldfirmname.EditValue.ToString().Trim(), ctxtLDowncode.Text.Trim(), "", "", "", "", "", "", "", gstrnewconnectiontype)
                strquery = mobjclsvalidate.GetRecord(strstatus, gstrnewconnectiontype)
                If strquery.Trim <> "" Then
                    Dim result As DialogResult = XtraMessageBox.Show("Downcode already exist for " + leldfirmname.EditValue.ToString().Trim, "Alert")
                    ' Second lookup after the warning: a blank answer to lookup 20 means the clash
                    ' stands, so validation is cancelled and focus is kept on the box.
                    strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 20, "", "", leldfirmname.EditValue.ToString().Trim(), ctxtLDowncode.Text.Trim(), "", "", "", "", "", "", "", gstrnewconnectiontype)
                    strquery = mobjclsvalidate.GetRecord(strstatus, gstrnewconnectiontype)
                    If strquery.Trim = "" Then
                        e.Cancel = True
                        ctxtLDowncode.Focus()
                        Return
                    End If
                End If
                ' Lookup 21 only warns, showing the returned text; it never cancels.
                strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 21, "", "", leldfirmname.EditValue.ToString().Trim(), ctxtLDowncode.Text.Trim(), "", "", "", "", "", "", "", gstrnewconnectiontype)
                strquery = mobjclsvalidate.GetRecord(strstatus, gstrnewconnectiontype)
                If strquery.Trim <> "" Then
                    XtraMessageBox.Show("Downcode already exist for " + strquery, "Alert")
                End If
            End If


            If mstrmodeltoggle = ClsMode.Add Then
                strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 22, "", "", leldfirmname.EditValue.ToString().Trim(), ctxtLDowncode.Text.Trim(), "", "", "", "", "", "", "", gstrnewconnectiontype)

                strquery = mobjclsvalidate.GetRecord(strstatus, gstrnewconnectiontype)
                If strquery.Trim <> "" Then
                    Dim i As Integer
                    ' The first result is taken as a number for lookup 23; non-numeric text makes
                    ' CInt throw and lands in the Catch, skipping the remaining checks.
                    i = CInt(strquery)
                    strstatus = ""
                    strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 23, "", i, "", "", "", "", "", "", "", "", "", gstrnewconnectiontype)
                    strquery = mobjclsvalidate.GetRecord(strstatus, gstrnewconnectiontype)
                    If strquery.Trim <> "" Then
                        XtraMessageBox.Show("Downcode already exist for " + strquery, "Alert")
                        strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 20, "", "", leldfirmname.EditValue.ToString().Trim(), ctxtLDowncode.Text.Trim(), "", "", "", "", "", "", "", gstrnewconnectiontype)
                        strquery = mobjclsvalidate.GetRecord(strstatus, gstrnewconnectiontype)
                        If strquery.Trim = "" Then
                            e.Cancel = True
                            ctxtLDowncode.Focus()
                            Return
                        End If
                    End If
                End If
                ' Setting 16 equal to "1" adds a table-based check that lists every matching firm.
                If gobjsettings(16) = "1" Then
                    strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 24, "", "", leldfirmname.EditValue.ToString().Trim(), ctxtLDowncode.Text.Trim(), "", "", "", "", "", "", "", gstrnewconnectiontype)

                    dt = GetDataTable(strstatus, gstrdbserver, gstrdbname, gstrdbconnections(0), strmasterdowncode, gstrnewconnectiontype)
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            Dim i As Integer
                            For i = 0 To dt.Rows.Count - 1
                                ' Joins column 0 of each row with ", " left on the end, so rows
                                ' "A" and "B" give "A, B, ", while the message also shows column 2
                                ' of the first row only.
                                strclientmastername = strclientmastername + dt.Rows(i).Item(0).ToString + ", "
                            Next i
                            Dim result As DialogResult = XtraMessageBox.Show("Downcode already exist for " + dt.Rows(0).Item(2).ToString + ". Firm name is " + strclientmastername, "Alert")
                        End If
                    End If
                End If
            Else
                If mstrmodeltoggle = ClsMode.EDIT Then
                    ' Edit mode passes mintcloudperiod where add mode passes "", and on a blank
                    ' lookup 20 it refocuses and returns without setting e.Cancel, so the focus
                    ' change is not blocked.
                    strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 22, "", mintcloudperiod, leldfirmname.EditValue.ToString().Trim(), ctxtLDowncode.Text.Trim(), "", "", "", "", "", "", "", gstrnewconnectiontype)
                    strquery = mobjclsvalidate.GetRecord(strstatus, gstrnewconnectiontype)
                    If strquery.Trim <> "" Then
                        Dim i As Integer
                        i = CInt(strquery)
                        strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 23, "", i, "", "", "", "", "", "", "", "", "", gstrnewconnectiontype)
                        strquery = mobjclsvalidate.GetRecord(strstatus, gstrnewconnectiontype)
                        If strquery.Trim <> "" Then
                            Dim result As DialogResult = XtraMessageBox.Show("Downcode already exist for " + strquery, "Alert")
                            strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 20, "", "", leldfirmname.EditValue.ToString().Trim(), ctxtLDowncode.Text.Trim(), "", "", "", "", "", "", "", gstrnewconnectiontype)
                            strquery = mobjclsvalidate.GetRecord(strstatus, gstrnewconnectiontype)
                            If strquery.Trim = "" Then
                                ctxtLDowncode.Focus()
                                Return
                            End If
                        End If
                    End If
                End If

            End If
            ' Copies the downcode from index gintdisplayterminalid onward into the display
            ' terminal ID, only when the code is longer than that index; with 4 and "ABCD123" the
            ' result is "123", and with a code of four characters or fewer nothing changes.
            If gintdisplayterminalid.ToString <> "" Then
                If gintdisplayterminalid < ctxtLDowncode.Text.Trim.Length Then
                    ' With setting 16 equal to "3" the copy happens only in "ADD" mode, so edits
                    ' keep the stored display ID.
                    If gobjsettings(16) <> "3" Or (gobjsettings(16) = "3" And mstrmodeltoggle = "ADD") Then
                        ctxtDisplayTerminalID.Text = ctxtLDowncode.Text.Trim.Substring(gintdisplayterminalid)
                    End If

                End If
            End If
        Catch exp As Exception
            ' Any exception is reported and swallowed; e.Cancel keeps whatever it held, normally
            ' False, so focus can leave the box.
            SendMailPopup(exp, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Validated fires only when Validating was not cancelled, so the display ID follows the
    ''' terminal ID only after it passes.
    ''' </summary>
    Private Sub ctxtLDTerminalID_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtLDTerminalID.Validated
        ctxtDisplayTerminalID.Text = ctxtLDTerminalID.Text

    End Sub
    ''' <summary>
    ''' Same scheme as the downcode handler but keyed on the terminal ID in the seventh argument,
    ''' with a local validator in place of mobjclsvalidate.
    ''' </summary>
    Private Sub ctxtLDTerminalID_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtLDTerminalID.Validating
        Try
            If mstrmodeltoggle = "" Then
                Return
            End If
            Dim strquery As String
            Dim strstatus As String
            Dim oVal As New clsValidate

            If mstrmodeltoggle = ClsMode.Add Then
                strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 25, "", "", leldfirmname.EditValue.ToString().Trim(), "", ctxtLDTerminalID.Text.Trim(), "", "", "", "", "", "", gstrnewconnectiontype)
                strquery = oVal.GetRecord(strstatus, gstrnewconnectiontype)
                If strquery.Trim <> "" Then

                    XtraMessageBox.Show("Terminalid already exist for " + leldfirmname.EditValue.ToString().Trim, "Alert")
                    ' Even in the terminal ID check, the follow-up lookup 20 uses the firm and the
                    ' downcode box, not the terminal ID.
                    strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 20, "", "", leldfirmname.EditValue.ToString().Trim(), ctxtLDowncode.Text.Trim(), "", "", "", "", "", "", "", gstrnewconnectiontype)
                    oVal = New clsValidate
                    strquery = oVal.GetRecord(strstatus, gstrnewconnectiontype)
                    If strquery.Trim = "" Then
                        e.Cancel = True
                        ctxtLDTerminalID.Focus()
                        Return

                    End If
                End If
                ' Runs whether or not the warning above fired, and only warns.
                strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 21, "", "", leldfirmname.EditValue.ToString().Trim(), "", ctxtLDTerminalID.Text.Trim(), "", "", "", "", "", "", gstrnewconnectiontype)
                strquery = oVal.GetRecord(strstatus, gstrnewconnectiontype)
                If strquery.Trim <> "" Then
                    Dim result As DialogResult = XtraMessageBox.Show("Terminalid already exist for " + strquery, "Alert")
                End If
            End If
            oVal = Nothing
            If mstrmodeltoggle = ClsMode.Add Then
                ' Lookup 26 shows who holds the terminal ID; a blank lookup 20 afterwards cancels
                ' validation and keeps focus here.
                strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 26, "", "", leldfirmname.EditValue.ToString().Trim(), "", ctxtLDTerminalID.Text.Trim(), "", "", "", "", "", "", gstrnewconnectiontype)
                oVal = New clsValidate
                strquery = oVal.GetRecord(strstatus, gstrnewconnectiontype)
                If strquery.Trim <> "" Then
                    Dim result As DialogResult = XtraMessageBox.Show("This TerminalID is already assign to " + strquery, "Could not edit, Please Contact Administrator")
                    strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 20, "", "", leldfirmname.EditValue.ToString().Trim(), ctxtLDowncode.Text.Trim(), "", "", "", "", "", "", "", gstrnewconnectiontype)
                    oVal = New clsValidate
                    strquery = oVal.GetRecord(strstatus, gstrnewconnectiontype)
                    If strquery.Trim = "" Then
                        e.Cancel = True
                        ctxtLDTerminalID.Focus()
                        Return

                    End If
                End If
            Else
                If mstrmodeltoggle = ClsMode.EDIT Then
                    ' The lookup 22 result is converted with CInt and fed to lookup 23, as in the
                    ' downcode handler, so non-numeric text ends in the Catch.
                    strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 22, "", mintcloudperiod, leldfirmname.EditValue.ToString().Trim(), "", ctxtLDTerminalID.Text.Trim(), "", "", "", "", "", "", gstrnewconnectiontype)
                    oVal = New clsValidate
                    strquery = oVal.GetRecord(strstatus, gstrnewconnectiontype)
                    If strquery.Trim <> "" Then
                        Dim i As Integer
                        i = CInt(strquery)
                        strstatus = ""
                        strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 23, "", i, "", "", "", "", "", "", "", "", "", gstrnewconnectiontype)
                        strquery = oVal.GetRecord(strstatus, gstrnewconnectiontype)
                        ' Shown whenever lookup 22 found something, even if lookup 23 returned
                        ' blank text.
                        Dim result2 As DialogResult = XtraMessageBox.Show("This TerminalID is already assign to " + strquery, "Could not edit, Please Contact Administrator")
                        strstatus = objGeneral.getInstitutionalClientMast(gstrdownclient, 20, "", "", leldfirmname.EditValue.ToString().Trim(), ctxtLDowncode.Text.Trim(), "", "", "", "", "", "", "", gstrnewconnectiontype)
                        oVal = New clsValidate
                        strquery = oVal.GetRecord(strstatus, gstrnewconnectiontype)
                        ' Refocuses and returns without setting e.Cancel, as in the edit branch of
                        ' the downcode handler.
                        If strquery.Trim = "" Then
                            ctxtLDTerminalID.Focus()
                            Return
                        End If
                    End If

                End If
            End If


        Catch exp As Exception
            ' Reports and swallows the exception, leaving validation uncancelled.
            SendMailPopup(exp, Nothing)
        End Try
    End Sub
End Class
