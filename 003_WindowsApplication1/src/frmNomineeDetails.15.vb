' Copies the nominee and guardian details typed into one set of editors on the form into two other
' field groups, the cdsl fields and the nsdl fields. Each copy runs when an editor is validated,
' and some also run as the text is edited. The field nvacctctr picks the targets: 2 and 3 fill
' cdsl fields, 4 and 5 fill nsdl fields, and 6 and 7 fill both, though several handlers act only
' on 3, 5, 6 and 7. Names reach cdsl split on spaces into first, middle and last parts, while nsdl
' fields take the whole text. Option Compare Text makes every string comparison here, such as
' against "PanCard", "True" or "mclname1", ignore case.
Option Compare Text

Imports CCMService.Entity
Imports ZENSATRO.WpsWcf
Imports DevExpress.XtraGrid
Imports System.ServiceModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Docking2010.Views
Imports CCMService.Entity.echo.Entity.CCM
Imports System.Xml.Serialization
Imports CCMService.Entity.echo.Request.PAN
Imports CCMService.Entity.CCM
Imports CCMService.Entity.echo.RequestResponse
Imports CCMService.Entity.echo.Request
Imports CCMService.Entity.echo.Entity
Imports CCMService.Entity.echo.Response.CDSL
Imports CCMService.Entity.echo.EName
Imports CCMService.Entity.echo.Request.Sash
Imports CCMService.Entity.echo.Request.Saulhstr
Imports CCMService.Entity.echo.Request.PAY
Imports CCMService.Entity.echo.Request.CDSL
Imports CCMService.Entity.echo.Request.BSE
Imports CCMService.Authentication
Imports CCMService.Entity.echo.RequestInfo
Imports ZENSATRO.clsDBOperation
Imports DevExpress.XtraBars.ToastNotifications
Imports LdSchil.Classes

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every handler selects its targets on this value, and a value outside 2 to 7 makes them copy
    ''' nothing.
    ''' </summary>
    Private nvacctctr As Integer
    ''' <summary>
    ''' Only the address 3 handler reads this. While it is empty, or Nothing, which compares equal
    ''' to "" in Visual Basic, that handler returns before checking or copying anything.
    ''' </summary>
    Private cdeftclntname As String

    ''' <summary>
    ''' Counts words as the upper bound of the split, one less than the number of pieces. For
    ''' example, "A B C" gives 2.
    ''' </summary>
    Private Function calcnvclntn(ByVal [cstr] As String)
        Dim cword
        Dim clength

        Dim ltxtString As String

        ' Replace makes a single pass, so a run of three spaces only shrinks to two and then
        ' splits into an empty piece, which raises the count: "A   B" gives 2 rather than 1.
        ltxtString = Trim(Replace([cstr], Space(2), Space(1)))
        cword = Split(ltxtString, " ")
        clength = UBound(cword)
        Return clength
    End Function
    Private Sub ctxtldnomineename_Validated(sender As Object, e As EventArgs) Handles ctxtldnomineename.Validated
        ' A blank name leaves every copied field as it was, which also keeps lclnewArr(0) from
        ' being read on an empty array.
        If ctxtldnomineename.Text.ToString.Trim = "" Then
        Else
            Dim test As String = ctxtldnomineename.Text.Trim
            ' The count is taken again from lclnewArr below, which drops empty entries, so the
            ' indexes line up however many spaces separate the words.
            Dim lclnvnclntN As Integer = calcnvclntn(ctxtldnomineename.Text.Trim)
            Dim lclnewArr() As String
            Dim delimiter As Char = " "
            lclnewArr = test.Split(New Char() {delimiter}, StringSplitOptions.RemoveEmptyEntries)
            lclnvnclntN = UBound(lclnewArr)

            Select Case nvacctctr
                Case 2, 3
                    ' Counts 0 to 3 cover one to four words, and count 4 or more covers five words
                    ' or more, joining every inner word into the middle. Five words "A
                    ' B C D E" give first A, middle "B C D" and last E. Four words "A B C D" give
                    ' first A, middle "B C" and last D.
                    If lclnvnclntN = 0 Then
                        ctxtcdslnomineefirstname.Text = lclnewArr(0)
                        ' In every branch with no middle word, the middle name gets a single space
                        ' rather than an empty string, while a missing last name is set to empty.
                        ctxtcdslnomineemiddlename.Text = " "
                        ctxtcdslnomineelastname.Text = ""
                    ElseIf lclnvnclntN = 1 Then
                        ctxtcdslnomineefirstname.Text = lclnewArr(0)
                        ctxtcdslnomineelastname.Text = lclnewArr(1)
                        ctxtcdslnomineemiddlename.Text = " "
                    ElseIf lclnvnclntN = 2 Then
                        ctxtcdslnomineefirstname.Text = lclnewArr(0)
                        ctxtcdslnomineemiddlename.Text = lclnewArr(1)
                        ctxtcdslnomineelastname.Text = lclnewArr(2)
                    ElseIf lclnvnclntN = 3 Then
                        ctxtcdslnomineefirstname.Text = lclnewArr(0)
                        ctxtcdslnomineemiddlename.Text = String.Join(" ", lclnewArr(1), lclnewArr(2))
                        ctxtcdslnomineelastname.Text = lclnewArr(3)
                    ElseIf lclnvnclntN >= 4 Then
                        ctxtcdslnomineefirstname.Text = lclnewArr(0)
                        ' Taking N-1 items from index 1 stops just before the last index N. For
                        ' six words "A B C D E F", N is 5, so indices 1 to 4 give the middle "B C
                        ' D E" and F becomes the last name.
                        ctxtcdslnomineemiddlename.Text = String.Join(" ", lclnewArr, 1, lclnvnclntN - 1)
                        ctxtcdslnomineelastname.Text = lclnewArr(lclnvnclntN)
                    End If

                Case 4, 5
                    ' The nsdl name takes the entered text whole, unsplit and untrimmed.
                    ctxtnsdlnomineename.Text = ctxtldnomineename.Text
                ' Uses the same split into cdsl parts as 2 and 3, then also copies the full text
                ' into the nsdl name.
                Case 6, 7
                    If lclnvnclntN = 0 Then
                        ctxtcdslnomineefirstname.Text = lclnewArr(0)
                        ctxtcdslnomineemiddlename.Text = " "
                        ctxtcdslnomineelastname.Text = ""
                    ElseIf lclnvnclntN = 1 Then
                        ctxtcdslnomineefirstname.Text = lclnewArr(0)
                        ctxtcdslnomineemiddlename.Text = " "
                        ctxtcdslnomineelastname.Text = lclnewArr(1)
                    ElseIf lclnvnclntN = 2 Then
                        ctxtcdslnomineefirstname.Text = lclnewArr(0)
                        ctxtcdslnomineemiddlename.Text = lclnewArr(1)
                        ctxtcdslnomineelastname.Text = lclnewArr(2)


                    ElseIf lclnvnclntN = 3 Then
                        ctxtcdslnomineefirstname.Text = lclnewArr(0)
                        ctxtcdslnomineemiddlename.Text = String.Join(" ", lclnewArr(1), lclnewArr(2))
                        ctxtcdslnomineelastname.Text = lclnewArr(3)
                    ElseIf lclnvnclntN >= 4 Then
                        ctxtcdslnomineefirstname.Text = lclnewArr(0)
                        ctxtcdslnomineemiddlename.Text = String.Join(" ", lclnewArr, 1, lclnvnclntN - 1)
                        ctxtcdslnomineelastname.Text = lclnewArr(lclnvnclntN)
                    End If
                    ctxtnsdlnomineename.Text = ctxtldnomineename.Text
            End Select
            ' This runs after the split. When gclntinfo(16) is "True" and mclnnmejh is "mclname1",
            ' the whole entered text overwrites the first name just set, and the middle and last
            ' parts keep their split values.
            If gclntinfo(16) = "True" Then
                Select Case nvacctctr
                    Case 2, 3
                        If mclnnmejh = "mclname1" Then
                            ctxtcdslnomineefirstname.Text = ctxtldnomineename.Text
                        End If
                    Case 4, 5
                        If mclnnmejh = "mclname1" Then
                            ctxtnsdlnomineename.Text = ctxtldnomineename.Text
                        End If
                    Case 6, 7
                        If mclnnmejh = "mclname1" Then
                            ctxtcdslnomineefirstname.Text = ctxtldnomineename.Text
                            ctxtnsdlnomineename.Text = ctxtldnomineename.Text
                        End If
                End Select

            End If
        End If
    End Sub
    ''' <summary>
    ''' The date goes across as display text. For 2 and 4 nothing is copied.
    ''' </summary>
    Private Sub ddpldnomineedob_Validated(sender As Object, e As EventArgs) Handles ddpldnomineedob.Validated
        Select Case nvacctctr
            Case 3
                ddpcdslnomineedob.Text = ddpldnomineedob.Text
            Case 5
                ddpnsdlnomineeDOB.Text = ddpldnomineedob.Text
            Case 6, 7
                ddpcdslnomineedob.Text = ddpldnomineedob.Text
                ddpnsdlnomineeDOB.Text = ddpldnomineedob.Text
        End Select
    End Sub

    Private Sub ctxtldnomineepan_Validated(sender As Object, e As EventArgs) Handles ctxtldnomineepan.Validated
        ' A blank PAN is not copied, so a PAN that is cleared here keeps its earlier copies.
        If ctxtldnomineepan.Text.ToString.Trim = "" Then
        Else
            Select Case nvacctctr
                Case 3, 6, 7
                    ctxtcdslnomineepan.Text = ctxtldnomineepan.Text
                    ' Case 3 writes only the cdsl PAN, while 6 and 7 also fill the nsdl
                    ' first-nominee PAN.
                    If nvacctctr <> 3 Then
                        ctxtnsdl1stnompan.Text = ctxtldnomineepan.Text
                    End If
                    ' The ID-proof number follows the PAN only when the proof-type lookup holds
                    ' "PanCard". Its EditValue must hold a value here, since it is converted with
                    ' ToString.
                    If leldnomidproof.EditValue.ToString = "PanCard" Then
                        ctxtidproofno.Text = ctxtldnomineepan.Text
                    End If
                Case 5
                    ctxtnsdl1stnompan.Text = ctxtldnomineepan.Text
                    If leldnomidproof.EditValue.ToString = "PanCard" Then
                        ctxtidproofno.Text = ctxtldnomineepan.Text
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Handling EditValueChanged as well as Validated keeps the copies current while the user
    ''' types, not only when the editor is left.
    ''' </summary>
    Private Sub ctxtldnomineeaddress1_Validated(sender As Object, e As EventArgs) Handles ctxtldnomineeaddress1.EditValueChanged, ctxtldnomineeaddress1.Validated
        Select Case nvacctctr
            Case 3
                ctxtcdslnomineeaddress1.Text = ctxtldnomineeaddress1.Text
            Case 5
                ctxtnsdlnomineeaddress1.Text = ctxtldnomineeaddress1.Text
            Case 6, 7
                ctxtcdslnomineeaddress1.Text = ctxtldnomineeaddress1.Text
                ctxtnsdlnomineeaddress1.Text = ctxtldnomineeaddress1.Text
        End Select
    End Sub
    Private Sub ctxtldnomineeaddress2_Validated(sender As Object, e As EventArgs) Handles ctxtldnomineeaddress2.Validated, ctxtldnomineeaddress2.EditValueChanged
        Select Case nvacctctr
            Case 3
                ctxtcdslnomineeaddress2.Text = ctxtldnomineeaddress2.Text
            Case 5
                ctxtnsdlnomineeaddress2.Text = ctxtldnomineeaddress2.Text
            Case 6, 7
                ctxtcdslnomineeaddress2.Text = ctxtldnomineeaddress2.Text
                ctxtnsdlnomineeaddress2.Text = ctxtldnomineeaddress2.Text
        End Select
    End Sub
    Private Sub ctxtldnomineeaddress3_Validated(sender As Object, e As EventArgs) Handles ctxtldnomineeaddress3.Validated, ctxtldnomineeaddress3.EditValueChanged
        Try
            ' This check comes before the blank-address rule, so nothing, including the copying,
            ' happens while the name is empty.
            If cdeftclntname = "" Then
                Exit Sub
            End If
            ' When address 3 has text but address 2 is blank, a message is shown, the text moves
            ' up into address 2, address 3 is cleared and focus jumps to ctxtldnomineetel2. Here
            ' sender is late-bound and must be an editor with a Text property.
            If sender.Text.Trim <> "" Then
                If ctxtldnomineeaddress2.Text.Trim = "" Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Nominee Address can not be blank", "Information")
                    ctxtldnomineeaddress2.Text = sender.Text
                    sender.Text = ""
                    ctxtldnomineetel2.Focus()
                End If
            End If
            ' The copying runs after any move, so the targets get the cleared address 3. Unlike
            ' the address 1 and address 2 handlers, this one also covers cases 2 and 4.
            Select Case nvacctctr
                Case 2, 3
                    ctxtcdslnomineeaddress3.Text = ctxtldnomineeaddress3.Text
                Case 4, 5
                    ctxtnsdlnomineeaddress3.Text = ctxtldnomineeaddress3.Text
                Case 6, 7
                    ctxtcdslnomineeaddress3.Text = ctxtldnomineeaddress3.Text
                    ctxtnsdlnomineeaddress3.Text = ctxtldnomineeaddress3.Text
            End Select
        Catch ex As Exception
            ' Any exception is logged and not rethrown, so editing carries on.
            LogException(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtldnomineecountry_Validated(sender As Object, e As EventArgs) Handles ctxtldnomineecountry.Validated, ctxtldnomineecountry.EditValueChanged
        Select Case nvacctctr
            Case 2, 3, 6, 7
                ' Both Text and EditValue are set so that the lookup's value follows the typed
                ' country. No nsdl country field is filled.
                lecdslnomineecountry.Text = ctxtldnomineecountry.Text
                lecdslnomineecountry.EditValue = ctxtldnomineecountry.Text
        End Select
    End Sub
    Private Sub ctxtldnomineecity_Validated(sender As Object, e As EventArgs) Handles ctxtldnomineecity.Validated, ctxtldnomineecity.EditValueChanged
        Select Case nvacctctr
            Case 3
                ctxtcdslnomineecity.Text = ctxtldnomineecity.Text
            Case 5
                ctxtnsdlnomineecity.Text = ctxtldnomineecity.Text
            Case 6, 7
                ctxtcdslnomineecity.Text = ctxtldnomineecity.Text
                ctxtnsdlnomineecity.Text = ctxtldnomineecity.Text
        End Select
    End Sub
    Private Sub ctxtldnomineemobile_Validated(sender As Object, e As EventArgs) Handles ctxtldnomineemobile.Validated, ctxtldnomineemobile.EditValueChanged
        Select Case nvacctctr
            ' For 6 and 7 both phones are filled. The nsdl number alone is filled for 5.
            Case 3, 6, 7
                ctxtcdslnomineePhone.Text = ctxtldnomineemobile.Text
                If nvacctctr <> 3 Then
                    ctxtnsdl1stnomntelno.Text = ctxtldnomineemobile.Text
                End If
            Case 5
                ctxtnsdl1stnomntelno.Text = ctxtldnomineemobile.Text
        End Select
    End Sub
    Private Sub ctxtldguardianname_Validated(sender As Object, e As EventArgs) Handles ctxtldguardianname.Validated
        ' Unlike the nominee name, there is no blank check, so a cleared guardian name still
        ' reaches the targets.
        Dim test As String = ctxtldguardianname.Text.Trim
        Dim lclnvnclntN As Integer = calcnvclntn(ctxtldguardianname.Text.Trim)
        Dim lclnewArr() As String
        Dim delimiter As Char = " "
        lclnewArr = test.Split(New Char() {delimiter}, StringSplitOptions.RemoveEmptyEntries)
        ' An empty or all-space name gives no pieces, so a single empty string is put in its
        ' place. The count is then 0, the first and last names become empty and the middle name
        ' becomes a single space, which wipes out an earlier split.
        If lclnewArr.Length = 0 Then lclnewArr = New String() {""}
        lclnvnclntN = UBound(lclnewArr)

        Select Case nvacctctr
            Case 2, 3
                If lclnvnclntN = 0 Then
                    ctxtcdslnmguardianfirstname.Text = lclnewArr(0)

                    ctxtcdslnmguardianmiddlename.Text = " "
                    ctxtcdslnmguardianlastname.Text = ""
                ElseIf lclnvnclntN = 1 Then
                    ctxtcdslnmguardianfirstname.Text = lclnewArr(0)
                    ctxtcdslnmguardianmiddlename.Text = " "
                    ctxtcdslnmguardianlastname.Text = lclnewArr(1)
                ElseIf lclnvnclntN = 2 Then
                    ctxtcdslnmguardianfirstname.Text = lclnewArr(0)
                    ctxtcdslnmguardianmiddlename.Text = lclnewArr(1)
                    ctxtcdslnmguardianlastname.Text = lclnewArr(2)

                ElseIf lclnvnclntN = 3 Then
                    ctxtcdslnmguardianfirstname.Text = lclnewArr(0)
                    ctxtcdslnmguardianmiddlename.Text = String.Join(" ", lclnewArr(1), lclnewArr(2))
                    ctxtcdslnmguardianlastname.Text = lclnewArr(3)
                ElseIf lclnvnclntN >= 4 Then
                    ctxtcdslnmguardianfirstname.Text = lclnewArr(0)
                    ctxtcdslnmguardianmiddlename.Text = String.Join(" ", lclnewArr, 1, lclnvnclntN - 1)
                    ctxtcdslnmguardianlastname.Text = lclnewArr(lclnvnclntN)
                End If

            ' The nsdl guardian name takes the entered text whole and untrimmed.
            Case 4, 5
                ctxtnsdlnmguardianname.Text = ctxtldguardianname.Text
            ' Splits into cdsl parts as in 2 and 3, then also copies the full text into the nsdl
            ' guardian name.
            Case 6, 7
                If lclnvnclntN = 0 Then
                    ctxtcdslnmguardianfirstname.Text = lclnewArr(0)
                    ctxtcdslnmguardianmiddlename.Text = " "
                    ctxtcdslnmguardianlastname.Text = ""
                ElseIf lclnvnclntN = 1 Then
                    ctxtcdslnmguardianfirstname.Text = lclnewArr(0)
                    ctxtcdslnmguardianmiddlename.Text = " "
                    ctxtcdslnmguardianlastname.Text = lclnewArr(1)
                ElseIf lclnvnclntN = 2 Then
                    ctxtcdslnmguardianfirstname.Text = lclnewArr(0)
                    ctxtcdslnmguardianmiddlename.Text = lclnewArr(1)
                    ctxtcdslnmguardianlastname.Text = lclnewArr(2)


                ElseIf lclnvnclntN = 3 Then
                    ctxtcdslnmguardianfirstname.Text = lclnewArr(0)
                    ctxtcdslnmguardianmiddlename.Text = String.Join(" ", lclnewArr(1), lclnewArr(2))
                    ctxtcdslnmguardianlastname.Text = lclnewArr(3)
                ElseIf lclnvnclntN >= 4 Then
                    ctxtcdslnmguardianfirstname.Text = lclnewArr(0)
                    ctxtcdslnmguardianmiddlename.Text = String.Join(" ", lclnewArr, 1, lclnvnclntN - 1)
                    ctxtcdslnmguardianlastname.Text = lclnewArr(lclnvnclntN)
                End If
                ctxtnsdlnmguardianname.Text = ctxtldguardianname.Text
        End Select
    End Sub

    ''' <summary>
    ''' The guardian PAN reaches only the cdsl field, with no nsdl copy and no ID-proof update, and
    ''' blank text is copied too.
    ''' </summary>
    Private Sub ctxtldguardianpan_Validated(sender As Object, e As EventArgs) Handles ctxtldguardianpan.Validated
        Select Case nvacctctr
            Case 3, 6, 7
                ctxtcdslnmguardianpan.Text = ctxtldguardianpan.Text
        End Select
    End Sub
    ''' <summary>
    ''' Only Validated is handled here, so unlike the nominee address lines, the copies change only
    ''' when the editor is left.
    ''' </summary>
    Private Sub ctxtldguardianaddr1_Validated(sender As Object, e As EventArgs) Handles ctxtldguardianaddr1.Validated
        Select Case nvacctctr
            Case 3
                ctxtcdslnmguardianaddress1.Text = ctxtldguardianaddr1.Text
            Case 5
                ctxtnsdlnmguardianaddress1.Text = ctxtldguardianaddr1.Text
            Case 6, 7
                ctxtcdslnmguardianaddress1.Text = ctxtldguardianaddr1.Text
                ctxtnsdlnmguardianaddress1.Text = ctxtldguardianaddr1.Text
        End Select
    End Sub
End Class
