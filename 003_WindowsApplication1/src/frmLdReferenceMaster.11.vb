' Handlers for a reference-master form. Lookup editors fill their lists once, when their window
' handle is created, by running a query string from objDBSqlLdSchil through GetDBData. The
' permanent-address fields can mirror the correspondence address, and PAN and Aadhaar inputs are
' checked. getadhardetail stores the full and masked Aadhaar values in form fields (mcld* or
' mcFATCA*). The Validated handlers compare typed text against those masked values when
' ClientDetails(16) is "AXIS", so a masked comparison only means something after getadhardetail
' has run. Option Compare Text makes the = and <> string comparisons here case-insensitive.
Option Compare Text

Imports System
Imports CCMService.Authentication
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports CCMService.Entity
Imports System.Math
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports ZensatroSchil
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Web.Script.Serialization
Imports System.Data
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Text.Json
Imports System.Linq
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.Compression.Internal
Imports System.Net.Http
Imports Renci.SshNet
Imports ChilkatDotNet4
Imports CCMService.Common


Partial Public Class frmLdReferenceMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole


    Private Sub leUBOCode_HandleCreated(sender As Object, e As EventArgs) Handles leUBOCode.HandleCreated
        Dim strUBOcode As String = ""
        Dim lstrquery As String = ""
        Try
            ' The DataSource test makes the query and column setup run only once per control, so a
            ' recreated handle does not add a duplicate UBO_CODE column.
            If leUBOCode.Properties.DataSource Is Nothing Then
                strUBOcode = objDBSqlLdSchil.getUBOcode(commonVariables.LoggedInBranchCode, 1, "", commonVariables.Server)
                With leUBOCode
                    .Properties.DataSource = GetDBData(strUBOcode, commonVariables.ConnInServer, commonVariables.trn, commonVariables.cnt(0), lstrquery, commonVariables.Server).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Pressing Space closes the open popup.
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("UBO_CODE", 20, LdMessageConstants.strUBOcode))
                    .Properties.DisplayMember = "UBO_CODE"
                    .Properties.ValueMember = "UBO_CODE"
                End With
            Else
            End If
        Catch ex As Exception
            ' A failing query or binding goes to SendErrorToText instead of the user. The next
            ' HandleCreated retries only if DataSource is still Nothing.
            commonVariables.SendErrorToText(ex, Nothing)
        End Try
    End Sub
    Private Sub chkGenSameasCorresp_CheckedChanged(sender As Object, e As EventArgs) Handles chkGenSameasCorresp.CheckedChanged
        Try
            ' Checking the box copies the correspondence address into the permanent address.
            ' Unchecking it clears every permanent field.
            If chkGenSameasCorresp.Checked = True Then
                ctxtPerAdd1.Text = ctxtAdd1.Text
                ctxtPerAdd2.Text = ctxtAdd2.Text
                ctxtPerAdd3.Text = ctxtAdd3.Text

                ' Longer state names are cut to their first 25 characters without trimming. For
                ' example, a 30-character name keeps characters 1 to 25. Shorter names are
                ' trimmed.
                If leState.Text.Length > 25 Then
                    lePerState.Text = leState.Text.Substring(0, 25)
                Else
                    lePerState.Text = leState.Text.Trim
                End If
                ctxtPerCity.Text = TxtEditCity.Text.Trim
                ctxtPerCountry.Text = TxtEditCountry.Text.Trim
                ntxtPerPinCode.Text = ntxtPinCode.Text
            Else
                ctxtPerAdd1.Text = ""
                ctxtPerAdd2.Text = ""
                ctxtPerAdd3.Text = ""
                ctxtPerCity.Text = ""
                ctxtPerCountry.Text = ""
                ntxtPerPinCode.Text = ""
                ' The state lookup is cleared through EditValue, not Text, so no list entry stays
                ' selected.
                lePerState.EditValue = Nothing
            End If
        Catch ex As Exception
            commonVariables.SendErrorToText(ex, Nothing)
        End Try
    End Sub
    Private Sub leFatherSpouseFlag_HandleCreated(sender As Object, e As EventArgs) Handles leFatherSpouseFlag.HandleCreated
        Dim strFatherspouseflag As String = ""
        Dim lstrquery As String = ""
        Try
            ' sender is used late-bound through With. Any lookup raising this event gets the same
            ' setup.
            With sender
                If .Properties.DataSource Is Nothing Then
                    ' Mode 1 of getFatherspouseflag supplies the CODE rows for the flag list. The
                    ' prefix handler below uses mode 2.
                    strFatherspouseflag = objDBSqlLdSchil.getFatherspouseflag(commonVariables.LoggedInBranchCode, 1, commonVariables.Server)
                    .Properties.DataSource = GetDBData(strFatherspouseflag, commonVariables.ConnInServer, commonVariables.trn, commonVariables.cnt(0), lstrquery, commonVariables.Server).DefaultView
                    ' Both columns bind to CODE. The first is hidden further down, so the popup
                    ' shows only the second column, which has an empty caption.
                    .Properties.Columns.Add(New LookUpColumnInfo("CODE", 10, "CODE"))
                    .Properties.Columns.Add(New LookUpColumnInfo("CODE", 10, ""))
                    .Properties.ValueMember = "CODE"
                    .Properties.DisplayMember = "CODE"
                    .Properties.AutoComplete = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            commonVariables.SendErrorToText(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' This one handler fills both the father/spouse prefix and the referred prefix lookups. With
    ''' sender targets whichever control raised the event.
    ''' </summary>
    Private Sub leFatherSpousePrefix_HandleCreated(sender As Object, e As EventArgs) Handles leFatherSpousePrefix.HandleCreated, leReferredPrefix.HandleCreated
        Dim strFatherspouseflag As String = ""
        Dim lstrquery As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    strFatherspouseflag = objDBSqlLdSchil.getFatherspouseflag(commonVariables.LoggedInBranchCode, 2, commonVariables.Server)
                    .Properties.DataSource = GetDBData(strFatherspouseflag, commonVariables.ConnInServer, commonVariables.trn, commonVariables.cnt(0), lstrquery, commonVariables.Server).DefaultView

                    .Properties.Columns.Add(New LookUpColumnInfo("PREFIX_TYPE", 10, "TITLE"))
                    .Properties.DisplayMember = "PREFIX_TYPE"
                    .Properties.ValueMember = "PREFIX_TYPE"
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.AutoComplete = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            commonVariables.SendErrorToText(ex, Nothing)
        End Try
    End Sub
    Private Sub leListOfKYCDocument_Validated(sender As Object, e As EventArgs) Handles leListOfKYCDocument.Validated
        ' When RegMaintain_Click is empty, the handler returns and leaves the enabled state of
        ' ctxtOtherKYCDocument as it was.
        If RegMaintain_Click = "" Then Exit Sub
        ' Only when the chosen document text matches LdMessageConstants.strListKYC can the
        ' free-text other-document box be edited.
        If leListOfKYCDocument.Text.Trim.ToUpper = LdMessageConstants.strListKYC Then
            ctxtOtherKYCDocument.Enabled = True
        Else
            ctxtOtherKYCDocument.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Looks up the Aadhaar record for aadharnumber and fills one pair of form fields. client
    ''' "AXIS" fills the mcld fields and "FATCA" fills the mcFATCA fields. The result is the masked
    ''' number when ClientDetails(16) is "AXIS", otherwise the full number.
    ''' </summary>
    Private Function getadhardetail(ByVal aadharnumber As String, ByVal client As String) As String
        Dim strgetbank As String = "", lstrquery As String = ""
        Dim dtbankname As New DataTable
        Dim returnadhar As String
        strgetbank = objDBSqlValidation.validateadhar(commonVariables.LoggedInBranchCode, 1, aadharnumber, commonVariables.Server)
        dtbankname = GetDBData(strgetbank, commonVariables.ConnInServer, commonVariables.trn, commonVariables.cnt(0), lstrquery, commonVariables.Server)
        ' With no matching row, or with a client value other than the two handled, no field is
        ' changed.
        If dtbankname.Rows.Count > 0 Then
            If client = "AXIS" Then
                If commonVariables.ClientDetails(16) = "AXIS" Then
                    mcldaadharnumber = dtbankname.Rows(0)("AADHAR_NUMBER").ToString()
                    mcldmaskaadharnumber = dtbankname.Rows(0)("MASK_AADHAR_NUMBER").ToString()
                    returnadhar = mcldmaskaadharnumber
                Else
                    mcldaadharnumber = dtbankname.Rows(0)("AADHAR_NUMBER").ToString()
                    returnadhar = mcldaadharnumber
                End If
            ElseIf client = "FATCA" Then
                If commonVariables.ClientDetails(16) = "AXIS" Then
                    mcFATCAaadharnumber = dtbankname.Rows(0)("AADHAR_NUMBER").ToString()
                    mcFATCAmaskaadharnumber = dtbankname.Rows(0)("MASK_AADHAR_NUMBER").ToString()
                    returnadhar = mcFATCAmaskaadharnumber
                Else
                    mcFATCAaadharnumber = dtbankname.Rows(0)("AADHAR_NUMBER").ToString()
                    returnadhar = mcFATCAaadharnumber
                End If
            Else
            End If
        Else
        End If
        ' returnadhar is never assigned on the no-row or unknown-client paths, so callers can
        ' receive Nothing.
        Return returnadhar
    End Function
    Private Sub ctxtPAN_Validating(sender As Object, e As CancelEventArgs) Handles ctxtpanNo.Validating
        Dim strgetvalidatepan As String = ""
        ' Any row returned by the PAN query is taken as an existing record with the same PAN.
        strgetvalidatepan = objDBSqlValidation.validatePAN(commonVariables.LoggedInBranchCode, 1, ctxtpanNo.Text.Trim, commonVariables.Server)
        Dim dtvalidatepan As New DataTable
        ' This uses the two-argument commonVariables.GetDBData, not the form's GetDBData used
        ' elsewhere.
        dtvalidatepan = commonVariables.GetDBData(strgetvalidatepan, commonVariables.Server)
        If dtvalidatepan.Rows.Count = 0 Then
            Exit Sub
        Else
            If dtvalidatepan.Rows.Count > 0 Then
                ' The handler warns and moves focus back to the PAN box. e.Cancel is left unset,
                ' so keeping the user there rests on the Focus call.
                Dim result As DialogResult = XtraMessageBox.Show(LdMessageConstants.strDuplicatePANExists, LdMessageConstants.strDuplicatePAN)
                ctxtpanNo.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub ctxtUniqueId_Validated(sender As Object, e As EventArgs) Handles ctxtUniqueId.Validated
        ' Only length is checked here, after trimming. An entry of 12 or more characters passes,
        ' including a masked one containing '*'.
        If ctxtUniqueId.Text.Trim.ToString.Length < 12 Then
            XtraMessageBox.Show("Aadhar no should be of 12 digit.", "Check No")
            sender.Focus()
        Else
            If commonVariables.ClientDetails(16) = "AXIS" Then
                ' For the AXIS client, text containing '*' must equal the masked value stored by
                ' getadhardetail. Text without '*' skips this comparison.
                If mcldmaskaadharnumber <> ctxtUniqueId.Text And ctxtUniqueId.Text.Contains("*") Then
                    XtraMessageBox.Show("Aadhar no does not match", "Check No")
                    ctxtUniqueId.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub
    Private Sub ctxtFatcaIDNumber_Validated(sender As Object, e As EventArgs) Handles ctxtFatcaIDNumber.Validated
        If commonVariables.ClientDetails(16) = "AXIS" Then
            ' The same masked-value check as the Aadhaar box, against mcFATCAmaskaadharnumber.
            ' This box has no length check, and non-AXIS clients are not checked at all.
            If mcFATCAmaskaadharnumber <> ctxtFatcaIDNumber.Text And ctxtFatcaIDNumber.Text.Contains("*") Then
                Dim result As DialogResult = XtraMessageBox.Show("Aadhar no does not match", "Check No")
                ctxtFatcaIDNumber.Focus()
                Exit Sub
            End If
        Else
        End If
    End Sub


End Class
