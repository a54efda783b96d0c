' Drives the nominee details screen's toolbar, search and transmit actions. Toolbar clicks on
' brMainMenu become Nominee events, and the handlers here open a search or browse dialog, load the
' chosen client's nominee and client details, and reset every delete check box. pEditMode decides
' which of the LD, CDSL and NSDL tabs are usable. Enablevalidatebtn reads those tab states, so
' Nomineeenablectrl has to run before it. The transmit handler checks the application's row in
' t_nominee_delete before it unlocks the form for editing; Option Compare Text makes string
' comparisons here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports CCMService.Common
Imports Renci
Imports CCMService
Imports System.ServiceModel
Imports System.Xml.Serialization
Imports System.IO
Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Private mcTB As LDToolBar
    Private mCommon As LDcommonFunctions
    Dim cliid As Integer
    Public Event NomineeAdd As NomineeAddEventHandler
    Public Event NomineeEdit As NomineeEditEventHandler
    Public Event NomineeSave As NomineeSaveEventHandler
    Public Event NomineeFind As NomineeFindEventHandler
    Public Event NomineeCancel As NomineeCancelEventHandler
    Dim ApplnNo As Integer
    Dim pEditMode As Integer
    Dim pcFindFlg As String
    Dim objclimst As TORVEDOR.clsClientMaster

    ''' <summary>
    ''' Maps toolbar item names to the form's Nominee events, so the real work happens in whichever
    ''' handlers subscribe; an item name not listed does nothing.
    ''' </summary>
    Private Sub Frmldmast_Click(sender As Object, e As ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "ButAdd"
                    RaiseEvent NomineeAdd()
                Case "ButEdit"
                    RaiseEvent NomineeEdit()
                Case "ButSave"
                    RaiseEvent NomineeSave()
                Case "ButCancel"
                    RaiseEvent NomineeCancel()
                Case "ButFind"
                    RaiseEvent NomineeFind()
            End Select
        Catch ex As Exception
            ShowErrorMessage(ex, Me)

        End Try

    End Sub
    Private Sub btnFind_Click() Handles Me.NomineeSearch
        Dim FrmCommonsearch As New frmCommonSearch
        Try
            GC.Collect()
            ' Sets the global that tells the shared search dialog to search branches.
            glbPn_Commonsearch = "Branch"
            Dim drs As DialogResult = FrmCommonsearch.ShowDialog(Me)

            If FrmCommonsearch.pcSearchRetString <> "" Then
                Dim pcSearchCommonString As String = FrmCommonsearch.pcSearchRetString ' retrieve string from dialog
                ' The dialog returns fields joined by "/": field 0 is the branch code and field 4
                ' the client id, so "B01/a/b/c/123" sets branch B01 and cliid 123. A string with
                ' fewer than five fields throws and lands in the Catch.
                Dim pcArraySearchCommonString() As String = Split(pcSearchCommonString, "/", -1, CompareMethod.Text)
                glbPn_BranchCode = pcArraySearchCommonString(0).ToString
                cliid = pcArraySearchCommonString(4).ToString
                ' Nominee details load before client details, and both are keyed by the same
                ' client id.
                GetNomDetails(CStr(cliid))
                getclientdetails(CStr(cliid))


            End If
            ' Runs even when nothing was picked, so tab states always follow the current pEditMode
            ' after a search.
            Call Nomineeenablectrl()
            cmdTransmit.Enabled = False
            FrmCommonsearch.Close()
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        Finally
            FrmCommonsearch.Dispose()
        End Try
    End Sub
    Private Sub btnFind2_click() Handles Me.NomineeFind

        Try
            GC.Collect()
            Dim FrmCommonsearch As New FrmCommonBrowse
            ' Mode 2 builds the browse list for the current branch and trade date; mode 10, below,
            ' builds the lookup for the row the user chose.
            Dim strsql As String = objclimst.getnomineedetail(glbPn_BranchCode, 2, "", "", glbPn_TradeDate)
            With FrmCommonsearch
                .pcBrowFormCap = "Select " & Me.Text
                .Width = 500
                .pcBrowQuery = strsql
                .pcBrowseInputString = "49"
                Dim drs As DialogResult = .ShowDialog(Me)
            End With

            ' Cancelling the browse returns early and leaves the form exactly as it was.
            If FrmCommonsearch.pcBrowRetString = String.Empty Then FrmCommonsearch.Dispose() : Exit Sub

            Dim clsvalid As New clsValidate
            strsql = objclimst.getnomineedetail(glbPn_BranchCode, 10, FrmCommonsearch.pcBrowRetString, "", glbPn_TradeDate)
            FrmCommonsearch.Dispose()
            ' GetRecord turns the lookup query into the client key. An empty result skips loading,
            ' but the check box reset below still runs.
            Dim CliResult As String = clsvalid.GetRecord(strsql, glbPn_TradeDate)
            If CliResult <> "" Then
                GetNomDetails(CliResult)
                getclientdetails(CliResult)
            End If
            ' Clears every delete flag, so a freshly loaded record starts with nothing marked for
            ' removal.
            cmdTransmit.Enabled = False
            chkldfstnomdelete.Checked = False
            chkldfstnomguardelete.Checked = False
            chkldsndnomdelete.Checked = False
            chkldthnomdelete.Checked = False
            chkldsndnomguardelete.Checked = False
            chkldthnomguardelete.Checked = False
            chkcdslfhnmdelete.Checked = False
            chkcdslfhnmguardelete.Checked = False
            chkcdslshnmdelete.Checked = False
            chkcdslthnmdelete.Checked = False
            chkcdslshnmguardelete.Checked = False
            chkcdslthnmguardelete.Checked = False
            chknsdlfhnomdelete.Checked = False
            chknsdlshnomdelete.Checked = False
            chknsdlthnomdelete.Checked = False
            chknsdlfhnomguardelete.Checked = False
            chknsdlshnmguardelete.Checked = False
            chknsdlthnomguardelete.Checked = False
            Call Nomineeenablectrl()
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' pEditMode works as a sum of 1 for LD, 2 for CDSL and 4 for NSDL; for example, 5 = 1 + 4
    ''' enables LD and NSDL and disables CDSL. Mode 1 disables CDSL and NSDL but leaves LD as it
    ''' was, and any value outside 1 to 7 changes nothing.
    ''' </summary>
    Private Sub Nomineeenablectrl()
        If pEditMode = 1 Then
            tabCDSLdetails.Enabled = False
            tabNSDLdetails.Enabled = False
        End If
        If pEditMode = 2 Then
            tabLDdetails.Enabled = False
            tabCDSLdetails.Enabled = True
            tabNSDLdetails.Enabled = False
        End If
        If pEditMode = 3 Then
            tabLDdetails.Enabled = True
            tabCDSLdetails.Enabled = True
            tabNSDLdetails.Enabled = False
        End If
        If pEditMode = 4 Then
            tabLDdetails.Enabled = False
            tabCDSLdetails.Enabled = False
            tabNSDLdetails.Enabled = True
        End If
        If pEditMode = 5 Then
            tabLDdetails.Enabled = True
            tabCDSLdetails.Enabled = False
            tabNSDLdetails.Enabled = True
        End If
        If pEditMode = 6 Then
            tabLDdetails.Enabled = False
            tabCDSLdetails.Enabled = True
            tabNSDLdetails.Enabled = True
        End If
        If pEditMode = 7 Then
            tabLDdetails.Enabled = True
            tabCDSLdetails.Enabled = True
            tabNSDLdetails.Enabled = True
        End If
    End Sub
    Private Sub Transmit_Click() Handles Me.NomineeTransmit
        Dim strSQL As String = ""
        Dim strSQL1 As String = ""
        Dim tbLDNominee As New DataTable

        ' These grids and incapacity tabs are enabled before the verification check, so they stay
        ' enabled even if the user declines or the record is already verified.
        grconcdslnominee.Enabled = True
        grconcdslnmguardian.Enabled = True
        GrconnsdlNom.Enabled = True
        grconnsdlguar.Enabled = True
        grconldnom.Enabled = True
        grconldguar.Enabled = True
        tablcdslincap.Enabled = True
        Tabnsdlincap.Enabled = True


        Dim strNomineedelet As String = "SELECT * FROM t_nominee_delete"
        strNomineedelet = "SELECT * FROM t_nominee_delete"
        strNomineedelet = strNomineedelet & " WHERE"
        strNomineedelet = strNomineedelet & " application_number=" & ApplnNo & ""

        ' For trade date "IT001", a random nonce is appended after "--", making it a trailing SQL
        ' comment, so the same query encrypts to different text each time. The encrypted text is
        ' what gFetchDataTable receives.
        If glbPn_TradeDate = "IT001" Then
            glbPn_SqlNonce = CStr(SecureRnd())
            strNomineedelet = strNomineedelet & "--" & glbPn_SqlNonce
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Unencrypted SQL: " & strNomineedelet)
            strNomineedelet = CommonCryptoEngine.EncryptSql(strNomineedelet, "<sql-encryption-key>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted SQL: " & strNomineedelet)
        End If
        tbLDNominee = gFetchDataTable(strNomineedelet, glbPn_TradeDate)

        ' Reads only the first row, so the query must return at least one row for ApplnNo.
        Dim strLDPerflPdone = tbLDNominee.Rows(0)("PerflPdone").ToString
        Dim strLDPerupdflstate = tbLDNominee.Rows(0).Item("PerupdflstateD").ToString
        Dim strLDNomineeMinorFlag = tbLDNominee.Rows(0).Item("NomineeMinorFlag").ToString
        ' Editing is offered only when PerupdflstateD is 0 and NomineeMinorFlag is not "1";
        ' otherwise the already-verified message is shown.
        If (strLDPerflPdone <> "No" Or strLDPerflPdone <> "NO") And strLDPerupdflstate = 0 And strLDNomineeMinorFlag <> "1" Then
            Dim strail = "Transmit"
            Dim strCapI = "Proceed?"
            Dim strConfirm As Boolean = ConfirmFromPg(strail, strCapI)
            If strConfirm = False Then Exit Sub
            Try
                ' Records that the form is in transmit mode for any later code that reads
                ' pcFindFlg.
                pcFindFlg = "Transmit"
                mCommon.LD_EnableChange(Me, True)
                mcTB.LD_EnableDisableToolBar(brMainMenu, "ButAdd")
                ' After the toolbar helper updates the bar, Add and Find are disabled again by
                ' name, so a new record or a search can't interrupt the edit.
                For Each item As Object In brMainMenu.Items
                    If item.Name = "ButAdd" Or item.Name = "ButFind" Then item.Enabled = False
                Next


                ' The guardian group is usable only while the nominee is marked as a minor.
                If chkldnomineeminor.CheckState = CheckState.Checked Then
                    grpldguardiandetails.Enabled = True
                Else
                    grpldguardiandetails.Enabled = False
                End If
                ctxtclientcode.Enabled = False
                ctxtClientName.Enabled = False
                ctxtAccountType.Enabled = False
                cTxtLdStatus.Enabled = False
                cTxtCdslStatus.Enabled = False
                cTxtNsdlStatus.Enabled = False
                ctxtLdCode.Enabled = False
                ctxtCdslBoId.Enabled = False
                ctxtNsdlBoId.Enabled = False
                ntxtcdslproduct.Enabled = False
                lecdslcuststatus.Enabled = False
                lecdslcustsubstatus.Enabled = True


                ' Has to come after the tab states are set, since it enables PAN verify buttons
                ' only on tabs that are enabled.
                Enablevalidatebtn()
                cmdTransmit.Enabled = False


            Catch ex As Exception
                ShowErrorMessage(ex, Me)

            End Try
        Else
            XtraMessageBox.Show("InFormation is already verified ,you cant update the Information") ' if information is already verified
        End If
    End Sub
    ''' <summary>
    ''' Only the LD and CDSL tabs have verify buttons here, so an enabled NSDL tab changes nothing.
    ''' </summary>
    Private Sub Enablevalidatebtn()
        If tabLDdetails.Enabled Then
            btnldnomineepanverify.Enabled = True
            btnldshnompanverify.Enabled = True
            btnldthnompanverify.Enabled = True
        End If
        If tabCDSLdetails.Enabled Then
            btncdslnomineepanveri.Enabled = True
            btncdsl2ndnompanveri.Enabled = True
            btncdsl3rdnompanveri.Enabled = True
            btncdslnmguardianpanveri.Enabled = True
            btncdsl2ndnmguarpanveri.Enabled = True
            btncdsl3rdnmguarpanveri.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns a value in [0, 1). Four random bytes form a UInt32, shifting right by 8 keeps the
    ''' top 24 bits (0 to 16777215), and dividing by 16777216 (2^24) scales them. The largest result
    ''' is 16777215/16777216, about 0.99999994, which a Single holds exactly.
    ''' </summary>
    Private Shared Function SecureRnd() As Single
        Dim bytes(3) As Byte
        Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
            rng.GetBytes(bytes)
        End Using
        Return CSng((BitConverter.ToUInt32(bytes, 0) >> 8) / 16777216.0)
    End Function

End Class
