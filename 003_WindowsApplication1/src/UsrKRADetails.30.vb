' Keeps the Modification and BO Reference Code cells of rows in two grids on the spec-details
' control in step with the choice made in three lookup editors, one per holder. A single
' Validating handler serves all three editors and branches on the sender's name. It reads PANs
' held in the AccessibleDescription or Text of editors on sibling controls reached through
' UserControlManager.KradlcProcessRef, finds the matching grid row with FindRowByMultiplValue, and
' then writes the cells. It acts only when a PAN number is present and the general-info value at
' index 16 equals pcsBOI. Option Compare Text makes every string equality test in this file
' case-insensitive, so "yes" or "block deactivation" also match.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Imports System.ServiceModel
Imports CCMService.Entity
Imports DevExpress.XtraLayout

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls


Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs as focus leaves any of the three editors. e.Cancel is never set, so this handler never
    ''' stops the user from leaving the field; its only effect is on the grid rows.
    ''' </summary>
    Private Sub lefhkrapoliticalconn_Validating(sender As Object, e As CancelEventArgs) Handles lefhkrapoliticalconn.Validating, lethkrapoliticalconn.Validating, leshkrapoliticalconn.Validating
        Dim lstr As String
        Dim lirow As Integer
        ' Or evaluates both operands, so GenInfoValues(16) is read even when PanNumber is empty.
        ' Exiting here means no grid row is touched when the PAN is blank or the type is not
        ' pcsBOI.
        If UserControlManager.KradlcProcessRef.PanNumber = "" Or UserControlManager.GenInfoValues(16) <> GlobalVariables.Constant_Type.pcsBOI Then
            Exit Sub
        ElseIf UserControlManager.GenInfoValues(16) = GlobalVariables.Constant_Type.pcsBOI Then
            ' lstr starts empty so that a second or third holder with no PAN in any of the three
            ' sources leaves it blank, and the later lstr <> "" test skips the lookup.
            lstr = ""
            ' sender is typed Object, so .Name is resolved late. The first-holder editor can
            ' update up to three rows, each found through its own PAN source. The other two
            ' editors update one row each.
            If sender.Name = "lefhkrapoliticalconn" Then
                ' The row in grvwcdd is found by the general PAN. A negative index is treated as
                ' no match, and the update is skipped.
                lirow = UserControlManager.KradlcProcessRef.FindRowByMultiplValue(UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcdd, UserControlManager.KradlcProcessRef.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.ToString().Trim, "Guardian PAN No.")
                If Not lirow < 0 Then
                    ''HighLight
                    If lefhkrapoliticalconn.Text.ToString.Trim = "Yes" Then
                        ' Mapping from the editor text: "Yes" gives Modification = THM, "No" gives
                        ' Add, and "BLOCK DEACTIVATION" gives BD plus a BO Reference Code. Any
                        ' other text, including blank, leaves the row unchanged.
                        UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcdd.SetRowCellValue(lirow, "Modification", "THM")
                    ElseIf lefhkrapoliticalconn.Text.ToString.Trim = "No" Then
                        UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcdd.SetRowCellValue(lirow, "Modification", "Add")
                    ElseIf lefhkrapoliticalconn.Text.ToString.Trim.ToString.Trim = "BLOCK DEACTIVATION" Then
                        UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcdd.SetRowCellValue(lirow, "Modification", "BD")

                        ' Only the BD case writes BO Reference Code. Here it is the same general
                        ' PAN that was used to find the row.
                        UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcdd.SetRowCellValue(lirow, "BO Reference Code", UserControlManager.KradlcProcessRef.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.ToString().Trim)

                    End If
                End If
                ''Guardian
                If UserControlManager.KradlcProcessRef.loUsrLDDetails.ctxtldguardianpan.Properties.AccessibleDescription.Trim <> "" Then
                    ' This row in grvwcddother is searched only when the guardian PAN on the LD
                    ' control is not blank. The value written still comes from the first-holder
                    ' editor, not from a separate guardian editor.
                    lirow = UserControlManager.KradlcProcessRef.FindRowByMultiplValue(UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother, UserControlManager.KradlcProcessRef.loUsrLDDetails.ctxtldguardianpan.Properties.AccessibleDescription.ToString().Trim, "Pan No. of Guardianship")
                    If Not lirow < 0 Then
                        ''HighLight
                        If lefhkrapoliticalconn.Text.ToString.Trim = "Yes" Then
                            UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother.SetRowCellValue(lirow, "Modification", "THM")
                        ElseIf lefhkrapoliticalconn.Text.ToString.Trim = "No" Then
                            UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother.SetRowCellValue(lirow, "Modification", "Add")
                        ElseIf lefhkrapoliticalconn.Text.ToString.Trim.ToString.Trim = "BLOCK DEACTIVATION" Then
                            UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother.SetRowCellValue(lirow, "Modification", "BD")

                            ' BO Reference Code is set to the general PAN here, not to the
                            ' guardian PAN that located the row.
                            UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother.SetRowCellValue(lirow, "BO Reference Code", UserControlManager.KradlcProcessRef.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.ToString().Trim)

                        End If
                    End If

                End If

                ''Guardian
                If UserControlManager.KradlcProcessRef.loUsrSpecDetails.ctxtutipoapan.Text.Trim <> "" Then
                    ''HighLight
                    lirow = UserControlManager.KradlcProcessRef.FindRowByMultiplValue(UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother, UserControlManager.KradlcProcessRef.loUsrSpecDetails.ctxtutipoapan.Text.ToString.Trim, "Panno. of Guardians of Holder 1 (Kid)")
                    ' The same three-way mapping, driven by the first-holder editor, is applied to
                    ' the row found through the ctxtutipoapan Text. That editor's Text is used
                    ' rather than its AccessibleDescription.
                    If Not lirow < 0 Then
                        If lefhkrapoliticalconn.Text.ToString.Trim = "Yes" Then
                            UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother.SetRowCellValue(lirow, "Modification", "THM")
                        ElseIf lefhkrapoliticalconn.Text.ToString.Trim = "No" Then
                            UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother.SetRowCellValue(lirow, "Modification", "Add")
                        ElseIf lefhkrapoliticalconn.Text.ToString.Trim.ToString.Trim = "BLOCK DEACTIVATION" Then
                            UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother.SetRowCellValue(lirow, "Modification", "BD")

                            ' As in the other first-holder rows, BD records the general PAN.
                            UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother.SetRowCellValue(lirow, "BO Reference Code", UserControlManager.KradlcProcessRef.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.ToString().Trim)

                        End If
                    End If
                End If
            ElseIf sender.Name = "leshkrapoliticalconn" Then
                ' The second-holder PAN comes from the first non-blank source, checked in the
                ' order LD, CDSL, NSDL. For example, if LD is blank and CDSL is filled, the CDSL
                ' value is used even when NSDL also holds one.
                If UserControlManager.KradlcProcessRef.loUsrLDDetails.ctxtldshpan.Properties.AccessibleDescription.Trim <> "" Then
                    lstr = UserControlManager.KradlcProcessRef.loUsrLDDetails.ctxtldshpan.Properties.AccessibleDescription.Trim
                ElseIf UserControlManager.KradlcProcessRef.loUsrCDSLDetails.ctxtcdslshpannumber.Properties.AccessibleDescription.Trim <> "" Then
                    lstr = UserControlManager.KradlcProcessRef.loUsrCDSLDetails.ctxtcdslshpannumber.Properties.AccessibleDescription.Trim
                ElseIf UserControlManager.KradlcProcessRef.loUsrNSDLDetails.ctxtnsdlshpan.Properties.AccessibleDescription.Trim <> "" Then
                    lstr = UserControlManager.KradlcProcessRef.loUsrNSDLDetails.ctxtnsdlshpan.Properties.AccessibleDescription.Trim
                End If
                If lstr <> "" Then


                    ' The row is looked up in grvwcddother using the chosen second-holder PAN. A
                    ' negative result leaves the grid untouched.
                    lirow = UserControlManager.KradlcProcessRef.FindRowByMultiplValue(UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother, lstr, "Second Holder PAN number ")
                    If Not lirow < 0 Then
                        ''HighLight
                        If leshkrapoliticalconn.Text.ToString.Trim = "Yes" Then
                            UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother.SetRowCellValue(lirow, "Modification", "THM")
                        ElseIf leshkrapoliticalconn.Text.ToString.Trim = "No" Then
                            UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother.SetRowCellValue(lirow, "Modification", "Add")
                        ElseIf leshkrapoliticalconn.Text.ToString.Trim.ToString.Trim = "BLOCK DEACTIVATION" Then
                            UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother.SetRowCellValue(lirow, "Modification", "BD")

                            ' Unlike the first-holder branch, BD here records the holder's own PAN
                            ' (lstr) as the BO Reference Code.
                            UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother.SetRowCellValue(lirow, "BO Reference Code", lstr)

                        End If
                    End If
                End If
            ElseIf sender.Name = "lethkrapoliticalconn" Then
                ' The third-holder PAN follows the same LD, CDSL, NSDL priority as the second
                ' holder's.
                If UserControlManager.KradlcProcessRef.loUsrLDDetails.ctxtldthpan.Properties.AccessibleDescription.Trim <> "" Then
                    lstr = UserControlManager.KradlcProcessRef.loUsrLDDetails.ctxtldthpan.Properties.AccessibleDescription.Trim
                ElseIf UserControlManager.KradlcProcessRef.loUsrCDSLDetails.ctxtcdslthpannumber.Properties.AccessibleDescription.Trim <> "" Then
                    lstr = UserControlManager.KradlcProcessRef.loUsrCDSLDetails.ctxtcdslthpannumber.Properties.AccessibleDescription.Trim
                ElseIf UserControlManager.KradlcProcessRef.loUsrNSDLDetails.ctxtnsdlthpan.Properties.AccessibleDescription.Trim <> "" Then
                    lstr = UserControlManager.KradlcProcessRef.loUsrNSDLDetails.ctxtnsdlthpan.Properties.AccessibleDescription.Trim
                End If
                If lstr <> "" Then


                    ' The third-holder row is searched in grvwcddother, the same grid that the
                    ' second-holder and guardian rows are searched in.
                    lirow = UserControlManager.KradlcProcessRef.FindRowByMultiplValue(UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother, lstr, "Third Holder PAN number")
                    If Not lirow < 0 Then
                        ''HighLight
                        If lethkrapoliticalconn.Text.ToString.Trim = "Yes" Then
                            UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother.SetRowCellValue(lirow, "Modification", "THM")
                        ElseIf lethkrapoliticalconn.Text.ToString.Trim = "No" Then
                            UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother.SetRowCellValue(lirow, "Modification", "Add")
                        ElseIf lethkrapoliticalconn.Text.ToString.Trim.ToString.Trim = "BLOCK DEACTIVATION" Then
                            UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother.SetRowCellValue(lirow, "Modification", "BD")

                            ' As for the second holder, BD stores the third holder's own PAN, so
                            ' the reference matches the value that located the row.
                            UserControlManager.KradlcProcessRef.loUsrSpecDetails.grvwcddother.SetRowCellValue(lirow, "BO Reference Code", lstr)

                        End If
                    End If
                End If
            End If

        End If
    End Sub

End Class
