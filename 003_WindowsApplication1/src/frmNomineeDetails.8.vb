' Saves edited nominee details for a depository client and reloads the form's displays afterwards.
' FillDetailsinGrid sends a labelled list of cached client fields, plus the new status and nominee
' choices, to a stored procedure, and refreshes on an "OK" reply. cmdTransmit_Click asks for
' confirmation and saves the current nominee key. When PAN-wise update is checked, it repeats the
' save for each client picked in the PAN list, then refreshes. The cdsl fields are shared state
' that must be filled before either method runs. Option Compare Text makes string comparisons
' ignore case, so the "OK" check also accepts "ok".
Option Compare Text

Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.UserSkins
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Nominee key saved first by the transmit handler and passed to every refresh call there.
    ''' </summary>
    Private cdslnomineekey As Integer
    Private pan As String
    Private cdslcity As String
    Private cdslbankMicr As String
    Private cdslbankIfsc As String
    Private cdslstate As String
    Private cdslcountry As String
    Private cdsl_company_id As String
    Private cdslclientid As String
    Private cdslclientStatus As String
    Private cdslclientsubStatus As String
    Private cdslclientsubno As String
    Private cdslbenefmobileNo As String
    Private cdslbankname As String
    Private cdslbankaccno As String
    Private cdslclientname1 As String
    Private cdslclientaddress1 As String
    Private cdslclientaddress2 As String
    ''' <summary>
    ''' Builds the per-client query text used during PAN-wise updates.
    ''' </summary>
    Private objCCMMaster As TORVEDOR.clsClientMaster

    Private Function FillDetailsinGrid(ByVal folio As Integer) As Boolean
        Dim fields As New ArrayList
        Dim Message As String = ""
        Dim dtResult As New DataTable
        Dim strselect As String = ""
        strselect = ""

        ' The wait form stays up only while the list is built and is closed before the stored
        ' procedure call.
        WaitForm.Instance("Loading values.....", Me) = True
        With fields
            .Add("Please verify details.")
            .Add("PAN: " + pan)
            .Add("Folio: " + CStr(folio))
            .Add("Client ID: " + LDCCMGENERAL.CLIENTCODE)
            .Add("Client Name: " + cdslclientname1)
            .Add("Adrs1: " + cdslclientaddress1)
            .Add("Adrs2: " + cdslclientaddress2)
            .Add("City: " + cdslcity)
            .Add("State: " + cdslstate)
            .Add("Country: " + cdslcountry)
            .Add("DPID: " + cdsl_company_id)
            .Add("Benef Owner Code: " + cdslclientid)
            .Add("Client Status: " + cdslclientStatus)
            .Add("Client Sub Status: " + cdslclientsubStatus)
            .Add("Changes:")
            ' These values come from editors, so & turns their Object EditValue into text.
            .Add("New Client Status: " & lecdslcuststatus.EditValue)
            .Add("New Client Sub Status: " & lecdslcustsubstatus.EditValue)
            .Add("Client Sub Status No: " + cdslclientsubno)
            .Add("Mobile No: " + cdslbenefmobileNo)
            .Add("Nominee Statement: " & leCDSLNomineeDetStatement.EditValue)
            .Add("Bank Name: " + cdslbankname)
            .Add("Bank Acc No: " + cdslbankaccno)
            .Add("MICR: " + cdslbankMicr)
            .Add("IFSC: " + cdslbankIfsc)

            WaitForm.Instance("", Nothing) = False

            Dim Result As String = ""
            ' Each entry is a "Label: value" line, from the verification header down to the bank
            ' details.
            Result = LDCCMDB.ISMSG_ONLY1("sp_clientMstnomineerecord", fields, LDCCMGENERAL.ReportCon, LDCCMGENERAL.ReportUser, LDCCMGENERAL.USERINFO(0), 1)
            ' The reply must be at least two characters long for Substring to run.
            If Not Result.Substring(0, 2) = "OK" Then
                ' The reply's last character is dropped before it is shown.
                Dim msg As DialogResult = XtraMessageBox.Show(Result.Substring(0, Result.Length - 1), "Error")
                Return False
            Else
                ' The first three refreshes take the folio, and the rest take the nominee key from
                ' the last load.
                ShowLdrecord(folio)
                ShowCDSLRecord(folio)
                CDSLDetailsinDDF(folio)
                ShowcdslnomineeRecord(cdslnomineekey)
                ShowcdslnmguardianRecord(cdslnomineekey)
                ShownsdlnomineeRecord(cdslnomineekey)
                ShownsdlguardianRecord(cdslnomineekey)
            End If
        End With
        Return True
    End Function

    Private Sub cmdTransmit_Click(sender As Object, e As EventArgs) Handles cmdTransmit.Click
        Try
            ' The answer is held as a String, and each Case compares it with a DialogResult value
            ' through implicit conversion.
            Dim strAnswer As String = XtraMessageBox.Show("Do you want to update this record in database", "Confirm - " & Me.Text, MessageBoxButtons.YesNoCancel)
            Select Case strAnswer
                Case Windows.Forms.DialogResult.Yes
                    WaitForm.Instance("Loading values.....", Me) = True
                    ' If the current record fails to save, the PAN loop and the refresh are both
                    ' skipped.
                    If SaveRecord(cdslnomineekey) = False Then
                        Exit Sub
                    End If

                    Dim strcomparef As String = String.Empty
                    Dim dtups As New DataTable
                    Dim folio As Integer = 0
                    Dim nomineekey As Integer = 0
                    Dim strBenOwncode As String = ""
                    If chkPANwiseUpdate.Checked = True Then
                        ' Selected clients arrive as one "/"-separated string; an empty selection
                        ' jumps straight to the refresh.
                        strcomparef = lePANClientDetails.SelectedKeys
                        Dim panClientArr() As String
                        If strcomparef.Trim = "" Then
                            GoTo itsbypan
                        End If
                        ' For example, "A/B" splits into A and B, and each is saved in turn.
                        panClientArr = Split(strcomparef, "/", , CompareMethod.Text)
                        For Each str As String In panClientArr

                            ' Mode 3 builds a lookup for one client; only the first returned row's
                            ' folio and nominee key are used.
                            strBenOwncode = objCCMMaster.getnomineedetail(LDCCMGENERAL.DPTYPE, 3, str, "", LDCCMGENERAL.DBCODE)
                            dtups = LDCCMGENERAL.GetData(strBenOwncode, LDCCMGENERAL.DBCODE)
                            If dtups.Rows.Count > 0 Then
                                folio = dtups.Rows(0)("folio")
                                nomineekey = dtups.Rows(0)("nomineekey")
                                ' The first failed save ends the loop, so later clients and the
                                ' refresh are skipped.
                                If SaveRecord(nomineekey) = False Then
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
' Both paths meet here, and every refresh uses cdslnomineekey, even the calls that take a folio in
' FillDetailsinGrid.
itsbypan:
                    '-----
                    ShowLdrecord(cdslnomineekey)
                    ShowCDSLRecord(cdslnomineekey)
                    CDSLDetailsinDDF(cdslnomineekey)
                    ShowcdslnomineeRecord(cdslnomineekey)
                    ShowcdslnmguardianRecord(cdslnomineekey)
                    ShownsdlnomineeRecord(cdslnomineekey)
                    ShownsdlguardianRecord(cdslnomineekey)
                    '-----

                Case Windows.Forms.DialogResult.No
                    Exit Sub

                Case Windows.Forms.DialogResult.Cancel
                    ' Cancel clears the form, while No leaves it untouched.
                    ResetForm()

            End Select
        Catch ex As Exception
            LDCCMGENERAL.ErrorHandler(ex, Nothing)
        End Try
    End Sub
End Class
