' Handles nominee entry on this form: Escape offers to cancel the application, and F10 opens the
' client lookup and then reloads the form for the chosen client through gettransdtls. The
' validation handlers, the text-change handler and getCdslSubstatusTitle do nothing while
' mstrcomcltcode is empty. The relation drop-downs fill themselves from mObjMasterLookup queries
' run through dbConnection. Errors in these handlers are logged with SaveErrorInXML rather than
' shown. Option Compare Text makes every string comparison in the file case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Dim mintcomclno As Integer
    Dim mstrcomcltcode As String
    Dim mObjMasterLookup As TORVEDOR.clsMasterLookup

    ''' <summary>
    ''' Despite its name, this handler is wired to the form's own KeyDown event, not to the
    ''' first-name box.
    ''' </summary>
    Private Sub ctxtcdslnomineefirstname_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Dim strClientCode As String = ""
        Dim dtclient As New DataTable
        Dim strclientcodes As String = ""
        Dim ctrlkey

        Try
            ctrlkey = Keys.ControlKey
            If e.KeyCode = Keys.Escape Then

                ' Choosing Yes runs CancelApplication and then falls through to the F10 test,
                ' which cannot match because the key is Escape.
                Select Case XtraMessageBox.Show("Do You wish to Cancel the Application. ?", "CONFIRMATION", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    Case DialogResult.Yes
                        Call CancelApplication()

                    Case DialogResult.No
                        Exit Sub
                End Select

            End If

            If e.KeyCode = Keys.F10 Then


                frmClientLookup.SendToBack()
                frmClientLookup.mcloption = "N" 'for non mtmain search
                frmClientLookup.MdiParent = Nothing ' isssue in formstartposition.CenterScreen doesent work for normal form only work for form whoose mdiparenet as mdimain 
                frmClientLookup.StartPosition = FormStartPosition.Manual
                Dim x As Integer
                Dim y As Integer
                ' For a top-level form, Location is in screen coordinates. An 800x600 form
                ' therefore places the lookup at screen point (400,300), not at the form's centre.
                x = Me.Width / 2
                y = Me.Height / 2
                frmClientLookup.Location = New Point(x, y)
                Dim vttlcode As DialogResult = frmClientLookup.ShowDialog(Me)

                ' If the lookup closes with mcclientcode still empty, the current entries are left
                ' as they are and nothing is loaded.
                If frmClientLookup.mcclientcode = "" Then
                    Exit Sub
                End If


                ' Clearing comes before the load so that values from the previous client cannot
                ' survive into the newly loaded one.
                objcommon.LD_ClearControls(Me)

                mintcomclno = frmClientLookup.mccomclno
                Call gettransdtls(frmClientLookup.mccomclno)
            End If
        Catch ex As Exception
            Call SaveErrorInXML(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' The prompt only appears when a first name has been entered and the last name is blank. Focus
    ''' is sent back with Focus(), and e.Cancel is not set.
    ''' </summary>
    Private Sub ctxtcdslnomineelastname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslnomineelastname.Validating
        Try
            If (mstrcomcltcode = "") Then
                Exit Sub
            End If




            If ctxtcdslnomineefirstname.Text.Trim <> "" Then
                If ctxtcdslnomineelastname.Text.Trim = "" Then
                    XtraMessageBox.Show("Enter Minor's Guardian Detail", "Validation")
                    ctxtcdslnomineelastname.Focus()
                    Exit Sub
                End If
            End If


        Catch ex As Exception
            Call SaveErrorInXML(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtcdslnomineefirstname_TextChanged(sender As Object, e As EventArgs) Handles ctxtcdslnomineefirstname.TextChanged
        Try
            If (mstrcomcltcode = "") Then
                Exit Sub
            End If

        Catch ex As Exception
            Call SaveErrorInXML(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This single handler serves all three nominee date editors. sender is late-bound, so its Text
    ''' and Name are resolved at run time. Text that CDate cannot parse throws, and the exception is
    ''' logged.
    ''' </summary>
    Private Sub ddpcdslnomineedob_Validating(sender As Object, e As CancelEventArgs) Handles ddpcdslnomineedob.Validating, ddpcdsl2ndnomdob.Validating, ddpcdsl3rdnomdob.Validating
        Try
            If (mstrcomcltcode = "") Then
                Exit Sub
            End If
            If sender.Text = "" Then Exit Sub
            If Not (ValidDOB(CDate(sender.Text), sender.Name)) Then
                ' Setting Cancel keeps focus in the date editor whose value ValidDOB rejected.
                e.Cancel = True
            End If
        Catch ex As Exception
            Call SaveErrorInXML(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the description from the first row of the substatus query. It returns an empty
    ''' string when mstrcomcltcode is empty, when the query returns Nothing, or when there are no
    ''' rows. The ByRef code is only read.
    ''' </summary>
    Friend Function getCdslSubstatusTitle(ByRef strsubstatuscode As String) As String


        getCdslSubstatusTitle = ""


        If (mstrcomcltcode = "") Then
            getCdslSubstatusTitle = getCdslSubstatusTitle
            Exit Function
        End If


        Dim strSQL As String = ""
        Dim dttemp As DataTable
        Dim strEsignFlag As String = ""


        strSQL = mObjMasterLookup.getCDSLSubstatus(gstrClientType, 1, strsubstatuscode, gstrdbname)

        dttemp = dbConnection(strSQL, gstrdbname)

        If dttemp IsNot Nothing Then
            If dttemp.Rows.Count > 0 Then
                getCdslSubstatusTitle = CType(dttemp.Rows(0).Item(clsCDSLSubstatus.SubStatusDesc), String)
            End If

        End If

        dttemp = Nothing

        getCdslSubstatusTitle = getCdslSubstatusTitle

    End Function

    Private Sub ctxtcdslnominee_Validated(sender As Object, e As EventArgs) Handles ctxtcdslnomineefirstname.Validated

        If (mstrcomcltcode = "") Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Shared by the three nominee email boxes. A value containing a comma skips LD_EmailCheck
    ''' entirely, so only single addresses are checked. A rejected address is wiped with ResetText
    ''' after the message.
    ''' </summary>
    Private Sub EmailValidate(sender As Object, e As CancelEventArgs) Handles ctxtcdslnomineeEmail.Validating, ctxtcdsl2ndnomEmail.Validating, ctxtcdsl3rdnomEmail.Validating
        Try
            Dim objcommon As New LDcommonFunctions
            If (sender.Text.Trim = "") Then
                Exit Sub
            End If

            If sender.EditValue.IndexOf(",") < 0 Then

                If Not (objcommon.LD_EmailCheck(sender.EditValue, False)) Then

                    Dim vtbltitle As DialogResult = XtraMessageBox.Show("Invalid email", "Validation", MessageBoxButtons.OK)

                    sender.ResetText()
                    objcommon = Nothing
                    Exit Sub

                End If
            End If

        Catch ex As Exception
            Call SaveErrorInXML(ex, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' The guardian group can be edited only while the nominee is marked as a minor.
    ''' </summary>
    Private Sub chkcdslnomineminorflag_CheckChanged(sender As Object, e As EventArgs) Handles chkcdslnomineeminorflag.CheckedChanged
        If chkcdslnomineeminorflag.Checked = True Then
            grpcdslnomineeguardian.Enabled = True
        Else
            grpcdslnomineeguardian.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills each relation lookup when its window handle is created. The DataSource check stops a
    ''' re-created handle from running the query again and adding the two columns a second time.
    ''' </summary>
    Private Sub FilllookupRelation(sender As Object, e As EventArgs) Handles lecdslnomrelation.HandleCreated, lecdslshnomrelation.HandleCreated, lecdslthnomrelation.HandleCreated, lecdslgurrelation.HandleCreated, lecdslshgurrelation.HandleCreated, lecdslthgurrelation.HandleCreated


        Dim strSQL As String = ""
        Dim dttemp As DataTable

        Try

            With sender
                If .Properties.DataSource Is Nothing Then

                    strSQL = mObjMasterLookup.getCDSLNomineerelation(gstrClientType, 1, gstrdbname)

                    dttemp = dbConnection(strSQL, gstrdbname)


                    .Properties.DataSource = dttemp.DefaultView


                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(clsCDSLNomineerelation.RelationCode, 10, "Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(clsCDSLNomineerelation.RelationDesc, 10, "Description"))

                    ' The edit box shows the relation code while the stored value is the
                    ' description. Columns(0) is the code column because it is added first, so
                    ' hiding it leaves only descriptions in the dropdown.
                    .Properties.DisplayMember = clsCDSLNomineerelation.RelationCode
                    .Properties.ValueMember = clsCDSLNomineerelation.RelationDesc

                    .Properties.ShowHeader = False

                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.Columns(0).Visible = False


                End If
            End With
        Catch ex As Exception
            Call SaveErrorInXML(ex, Nothing)

        End Try

    End Sub

End Class
