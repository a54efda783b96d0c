' Mirrors the second-nominee name, address lines, country and city typed on this control into the
' nominee fields of the depository detail controls held by the main MDI form. Each handler picks
' its targets from gblCDSLNSDLUcc. The CDSL and NSDL values write to the CDSL control, the Dash
' values write to the NSDL control, and the combined Dash values write to both. The name is split
' into first, middle and last parts for the CDSL control but copied whole to the NSDL control.
' Option Compare Text makes the string tests on gblCDSLNSDL and gblParameters case-insensitive.
Option Compare Text

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs only on Validated, so the split happens once the user leaves the field, not on every
    ''' keystroke. A blank or all-space name returns early and leaves the targets as they were.
    ''' Nothing is copied either when gblCDSLNSDL is neither CDSL nor NSDL.
    ''' </summary>
    Private Sub ctxtldshnomname_Validated(sender As Object, e As EventArgs) Handles ctxtldshnomname.Validated
        If ctxtldshnomname.Text.ToString.Trim = "" Then Exit Sub
        Select Case gblCDSLNSDLUcc
            Case enumCDSLNSDLUcc.CDSL, enumCDSLNSDLUcc.NSDL
                If gblCDSLNSDL = "CDSL" Or gblCDSLNSDL = "NSDL" Then
                    Dim word() As String
                    ' Split uses a single space and the text is not trimmed first, so extra spaces
                    ' yield empty parts that still count. For example, "A  B" gives three parts:
                    ' first A, an empty middle and last B.
                    word = Split(sender.Text(), " ")
                    ' One part fills only the first name, and middle and last are cleared so that
                    ' nothing from an earlier entry survives.
                    If word.Count() = 1 Then
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Text = word(0).ToString
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnommiddlename.Text = ""
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomlastname.Text = ""
                    End If
                    If word.Count() = 2 Then
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Text = word(0).ToString
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomlastname.Text = word(1).ToString
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnommiddlename.Text = ""
                    End If

                    If word.Count() = 3 Then
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Text = word(0).ToString
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnommiddlename.Text = word(1).ToString
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomlastname.Text = word(2).ToString
                    End If
                    ' The third and later parts form the last name. For example, "A B C D E"
                    ' gives first A, middle B, last "C D E".
                    If word.Count() > 3 Then
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Text = word(0).ToString
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnommiddlename.Text = word(1).ToString
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomlastname.Text = String.Join(" ", word, 2, word.Count() - 2)
                    End If
                End If
            Case enumCDSLNSDLUcc.CDSLDash, enumCDSLNSDLUcc.NSDLDash
                If gblCDSLNSDL = "CDSL" Or gblCDSLNSDL = "NSDL" Then
                    ' The NSDL control has one name field, so the text goes across whole, spaces
                    ' included.
                    gblFormMDI.loUsrNSDLDetails.ctxtnsdl2ndnomname.Text = sender.Text()

                End If
            ' Combined modes fill both controls: the same split as the CDSL case, then the whole
            ' text into the NSDL name field.
            Case enumCDSLNSDLUcc.CDSLNSDLDash, enumCDSLNSDLUcc.NSDLNSDLDash
                If gblCDSLNSDL = "CDSL" Or gblCDSLNSDL = "NSDL" Then
                    Dim word() As String
                    word = Split(sender.Text(), " ")
                    If word.Count() = 1 Then
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Text = word(0).ToString
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnommiddlename.Text = ""
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomlastname.Text = ""
                    End If
                    If word.Count() = 2 Then
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Text = word(0).ToString
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnommiddlename.Text = ""
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomlastname.Text = word(1).ToString
                    End If

                    If word.Count() = 3 Then
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Text = word(0).ToString
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnommiddlename.Text = word(1).ToString
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomlastname.Text = word(2).ToString
                    End If
                    If word.Count() > 3 Then
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Text = word(0).ToString
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnommiddlename.Text = word(1).ToString
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomlastname.Text = String.Join(" ", word, 2, word.Count() - 2)
                    End If

                    gblFormMDI.loUsrNSDLDetails.ctxtnsdl2ndnomname.Text = sender.Text()
                End If
        End Select

        ' Runs after the split, so when gblParameters(16) holds this value and gblCDSLNSDL is
        ' NSDL, the CDSL first name is overwritten with the whole text while the split middle and
        ' last names stay. For example, "A B C" leaves first "A B C", middle B and last C. When
        ' gblCDSLNSDL is CDSL this block changes nothing.
        If gblParameters(16) = "UNREADABLE" Then
            Select Case gblCDSLNSDLUcc
                Case enumCDSLNSDLUcc.CDSL, enumCDSLNSDLUcc.NSDL
                    If gblCDSLNSDL = "NSDL" Then
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Text = sender.Text()
                    End If
                Case enumCDSLNSDLUcc.CDSLDash, enumCDSLNSDLUcc.NSDLDash
                    If gblCDSLNSDL = "NSDL" Then
                        ' In Dash modes this rewrites the same text the first Select already put
                        ' into the NSDL name field.
                        gblFormMDI.loUsrNSDLDetails.ctxtnsdl2ndnomname.Text = sender.Text()
                    End If
                Case enumCDSLNSDLUcc.CDSLNSDLDash, enumCDSLNSDLUcc.NSDLNSDLDash
                    If gblCDSLNSDL = "NSDL" Then
                        gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Text = sender.Text()
                        gblFormMDI.loUsrNSDLDetails.ctxtnsdl2ndnomname.Text = sender.Text()

                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Handles both EditValueChanged and Validated, so the copy happens on each edit and again when
    ''' focus leaves. Unlike the name handler, blank text is copied too, which clears the target.
    ''' </summary>
    Private Sub ctxtldshnomadd1_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldshnomadd1.EditValueChanged, ctxtldshnomadd1.Validated
        Select Case gblCDSLNSDLUcc
            Case enumCDSLNSDLUcc.CDSL, enumCDSLNSDLUcc.NSDL
                gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomaddress1.Text = sender.Text()
            Case enumCDSLNSDLUcc.CDSLDash, enumCDSLNSDLUcc.NSDLDash
                gblFormMDI.loUsrNSDLDetails.ctxtnsdl2ndnomaddress1.Text = sender.Text()
            Case enumCDSLNSDLUcc.CDSLNSDLDash, enumCDSLNSDLUcc.NSDLNSDLDash
                gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomaddress1.Text = sender.Text()
                gblFormMDI.loUsrNSDLDetails.ctxtnsdl2ndnomaddress1.Text = sender.Text()
        End Select
    End Sub

    ''' <summary>
    ''' Follows the same mode routing as the first address line, and in combined modes both controls
    ''' receive identical text.
    ''' </summary>
    Private Sub ctxtldshnomadd2_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldshnomadd2.EditValueChanged, ctxtldshnomadd2.Validated
        Select Case gblCDSLNSDLUcc
            Case enumCDSLNSDLUcc.CDSL, enumCDSLNSDLUcc.NSDL
                gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomaddress2.Text = sender.Text()
            Case enumCDSLNSDLUcc.CDSLDash, enumCDSLNSDLUcc.NSDLDash
                gblFormMDI.loUsrNSDLDetails.ctxtnsdl2ndnomaddress2.Text = sender.Text()
            Case enumCDSLNSDLUcc.CDSLNSDLDash, enumCDSLNSDLUcc.NSDLNSDLDash
                gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomaddress2.Text = sender.Text()
                gblFormMDI.loUsrNSDLDetails.ctxtnsdl2ndnomaddress2.Text = sender.Text()
        End Select
    End Sub

    ''' <summary>
    ''' With no Case Else, any gblCDSLNSDLUcc value outside the six listed leaves the targets
    ''' unchanged.
    ''' </summary>
    Private Sub ctxtldshnomadd3_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldshnomadd3.EditValueChanged, ctxtldshnomadd3.Validated
        Select Case gblCDSLNSDLUcc
            Case enumCDSLNSDLUcc.CDSL, enumCDSLNSDLUcc.NSDL
                gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomaddress3.Text = sender.Text()
            Case enumCDSLNSDLUcc.CDSLDash, enumCDSLNSDLUcc.NSDLDash
                gblFormMDI.loUsrNSDLDetails.ctxtnsdl2ndnomaddress3.Text = sender.Text()
            Case enumCDSLNSDLUcc.CDSLNSDLDash, enumCDSLNSDLUcc.NSDLNSDLDash
                gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomaddress3.Text = sender.Text()
                gblFormMDI.loUsrNSDLDetails.ctxtnsdl2ndnomaddress3.Text = sender.Text()
        End Select
    End Sub

    ''' <summary>
    ''' Only the CDSL control has a country target, so the two Dash-only modes copy nothing and the
    ''' NSDL control never receives the country.
    ''' </summary>
    Private Sub ctxtldshnomcountry_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldshnomcountry.EditValueChanged, ctxtldshnomcountry.Validated
        Select Case gblCDSLNSDLUcc
            Case enumCDSLNSDLUcc.CDSL, enumCDSLNSDLUcc.NSDL, enumCDSLNSDLUcc.CDSLNSDLDash, enumCDSLNSDLUcc.NSDLNSDLDash
                gblFormMDI.loUsrCDSLDetails.lecdsl2ndnomcountry.Text = sender.Text()
        End Select
    End Sub

    ''' <summary>
    ''' The NSDL control gets the city in its fourth address line, while the CDSL control gets it in
    ''' its own city field.
    ''' </summary>
    Private Sub ctxtldshnomcity_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldshnomcity.EditValueChanged, ctxtldshnomcity.Validated
        Select Case gblCDSLNSDLUcc
            Case enumCDSLNSDLUcc.CDSL, enumCDSLNSDLUcc.NSDL
                gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomcity.Text = sender.Text()
            Case enumCDSLNSDLUcc.CDSLDash, enumCDSLNSDLUcc.NSDLDash
                gblFormMDI.loUsrNSDLDetails.ctxtnsdl2ndnomaddress4.Text = sender.Text()
            Case enumCDSLNSDLUcc.CDSLNSDLDash, enumCDSLNSDLUcc.NSDLNSDLDash
                gblFormMDI.loUsrCDSLDetails.ctxtcdsl2ndnomcity.Text = sender.Text()
                gblFormMDI.loUsrNSDLDetails.ctxtnsdl2ndnomaddress4.Text = sender.Text()
        End Select
    End Sub

End Class
