' Asks the user to confirm, then puts the form back into a reset state: it empties the client code
' and firm number, clears mandatory markers and validation marks on the form and its five tab
' controls, unbinds the three CDSL grids and sets each toolbar item's enabled state by its fore
' colour. Option Compare Text makes the string comparisons here case-insensitive, including the
' colour names and the branch flag. Any exception restores the arrow cursor and goes to
' ShowErrorMessage.
Option Compare Text

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    Friend lccdslclientcode As String


    Private Sub SAVEHOLDERINFO()
        Dim loCommon As New LDcommonFunctions
        Try


            ' Only a Yes answer does anything; No leaves the form and its fields as they were.
            If DevExpress.XtraEditors.XtraMessageBox.Show("Save Information", "Please Confirm", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                cancelsave = False
                Cursor = Cursors.WaitCursor

                lccdslclientcode = ""
                lcfirmnumber = ""
                Dim lcMandatorylist As String = "empcalcinbdays"
                ClearMandatory(lcMandatorylist)
                ' The nominee address category list is cleared only when lnAccounttype is 1.
                If lnAccounttype = 1 Then
                    lcMandatorylist = "cmbGenCdslNomineeAddcat"
                    ClearMandatory(lcMandatorylist)
                End If


                ClearFormValidations(Me)
                ClearFromTabValidations(loUsrGenInfo, False)
                ClearFromTabValidations(loUsrKRADetails, False)
                ClearFromTabValidations(loUsrCDSLDetails, False)
                ClearFromTabValidations(loUsrNSDLDetails, False)
                ClearFromTabValidations(loUsrFATCADet, False)


                ' The three grids lose their data sources before EnableDisablegrids(False) runs.
                loUsrCDSLDetails.grConcdslmasterpoa.DataSource = Nothing
                loUsrCDSLDetails.grConcdslholder.DataSource = Nothing
                loUsrCDSLDetails.grConcdslboasnames.DataSource = Nothing
                EnableDisablegrids(False)


                loUsrGenInfo.chkselectdummyrecord.CheckState = CheckState.Unchecked
                loUsrGenInfo.ctxtGenCommonBranch.Enabled = False


                ' In branch mode ("Y" or "Y_old") only Red items are disabled; otherwise DarkRed
                ' items are disabled too. Items whose ForeColor name is empty keep their current
                ' Enabled state.
                If glclusebranch = "Y_old" Or glclusebranch = "Y" Then
                    Dim objControls As Object

                    For Each objControls In BarManagerdata.Items

                        If Not objControls.ForeColor.Name = "" Then
                            If objControls.ForeColor.Name = "Red" Then
                                objControls.Enabled = False
                            Else
                                objControls.Enabled = True
                            End If
                        End If
                    Next
                Else
                    For Each objControls As Object In BarManagerdata.Items

                        If Not objControls.ForeColor.Name = "" Then
                            If objControls.ForeColor.Name = "Red" Or objControls.ForeColor.Name = "DarkRed" Then
                                objControls.Enabled = False
                            Else
                                objControls.Enabled = True
                            End If
                        End If
                    Next
                End If


                ShowGeneralinfo()
                ctxtclientcode.Enabled = False
                Cursor = Cursors.Arrow
            End If
        Catch ex As Exception
            ' The cursor is reset here too, so a failure does not leave the wait cursor showing.
            Cursor = Cursors.Arrow
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

End Class
