' Filters keystrokes in the KRA and power-of-attorney grid editors, reruns client code validation
' when the account-type lookup loses focus, acts on a toolbar press chosen by its image index, and
' tests the CDSL nominee fields for blanks. The keystroke check reads the focused column of two
' user-control grids and a global settings array, so these must be set up before the user types.
' Option Compare Text makes the = and <> string comparisons in this file ignore case.
Option Compare Text

Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports CCMService.Entity.ClientMaster
Imports CCMService.Entity.Common
Imports CCMService.Entity.UIProperties
Imports CCMService.Entity.EntityCommon
Imports CCMService.Entity.ClientInvestor
Imports CCMService.Entity.Common.ExceptionManagement
Imports CCMService.Common.ClientMaster
Imports CCMService.Common.CommonOperations

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Sub leAcType_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAcType.LostFocus
        ' Runs the client code control's validation each time the account-type lookup loses focus.
        Dim blnValid As Boolean = ctxtClientCode.DoValidate()
    End Sub

    Private Sub barmgrclmast_PressedLinkChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.HighlightedLinkChangedEventArgs) Handles barmgrclmast.PressedLinkChanged
        ' e.Link can be Nothing, so it is checked before ImageIndex is read.
        If Not e.Link Is Nothing Then
            ' Only a link whose image index is 3 makes the call; any other link does nothing.
            If e.Link.ImageIndex = 3 Then
                Call c54ff988f057abe6ee92acad5fbc04e7a()
            End If
        End If
    End Sub

    '  Call UTILIZED IN GRD EDIT CELL WHEN INVALID CHAR IS TYPED
    Private Sub repotxtkraeid_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Repoletxtpoaname.KeyPress, Repoletxtpoapan.KeyPress, Repoletxtpoamobile.KeyPress, Repoletxtpoaadd1.KeyPress, Repoletxtpoaemailid.KeyPress, repotxtkrapan.KeyPress, repotxtkrauid.KeyPress, repotxtkraname.KeyPress, repotxtkraadd1.KeyPress, repotxtkraadd2.KeyPress, repotxtkraadd3.KeyPress, repotxtkrapin.KeyPress, repotxtkracity.KeyPress, repotxtkraotherstate.KeyPress, repotxtkradesignation.KeyPress, repotxtkramobileno.KeyPress, repotxtkraemailid.KeyPress, repotxtkranameasperpan.KeyPress, repotxtkraeid.KeyPress

        Dim strAllowedString As String = ""
        Dim strFocusedColumnNm As String

        'For AOC/BOR Special Details Dialog THe focused column is KRA DIRECTOR HOLDER NOMINEE OTHERS
        strFocusedColumnNm = loUsrKRADetails.grvwkradirector.FocusedColumn.ColumnEdit.Name
        ' A column not listed here leaves the string empty, which turns off the check below unless
        ' the power-of-attorney block sets it.
        Select Case strFocusedColumnNm
            Case repotxtkrapan.Name, repotxtkrauid.Name
                strAllowedString = cAlwdAllTypesOfChar

            Case repotxtkrapin.Name, repotxtkramobileno.Name, repotxtkraeid.Name
                strAllowedString = cAlwdNumeric

            Case repotxtkraname.Name, repotxtkranameasperpan.Name, repotxtkraotherstate.Name
                strAllowedString = cAlwdAlpha

            Case repotxtkradesignation.Name
                strAllowedString = cAlwdStringNumberDate

            Case repotxtkraadd1.Name, repotxtkraadd2.Name, repotxtkraadd3.Name, repotxtkracity.Name
                strAllowedString = cAlwdAlphaNumSpchar

            Case repotxtkraemailid.Name
                strAllowedString = cAlwdStringNumberSplChar

        End Select


        ''''''''''''''''''''''''''''' POWER OF ATTORNEY DETAILS ''''''''''''

        If gArrClientSettings(16) = "SETTING_VALUE" Then

            Dim strPowerFocusedColumnNm As String

            ' The power-of-attorney grid is checked second, so a match here replaces any string
            ' chosen from the KRA grid.
            strPowerFocusedColumnNm = loUsrSpecDetails.grvwutidppoadetails.FocusedColumn.ColumnEdit.Name
            Select Case strPowerFocusedColumnNm
                Case Repoletxtpoapan.Name
                    strAllowedString = cAlwdAllTypesOfChar

                Case Repoletxtpoamobile.Name
                    strAllowedString = cAlwdNumeric

                Case Repoletxtpoauid.Name
                    strAllowedString = cAlwdStringNumberDate

                Case Repoletxtpoaname.Name, Repoletxtpoaadd1.Name
                    strAllowedString = cAlwdAlphaNumSpchar

                Case Repoletxtpoaemailid.Name
                    strAllowedString = cAlwdStringNumberSplChar

                Case Repoletxtpoaadd1.Name
                    strAllowedString = cAlwdAlpha

            End Select
        End If

        ' No check runs when no string was chosen or when the global skip flag is set.
        If strAllowedString <> "" And Not gblnSkipKeyPressValidation Then
            ' The key is upper-cased before the lookup, so typing 'a' is looked up as 'A'; the
            ' message shows and the key is dropped when the character is found in the chosen
            ' string.
            If Not strAllowedString.IndexOf(UCase(e.KeyChar.ToString)) < 0 Then

                Dim strMsg As String
                Dim DialogResult As DialogResult

                strMsg = cErrOnlyAlowedValuesTyped
                DialogResult = XtraMessageBox.Show(strMsg, Me.Text)

                ' Setting KeyChar to Chr(0) keeps the editor from inserting the typed character.
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    'Checks whether any CDSL nominee field is blank
    Private Function IsNomineeFieldBlank() As Boolean
        Dim lbFieldBlank As Boolean = False

        ' Or does not short-circuit, so every field is read, and any one empty field makes the
        ' result True. The country is read through Convert.ToString, so an EditValue of Nothing
        ' counts as blank. Text made only of spaces is not treated as blank.
        If loUsrCDSLDetails.ctxtcdslnomineefirstname.Text = "" Or
              loUsrCDSLDetails.ctxtcdslnomineeaddress1.Text = "" Or
              loUsrCDSLDetails.ctxtcdslnomineeaddress2.Text = "" Or
              loUsrCDSLDetails.ctxtcdslnomineeaddress3.Text = "" Or
              loUsrCDSLDetails.ctxtcdslnomineecity.Text = "" Or
              loUsrCDSLDetails.ctxtcdslnomineepin.Text = "" Or
              Convert.ToString(loUsrCDSLDetails.lecdslnomineecountry.EditValue) = "" Or
              loUsrCDSLDetails.ctxtcdslnomineestate.Text = "" Then

            lbFieldBlank = True

        End If

        Return lbFieldBlank
    End Function

End Class
