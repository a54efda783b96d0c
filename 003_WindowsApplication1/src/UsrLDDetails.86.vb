' Handles the PAN-verify buttons for two holders of the ld section, fills and reads a DDPI lookup,
' and filters keystrokes in four editors. Each PAN handler reads the PAN from the editor's
' AccessibleDescription, checks it against the group tax-status list or passes it to
' obj.VerifyPAN. The DDPI lookup must be bound in HandleCreated before EditValueChanged can copy
' the DPCode of the chosen row. Option Compare Text makes every = string test below ignore case.
' The handlers share the form-level obj, ActiveFirmID and StrRandom.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Events"

    ''' <summary>
    ''' The button's Text decides whether PanREQ is passed to VerifyPAN. Its Tag decides whether the
    ''' tax-status check can run instead of VerifyPAN.
    ''' </summary>
    Private Sub btnldshpanverify_Click(sender As Object, e As EventArgs) Handles btnldshpanverify.Click

        Dim strpan As String = String.Empty

        Try
            ' With no BO type set, the handler returns without any message.
            If obj.StrBOType = "" Then Exit Sub
            ' If the Text does not match, strpan stays empty.
            If sender.Text = ADMChngeNSDL Then
                strpan = PanREQ
            End If

            If sender.Tag = ADMChngeNSDL Then
                ' And does not short-circuit, so both Trim comparisons always run. The PAN is read
                ' from AccessibleDescription, not from the editor's Text.
                If ctxtldshpan.Properties.AccessibleDescription.Trim <> PanNA And ctxtldshpan.Properties.AccessibleDescription.Trim <> PanAP Then
                    If LkBtypeCtype = CtypeINA2 And ctxtldshpan.Properties.AccessibleDescription.Trim.Length = 10 Then
                        ' The result of AllowedPAN is matched against the tax-status list below.
                        ' The PAN, name and date of birth come from this holder's fields.
                        Dim StrAllowedPAN = AllowedPAN(ctxtldshpan.Properties.AccessibleDescription.Trim, ctxtldshname.Text.Trim, "", ddpldshdob.Text.ToString.Trim, obj, False, sender.Text)
                        If NewCDSLBo2 = ChkNo And ADMNSDL = ChkYes Then
                            If ObjGrouptaxstatus.Trim <> "" Then

                                ' Example: "'A','B'" loses its quotes and splits into {"A","B"}.
                                ' Contains uses the default comparer, so unlike the = tests it is
                                ' case-sensitive.
                                Dim strsplit As String() = ObjGrouptaxstatus.Replace("'", "").Split(",")
                                Dim containsanyItem = strsplit.Contains(StrAllowedPAN)
                                If containsanyItem Then
                                    Dim Result As DialogResult = XtraMessageBox.Show(SuspenCDSLMSG, InvalidPANMSG)
                                    ctxtldshpan.Focus()
                                    Exit Sub
                                Else
                                    ' Setting this CDSL field to 1 marks the PAN as accepted on
                                    ' this path.
                                    obj.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = CStr(1)
                                End If
                            Else
                                ' An empty tax-status list gives the same message as a match, so
                                ' this path refuses every PAN.
                                XtraMessageBox.Show(SuspenCDSLMSG, InvalidPANMSG)
                                ctxtldshpan.Focus()
                                Exit Sub
                            End If
                        Else
                            ' Outside the NewCDSLBo2/ADMNSDL combination, the PAN is accepted
                            ' without checking the list.
                            obj.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = CStr(1)
                        End If
                    Else
                        ' If the ctype differs or the PAN is not 10 characters long, the handler
                        ' falls back to VerifyPAN.
                        obj.VerifyPAN(strpan)
                    End If
                Else
                    obj.VerifyPAN(strpan)
                End If

            Else
                obj.VerifyPAN(strpan)
            End If

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as the ld sh handler but on the th fields, so a change to one usually needs the
    ''' same change in the other.
    ''' </summary>
    Private Sub btnldthpanverify_Click(sender As Object, e As EventArgs) Handles btnldthpanverify.Click
        Dim strpan As String = String.Empty
        Try
            If obj.StrBOType = "" Then Exit Sub
            If sender.Text = ADMChngeNSDL Then
                strpan = PanREQ
            End If

            If sender.Tag = ADMChngeNSDL Then
                If ctxtldthpan.Properties.AccessibleDescription.Trim <> PanNA And ctxtldthpan.Properties.AccessibleDescription.Trim <> PanAP Then
                    If LkBtypeCtype = CtypeINA2 And ctxtldthpan.Properties.AccessibleDescription.Trim.Length = 10 Then
                        Dim StrAllowedPAN = AllowedPAN(ctxtldthpan.Properties.AccessibleDescription.Trim, ctxtldthname.Text.Trim, "", ddpldthdob.Text.ToString.Trim, obj, False, sender.Text)

                        If NewCDSLBo2 = ChkNo And ADMNSDL = ChkYes Then
                            If ObjGrouptaxstatus.Trim <> "" Then

                                Dim strsplit As String() = ObjGrouptaxstatus.Replace("'", "").Split(",")
                                Dim containsanyItem = strsplit.Contains(StrAllowedPAN)
                                If containsanyItem Then
                                    Dim Result As DialogResult = XtraMessageBox.Show(SuspenCDSLMSG, InvalidPANMSG)
                                    ctxtldthpan.Focus()
                                    Exit Sub
                                Else
                                    obj.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = CStr(1)
                                End If
                            Else
                                Dim Result As DialogResult = XtraMessageBox.Show(SuspenCDSLMSG, InvalidPANMSG)
                                ctxtldthpan.Focus()
                                Exit Sub
                            End If
                        Else
                            obj.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = CStr(1)
                        End If
                    Else
                        obj.VerifyPAN(strpan)
                    End If
                Else
                    obj.VerifyPAN(strpan)
                End If

            Else
                obj.VerifyPAN(strpan)
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Only the two CDSL BO types copy the code. GetColumnValue relies on the DPCode column that
    ''' HandleCreated adds.
    ''' </summary>
    Private Sub ctxtCDSLDDPIID_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtCDSLDDPIID.EditValueChanged

        If obj.StrBOType = uiBOTYPECDSI Or obj.StrBOType = uiBOTYPECDST Then
            If Not ctxtCDSLDDPIID.Text.Trim = "" Then
                ctxtCDSLDDPICode.Text = Me.ctxtCDSLDDPIID.GetColumnValue("DPCode").ToString.Trim
            End If
        End If

    End Sub

    ''' <summary>
    ''' The lookup is rebuilt every time the handle is created. DataSource is cleared first, so the
    ''' If below always holds.
    ''' </summary>
    Friend Sub ctxtCDSLDDPIID_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtCDSLDDPIID.HandleCreated

        Dim strWhere As String = String.Empty
        Dim strError As String = String.Empty
        Dim index As Int32
        Try
            With Me.ctxtCDSLDDPIID
                .Properties.DataSource = Nothing
                If .Properties.DataSource Is Nothing Then
                    ' ActiveFirmID is shared state set from the firm picker. A null EditValue
                    ' throws here and goes to HandleException.
                    ActiveFirmID = Me.leldfirmname.EditValue.ToString
                    ' Doubling single quotes keeps the firm name inside the SQL literal.
                    strWhere &= "Firm = '" & Me.leldfirmname.EditValue.ToString.Replace("'", "''") & "'"
                    strWhere &= " AND nBusinessPartnerType = 2"

                    If CDbl(EncryptFlag) = 1 Then
                        Dim rndBytes(3) As Byte
                        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider
                            rng.GetBytes(rndBytes)
                        End Using
                        ' Four random bytes become a UInt32, and >> 8 keeps the top 24 bits (0 to
                        ' 16777215). Dividing by 16777216 gives a value in [0, 1). For example,
                        ' 33554432 >> 8 = 131072, and 131072 / 16777216 = 0.0078125.
                        StrRandom = CStr(CSng((BitConverter.ToUInt32(rndBytes, 0) >> 8) / 16777216))
                        strWhere = strWhere & "" & StrRandom
                        ' The clause is logged before it is encrypted.
                        Logger.WriteLog(LogCategory.Debug, "" & strWhere)
                        strWhere = CommonCryptoEngine.EncryptSql(strWhere, "YOUR_SQL_ENCRYPTION_KEY")
                    End If

                    ' Errors from the fetch come back in strError, not as an exception.
                    .Properties.DataSource = PoPulateClientsDetails(strWhere, DBEmpId, DBEmpPass, IntServID(0), strError, EncryptFlag).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never

                    ' Columns are added only when none exist, so a re-created handle does not add
                    ' them twice.
                    If .Properties.Columns.Count = 0 Then
                        index = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DpName", 20, "OOOO"))
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DPCode", 20, "PPPP"))
                        index = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DpInternalId", 20, "IID"))
                    End If

                    ' DpInternalId is the bound value but hidden. DpName is what the user sees.
                    .Properties.Columns("DpInternalId").Visible = False
                    .Properties.DisplayMember = "DpName"
                    .Properties.ValueMember = "DpInternalId"
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

                End If
            End With

        Catch ex As Exception
            HandleException(ex, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' One keypress filter serves four editors. The rule name is built from the runtime type, so a
    ''' TextEdit looks up "TextEditSwitch". A rejected key is replaced with ChrW(0), which drops it.
    ''' </summary>
    Private Sub ctxtNSDLDDPICode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtSebiMTFfinclmt.KeyPress,
                                                                                            ctxtNSDLDDPICode.KeyPress, ctxtCDSLDDPICode.KeyPress, ctxtCDSLDDPIID.KeyPress
        Try

            Dim Validtion As New clsValidate.CustomValidationRule
            If Not Validtion.Validate(sender, e.KeyChar, sender.GetType.Name & "Switch", "", False) Then e.KeyChar = ChrW(0)

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

#End Region
End Class
