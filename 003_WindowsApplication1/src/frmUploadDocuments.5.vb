' Fills the client details and the holder picker once a client code is validated, and starts the
' save step when Save is clicked. The validation handler runs several queries built by
' objutil.getuploaddocument with the trimmed client code. The first query sets the client name,
' account type and strAcType, which is passed to callaccountstatus. Later queries decide which
' entries cboHolderNo gets. Text comparison mode makes string equality checks here
' case-insensitive.
Option Compare Text

Imports DevExpress.Data.Mask.Internal
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports TORVEDOR

Imports DevExpress.XtraRichEdit

Partial Public Class frmUploadDocuments
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set from the geo_status column of the first client row and handed to callaccountstatus.
    ''' </summary>
    Dim strAcType As String
    ''' <summary>
    ''' Builds every SQL string in this part of the class; it is not created in these handlers.
    ''' </summary>
    Dim objutil As clsUtility

    Private Sub ctxtClientCode_Validated(sender As Object, e As EventArgs) Handles ctxtClientCode.Validated
        Dim strSQl As String = ""
        Dim strMsg As String = ""
        ' A blank code changes nothing, so the refresh button and the lists keep their previous
        ' state.
        If ctxtClientCode.Text.Trim() = "" Then
        Else

            cmdRefresh.Enabled = True
            Try
                strSQl = objutil.getuploaddocument(gstrSecurityKey, 7, CStr(gstruserid), "", "1", "", GetDateFormat("", ""), ctxtClientCode.Text.Trim(), "", "", "", Common.ProjectID)
                Dim dtHolder As DataTable = LDCCMBIZLOGIC.clsUploaddocuments.GetData(strSQl, Common.strConnection, Common.DbProvider, Common.DbServers(0), strMsg, Common.ProjectID)
                If dtHolder IsNot Nothing Then
                    If dtHolder.Rows.Count > 0 Then
                        ctxtClientName.Visible = True

                        ' PadRight(20) pads shorter names with spaces to 20 characters and leaves
                        ' longer names whole.
                        ctxtClientName.Text = dtHolder.Rows(0)("person_name").ToString.PadRight(20)
                        leActype.Text = dtHolder.Rows(0)("ac_type")
                        strAcType = dtHolder.Rows(0)("geo_status")
                        callaccountstatus(strAcType)
                    Else
                        ' An unknown code clears both boxes, so the check on the code further down
                        ' ends the handler before any list is rebuilt.
                        ctxtClientCode.Text = ""
                        ctxtClientName.Text = ""
                        ctxtClientCode.Focus()

                    End If
                End If
                dtHolder = Nothing

                If ctxtClientCode.Text.Trim() = "" Then Exit Sub

                Dim clsvalt As New clsValidate
                Dim strHolders As String = ""

                strSQl = objutil.getuploaddocument(gstrSecurityKey, 8, "", "", "", "", "", ctxtClientCode.Text.Trim(), "", "", "", Common.ProjectID)
                strHolders = clsvalt.GetRecord(strSQl, Common.ProjectID).ToString

                cboHolderNo.Properties.Items.Clear()

                Dim iindex As Integer

                ' "Select Holder" always sits at index 0, and the SelectedIndex below points at
                ' it.
                iindex = cboHolderNo.Properties.Items.Add("Select Holder")
                ' Query result "" adds no holder entry, "1" adds First Holder, and "2" adds First
                ' and Second Holder. Any other value also adds none.
                If strHolders = "" Then
                ElseIf strHolders = "2" Then
                    cboHolderNo.Properties.Items.Add("First Holder")
                    iindex = cboHolderNo.Properties.Items.Add("Second Holder")
                ElseIf strHolders = "1" Then
                    cboHolderNo.Properties.Items.Add("First Holder")
                End If
                cboHolderNo.SelectedIndex = 0

                ' The signatory entry and the PAN lookup are loaded only under this company
                ' setting.
                If gArrConfig(16) = EnumCompany.EvtaRia Then
                    Dim strcount As String = ""
                    strSQl = objutil.getuploaddocument(gstrSecurityKey, 9, "", "", "", "", "", ctxtClientCode.Text.Trim(), "", "", "", Common.ProjectID)

                    strcount = clsvalt.GetRecord(strSQl, Common.ProjectID).ToString
                    ' CDbl throws on a blank or non-numeric result, and the Catch at the end
                    ' reports it.
                    If CDbl(strcount) > 0 Then
                        iindex = cboHolderNo.Properties.Items.Add("SIGNATORY DETAILS")
                    End If

                    strSQl = objutil.getuploaddocument(gstrSecurityKey, 10, "", "", "", "", "", ctxtClientCode.Text.Trim(), "", "", "", Common.ProjectID)

                    With lePoaPanNumber.Properties
                        .DataSource = LDCCMBIZLOGIC.clsUploaddocuments.GetData(strSQl, Common.strConnection, Common.DbProvider, Common.DbServers(0), strMsg, Common.ProjectID).DefaultView
                        .ShowPopupShadow = False
                        ' The column is added only on the first load, so validating again does not
                        ' add a second PAN column.
                        If lePoaPanNumber.Properties.Columns.Count = 0 Then
                            .Columns.Add(New LookUpColumnInfo("PanNo", 20, "PAN No"))
                        End If
                        .DisplayMember = "PanNo"
                        .ValueMember = "PanNo"
                    End With
                End If

                ' Nomination and HUF are appended after any signatory entry, and each is added
                ' only when its count is above zero.
                strSQl = objutil.getuploaddocument(gstrSecurityKey, 11, "", "", "", "", "", ctxtClientCode.Text.Trim(), "", "", "", Common.ProjectID)
                strHolders = clsvalt.GetRecord(strSQl, Common.ProjectID).ToString
                If CDbl(strHolders) > 0 Then
                    iindex = cboHolderNo.Properties.Items.Add("Nomination")
                End If
                strSQl = objutil.getuploaddocument(gstrSecurityKey, 12, "", "", "", "", "", ctxtClientCode.Text.Trim(), "", "", "", Common.ProjectID)
                strHolders = clsvalt.GetRecord(strSQl, Common.ProjectID).ToString
                If CDbl(strHolders) > 0 Then
                    iindex = cboHolderNo.Properties.Items.Add("HUF")
                End If
            Catch ex As Exception
                ClientExceptionMsgBox(ex, Me)
            End Try
        End If
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' A hold flag of "Y" ignores the click.
        If gstrHoldCod = "Y" Then
            Exit Sub
        End If

        Try
            ' The OTP setting decides whether "Y" or "N" is passed to animation_call.
            If gstrEnabelOTP = "Y" Then
                animation_call("Y"c)
            Else
                animation_call("N"c)
            End If
            ' Runs only after animation_call returns, so the button stays enabled if that call
            ' throws.
            cmdSave.Enabled = False

        Catch ex As Exception
            ClientExceptionMsgBox(ex, Me)
        End Try

    End Sub
End Class
