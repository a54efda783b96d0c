' Maps the relation text chosen for each of two nominees to short relation codes in other editors
' of the form, choosing the destination editor by customer type. One Validating handler serves
' both relation editors, and each time either editor validates, it recomputes the codes for both
' nominees from their current text. The value of _customerType picks the destination: types 2 and
' 3 write the lecdsl editors, types 4 and 5 write the lensdl editors, and other types write
' nothing. Option Compare Text makes every label comparison below case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Entity
Imports TORVEDOR.ClientRequest_BR
Imports TORVEDOR.Common_BR
Imports TORVEDOR.CustomerUpdate_BR
Imports TORVEDOR.ErrorLoggerMethods
Imports TORVEDOR.InitiateClientConn
Imports TORVEDOR.Utilities
Imports TORVEDOR.Utilities.InputRestrictions

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Never sets e.Cancel, so validation always lets focus move on. The handler does not read
    ''' sender, which is why both nominees are re-mapped no matter which editor fired. It reads
    ''' _customerType as it is at that moment, so if the type changes after the relations are
    ''' entered, the new destination applies only at the next validation.
    ''' </summary>
    Private Sub Nominee_Relation_Validation(sender As Object, e As CancelEventArgs) Handles leldnomineerelation.Validating, leldthnomrelation.Validating
        ' The first nominee's text is compared without trimming. Text made only of spaces passes
        ' this test, matches no label and changes nothing. The second nominee's check below trims
        ' first.
        If leldnomineerelation.Text <> "" Then
            Select Case _customerType
                ' Only customer types 2 to 7 get past this outer Select for the first
                ' nominee.
                Case 2 To 7
                    ' Of the types the outer Select admits, 2 and 3 reach the first branch and
                    ' 4 and 5 the second. Types 6 and 7 pass the outer test but change nothing.
                    Select Case _customerType
                        ' Each If is independent rather than ElseIf, so all eighteen comparisons
                        ' run on every validation. The labels are distinct, so at most one can
                        ' match. Text that matches no label leaves lecdslnomrelation holding
                        ' whatever value it already had.
                        Case 2, 3
                            ' Each test is whole-string equality under Option Compare Text. So
                            ' "father" or "Father" sets "03" here, but "GRAND FATHER" or "FATHER
                            ' IN LAW" does not match this test.
                            If leldnomineerelation.Text = "FATHER" Then
                                lecdslnomrelation.EditValue = "03"
                            End If
                            If leldnomineerelation.Text = "MOTHER" Then
                                lecdslnomrelation.EditValue = "05"
                            End If
                            If leldnomineerelation.Text = "SON" Then
                                lecdslnomrelation.EditValue = "04"
                            End If
                            If leldnomineerelation.Text = "DAUGHTER" Then
                                lecdslnomrelation.EditValue = "05"
                            End If
                            ' Several labels share one code. HUSBAND and WIFE both give "02", so
                            ' the stored code alone cannot tell which label was chosen.
                            If leldnomineerelation.Text = "HUSBAND" Then
                                lecdslnomrelation.EditValue = "02"
                            End If
                            If leldnomineerelation.Text = "WIFE" Then
                                lecdslnomrelation.EditValue = "02"
                            End If
                            If leldnomineerelation.Text = "GRAND FATHER" Then
                                lecdslnomrelation.EditValue = "11"
                            End If
                            If leldnomineerelation.Text = "GRAND MOTHER" Then
                                lecdslnomrelation.EditValue = "14"
                            End If
                            If leldnomineerelation.Text = "UNCLE" Then
                                lecdslnomrelation.EditValue = "09"
                            End If
                            If leldnomineerelation.Text = "COUSIN SISTER" Then
                                lecdslnomrelation.EditValue = "11"
                            End If
                            If leldnomineerelation.Text = "GRANDDAUGHTER" Then
                                lecdslnomrelation.EditValue = "05"
                            End If
                            If leldnomineerelation.Text = "BROTHER IN LAW" Then
                                lecdslnomrelation.EditValue = "30"
                            End If
                            ' MOTHER IN LAW, FATHER IN LAW and SISTER IN LAW all map to "23",
                            ' while BROTHER IN LAW gets "30".
                            If leldnomineerelation.Text = "MOTHER IN LAW" Then
                                lecdslnomrelation.EditValue = "23"
                            End If
                            If leldnomineerelation.Text = "FATHER IN LAW" Then
                                lecdslnomrelation.EditValue = "23"
                            End If
                            If leldnomineerelation.Text = "SISTER IN LAW" Then
                                lecdslnomrelation.EditValue = "23"
                            End If
                            If leldnomineerelation.Text = "BROTHER" Then
                                lecdslnomrelation.EditValue = "BROTHER"
                            End If
                            If leldnomineerelation.Text = "SISTER" Then
                                lecdslnomrelation.EditValue = "05"
                            End If
                            If leldnomineerelation.Text = "OTHER" Then
                                lecdslnomrelation.EditValue = "99"
                            End If

                        ' Customer types 4 and 5 fill the lensdl field for the first nominee. The lecdsl
                        ' field above is left untouched, so a value set there under another type
                        ' stays.
                        Case 4, 5
                            ' This table matches the one for types 2 and 3 label for label, and
                            ' the two second-nominee tables below repeat it again. Changing one
                            ' mapping therefore means editing all four tables, or the nominees and
                            ' customer types will disagree.
                            If leldnomineerelation.Text = "FATHER" Then
                                lensdlfhrelation.EditValue = "03"
                            End If
                            If leldnomineerelation.Text = "MOTHER" Then
                                lensdlfhrelation.EditValue = "05"
                            End If
                            If leldnomineerelation.Text = "SON" Then
                                lensdlfhrelation.EditValue = "04"
                            End If
                            If leldnomineerelation.Text = "DAUGHTER" Then
                                ' Under type 4, "DAUGHTER" sets "05". MOTHER, GRANDDAUGHTER and
                                ' SISTER produce the same code in this table.
                                lensdlfhrelation.EditValue = "05"
                            End If
                            If leldnomineerelation.Text = "HUSBAND" Then
                                lensdlfhrelation.EditValue = "02"
                            End If
                            If leldnomineerelation.Text = "WIFE" Then
                                lensdlfhrelation.EditValue = "02"
                            End If
                            If leldnomineerelation.Text = "GRAND FATHER" Then
                                lensdlfhrelation.EditValue = "11"
                            End If
                            If leldnomineerelation.Text = "GRAND MOTHER" Then
                                lensdlfhrelation.EditValue = "14"
                            End If
                            If leldnomineerelation.Text = "UNCLE" Then
                                lensdlfhrelation.EditValue = "09"
                            End If
                            If leldnomineerelation.Text = "COUSIN SISTER" Then
                                lensdlfhrelation.EditValue = "11"
                            End If
                            If leldnomineerelation.Text = "GRANDDAUGHTER" Then
                                lensdlfhrelation.EditValue = "05"
                            End If
                            If leldnomineerelation.Text = "BROTHER IN LAW" Then
                                lensdlfhrelation.EditValue = "30"
                            End If
                            If leldnomineerelation.Text = "MOTHER IN LAW" Then
                                lensdlfhrelation.EditValue = "23"
                            End If
                            If leldnomineerelation.Text = "FATHER IN LAW" Then
                                lensdlfhrelation.EditValue = "23"
                            End If
                            If leldnomineerelation.Text = "SISTER IN LAW" Then
                                lensdlfhrelation.EditValue = "23"
                            End If
                            If leldnomineerelation.Text = "BROTHER" Then
                                lensdlfhrelation.EditValue = "BROTHER"
                            End If
                            If leldnomineerelation.Text = "SISTER" Then
                                lensdlfhrelation.EditValue = "05"
                            End If
                            ' When no label matches under types 4 or 5, lensdlfhrelation keeps its
                            ' earlier value, and the second nominee below is still processed.
                            If leldnomineerelation.Text = "OTHER" Then
                                lensdlfhrelation.EditValue = "99"
                            End If

                    End Select
            End Select
        End If


        ' The second nominee is handled after the first, whatever the first one's outcome. Its
        ' text is trimmed for this emptiness test only, because the comparisons below use the
        ' untrimmed Text.
        If leldthnomrelation.Text.ToString.Trim <> "" Then

            ' Unlike the first nominee, there is no outer 2-to-7 range here. Types other than 2 to
            ' 5 match neither Case and fall through, leaving both second-nominee editors as they
            ' were.
            Select Case _customerType
                ' For types 2 and 3 only lecdslthnomrelation is set. lensdlthrelation keeps any
                ' value written earlier under type 4 or 5.
                Case 2, 3

                    ' Example: under type 3, choosing "GRAND MOTHER" here fails the first seven
                    ' tests and the eighth sets "14". If the first nominee reads "GRAND FATHER",
                    ' the same validation also sets lecdslnomrelation to "11".
                    If leldthnomrelation.Text = "FATHER" Then
                        lecdslthnomrelation.EditValue = "03"
                    End If
                    If leldthnomrelation.Text = "MOTHER" Then
                        lecdslthnomrelation.EditValue = "05"
                    End If
                    If leldthnomrelation.Text = "SON" Then
                        lecdslthnomrelation.EditValue = "04"
                    End If
                    If leldthnomrelation.Text = "DAUGHTER" Then
                        lecdslthnomrelation.EditValue = "05"
                    End If
                    If leldthnomrelation.Text = "HUSBAND" Then
                        lecdslthnomrelation.EditValue = "02"
                    End If
                    If leldthnomrelation.Text = "WIFE" Then
                        lecdslthnomrelation.EditValue = "02"
                    End If
                    If leldthnomrelation.Text = "GRAND FATHER" Then
                        lecdslthnomrelation.EditValue = "11"
                    End If
                    If leldthnomrelation.Text = "GRAND MOTHER" Then
                        lecdslthnomrelation.EditValue = "14"
                    End If
                    If leldthnomrelation.Text = "UNCLE" Then
                        lecdslthnomrelation.EditValue = "09"
                    End If
                    ' COUSIN SISTER yields "11", the same code as GRAND FATHER, so this editor's
                    ' value cannot tell the two apart.
                    If leldthnomrelation.Text = "COUSIN SISTER" Then
                        lecdslthnomrelation.EditValue = "11"
                    End If
                    If leldthnomrelation.Text = "GRANDDAUGHTER" Then
                        lecdslthnomrelation.EditValue = "05"
                    End If
                    If leldthnomrelation.Text = "BROTHER IN LAW" Then
                        lecdslthnomrelation.EditValue = "30"
                    End If
                    If leldthnomrelation.Text = "MOTHER IN LAW" Then
                        lecdslthnomrelation.EditValue = "23"
                    End If
                    If leldthnomrelation.Text = "FATHER IN LAW" Then
                        lecdslthnomrelation.EditValue = "23"
                    End If
                    If leldthnomrelation.Text = "SISTER IN LAW" Then
                        lecdslthnomrelation.EditValue = "23"
                    End If
                    If leldthnomrelation.Text = "BROTHER" Then
                        lecdslthnomrelation.EditValue = "BROTHER"
                    End If
                    If leldthnomrelation.Text = "SISTER" Then
                        lecdslthnomrelation.EditValue = "05"
                    End If
                    If leldthnomrelation.Text = "OTHER" Then
                        lecdslthnomrelation.EditValue = "99"
                    End If

                ' For types 4 and 5, both nominees write to their lensdl fields.
                Case 4, 5
                    ' Example: with _customerType 5 and text "uncle", Option Compare Text lets the
                    ' ninth test match, so lensdlthrelation becomes "09" and lecdslthnomrelation
                    ' is not touched.
                    If leldthnomrelation.Text = "FATHER" Then
                        lensdlthrelation.EditValue = "03"
                    End If
                    If leldthnomrelation.Text = "MOTHER" Then
                        lensdlthrelation.EditValue = "05"
                    End If
                    If leldthnomrelation.Text = "SON" Then
                        lensdlthrelation.EditValue = "04"
                    End If
                    If leldthnomrelation.Text = "DAUGHTER" Then
                        lensdlthrelation.EditValue = "05"
                    End If
                    If leldthnomrelation.Text = "HUSBAND" Then
                        lensdlthrelation.EditValue = "02"
                    End If
                    If leldthnomrelation.Text = "WIFE" Then
                        lensdlthrelation.EditValue = "02"
                    End If
                    If leldthnomrelation.Text = "GRAND FATHER" Then
                        lensdlthrelation.EditValue = "11"
                    End If
                    If leldthnomrelation.Text = "GRAND MOTHER" Then
                        lensdlthrelation.EditValue = "14"
                    End If
                    If leldthnomrelation.Text = "UNCLE" Then
                        lensdlthrelation.EditValue = "09"
                    End If
                    If leldthnomrelation.Text = "COUSIN SISTER" Then
                        lensdlthrelation.EditValue = "11"
                    End If
                    If leldthnomrelation.Text = "GRANDDAUGHTER" Then
                        lensdlthrelation.EditValue = "05"
                    End If
                    If leldthnomrelation.Text = "BROTHER IN LAW" Then
                        lensdlthrelation.EditValue = "30"
                    End If
                    If leldthnomrelation.Text = "MOTHER IN LAW" Then
                        lensdlthrelation.EditValue = "23"
                    End If
                    If leldthnomrelation.Text = "FATHER IN LAW" Then
                        lensdlthrelation.EditValue = "23"
                    End If
                    If leldthnomrelation.Text = "SISTER IN LAW" Then
                        lensdlthrelation.EditValue = "23"
                    End If
                    If leldthnomrelation.Text = "BROTHER" Then
                        lensdlthrelation.EditValue = "BROTHER"
                    End If
                    If leldthnomrelation.Text = "SISTER" Then
                        lensdlthrelation.EditValue = "05"
                    End If
                    ' After this last test the handler ends without clearing or flagging anything.
                    ' An unmatched second-nominee text therefore sits beside whatever code
                    ' lensdlthrelation held before.
                    If leldthnomrelation.Text = "OTHER" Then
                        lensdlthrelation.EditValue = "99"
                    End If


            End Select
        End If


    End Sub
End Class
