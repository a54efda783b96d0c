' Copies values the user enters in the nominee and guarantor editors into matching editors whose
' names carry cdsl or nsdl, doing so as each source editor is validated. The private lnomtyp value
' decides which copies happen: 2 and 3 send relation codes to one relation editor, 4 and 5 to the
' other, 3 and 6 copy guarantor share percentages, and 4 through 7 copy VIDs and relation IDs.
' lnomtyp and lnomidtyp must be set before the user edits these fields. Option Compare Text makes
' every string comparison below case-insensitive, so relation names and zero IDs match in any
' case.
Option Compare Text

Imports TORVEDOR.Utility
Imports TORVEDOR.CCMBO
Imports TORVEDOR.DAL
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Selects the copy targets in every handler below; any value outside 2 to 7 turns off the
    ''' copying, though the percentage limit check still runs.
    ''' </summary>
    Private lnomtyp As Integer
    ''' <summary>
    ''' Only tested for being empty: while it is empty or Nothing, the percentage handler does
    ''' nothing at all.
    ''' </summary>
    Private lnomidtyp As String

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can bind to its Validated event, which
    ''' shares one handler with the other relation ID editors.
    ''' </summary>
    Friend WithEvents ctxtldshnomrelid As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Declared WithEvents so the shared VID handler below can list it in its Handles clause.
    ''' </summary>
    Friend WithEvents ctxtldshnomvid As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' Turns the relation text into a two-digit code from 00 to 17 in list order, written to
    ''' lecdslshnomrelation for types 2 and 3 or lensdlshrelation for types 4 and 5.
    ''' </summary>
    Private Sub leldshnomrelation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leldshnomrelation.Validating
        ' A blank relation leaves both code editors as they were.
        If leldshnomrelation.Text.ToString.Trim = "" Then
            Exit Sub
        End If

        ' The labels are all distinct, so at most one If matches. Text not in the list leaves the
        ' target's earlier code in place. Example: with lnomtyp 3, typing "son in law" matches
        ' "SON IN LAW" under text comparison and sets lecdslshnomrelation to "12".
        Select Case lnomtyp
            Case 2, 3
                If leldshnomrelation.Text = "SELF" Then
                    lecdslshnomrelation.EditValue = "00"
                End If
                If leldshnomrelation.Text = "SPOUSE" Then
                    lecdslshnomrelation.EditValue = "01"
                End If
                If leldshnomrelation.Text = "MOTHER" Then
                    lecdslshnomrelation.EditValue = "02"
                End If
                If leldshnomrelation.Text = "FATHER" Then
                    lecdslshnomrelation.EditValue = "03"
                End If
                If leldshnomrelation.Text = "DAUGHTER" Then
                    lecdslshnomrelation.EditValue = "04"
                End If
                If leldshnomrelation.Text = "SON" Then
                    lecdslshnomrelation.EditValue = "05"
                End If
                If leldshnomrelation.Text = "BROTHER" Then
                    lecdslshnomrelation.EditValue = "06"
                End If
                If leldshnomrelation.Text = "SISTER" Then
                    lecdslshnomrelation.EditValue = "07"
                End If
                If leldshnomrelation.Text = "HUSBAND" Then
                    lecdslshnomrelation.EditValue = "08"
                End If
                If leldshnomrelation.Text = "WIFE" Then
                    lecdslshnomrelation.EditValue = "09"
                End If
                If leldshnomrelation.Text = "FATHER IN LAW" Then
                    lecdslshnomrelation.EditValue = "10"
                End If
                If leldshnomrelation.Text = "MOTHER IN LAW" Then
                    lecdslshnomrelation.EditValue = "11"
                End If
                If leldshnomrelation.Text = "SON IN LAW" Then
                    lecdslshnomrelation.EditValue = "12"
                End If
                If leldshnomrelation.Text = "DAUGHTER IN LAW" Then
                    lecdslshnomrelation.EditValue = "13"
                End If
                If leldshnomrelation.Text = "BROTHER IN LAW" Then
                    lecdslshnomrelation.EditValue = "14"
                End If
                If leldshnomrelation.Text = "SISTER IN LAW" Then
                    lecdslshnomrelation.EditValue = "15"
                End If
                If leldshnomrelation.Text = "REL ID FOR NOMINEE" Then
                    lecdslshnomrelation.EditValue = "16"
                End If
                If leldshnomrelation.Text = "GRANDMOTHER" Then
                    lecdslshnomrelation.EditValue = "17"
                End If

            ' Same table as above, but the code goes to lensdlshrelation.
            Case 4, 5
                If leldshnomrelation.Text = "SELF" Then
                    lensdlshrelation.EditValue = "00"
                End If
                If leldshnomrelation.Text = "SPOUSE" Then
                    lensdlshrelation.EditValue = "01"
                End If
                If leldshnomrelation.Text = "MOTHER" Then
                    lensdlshrelation.EditValue = "02"
                End If
                If leldshnomrelation.Text = "FATHER" Then
                    lensdlshrelation.EditValue = "03"
                End If
                If leldshnomrelation.Text = "DAUGHTER" Then
                    lensdlshrelation.EditValue = "04"
                End If
                If leldshnomrelation.Text = "SON" Then
                    lensdlshrelation.EditValue = "05"
                End If
                If leldshnomrelation.Text = "BROTHER" Then
                    lensdlshrelation.EditValue = "06"
                End If
                If leldshnomrelation.Text = "SISTER" Then
                    lensdlshrelation.EditValue = "07"
                End If
                If leldshnomrelation.Text = "HUSBAND" Then
                    lensdlshrelation.EditValue = "08"
                End If
                If leldshnomrelation.Text = "WIFE" Then
                    lensdlshrelation.EditValue = "09"
                End If
                If leldshnomrelation.Text = "FATHER IN LAW" Then
                    lensdlshrelation.EditValue = "10"
                End If
                If leldshnomrelation.Text = "MOTHER IN LAW" Then
                    lensdlshrelation.EditValue = "11"
                End If
                If leldshnomrelation.Text = "SON IN LAW" Then
                    lensdlshrelation.EditValue = "12"
                End If
                If leldshnomrelation.Text = "DAUGHTER IN LAW" Then
                    lensdlshrelation.EditValue = "13"
                End If
                If leldshnomrelation.Text = "BROTHER IN LAW" Then
                    lensdlshrelation.EditValue = "14"
                End If
                If leldshnomrelation.Text = "SISTER IN LAW" Then
                    lensdlshrelation.EditValue = "15"
                End If
                If leldshnomrelation.Text = "REL ID FOR NOMINEE" Then
                    lensdlshrelation.EditValue = "16"
                End If
                If leldshnomrelation.Text = "GRANDMOTHER" Then
                    lensdlshrelation.EditValue = "17"
                End If
        End Select

    End Sub

    ''' <summary>
    ''' One handler serves all three guarantor share percentage editors. It rejects values over 100
    ''' and then, for types 3 and 6, mirrors the percentages into the cdsl-named editors.
    ''' </summary>
    Private Sub ctxtldguarsharepercentage_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldguarsharepercentage.Validating, ctxtldshguarsharper.Validating, ctxtldthguarsharepercentage.Validating
        Try
            ' An empty or Nothing lnomidtyp skips both the limit check and the mirroring.
            If lnomidtyp = "" Then Exit Sub
            ' sender is typed As Object, so Text and EditValue are resolved at run time; a blank
            ' entry is accepted without a check.
            If sender.Text.Trim = "" Then
                Exit Sub
            ElseIf sender.EditValue > 100 Then
                Dim meff As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Maximum Percentage 100 exceeded", "Information")
                sender.EditValue = ""
                sender.Focus()
            End If
            ' All three percentages are copied together, whichever editor fired, so the cdsl-named
            ' editors always reflect the current state of the whole set.
            Select Case lnomtyp
                Case 3, 6
                    ctxtcdslgurperofshares.Text = ctxtldguarsharepercentage.Text
                    ctxtcdslshgurperofshares.Text = ctxtldshguarsharper.Text
                    ctxtcdslthgurperofshares.Text = ctxtldthguarsharepercentage.Text
            End Select
        Catch ex As Exception
            ' Errors are logged and then dropped, so the user sees no message and validation
            ' carries on.
            ErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fires after any of the three nominee VID editors validates, and each time it re-copies all
    ''' three values, not only the one from the editor that fired.
    ''' </summary>
    Private Sub ctxtldnomvid_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldnomvid.Validated, ctxtldshnomvid.Validated, ctxtldthnomvid.Validated
        Dim lnomvid As String
        Dim lshnomvid As String
        Dim lthnomvid As String

        lnomvid = ctxtldnomvid.Text
        lshnomvid = ctxtldshnomvid.Text
        lthnomvid = ctxtldthnomvid.Text

        ' A VID of exactly eight zeros is never copied, so the matching nsdl-named editor keeps
        ' its earlier value. Any other text, including blank, is copied for types 4 through 7.
        If lnomvid <> "00000000" Then
            ' Both branches do the same copy, so types 4, 5, 6 and 7 all behave the same and other
            ' types copy nothing.
            Select Case lnomtyp
                Case 4, 5
                    ctxtnsdl1stnomVID.Text = ctxtldnomvid.Text
                Case 6, 7
                    ctxtnsdl1stnomVID.Text = ctxtldnomvid.Text
            End Select
        End If

        If lshnomvid <> "00000000" Then
            Select Case lnomtyp
                Case 4, 5
                    ctxtnsdl2ndnomVID.Text = ctxtldshnomvid.Text
                Case 6, 7
                    ctxtnsdl2ndnomVID.Text = ctxtldshnomvid.Text
            End Select
        End If

        If lthnomvid <> "00000000" Then
            Select Case lnomtyp
                Case 4, 5
                    ctxtnsdl3rdnomVID.Text = ctxtldthnomvid.Text
                Case 6, 7
                    ctxtnsdl3rdnomVID.Text = ctxtldthnomvid.Text
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Shared by the six relation ID editors, three for nominees and three for guarantors. On any
    ''' one of them it pushes all six values into their nsdl-named editors, following the same rules
    ''' as the VID handler.
    ''' </summary>
    Private Sub ctxtldnomRelId_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldnomRelId.Validated, ctxtldgurRelId.Validated, ctxtldshnomrelid.Validated, ctxtldshguarrelid.Validated, ctxtldthnomrelid.Validated, ctxtldthguarrelid.Validated
        Dim lnomrelid As String
        Dim lgurmrelid As String
        Dim lshnomrelid As String
        Dim lshguarrelid As String
        Dim lthnomrelid As String
        Dim lthguarrelid As String

        lnomrelid = ctxtldnomRelId.Text
        lgurmrelid = ctxtldgurRelId.Text
        lshnomrelid = ctxtldshnomrelid.Text
        lshguarrelid = ctxtldshguarrelid.Text
        lthnomrelid = ctxtldthnomrelid.Text
        lthguarrelid = ctxtldthguarrelid.Text

        ' Example: with lnomtyp 6, an ID of 12345678 is copied to ctxtnsdl1stnomrelid, while
        ' 00000000 leaves it as it was.
        If lnomrelid <> "00000000" Then
            Select Case lnomtyp
                Case 4, 5
                    ctxtnsdl1stnomrelid.Text = ctxtldnomRelId.Text
                Case 6, 7
                    ctxtnsdl1stnomrelid.Text = ctxtldnomRelId.Text
            End Select
        End If

        If lshnomrelid <> "00000000" Then
            Select Case lnomtyp
                Case 4, 5
                    ctxtnsdl2ndnomRelId.Text = ctxtldshnomrelid.Text
                Case 6, 7
                    ctxtnsdl2ndnomRelId.Text = ctxtldshnomrelid.Text
            End Select
        End If

        If lthnomrelid <> "00000000" Then
            Select Case lnomtyp
                Case 4, 5
                    ctxtnsdl3rdnomRelid.Text = ctxtldthnomrelid.Text
                Case 6, 7
                    ctxtnsdl3rdnomRelid.Text = ctxtldthnomrelid.Text
            End Select
        End If

        ' Guarantor relation IDs follow the same eight-zero and type 4 through 7 rules as the
        ' nominee IDs above.
        If lgurmrelid <> "00000000" Then
            Select Case lnomtyp
                Case 4, 5
                    ctxtnsdl1stguarRelId.Text = ctxtldgurRelId.Text
                Case 6, 7
                    ctxtnsdl1stguarRelId.Text = ctxtldgurRelId.Text
            End Select
        End If

        If lshguarrelid <> "00000000" Then
            Select Case lnomtyp
                Case 4, 5
                    ctxtnsdl2ndguarRelId.Text = ctxtldshguarrelid.Text
                Case 6, 7
                    ctxtnsdl2ndguarRelId.Text = ctxtldshguarrelid.Text
            End Select
        End If

        If lthguarrelid <> "00000000" Then
            Select Case lnomtyp
                Case 4, 5
                    ctxtnsdl3rdguarRelId.Text = ctxtldthguarrelid.Text
                Case 6, 7
                    ctxtnsdl3rdguarRelId.Text = ctxtldthguarrelid.Text
            End Select
        End If

    End Sub


End Class
