' Builds the contact-details part of a request module, where the user ticks which contact fields
' apply and only those inputs get switched on. At construction the mobile and email relation
' lookups are filled by running a query for the current client and binding the result by
' DESCRIPTION and PARAMETER_SI_NO. Both fill routines share the lsSql and lo_data fields,
' resetting them before each use. Text comparison mode makes the Select Case on checked item names
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common

Public Class UCContactRequest
    Inherits UCRequestModuleBase

    ''' <summary>
    ''' Scratch query text shared by both fill routines; each one resets it before building its own
    ''' command.
    ''' </summary>
    Private lsSql As String = ""
    Private lo_data As DataTable = Nothing

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FillInstance()
    End Sub
    ''' <summary>
    ''' Both relation lists load from the constructor, so FrmDalvezoPCR.CurrentCommonClientNumber
    ''' must already hold the right client when this control is created; a later client change does
    ''' not reload them.
    ''' </summary>
    Private Sub FillInstance()
        FillMobileRelation()
        FillRelation()
    End Sub
    Private Sub ControlInvalidValueException(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs)
        ' Setting Ignore keeps the editor from raising its own error for the invalid value, so the
        ' tooltip is the only feedback shown.
        e.ExceptionMode = ExceptionMode.Ignore
        moCcmTooltip.ShowToolTip(sender, "Should not be less than 10 digits.")
    End Sub
    Private Sub ControlKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' When ValidateNumber returns False, marking the key handled drops the character before it
        ' reaches the editor.
        If (moCcmValidation.ValidateNumber(e, False, True) = False) Then
            e.Handled = True
            moCcmTooltip.ShowToolTip(sender, "Accepts only numeric values", , , True)
        End If
    End Sub
    Private Sub FillMobileRelation()
        lsSql = ""
        lo_data = Nothing
        ' The client number is joined straight into the command text, so the lookup reflects
        ' whichever client is current when this runs.
        lsSql = "PCRYT8 " & FrmDalvezoPCR.CurrentCommonClientNumber & ", 'M'"
        ' Under encryption a fresh random token is appended and kept in gsQryRandom, and the plain
        ' text is logged before it is encrypted.
        If gsEncryption = 1 Then
            gsQryRandom = CStr(Rnd())
            lsSql &= " rand " & gsQryRandom
            Logger.WriteLog(LogCategory.Sql, "FillRelationCCM : " & lsSql)
            lsSql = CommonCryptoEngine.EncryptSql(lsSql, "ENCRYPTION_KEY_PLACEHOLDER")
        End If

        ' The same gsEncryption flag is passed so FillData can treat the command text as encrypted
        ' or plain.
        lo_data = FillData(lsSql, gsEncryption)

        leMobileRelation.Properties.DataSource = lo_data
        ' The lookup shows DESCRIPTION, while its EditValue holds the matching PARAMETER_SI_NO.
        leMobileRelation.Properties.DisplayMember = "DESCRIPTION"
        leMobileRelation.Properties.ValueMember = "PARAMETER_SI_NO"
        lo_data.Dispose()
    End Sub

    Private Sub FillRelation()
        lsSql = ""
        lo_data = Nothing
        ' Builds the same command text as the mobile lookup, then binds the result to the email
        ' relation editor.
        lsSql = "PCRYT8 " & FrmDalvezoPCR.CurrentCommonClientNumber & ", 'M'"
        If gsEncryption = 1 Then
            gsQryRandom = CStr(Rnd())
            lsSql &= " rand " & gsQryRandom
            Logger.WriteLog(LogCategory.Sql, "FillRelationCCM : " & lsSql)
            lsSql = CommonCryptoEngine.EncryptSql(lsSql, "ENCRYPTION_KEY_PLACEHOLDER")
        End If

        lo_data = FillData(lsSql, gsEncryption)


        leEmailRelation.Properties.DataSource = lo_data
        leEmailRelation.Properties.DisplayMember = "DESCRIPTION"
        leEmailRelation.Properties.ValueMember = "PARAMETER_SI_NO"
        lo_data.Dispose()
    End Sub

    Private Sub ctxtSubContactDetails_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ctxtSubContactDetails.ButtonClick
    End Sub

#Region "CHECKEDIT"
    ''' ----------------------------------------------------------------------''
    ''' <summary>
    ''' This function enables the textbox based on the selection
    ''' in the checked comboedit.
    ''' </summary>
    ''' <remarks>
    ''' Function is used to enable the textbox based on the selection
    ''' in the checked comboedit.
    ''' </remarks>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">A CloseUpEventArgs that contains the event data.
    ''' Here event comes when user change cotact details combo box</param>
    Private Sub CheckedChanged(
                  ByVal sender As Object,
                  ByVal e As DevExpress.XtraEditors.Controls.CloseUpEventArgs) Handles ctxtSubContactDetails.CloseUp
        Dim loText As String = ""
        Dim loItem As String = ""

        ' The checked combo's text lists the ticked items joined by its separator character.
        loText = CStr(ctxtSubContactDetails.Text.ToString())
        For lsCounter As Integer = 0 To ((ctxtSubContactDetails.Properties.Items.Count) - 1)

            loItem = ctxtSubContactDetails.Properties.Items(lsCounter).ToString()
            ' Each token is trimmed and must equal an item name exactly, so with a comma separator
            ' the text "Email, Mobile No" enables the email and mobile number fields but not
            ' "Mobile No1" or "Email CC".
            If Array.Exists(loText.Split(ctxtSubContactDetails.Properties.SeparatorChar), Function(s) String.Equals(s.Trim(), loItem, StringComparison.OrdinalIgnoreCase)) Then

                ' Names are matched case-insensitively here because of Option Compare Text; a
                ' checked name with no Case leaves every control unchanged, and unticking an item
                ' never disables its control again.
                Select Case loItem
                    Case "Std Code"
                        cTxtStdCode.Enabled = True
                    Case "Residence No"
                        ntxtResNo.Enabled = True
                    Case "Office No"
                        ntxtOffNo.Enabled = True
                    Case "Office Fax No"
                        ntxtFaxNo.Enabled = True
                    Case "Mobile No"
                        ntxtMobNo.Enabled = True
                    Case "Mobile No1"
                        ntxtMobNo1.Enabled = True
                    Case "Email"
                        ctxtEmail.Enabled = True
                    Case "Email CC"
                        ctxtEmailCC.Enabled = True
                    Case "Mobile No Relation"
                        leMobileRelation.Enabled = True
                    Case "Email Relation"
                        leEmailRelation.Enabled = True
                    Case "Mobile No Send"
                        chkMobile.Enabled = True
                    Case "Email Send"
                        chkEmail.Enabled = True
                End Select

            End If

        Next
    End Sub


#End Region

End Class
