' Copies an income bracket picked on the KRA tab into the matching depository income control on
' the registration form. One Validated handler serves three income lookups and routes by the
' sender's control name. The account type on the registration form then decides whether the CDSL
' code control or the NSDL income control is written. Each target gets a code in EditValue and a
' caption in Text, and any unmatched bracket clears the code and shows NA. Text comparison mode,
' set here, makes every string match below ignore letter case, including the control-name tests
' and the bracket cases.
Option Compare Text

Imports DevExpress.XtraCharts.Designer.Native
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraTreeList.Nodes
Imports Oracle.ManagedDataAccess.Client
Imports CCMService
Imports DevExpress.XtraEditors
Imports SysDec = System.Decimal

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs after any of the three income lookups passes validation. All access to sender is
    ''' late-bound, so Name and EditValue are read from whichever control raised the event. The Name
    ''' strings tested below must match the designer names, apart from case, or the event falls
    ''' through every branch and writes nothing.
    ''' </summary>
    Private Sub lefhkraAnnualIncome_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefhkraAnnualIncome.Validated, leshkraannualincome.Validated, lethkraannualincome.Validated
        ' No copying happens until the registration form holds a client code; an empty code ends
        ' the handler before any other check.
        If ModGlobal.gobjApp.frmRegistration.strClientCode = "" Then
            Exit Sub
        ElseIf (IsDBNull(sender.EditValue)) Then
            Exit Sub
        End If
        ' Rights entry 16 and the application type together gate the copy. The handler stops only
        ' when that right is not Y and the type is KS; if the right is Y, or the type is anything
        ' else, it continues.
        If ModGlobal.gobjApp.arrRights(16) <> "Y" Then
            If ModGlobal.gobjApp.strApplicationType = "KS" Then
                Exit Sub
            End If
        End If

        ' First lookup: the only branch that can write either the CDSL or the NSDL control,
        ' depending on the account type.
        If sender.Name = "lefhkraAnnualIncome" Then
            ' Account type picks the target: 2 or 3 writes the CDSL code control, 4 or 5 writes
            ' the NSDL income control, and any other value leaves both untouched.
            Select Case ModGlobal.gobjApp.frmRegistration.leAcType.EditValue
                Case 2, 3
                    ' Worked example: with account type 3 and bracket 5 to 10 Lacs, lecdslaicode
                    ' gets EditValue 03 and Text Rs.5 to 10 Lakhs. Codes on this scale run 01 to
                    ' 05 for the lakh brackets, then 12 and 13 for the two crore brackets.
                    Select Case sender.EditValue
                        ' Each case compares the lookup's edit value with a caption string; under
                        ' text comparison mode, a value such as upto 1 lac also matches.
                        Case "Upto 1 Lac"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "01"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Upto Rs. 1 Lakhs"
                        Case "1 to 5 Lacs"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "02"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Rs.1 to 5 Lakhs"
                        Case "5 to 10 Lacs"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "03"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Rs.5 to 10 Lakhs"
                        Case "10 to 25 Lacs"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "04"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Rs.10 to 25 Lakhs"
                        Case "Above 25 Lacs"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "05"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Above Rs.25 Lakhs"
                        Case "25 to 1 Cr"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "12"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "1 to 5 Cr."
                        Case "Above 5 Cr"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "13"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Above 25 Cr."
                        ' Any bracket not listed, such as a newly added lookup entry, clears the
                        ' code and shows NA rather than keeping the earlier value.
                        Case Else
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = ""
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "NA"
                    End Select
                Case 4, 5
                    ' NSDL codes depend on the entity text as well as the bracket. An entity text
                    ' other than Individual or Non-Individual leaves the NSDL control unchanged.
                    If ctxtfhkraentity.Text = "Individual" Then
                        ' Individual scale: the lakh brackets map to 02 through 06, and both crore
                        ' brackets share code 12 with the same caption.
                        Select Case sender.EditValue
                            Case "Upto 1 Lac"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.EditValue = "02"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.Text = "Upto Rs.1 Lakh"
                            Case "1 to 5 Lacs"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.EditValue = "03"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.Text = "Rs.1 to 5 Lakhs"
                            Case "5 to 10 Lacs"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.EditValue = "04"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.Text = "Rs.5 to 10 Lakhs"
                            Case "10 to 25 Lacs"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.EditValue = "05"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.Text = "Rs.10 to 25 Lakhs"
                            Case "Above 25 Lacs"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.EditValue = "06"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.Text = "Above Rs.25 Lakhs"
                            Case "25 to 1 Cr"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.EditValue = "12"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.Text = "Above Rs.25 Lakhs"
                            Case "Above 5 Cr"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.EditValue = "12"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.Text = "Above Rs.25 Lakhs"
                            ' An unknown bracket on the individual scale clears the NSDL code and
                            ' shows NA.
                            Case Else
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.EditValue = ""
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.Text = "NA"
                        End Select
                    ElseIf ctxtfhkraentity.Text = "Non-Individual" Then
                        ' Non-individual scale is shifted down: Upto 1 Lac and 1 to 5 Lacs both
                        ' map to 02. So 5 to 10 Lacs yields 03 here, against 04 on the individual
                        ' scale.
                        Select Case sender.EditValue
                            Case "Upto 1 Lac"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.EditValue = "02"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.Text = "Upto Rs.1 Lakh"
                            Case "1 to 5 Lacs"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.EditValue = "02"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.Text = "Rs.1 to 5 Lakhs"
                            Case "5 to 10 Lacs"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.EditValue = "03"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.Text = "Rs.5 to 10 Lakhs"
                            Case "10 to 25 Lacs"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.EditValue = "04"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.Text = "Rs.10 to 25 Lakhs"
                            Case "Above 25 Lacs"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.EditValue = "12"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.Text = "Above 25 Lakhs"
                            Case "25 to 1 Cr"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.EditValue = "12"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.Text = "Above 25 Lakhs"
                            ' The top bracket on this scale gets an empty code with a descriptive
                            ' caption. It differs from Case Else only in the Text shown.
                            Case "Above 5 Cr"
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.EditValue = ""
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.Text = "More than 5 CR"
                            ' Anything else on the non-individual scale gets an empty code and NA.
                            Case Else
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.EditValue = ""
                                ModGlobal.gobjApp.frmRegistration.loUsrNSDLDetails.lensdlannualincome.Text = "NA"
                        End Select
                    End If
            End Select
        ElseIf sender.Name = "leshkraannualincome" Then
            ' Second lookup writes only the CDSL control, and only for account types 2 and 3;
            ' types 4 and 5 make no change here.
            Select Case ModGlobal.gobjApp.frmRegistration.leAcType.EditValue
                Case 2, 3
                    ' Same bracket-to-code table as the CDSL branch of the first lookup. A change
                    ' to one copy must be repeated in the others to keep all three lookups
                    ' consistent.
                    Select Case sender.EditValue
                        Case "Upto 1 Lac"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "01"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Upto Rs. 1 Lakhs"
                        Case "1 to 5 Lacs"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "02"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Rs.1 to 5 Lakhs"
                        Case "5 to 10 Lacs"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "03"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Rs.5 to 10 Lakhs"
                        Case "10 to 25 Lacs"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "04"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Rs.10 to 25 Lakhs"
                        Case "Above 25 Lacs"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "05"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Above Rs.25 Lakhs"
                        Case "25 to 1 Cr"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "12"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "1 to 5 Cr."
                        Case "Above 5 Cr"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "13"
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Above 25 Cr."
                        ' An unlisted bracket clears the CDSL code and shows NA.
                        Case Else
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = ""
                            ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "NA"
                    End Select
            End Select
        ElseIf sender.Name = "lethkraannualincome" Then
            ' Third lookup does not test the account type, so it writes the CDSL code control on
            ' every account type, including NSDL types 4 and 5. For example, bracket Above 25 Lacs
            ' always sets code 05 with caption Above Rs.25 Lakhs.
            Select Case sender.EditValue
                Case "Upto 1 Lac"
                    ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "01"
                    ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Upto Rs. 1 Lakhs"
                Case "1 to 5 Lacs"
                    ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "02"
                    ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Rs.1 to 5 Lakhs"
                Case "5 to 10 Lacs"
                    ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "03"
                    ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Rs.5 to 10 Lakhs"
                Case "10 to 25 Lacs"
                    ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "04"
                    ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Rs.10 to 25 Lakhs"
                Case "Above 25 Lacs"
                    ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "05"
                    ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Above Rs.25 Lakhs"
                Case "25 to 1 Cr"
                    ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "12"
                    ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "1 to 5 Cr."
                Case "Above 5 Cr"
                    ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = "13"
                    ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "Above 25 Cr."
                ' As in the other branches, an unknown bracket sets an empty code and the NA
                ' caption.
                Case Else
                    ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.EditValue = ""
                    ModGlobal.gobjApp.frmRegistration.loUsrCDSLDetails.lecdslaicode.Text = "NA"
            End Select
        End If
    End Sub

End Class
