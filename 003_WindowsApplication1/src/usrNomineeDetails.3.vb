' Event handlers for the nominee and guardian fields of this control share one set of logic. They
' check the PAN format, bind the state lookups once to a shared state table, open a common search
' dialog on F2 for city and country, filter keystrokes in the numeric contact fields, and enable
' the layout group on load. The search dialog is driven through the shared values pncommonsearch
' and pccommonsearchstring, which are set before it opens and cleared after. Option Compare Text
' makes every "=" and "<>" string comparison here ignore case.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting

Partial Public Class usrNomineeDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtNomPan_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtNomPan.Validating, ctxtGuarPan.Validating
        Dim objValidate As New clsValidate.CustomValidationRule
        Dim blnValid As Boolean = False
        Dim ValidReg_Alpha As String = gc_ValidReg(gc_ValidReg.Valid_Alpha)
        Dim ValidReg_Num As String = gc_ValidReg(gc_ValidReg.Valid_Num)
        Dim blnY As Boolean
        Dim strMessage As String
        Try
            ' When mCucat is empty, no PAN check runs and focus may leave with any text.
            If mCucat = "" Then Exit Sub

            Dim idxCnt As Integer
            Dim tmpPAN As String

            ' The length is taken after trimming. A blank field gets the message but is not
            ' cancelled, while any other length cancels.
            If sender.Text.Trim.ToString.Length <> 10 Then
                Dim dlgResult = XtraMessageBox.Show("PAN Number should be of 10 Alpha-Numeric Characters(AAAPL1234C).", Me.Text)
                ' An empty PAN may still be left.
                If sender.Text.Trim <> "" Then e.Cancel = True
                sender.Focus()
                Exit Sub
            Else
                If sender.Text.ToString <> "" Then
                    ' The PAN is checked in four steps, each stopping at the first failure.
                    ' Characters 1-5 must be alphabetic, 6-9 numeric, and 10 alphabetic, and then
                    ' the 4th character is checked. For example, "AAAPL5098C" splits into "AAAPL",
                    ' "5098", "C" and a 4th character of "P".
                    blnValid = objValidate.Validate(sender, sender.Text.ToString.Substring(0, 5), ValidReg_Alpha, "", False)
                    If Not blnValid Then
                        Dim dlgResult = XtraMessageBox.Show("Invalid PAN. First 5 Characters of PAN should be uppercase Alphabets(AAAPL5098C).", _
                                                            Application.ProductName)
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    Else
                        blnValid = objValidate.Validate(sender, sender.Text.ToString.Substring(5, 4), ValidReg_Num, "", False)
                        If Not blnValid Then
                            XtraMessageBox.Show("Invalid PAN. 6th to 9th Characters of PAN should be Numeric value(AAAPL5098C).", _
                                                Application.ProductName)
                            e.Cancel = True
                            sender.Focus()
                            Exit Sub
                        Else
                            blnValid = objValidate.Validate(sender, sender.Text.ToString.Substring(9, 1), ValidReg_Alpha, "", False)
                            If Not blnValid Then
                                XtraMessageBox.Show("Invalid PAN. Last Character of PAN should be upper case alphabets(AAAPL5098C).", _
                                                    Application.ProductName)
                                e.Cancel = True
                                sender.Focus()
                                Exit Sub
                            Else
                                ' Substring(3, 1) is the 4th character. Because of Option Compare
                                ' Text, lowercase forms of the accepted letters also pass this
                                ' check.
                                Dim y As String = sender.Text.Substring(3, 1)
                                If y <> "P" And y <> "H" And y <> "F" And y <> "C" And y <> "B" And y <> "G" And y <> "A" And y <> "T" And y <> "J" And y <> "L" Then
                                    Dim dlgResult = XtraMessageBox.Show("Invalid PAN. The 4th Character of the PAN Number (i.e. the 4th digit from the left) is not valid. Kindly check below mentioned details as per income tax portal." +
                                                                 vbNewLine + " P for Individual" +
                                                                 vbNewLine + " H for Hindu-Joint Family" +
                                                                 vbNewLine + " F for Association Of Persons" +
                                                                 vbNewLine + " C for Company" +
                                                                 vbNewLine + " B for Body Of Individuals" +
                                                                 vbNewLine + " G for Government Agency (Non-Judicial)" +
                                                                 vbNewLine + " A for Artificial Juridical Person" +
                                                                 vbNewLine + " T for Trust" +
                                                                 vbNewLine + " J for Other Jurisdictions", _
                                                                 Application.ProductName)
                                    e.Cancel = True
                                    sender.Focus()
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' Errors go to ProcessError without setting e.Cancel, so focus can still leave the
            ' field.
            ProcessError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' This one handler serves both state lookups, and member access on sender is late-bound.
    ''' Binding happens only while DataSource is Nothing, so re-creating the handle does not add a
    ''' second StateId column.
    ''' </summary>
    Private Sub legurnomstate_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lenomstate.HandleCreated, legurnomstate.HandleCreated
        Dim stProc As String = ""
        Dim stTask As String = ""

        Try
            With (sender)

                If .Properties.DataSource Is Nothing Then


                    ' DisplayMember and ValueMember are both StateId, so the editor shows and
                    ' stores the same code. With the dropdown never shown, typing auto-completes
                    ' against the codes in LS_STATE.
                    .Properties.DataSource = dst.Tables("LS_STATE")
                    .Properties.ShowFooter = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.Columns.Add(New LookUpColumnInfo("StateId", 20, "Code"))
                    .Properties.DisplayMember = "StateId"
                    .Properties.ValueMember = "StateId"
                End If

            End With

        Catch ex As Exception
            ProcessError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The search form is created on every key press and disposed in Finally, even when the key is
    ''' not F2.
    ''' </summary>
    Private Sub ctxtNomCity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtGuarCity.KeyDown, ctxtNomCity.KeyDown
        Dim frm As New frmCommonSearch
        Try
            If mCucat = "" Then Exit Sub

            ' The double negative exits when the trimmed text is empty, so an empty city field
            ' never opens the search.
            If Not UCase(Trim(sender.Text.ToString)) <> "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                ' pncommonsearch picks the search list and must be set before ShowDialog. It is
                ' reset afterwards so later searches start clean.
                pncommonsearch = "mlstcity"
                pccommonsearchstring = UCase(sender.Text)
                frm.ShowDialog(Me)
                pncommonsearch = ""
                If frm.pcSearchRetString <> "" Then
                    Dim x As String()
                    ' The result holds fields separated by "<>", and only the first is kept. For
                    ' example, "PUNE<>x" sets the text to "PUNE". An empty result leaves the text
                    ' as it was.
                    x = Strings.Split(frm.pcSearchRetString, "<>", , vbTextCompare)
                    sender.Text = x(0).ToString
                End If
            End If

        Catch ex As Exception
            ProcessError(ex, Nothing)
        Finally
            frm.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the city search, this one runs even on an empty field, and the chosen value is
    ''' trimmed before it is set.
    ''' </summary>
    Private Sub ctxtNomCountry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtNomCountry.KeyDown, ctxtGuarCountry.KeyDown
        Dim frm As New frmCommonSearch
        Try
            If mCucat = "" Then Exit Sub
            Dim cmbSearchSql As String
            Dim pcSeachDescString As String
            If e.KeyCode = Keys.F2 Then
                pncommonsearch = "mlstcountry"
                pccommonsearchstring = UCase(sender.Text)
                Dim dlgRes As System.Windows.Forms.DialogResult
                dlgRes = frm.ShowDialog(Me)
                pncommonsearch = ""
                If Not frm.pcSearchRetString = "" Then
                    Dim x As String()
                    x = Strings.Split(frm.pcSearchRetString, "<>", , vbTextCompare)
                    sender.Text = x(0).ToString.Trim
                End If
            End If
        Catch ex As Exception
            ProcessError(ex, Nothing)
        Finally
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' All eight contact and PIN editors share this filter. Each typed character is passed to
    ''' Validate with that editor's own EditMask plus ". ".
    ''' </summary>
    Private Sub ctxtNomineeFax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtNomineeFax.KeyPress, ntxtNomMobNo.KeyPress, ntxtNomPinCode.KeyPress, ntxtNomResNo.KeyPress, ntxtGuarFaxNo.KeyPress, ntxtGuarPinCode.KeyPress, ntxtGuarResNo.KeyPress, ntxtGuarMobNo.KeyPress
        Try
            Dim objValidate As New clsValidate.CustomValidationRule
            Dim blnValidcomp As Boolean = False
            blnValidcomp = objValidate.Validate(sender, e.KeyChar, sender.Properties.EditMask & ". ", "", False)
            If Not blnValidcomp Then
                ' Setting KeyChar to Chr(0) drops the key so it never reaches the editor.
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            ProcessError(ex, Nothing)
        End Try
    End Sub


    Private Sub usrNomineeDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the demat account opening module changes the group state. Under any other
        ' mCallfrom, LayoutControlGroup1 keeps its designed state.
        If mCallfrom <> eModules.eDematAccountOpening Then Exit Sub
        ' The group is enabled only when both conditions hold, so an edit click with any category
        ' other than "CO" (in any letter case) disables it.
        If mCucat = "CO" And oneditclick Then
            LayoutControlGroup1.Enabled = True
        Else
            LayoutControlGroup1.Enabled = False
        End If
    End Sub

End Class
