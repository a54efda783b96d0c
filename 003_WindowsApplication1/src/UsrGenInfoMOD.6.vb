' Responds to the minor-flag checkbox by switching the guardian and nominee groups on the CDSL and
' NSDL detail controls held by gfrmHolderMove, according to that form's lnAccounttype. When the
' flag is checked, guardian groups are opened and the NSDL guardian name and first address line
' are made mandatory through Setmandatory. When it is cleared, those groups are closed, nominee
' groups reopened and the same two fields released through Resetmandatory. Option Compare Text
' makes every string comparison here ignore case.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraLayout

Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Events"

    Private Sub chkGenclminorflag_CheckStateChanged(sender As Object, e As EventArgs) Handles chkGenclminorflag.CheckStateChanged
        Try
            ' An Indeterminate check state also falls to the Else branch, so it is handled the
            ' same as Unchecked.
            If Me.chkGenclminorflag.CheckState = CheckState.Checked Then
                ' Account type codes outside 1 to 7 match no case, so they leave every group
                ' unchanged.
                Select Case gfrmHolderMove.lnAccounttype
                    Case 3, 2, 6, 7
                        ' Because of Option Compare Text, any casing such as "MiNoR" matches. A
                        ' status reading minor disables the CDSL guardian group, and any other
                        ' status enables it.
                        If gfrmHolderMove.loUsrCDSLDetails.lecdslcuststatus.Text = "MINOR" Or gfrmHolderMove.loUsrCDSLDetails.lecdslcuststatus.Text = "Minor" Or gfrmHolderMove.loUsrCDSLDetails.lecdslcuststatus.Text = "minor" Then
                            gfrmHolderMove.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = False
                        Else
                            gfrmHolderMove.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = True
                        End If
                        ' Types 6 and 7 carry NSDL details as well, so their NSDL guardian group
                        ' is opened in addition to the CDSL handling above.
                        If gfrmHolderMove.lnAccounttype = 6 Or gfrmHolderMove.lnAccounttype = 7 Then
                            gfrmHolderMove.loUsrNSDLDetails.grpnsdlnmguardiandetails.Enabled = True
                            'mandatory fields for guardian details
                            For Each lonsdlgurd As Object In gfrmHolderMove.loUsrNSDLDetails.grpnsdlnmguardiandetails.Items
                                ' Spacer items are skipped. The same two editors are passed once
                                ' for each remaining item, so a group holding only spacers marks
                                ' neither field as mandatory.
                                If Not TypeOf (lonsdlgurd) Is EmptySpaceItem Then
                                    Call gfrmHolderMove.Setmandatory("In Guardian Details,", gfrmHolderMove.loUsrNSDLDetails.ctxtnsdlnmguardianname)
                                    Call gfrmHolderMove.Setmandatory("In Guardian Details,", gfrmHolderMove.loUsrNSDLDetails.ctxtnsdlnmguardianaddress1)
                                End If
                            Next
                        End If
                        ' For types 2, 3, 6 and 7, the CDSL nominee group is closed whatever the
                        ' customer status text says.
                        gfrmHolderMove.loUsrCDSLDetails.grpcdslnomineedetails.Enabled = False
                    ' NSDL-only types close the nominee group and open the guardian group, with no
                    ' status check.
                    Case 4, 5
                        gfrmHolderMove.loUsrNSDLDetails.grpnsdlnomineedetails.Enabled = False
                            gfrmHolderMove.loUsrNSDLDetails.grpnsdlnmguardiandetails.Enabled = True
                            'mandatory fields for guardian details
                            For Each lonsdlgrd As Object In gfrmHolderMove.loUsrNSDLDetails.grpnsdlnmguardiandetails.Items

                            If Not TypeOf (lonsdlgrd) Is EmptySpaceItem Then
                                Call gfrmHolderMove.Setmandatory("In Guardian Details,", gfrmHolderMove.loUsrNSDLDetails.ctxtnsdlnmguardianname)
                                Call gfrmHolderMove.Setmandatory("In Guardian Details,", (gfrmHolderMove.loUsrNSDLDetails.ctxtnsdlnmguardianaddress1))

                            End If
                        Next
                    Case 1
                        ' Type 1 only shows a notice and leaves, so no group state or mandatory
                        ' marking changes.
                        Dim ans123 As DialogResult = XtraMessageBox.Show("Minor Of selected client is not applicable ", "Information")
                        Exit Sub
                End Select
            Else
                Select Case gfrmHolderMove.lnAccounttype
                    ' Clearing the flag for types 2 and 3 reverses only the CDSL groups. NSDL
                    ' mandatory marks are not reset in this branch.
                    Case 3, 2
                        gfrmHolderMove.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = False
                        gfrmHolderMove.loUsrCDSLDetails.grpcdslnomineedetails.Enabled = True
                    Case 4, 5
                        gfrmHolderMove.loUsrNSDLDetails.grpnsdlnomineedetails.Enabled = True
                        gfrmHolderMove.loUsrNSDLDetails.grpnsdlnmguardiandetails.Enabled = False
                            For Each lonsdl As Object In gfrmHolderMove.loUsrNSDLDetails.grpnsdlnmguardiandetails.Items
                                If Not TypeOf (lonsdl) Is EmptySpaceItem Then
                                    ' The same caption text given to Setmandatory is passed here,
                                    ' so the fields marked on check are released on uncheck.
                                    Call gfrmHolderMove.Resetmandatory("In Guardian Details,", gfrmHolderMove.loUsrNSDLDetails.ctxtnsdlnmguardianname)
                                    Call gfrmHolderMove.Resetmandatory("In Guardian Details,", gfrmHolderMove.loUsrNSDLDetails.ctxtnsdlnmguardianaddress1)
                                End If
                            Next
                    ' Types 6 and 7 reopen both nominee groups and close both guardian groups,
                    ' undoing both the CDSL and NSDL changes made when the flag was checked.
                    Case 6, 7
                        gfrmHolderMove.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = False
                        gfrmHolderMove.loUsrNSDLDetails.grpnsdlnomineedetails.Enabled = True
                        gfrmHolderMove.loUsrCDSLDetails.grpcdslnomineedetails.Enabled = True
                        gfrmHolderMove.loUsrNSDLDetails.grpnsdlnmguardiandetails.Enabled = False
                            For Each lonsdlminor As Object In gfrmHolderMove.loUsrNSDLDetails.grpnsdlnmguardiandetails.Items
                                If Not TypeOf (lonsdlminor) Is EmptySpaceItem Then
                                    Call gfrmHolderMove.Resetmandatory("In Guardian Details,", gfrmHolderMove.loUsrNSDLDetails.ctxtnsdlnmguardianname)
                                    Call gfrmHolderMove.Resetmandatory("In Guardian Details,", gfrmHolderMove.loUsrNSDLDetails.ctxtnsdlnmguardianaddress1)
                                End If
                            Next
                End Select
            End If

        Catch ex As Exception
            ' Any exception is handed to BtnError instead of escaping the event handler.
            Call BtnError(ex, Nothing)
        End Try
    End Sub

#End Region

End Class
