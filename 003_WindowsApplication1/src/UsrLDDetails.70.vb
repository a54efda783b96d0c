' Mirrors guardian and nominee details entered on this control into the matching fields of the
' CDSL and NSDL detail controls held by ModMain.MainForm. Each handler reads ModMain.CurrentBsType
' when it fires and routes the value from that. The Up types only ever feed CDSL, the EB types
' only ever feed NSDL, and the Sm types feed CDSL and also NSDL for name and address. Nothing is
' stored here, so targets are overwritten on every event and the last edit wins. Business types
' missing from a handler's Select leave the targets untouched, and Option Compare Text makes the =
' and <> string tests case-insensitive.
Option Compare Text

Imports CCMService.Entity
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Wired to edits of both phone fields and to landline validation, so the CDSL phone is
    ''' recomputed whichever one changes. Landline wins whenever it is non-empty, and the mobile is
    ''' used only when landline is empty. The AccessibleDescription of the chosen field travels with
    ''' its text. For example, with an empty landline and a filled mobile, the mobile text is passed
    ''' through ModMain.ReplaceWhiteSpace with BsTypesTrans.bs3rdparty. BsUpEBTxn has no case here,
    ''' so nothing is copied for it.
    ''' </summary>
    Private Sub NomineePhone_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldthnomtel1.Validated, ctxtldthnommobile.EditValueChanged, ctxtldthnomtel1.EditValueChanged
        Select Case ModMain.CurrentBsType
            Case LdSchil.BsType.BsUpMstr, LdSchil.BsType.BsUpTxn,
                 LdSchil.BsType.BsSmMstr, LdSchil.BsType.BsSmTxn
                If ctxtldthnomtel1.Text <> "" Then
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnomPhone.Text = ModMain.ReplaceWhiteSpace(BsTypesTrans.bs3rdparty, ctxtldthnomtel1.Text)
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnomPhone.Properties.AccessibleDescription = ctxtldthnomtel1.Properties.AccessibleDescription
                Else
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnomPhone.Text = ModMain.ReplaceWhiteSpace(BsTypesTrans.bs3rdparty, ctxtldthnommobile.Text)
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnomPhone.Properties.AccessibleDescription = ctxtldthnommobile.Properties.AccessibleDescription
                End If

            Case LdSchil.BsType.BsSmEBTxn
                ' The NSDL field follows the same landline-first choice, copied without the
                ' ReplaceWhiteSpace call used in the other branch.
                ModMain.MainForm.loUsrNSDLDetails.ctxtnsdl3rdnomntelno.Text = If(ctxtldthnomtel1.Text <> "", ctxtldthnomtel1.Text, ctxtldthnommobile.Text)
        End Select
    End Sub

    ''' <summary>
    ''' Splits the guardian name on BsTypesTrans.bs3rdparty and spreads the parts over the CDSL
    ''' first, middle and last name fields; each branch writes all three so stale values are
    ''' cleared. One part fills first only, two give first and last with middle blank, and three map
    ''' in order. With more than three, parts from index 2 on are rejoined with the same separator
    ''' into the last name: five parts p0 to p4 give first p0, middle p1, last p2 to p4 joined. An
    ''' empty name splits into one empty part, clearing all three fields.
    ''' </summary>
    Private Sub GuardianName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldthguarname.Validated
        Dim lsname As String()
        Select Case ModMain.CurrentBsType
            Case LdSchil.BsType.BsUpMstr, LdSchil.BsType.BsUpTxn
                ' sender is typed Object, so Text is resolved by late binding at run time and must
                ' exist on whatever control raised the event.
                lsname = Split(sender.Text, BsTypesTrans.bs3rdparty)
                If lsname.Count = 1 Then
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname.Text = lsname(0).ToString()
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarmiddlename.Text = ""
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarlastname.Text = ""
                End If
                If lsname.Count = 2 Then
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname.Text = lsname(0).ToString()
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarmiddlename.Text = ""
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarlastname.Text = lsname(1).ToString()
                End If
                If lsname.Count = 3 Then
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname.Text = lsname(0).ToString()
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarmiddlename.Text = lsname(1).ToString()
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarlastname.Text = lsname(2).ToString()
                End If
                ' String.Join with start index 2 and count Count minus 2 takes every remaining
                ' part, so no trailing name text is dropped.
                If lsname.Count > 3 Then
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname.Text = lsname(0).ToString()
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarmiddlename.Text = lsname(1).ToString()
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarlastname.Text = String.Join(BsTypesTrans.bs3rdparty, lsname, 2, lsname.Count - 2)
                End If
            ' Same split as the Up branch; the only difference is the unsplit name also copied to
            ' the NSDL guardian name after it.
            Case LdSchil.BsType.BsSmMstr, LdSchil.BsType.BsSmTxn
                lsname = Split(sender.Text, BsTypesTrans.bs3rdparty)
                If lsname.Count = 1 Then
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname.Text = lsname(0).ToString()
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarmiddlename.Text = ""
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarlastname.Text = ""
                End If
                If lsname.Count = 2 Then
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname.Text = lsname(0).ToString()
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarmiddlename.Text = ""
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarlastname.Text = lsname(1).ToString()
                End If
                If lsname.Count = 3 Then
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname.Text = lsname(0).ToString()
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarmiddlename.Text = lsname(1).ToString()
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarlastname.Text = lsname(2).ToString()
                End If
                If lsname.Count > 3 Then
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname.Text = lsname(0).ToString()
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarmiddlename.Text = lsname(1).ToString()
                    ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarlastname.Text = String.Join(BsTypesTrans.bs3rdparty, lsname, 2, lsname.Count - 2)
                End If
                ModMain.MainForm.loUsrNSDLDetails.ctxtnsdl3rdnomguarname.Text = sender.Text
            ' EB types skip the split and hand NSDL the whole name as one string.
            Case LdSchil.BsType.BsUpEBTxn, LdSchil.BsType.BsSmEBTxn
                ModMain.MainForm.loUsrNSDLDetails.ctxtnsdl3rdnomguarname.Text = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' PAN and its AccessibleDescription go to CDSL only, for the four non-EB types; EB types copy
    ''' nothing. Properties is also read from sender by late binding.
    ''' </summary>
    Private Sub GuardianPan_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldthguarpan.Validated
        Select Case ModMain.CurrentBsType
            Case LdSchil.BsType.BsUpMstr, LdSchil.BsType.BsSmMstr, LdSchil.BsType.BsUpTxn, LdSchil.BsType.BsSmTxn
                ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarpan.Text = sender.Text
                ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguarpan.Properties.AccessibleDescription = sender.Properties.AccessibleDescription
        End Select
    End Sub

    Private Sub GuardianAddress1_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldthguaradd1.Validated, ctxtldthguaradd1.EditValueChanged
        Select Case ModMain.CurrentBsType
            Case LdSchil.BsType.BsUpMstr, LdSchil.BsType.BsUpTxn
                ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguaraddress1.Text = sender.Text

            Case LdSchil.BsType.BsUpEBTxn, LdSchil.BsType.BsSmEBTxn
                ModMain.MainForm.loUsrNSDLDetails.ctxtnsdl3rdguaraddress1.Text = sender.Text

            Case LdSchil.BsType.BsSmMstr, LdSchil.BsType.BsSmTxn
                ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguaraddress1.Text = sender.Text
                ModMain.MainForm.loUsrNSDLDetails.ctxtnsdl3rdguaraddress1.Text = sender.Text
        End Select
    End Sub

    Private Sub GuardianAddress2_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldthguaradd2.Validated, ctxtldthguaradd2.EditValueChanged
        Select Case ModMain.CurrentBsType
            Case LdSchil.BsType.BsUpMstr, LdSchil.BsType.BsUpTxn
                ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguaraddress2.Text = sender.Text

            Case LdSchil.BsType.BsUpEBTxn, LdSchil.BsType.BsSmEBTxn
                ModMain.MainForm.loUsrNSDLDetails.ctxtnsdl3rdguaraddress2.Text = sender.Text

            Case LdSchil.BsType.BsSmMstr, LdSchil.BsType.BsSmTxn
                ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguaraddress2.Text = sender.Text
                ModMain.MainForm.loUsrNSDLDetails.ctxtnsdl3rdguaraddress2.Text = sender.Text
        End Select
    End Sub

    Private Sub GuardianAddress3_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldthguaradd3.Validated, ctxtldthguaradd3.EditValueChanged
        Select Case ModMain.CurrentBsType
            Case LdSchil.BsType.BsUpMstr, LdSchil.BsType.BsUpTxn
                ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguaraddress3.Text = sender.Text

            Case LdSchil.BsType.BsUpEBTxn, LdSchil.BsType.BsSmEBTxn
                ModMain.MainForm.loUsrNSDLDetails.ctxtnsdl3rdguaraddress3.Text = sender.Text

            Case LdSchil.BsType.BsSmMstr, LdSchil.BsType.BsSmTxn
                ModMain.MainForm.loUsrCDSLDetails.ctxtcdsl3rdnmguaraddress3.Text = sender.Text
                ModMain.MainForm.loUsrNSDLDetails.ctxtnsdl3rdguaraddress3.Text = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' Like the address handlers, this runs on edit and on validation, but only the Up and Sm types
    ''' reach the CDSL country editor.
    ''' </summary>
    Private Sub GuardianCountry_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldthguarcountry.Validated,
        ctxtldthguarcountry.EditValueChanged
        Select Case ModMain.CurrentBsType
            Case LdSchil.BsType.BsUpMstr, LdSchil.BsType.BsSmMstr, LdSchil.BsType.BsUpTxn, LdSchil.BsType.BsSmTxn
                ' Text and EditValue are both set from the sender's text. The EB business
                ' types copy no country.
                ModMain.MainForm.loUsrCDSLDetails.lecdsl3rdnmguarcountry.Text = sender.Text
                ModMain.MainForm.loUsrCDSLDetails.lecdsl3rdnmguarcountry.EditValue = sender.Text
        End Select
    End Sub

End Class
