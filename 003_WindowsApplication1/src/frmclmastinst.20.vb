' Event handlers for an institutional client master form built on DevExpress controls: a grid that
' locks or unlocks its receipt column by collection status, a client name assembled from name
' parts, a permanent address copied from the correspondence address, city lookup and validation,
' and email checks that can call a REST service. Every handler first checks mcGlbformcode and does
' nothing while it is empty. mVGlbValues(16) selects which validation runs. Option Compare Text
' makes every string "=" and "<>" here case-insensitive, so "nc" matches "NC".
Option Compare Text
Imports System.Data.OleDb
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider

Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The receipt column is only unlocked when focus leaves the collectstatus column of a row
    ''' whose status is "NC". Leaving the receipt column locks it again, so the user must pass
    ''' through collectstatus before each receipt edit. For example, status "NC" makes collectrcpt
    ''' editable, while "NCMT" or any other value keeps it locked.
    ''' </summary>
    Private Sub grvwldsegmentinformation_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grvwldsegmentinformation.FocusedColumnChanged
        Try
            If mcGlbformcode = "" Then
                Exit Sub
            End If
            Dim gcvw As GridView = grvwldsegmentinformation
            ' Group rows and the new-item row have negative handles and are skipped.
            If grvwldsegmentinformation.FocusedRowHandle < 0 Then Exit Sub
            Dim crow = grvwldsegmentinformation.FocusedRowHandle

            If e.PrevFocusedColumn.FieldName = "collectstatus" Then
                ' A null cell makes ToString throw, and the Catch passes that to handle_error.
                Select Case grvwldsegmentinformation.GetRowCellValue(crow, "collectstatus").ToString.Trim
                    Case "NC"
                        CType(grvwldsegmentinformation.Columns("collectrcpt"), DevExpress.XtraGrid.Columns.GridColumn).OptionsColumn.AllowEdit = True
                    Case "NCMT"
                        CType(grvwldsegmentinformation.Columns("collectrcpt"), DevExpress.XtraGrid.Columns.GridColumn).OptionsColumn.AllowEdit = False
                    Case Else
                        CType(grvwldsegmentinformation.Columns("collectrcpt"), DevExpress.XtraGrid.Columns.GridColumn).OptionsColumn.AllowEdit = False
                End Select
            ElseIf e.PrevFocusedColumn.FieldName = "collectrcpt" Then
                CType(grvwldsegmentinformation.Columns("collectrcpt"), DevExpress.XtraGrid.Columns.GridColumn).OptionsColumn.AllowEdit = False
            End If

            gcvw = Nothing
        Catch ex As Exception
            handle_error(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Every row change locks the receipt column, so edit rights unlocked on one row never carry
    ''' over to another.
    ''' </summary>
    Private Sub grvwldsegmentinformation_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grvwldsegmentinformation.FocusedRowChanged

        If mcGlbformcode = "" Then
            Exit Sub
        End If
        CType(grvwldsegmentinformation.Columns("collectrcpt"), DevExpress.XtraGrid.Columns.GridColumn).OptionsColumn.AllowEdit = False

    End Sub


    ''' <summary>
    ''' Shared by the first, middle and last name boxes, so editing any of them rebuilds the display
    ''' name.
    ''' </summary>
    Private Sub ctxtGenfirstname_Validated(sender As Object, e As EventArgs) Handles ctxtGenfirstname.Validated, ctxtGenmiddlename.Validated, ctxtGenlastname.Validated

        Try

            If mcGlbformcode = "" Then
                Exit Sub
            End If
            ' An empty middle name avoids a double space. For example, "Ann", "", "Lee" gives "Ann
            ' Lee".
            If ctxtGenmiddlename.Text.Trim = "" Then
                ctxtldClientname.Text = ctxtGenfirstname.Text.Trim & " " & ctxtGenlastname.Text.Trim
            Else
                ' With middle name "B", this builds "Ann B Lee".
                ctxtldClientname.Text = ctxtGenfirstname.Text.Trim & " " & ctxtGenmiddlename.Text.Trim & IIf(ctxtGenmiddlename.Text.Trim = "", "", " ") _
                  & ctxtGenlastname.Text.Trim
            End If

        Catch ex As System.Exception
            handle_error(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Ticking the box copies the correspondence address into the permanent fields and makes them
    ''' read-only. Unticking clears and unlocks them, so anything that was copied is discarded.
    ''' </summary>
    Private Sub chkGenSameasCorr_CheckedChanged(sender As Object, e As EventArgs) Handles chkGenSameasCorr.CheckedChanged
        If chkGenSameasCorr.Checked Then
            ctxtGenpermline1.Text = ctxtGencorreline1.Text
            ctxtGenpermline2.Text = ctxtGencorreline2.Text
            ctxtGenpermline3.Text = ctxtGencorreline3.Text
            ' State and country text is capped at 25 characters. A 30-character name keeps its
            ' first 25 characters untrimmed, while shorter text is trimmed.
            If leGencorrestate.Text.Length > 25 Then
                leGenpermstate.Text = leGencorrestate.Text.Substring(0, 25)
            Else
                leGenpermstate.Text = leGencorrestate.Text.Trim
            End If
            ctxtGenpermcity.Text = ctxtGencorrecity.Text
            If leGencorrecountry.Text.Length > 25 Then
                leGenpermcountry.Text = leGencorrecountry.Text.Substring(0, 25)
            Else
                leGenpermcountry.Text = leGencorrecountry.Text.Trim
            End If
            ctxtGenpermpin.Text = ctxtGencorrepin.Text

            ctxtGenpermline1.Properties.ReadOnly = True
            ctxtGenpermline2.Properties.ReadOnly = True
            ctxtGenpermline3.Properties.ReadOnly = True
            ctxtGenpermcity.Properties.ReadOnly = True
            leGenpermcountry.Properties.ReadOnly = True
            leGenpermcountry.Properties.ReadOnly = True
            ctxtGenpermpin.Properties.ReadOnly = True
            leGenpermstate.Properties.ReadOnly = True
            leGenpermstate.Properties.ReadOnly = True
        Else
            ctxtGenpermline1.Text = ""
            ctxtGenpermline2.Text = ""
            ctxtGenpermline3.Text = ""
            ctxtGenpermcity.Text = ""
            ' For the lookup edits, both EditValue and Text are cleared so the selection and the
            ' shown text are reset together.
            leGenpermcountry.EditValue = ""
            leGenpermcountry.Text = ""
            ctxtGenpermpin.Text = ""
            leGenpermstate.EditValue = ""
            leGenpermstate.Text = ""
            ctxtGenpermline1.Properties.ReadOnly = False
            ctxtGenpermline2.Properties.ReadOnly = False
            ctxtGenpermline3.Properties.ReadOnly = False
            ctxtGenpermcity.Properties.ReadOnly = False
            leGenpermcountry.Properties.ReadOnly = False
            leGenpermcountry.Properties.ReadOnly = False
            ctxtGenpermpin.Properties.ReadOnly = False
            leGenpermstate.Properties.ReadOnly = False
            leGenpermstate.Properties.ReadOnly = False
        End If
    End Sub


    ''' <summary>
    ''' F2 opens the shared search form on the city master, but only once a state is selected. The
    ''' search table and the state filter are passed through the globals mcSearchAmbulatory and
    ''' mcSearchAmbulatorycondition.
    ''' </summary>
    Private Sub ctxtGencorrecity_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtGencorrecity.KeyDown
        Dim frmSearch As New frmCommonSearch
        Try
            If mcGlbformcode = "" Then
                Exit Sub
            End If
            If UCase(Trim(Convert.ToString(leGencorrestate.EditValue))) <> "" Then
                If e.KeyCode = Keys.F2 Then
                    mcSearchAmbulatory = "Adfmf_Citymaster"
                    mcSearchAmbulatorycondition = UCase(leGencorrestate.Text)
                    Dim mResult As DialogResult
                    mResult = frmSearch.ShowDialog(Me)
                    ' The global is reset after the dialog closes, so later searches do not
                    ' inherit the city context.
                    mcSearchAmbulatory = ""
                    If frmSearch.pcSearchRetString <> "" Then
                        Dim _SplitString() As String
                        ' The search returns fields joined by "||". The first field is taken as
                        ' the city.
                        _SplitString = Split(frmSearch.pcSearchRetString, "||")
                        ctxtGencorrecity.Text = _SplitString(0).ToString
                    End If
                End If
            End If
        Catch ex As Exception
            handle_error(ex, Nothing)
        Finally
            ' Runs on every path, including the early Exit Sub, so the search form is always
            ' disposed.
            frmSearch.Dispose()
        End Try
    End Sub

    Private Sub ctxtGencorrecity_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGencorrecity.Validating
        Try
            Dim lcSQLcondition As String
            Dim errstr As String
            If mcGlbformcode = "" Then
                Exit Sub
            End If
            ' When flag 16 is "Y" and both city and state are set, the city is checked against the
            ' state. On failure the box is cleared and focused.
            If mVGlbValues(16) = "Y" Then
                If ctxtGencorrecity.Text.Trim <> "" AndAlso UCase(Trim(Convert.ToString(leGencorrestate.EditValue))) <> "" Then
                    If Not ValidateEntry("Adfmf_Citymaster", ctxtGencorrecity.Text.Trim, leGencorrestate.EditValue, "", "") Then
                        ctxtGencorrecity.Text = String.Empty
                        ctxtGencorrecity.Focus()
                        Exit Sub
                    End If
                End If
            End If
            lcSQLcondition = ""
            errstr = ""
            ' Query 27 is built with the city text, and an empty result from GetRecord counts as
            ' an unknown city. This check also runs when the city box is blank.
            lcSQLcondition = objClientMastQuery.getInstitutionalClientMast(gcDataSchema, 27, "", "", "", "", "", "", "", ctxtGencorrecity.Text.Trim, "", "", "", gcRefDBno)
            errstr = objDBRecord.GetRecord(lcSQLcondition, CInt(gcRefDBno))
            If errstr = "" Then
                Dim mSResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Input", "Warning...")
                ctxtGencorrecity.Text = ""
            End If
        Catch ex As System.Exception
            handle_error(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Shared by the main, cc and bcc email boxes. The sender is late-bound, so Text and Name are
    ''' resolved at run time.
    ''' </summary>
    Friend Sub ctxtGencorreemail_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGencorreemail.Validating, ctxtldemailcc.Validating, ctxtemailbcc.Validating

        Try
            If mcGlbformcode = "" Then
                Exit Sub
            End If
            If sender.Text.Trim = "" Then
                Exit Sub
            End If
            Dim _objCommonFunctions As New LDcommonFunctions
            If sender.Text <> "" Then
                ' A malformed address sets e.Cancel, which keeps focus in the box that failed.
                If Not (_objCommonFunctions.LD_EmailCheck(sender.Text, True)) Then
                    sender.Focus()
                    e.Cancel = True
                    _objCommonFunctions = Nothing

                    Exit Sub
                End If
            End If
            ' The following block runs only for a control whose Name is "class", compared
            ' case-insensitively.
            If sender.Name = "class" Then
                ' When frmOptions is "NC" and the form code is "CL", the address is reconfirmed in
                ' a separate dialog. If it is not verified, focus returns to the main email box,
                ' whichever box raised the event.
                If ((sender.Text.ToString <> "" And frmOptions = "NC") And (mcGlbformcode = "CL")) Then
                    Dim mfrmdataarr = New frmReconfirmData
                    mfrmdataarr.mcoption = "Email"
                    mfrmdataarr.mcvalue = ctxtGencorreemail.Text.ToString.Trim
                    Dim mSResult As DialogResult = mfrmdataarr.ShowDialog(Me)
                    If mfrmdataarr.pbverified = False Then
                        ctxtGencorreemail.Focus()
                        Exit Sub
                    End If
                End If
                If mVGlbValues(16) = "CL" Or mVGlbValues(16) = "CO" Or mVGlbValues(16) = "CM" Or mVGlbValues(16) = "CI" Or mVGlbValues(16) = "AS" Or mVGlbValues(16) = "SM" Then
                    checkemailidinld(sender.Text, "input1", leldfirmname.EditValue)
                End If
            End If
        Catch ex As System.Exception
            handle_error(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Sends a field value to the verifycurcldata REST resource as "key-value" segments. A reply
    ''' starting with "OK" means it was accepted; any other reply has its text after the first two
    ''' characters shown as the message.
    ''' </summary>
    Sub checkemailidinld(ByRef lcdata As String, ByRef lcoption As String, ByRef lcFirmname As String)
        Dim xmlseg As ArrayList
        If mcGlbformcode = "" Then
            Exit Sub
        End If
        ' The caller only uses codes other than "LD", so the check always runs from there.
        If mVGlbValues(16) <> "LD" Then
            Dim messagechar As String = ""
            xmlseg = New ArrayList
            Try
                xmlseg.Add("ACNTRANS")
                xmlseg.Add("Class-" + mcGlbformcode)
                xmlseg.Add("Field-" + lcoption)
                xmlseg.Add("FirmCode-" + lcFirmname)
                xmlseg.Add("Fieldvalue-" + lcdata)
                xmlseg.Add("FirmGroup-" + ctxtLDowncode.Text.Trim)
                xmlseg.Add("SUBBRANCH-N")
                ' Concatenation yields the segment "ROWS-0".
                xmlseg.Add("ROWS-" & 0)
                Dim _response As String = gf_PostADGRestService("adgcmclmastresource/verifycurcldata", xmlseg, gcAuthorizedCheckerCodes, gcAuthorizedPassword, gcRestServerList(0), 1)
                ' A reply shorter than two characters makes Substring throw, and the Catch below
                ' handles that.
                If _response.Substring(0, 2) <> "OK" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(_response.Substring(2), "Invalid Entry..." & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
            Catch ex As System.Exception
                handle_error(ex, Nothing)
            End Try
        End If
    End Sub


End Class
