' Mirrors nominee and guardian entries typed into this control onto matching fields of two sibling
' detail controls reached through gc_frmMain: loUsrCDSLDetails and loUsrNSDLDetails. Each handler
' branches on the shared gc_iType transaction type. New and Modify write to the CDSL control.
' Delete and Revise write only to the NSDL control, and only in some handlers. dup and demat write
' to CDSL and, in some handlers, to NSDL as well. Revoke, Verify, Reject and any other value write
' nothing. Option Compare Text makes the file's string comparisons, such as the empty-text checks,
' case-insensitive.
Option Compare Text

Imports System.Data.Common
Imports CCMService.Entity
Imports CCMService.Common
Imports System.Drawing.Text
Imports clientlevel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region " Control Events "

    ''' <summary>
    ''' Telephone takes priority. If ctxtldshnomtel1 has any text, it feeds the CDSL phone field and
    ''' its AccessibleDescription. Otherwise the mobile value does, even when that is empty. Both
    ''' telephone events and the mobile change event land here, so editing either box recomputes the
    ''' choice. For example, clearing the telephone makes the mobile number appear in the CDSL
    ''' field.
    ''' </summary>
    Private Sub ctxtldshnommobile_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldshnomtel1.Validated, ctxtldshnomtel1.EditValueChanged, ctxtldshnommobile.EditValueChanged

        Select Case gc_iType
            Case E_TransactionType.e_New, E_TransactionType.e_Modify, E_TransactionType.e_dup, E_TransactionType.e_demat
                If ctxtldshnomtel1.Text <> "" Then
                    ' The CDSL field receives the result of cs_updatetext with an empty first
                    ' argument, not the raw text. The AccessibleDescription copied on the next
                    ' line always comes from the same box whose value was chosen.
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnomPhone.Text = cs_updatetext("", ctxtldshnomtel1.Text)
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnomPhone.Properties.AccessibleDescription = ctxtldshnomtel1.Properties.AccessibleDescription

                Else
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnomPhone.Text = cs_updatetext("", ctxtldshnommobile.Text)
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnomPhone.Properties.AccessibleDescription = ctxtldshnommobile.Properties.AccessibleDescription
                End If
            ' Delete, Revoke, Verify, Reject and any other type have no body here, so in those
            ' modes the target phone fields keep whatever they held.
            Case E_TransactionType.e_Delete
            Case E_TransactionType.e_Revise
                ' The NSDL phone field follows the same telephone-first choice made above.
                gc_frmMain.loUsrNSDLDetails.ctxtnsdl2ndnomntelno.Text = If(ctxtldshnomtel1.Text <> "", ctxtldshnomtel1.Text, ctxtldshnommobile.Text)
            Case E_TransactionType.e_Revoke
            Case E_TransactionType.e_Verify
            Case E_TransactionType.e_Reject
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Splits the guardian's full name on single spaces into first, middle and last name for the
    ''' CDSL control. Split on an empty string yields one empty element, so clearing the name blanks
    ''' all three CDSL parts. Consecutive spaces produce empty elements: "A  B" splits into three
    ''' items, giving first A, an empty middle and last B.
    ''' </summary>
    Private Sub ctxtldshguarname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldshguarname.Validated

        Select Case gc_iType
            Case E_TransactionType.e_New, E_TransactionType.e_Modify
                ' sender is late-bound, so .Text is resolved at run time on whichever control
                ' raised Validated.
                Dim strname() As String = Split(sender.Text, " ", , CompareMethod.Text)
                If strname.Count = 1 Then
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname.Text = strname(0).ToString()
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarmiddlename.Text = ""
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarlastname.Text = ""
                End If
                ' Two words fill first and last and leave the middle blank, so a middle name is
                ' never set without a last name.
                If strname.Count = 2 Then
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname.Text = strname(0).ToString()
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarlastname.Text = strname(1).ToString()
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarmiddlename.Text = ""
                End If
                If strname.Count = 3 Then
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname.Text = strname(0).ToString()
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarmiddlename.Text = strname(1).ToString()
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarlastname.Text = strname(2).ToString()
                End If
                ' Beyond three words, the tail is rejoined into the last name. "A B C D" gives
                ' first A, middle B and last "C D", from String.Join over indices 2 and 3.
                If strname.Count > 3 Then
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname.Text = strname(0).ToString()
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarmiddlename.Text = strname(1).ToString()
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarlastname.Text = String.Join(" ", strname, 2, strname.Length - 2)
                End If


            ' These modes store the whole unsplit name in the single NSDL guardian field.
            Case E_TransactionType.e_Delete, E_TransactionType.e_Revise
                gc_frmMain.loUsrNSDLDetails.ctxtnsdl2ndnomguarname.Text = sender.Text
            Case E_TransactionType.e_dup, E_TransactionType.e_demat
                ' This is the same split as the New/Modify branch. Afterward, the full name is
                ' also copied to NSDL, so both controls receive the guardian name in these modes.
                Dim strname() As String = Split(sender.Text, " ", , CompareMethod.Text)
                If strname.Count = 1 Then
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname.Text = strname(0).ToString()
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarmiddlename.Text = ""
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarlastname.Text = ""
                End If
                If strname.Count = 2 Then
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname.Text = strname(0).ToString()
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarlastname.Text = strname(1).ToString()
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarmiddlename.Text = ""
                End If
                If strname.Count = 3 Then
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname.Text = strname(0).ToString()
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarmiddlename.Text = strname(1).ToString()
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarlastname.Text = strname(2).ToString()
                End If
                If strname.Count > 3 Then
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname.Text = strname(0).ToString()
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarmiddlename.Text = strname(1).ToString()
                    gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarlastname.Text = String.Join(" ", strname, 2, strname.Length - 2)
                End If
                gc_frmMain.loUsrNSDLDetails.ctxtnsdl2ndnomguarname.Text = sender.Text
            Case E_TransactionType.e_Revoke
            Case E_TransactionType.e_Verify
            Case E_TransactionType.e_Reject
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' The guardian PAN is copied unchanged to CDSL in the four entry modes, and the source
    ''' editor's MaxLength is written into the target's AccessibleDescription. The other modes,
    ''' Delete and Revise included, leave the target untouched.
    ''' </summary>
    Private Sub ctxtldshguarapan_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldshguarapan.Validated

        Select Case gc_iType
            Case E_TransactionType.e_New, E_TransactionType.e_Modify, E_TransactionType.e_dup, E_TransactionType.e_demat
                gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarpan.Text = sender.Text
                gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguarpan.Properties.AccessibleDescription = sender.Properties.MaxLength
            Case E_TransactionType.e_Delete
            Case E_TransactionType.e_Revise
            Case E_TransactionType.e_Revoke
            Case E_TransactionType.e_Verify
            Case E_TransactionType.e_Reject
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Each address handler fires on both EditValueChanged and Validated, so the target tracks
    ''' every edit and is refreshed again when focus leaves. Routing is CDSL for New/Modify, NSDL
    ''' for Delete/Revise and both for dup/demat.
    ''' </summary>
    Private Sub ctxtldshguaradd1_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldshguaradd1.Validated, ctxtldshguaradd1.EditValueChanged


        Select Case gc_iType
            Case E_TransactionType.e_New, E_TransactionType.e_Modify
                gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress1.Text = sender.Text
            Case E_TransactionType.e_Delete, E_TransactionType.e_Revise
                ' Delete mode writes here, unlike the phone and PAN handlers, which ignore Delete.
                gc_frmMain.loUsrNSDLDetails.ctxtnsdl2ndguaraddress1.Text = sender.Text
            Case E_TransactionType.e_dup, E_TransactionType.e_demat
                gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress1.Text = sender.Text
                gc_frmMain.loUsrNSDLDetails.ctxtnsdl2ndguaraddress1.Text = sender.Text
            Case E_TransactionType.e_Revoke
            Case E_TransactionType.e_Verify
            Case E_TransactionType.e_Reject
            Case Else

        End Select

    End Sub

    Private Sub ctxtldshguaradd2_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldshguaradd2.Validated, ctxtldshguaradd2.EditValueChanged

        Select Case gc_iType
            Case E_TransactionType.e_New, E_TransactionType.e_Modify
                gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress2.Text = sender.Text
            Case E_TransactionType.e_Delete, E_TransactionType.e_Revise
                gc_frmMain.loUsrNSDLDetails.ctxtnsdl2ndguaraddress2.Text = sender.Text
            Case E_TransactionType.e_dup, E_TransactionType.e_demat
                gc_frmMain.loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress2.Text = sender.Text
                gc_frmMain.loUsrNSDLDetails.ctxtnsdl2ndguaraddress2.Text = sender.Text
            Case E_TransactionType.e_Revoke
            Case E_TransactionType.e_Verify
            Case E_TransactionType.e_Reject
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' The third address line uses the same mode split and the same two triggering events as the
    ''' first two lines.
    ''' </summary>
    Private Sub ctxtldshguaradd3_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldshguaradd3.Validated, ctxtldshguaradd3.EditValueChanged

        Select Case gc_iType
            Case E_TransactionType.e_New, E_TransactionType.e_Modify
                gc_frmMain.loUsrCDSLDetails.ctxtcdsl3rdnmguaraddress3.Text = sender.Text
            Case E_TransactionType.e_Delete, E_TransactionType.e_Revise
                gc_frmMain.loUsrNSDLDetails.ctxtnsdl3rdguaraddress3.Text = sender.Text
            Case E_TransactionType.e_dup, E_TransactionType.e_demat
                gc_frmMain.loUsrCDSLDetails.ctxtcdsl3rdnmguaraddress3.Text = sender.Text
                gc_frmMain.loUsrNSDLDetails.ctxtnsdl3rdguaraddress3.Text = sender.Text
            Case E_TransactionType.e_Revoke
            Case E_TransactionType.e_Verify
            Case E_TransactionType.e_Reject
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Country goes only to the CDSL lookup editor, trimmed of surrounding spaces. Both Text and
    ''' EditValue are set, so the editor's value, and not just its displayed text, carries the
    ''' country. No NSDL field is written in any mode.
    ''' </summary>
    Private Sub ctxtldshguarcountry_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldshguarcountry.Validated, ctxtldshguarcountry.EditValueChanged

        Select Case gc_iType
            Case E_TransactionType.e_New, E_TransactionType.e_Modify, E_TransactionType.e_dup, E_TransactionType.e_demat
                gc_frmMain.loUsrCDSLDetails.lecdsl2ndnmguarcountry.Text = sender.Text.ToString.Trim
                gc_frmMain.loUsrCDSLDetails.lecdsl2ndnmguarcountry.EditValue = sender.Text.ToString.Trim
            Case E_TransactionType.e_Delete

            Case E_TransactionType.e_Revise

            Case E_TransactionType.e_Revoke

            Case E_TransactionType.e_Verify

            Case E_TransactionType.e_Reject

            Case Else

        End Select

    End Sub

#End Region

End Class
