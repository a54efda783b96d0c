' Option Compare Text makes string comparisons case-insensitive, so mCucat = "i" matches "I" just
' as "I" does. The form class validates fields for a tblidbiDSA record as focus leaves each
' control, fills four lookup editors from region, branch, city and state tables, and exports every
' DSA row to a spreadsheet view. The shared fields mCucat and IsExiting drive all of it: most
' checks run only when mCucat is "I" or "U", and Leave handlers return at once while IsExiting is
' True. FillComboBox must run before the LostFocus handlers, since they read the column aliases it
' sets up.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports System.Data.OleDb
Imports System.Object
Partial Public Class frmidbidsamast
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Delegates"
    ''' <summary>
    ''' Parameterless delegate types whose signature matches handlers such as
    ''' frmidbidsamast_frmExcel.
    ''' </summary>
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
#End Region

    ''' <summary>
    ''' Returns False when the code is already taken, after showing an error and focusing
    ''' ctxtDSACode, and True when no row matches. Both sides of the comparison are trimmed, so "
    ''' D01 " matches a stored "D01". Each quote is doubled, so "AB'1" becomes 'AB''1', which keeps
    ''' the SQL literal intact.
    ''' </summary>
    Public Function DSACodeExist(ByVal cProfileID As String) As Boolean
        Dim lcErrormsg As String = ""
        Dim lccommand As Object = ""
        Dim dtProfileMaster As DataTable
        lccommand = lccommand & " Select tblidbiDSA.cDSACode as cDSACode from tblidbiDSA tblidbiDSA "
        lccommand = lccommand & " Where Trim(tblidbiDSA.cDSACode) = '" & cProfileID.Trim().Replace("'", "''") & "' "
        dtProfileMaster = ModDataCall.LD_DataTable(lccommand, gcUserId, gcUserPass, gcDataString(0), lcErrormsg)
        If dtProfileMaster.Rows.Count > 0 Then
            XtraMessageBox.Show("DSA Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtDSACode.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Only the first failing rule shows a message. The blank test has to come first because
    ''' Substring(0, 1) on an empty trimmed string would throw. A name such as "9Traders" fails the
    ''' second rule. A True result from Code_NoJunk counts as a failure.
    ''' </summary>
    Private Sub ctxtDSAName_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsExiting = True Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If ctxtDSAName.Text.Trim = "" Then
                XtraMessageBox.Show("Master Name Cannot be Blank", "ZENSATRO - " & Me.Text(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSAName.Focus()
            ElseIf IsNumeric(ctxtDSAName.Text.Trim.Substring(0, 1)) Then
                XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSAName.Focus()
            ElseIf Code_NoJunk(ctxtDSAName.Text) Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSAName.Focus()
            Else
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Each query aliases its columns in upper case. The LostFocus handlers read those exact names
    ''' through GetColumnValue, for example "CREGIONNAME" and "CSBRNAME". The returned error text is
    ''' overwritten on each call and never checked.
    ''' </summary>
    Private Sub FillComboBox()
        Dim lcErrormsg As String
        Dim lcQueryString As String = ""
        lcQueryString = lcQueryString & " Select tblidbiregion.cRegionCode as CREGIONCODE, tblidbiregion.cRegionname as CREGIONNAME "
        lcQueryString = lcQueryString & " from tblidbiregion tblidbiregion "
        lcErrormsg = LD_FillLookUpCombo(Me.leRegionCode, lcQueryString, gcUserId, gcUserPass, gcDataString(0), Nothing)

        lcQueryString = ""
        lcQueryString = lcQueryString & " Select tblidbisourceBr.cSbrcode as CSBRCODE, tblidbisourceBr.cSBRNAME as CSBRNAME "
        lcQueryString = lcQueryString & " from tblidbisourceBr tblidbisourceBr "
        lcErrormsg = LD_FillLookUpCombo(Me.leBranchCode, lcQueryString, gcUserId, gcUserPass, gcDataString(0), Nothing)

        lcQueryString = ""
        lcQueryString = lcQueryString & " Select tblIdbicity.cCitycode as CCITYCODE, tblIdbicity.cCityname as CCITY "
        lcQueryString = lcQueryString & " from tblIdbicity tblIdbicity"
        lcErrormsg = LD_FillLookUpCombo(Me.leCityMast, lcQueryString, gcUserId, gcUserPass, gcDataString(0), Nothing)

        lcQueryString = ""
        lcQueryString = lcQueryString & " Select tblidbistate.cStatecode as CSTATECODE, tblidbistate.cStatename as CSTATE "
        lcQueryString = lcQueryString & " from tblidbistate tblidbistate"
        lcErrormsg = LD_FillLookUpCombo(Me.leStateMast, lcQueryString, gcUserId, gcUserPass, gcDataString(0), Nothing)
    End Sub


    ''' <summary>
    ''' Copies the display name of the selected region row into a text box, then disables the box so
    ''' it can only be set this way.
    ''' </summary>
    Private Sub leRegionCode_LostFocus(sender As Object, e As EventArgs)
        ctxtRegionName.Text = leRegionCode.GetColumnValue("CREGIONNAME")
        ctxtRegionName.Enabled = False
    End Sub

    ''' <summary>
    ''' Same pattern as the region handler, filled from the CSBRNAME column of the branch lookup.
    ''' </summary>
    Private Sub leBranchCode_LostFocus(sender As Object, e As EventArgs)
        ctxtBranchName.Text = leBranchCode.GetColumnValue("CSBRNAME")
        ctxtBranchName.Enabled = False
    End Sub

    ''' <summary>
    ''' VB's And evaluates both operands. The result matches a short-circuit form because both
    ''' operands are plain comparisons.
    ''' </summary>
    Private Sub leRegionCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsExiting = True Then Exit Sub
        If leRegionCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
            XtraMessageBox.Show("Region Code Cannot be Blank", "ZENSATRO - " & Me.Text(), MessageBoxButtons.OK, MessageBoxIcon.Error)
            leRegionCode.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Despite its name, the handler checks leBranchCode and returns focus to it when that field is
    ''' blank.
    ''' </summary>
    Private Sub ctxtOccupationName_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsExiting = True Then Exit Sub
        If leBranchCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
            XtraMessageBox.Show("Branch Code Cannot be Blank", "ZENSATRO - " & Me.Text(), MessageBoxButtons.OK, MessageBoxIcon.Error)
            leBranchCode.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Shows its message whenever Code_NoJunk returns True for the pin code text.
    ''' </summary>
    Private Sub ctxtPinCode_Leave(sender As Object, e As EventArgs)
        If IsExiting = True Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If Code_NoJunk(ctxtPinCode.Text) = True Then
                XtraMessageBox.Show("PinCode Cannot Contains Zero or Negative Values", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtPinCode.Focus()
            Else
            End If
        End If
    End Sub

    ''' <summary>
    ''' The quoted aliases become the column headers of the exported sheet, and rows are sorted by
    ''' DSA code. The sheet opens only when the query returns at least one row. Any exception goes
    ''' to CatchOperations.
    ''' </summary>
    Private Sub frmidbidsamast_frmExcel()
        Try
            Dim mMyString As String
            Dim lcErrormsg As String = ""
            Dim lcQueryString As String = ""

            lcQueryString = ""
            lcQueryString = ""
            lcQueryString = lcQueryString & " Select tblidbiDSA.cDsacode as ""DSA Code"",tblidbiDSA.cDsaname as ""DSA Name"", "
            lcQueryString = lcQueryString & " tblidbiDSA.cAddress1 as ""Address-1"",tblidbiDSA.cAddress2 as ""Address-2"","
            lcQueryString = lcQueryString & " tblidbiDSA.cAddress3 as ""Address-3"",tblidbiDSA.cCountry as ""Country"" ,"
            lcQueryString = lcQueryString & " tblidbiDSA.cState as ""State Name"",tblidbiDSA.cCity as ""City Name"",tblidbiDSA.cPin as ""PinCode"","
            lcQueryString = lcQueryString & " tblidbiDSA.cPhonenumber as ""Phone Number"",tblidbiDSA.cFaxnumber as ""Fax Number"","
            lcQueryString = lcQueryString & " tblidbiDSA.cMobilenumber as ""Mobile Number"",tblidbiDSA.cSendsms as ""Send SMS"","
            lcQueryString = lcQueryString & " tblidbiDSA.cEmailaddress as "" Email-ID"",tblidbiDSA.cContactperson as ""Contact Person"","
            lcQueryString = lcQueryString & " tblidbiDSA.cRegioncode as ""Region Code"",tblidbiDSA.cBranchcode as ""Branch Code"" "
            lcQueryString = lcQueryString & " From tblidbiDSA tblidbiDSA Order by tblidbiDSA.cDsacode "

            Dim dtMain As DataTable
            dtMain = GetDataTable(lcQueryString)
            If Not dtMain Is Nothing Then
                If dtMain.Rows.Count > 0 Then
                    FrmSpreadSheet.ShowDocument(dtMain, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When this form is maximized, the logo controls on frmMenu are sent to the back. Minimized
    ''' and normal states change nothing, because that branch is empty.
    ''' </summary>
    Private Sub frmidbidsamast_SizeChanged(sender As Object, e As EventArgs)
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If
    End Sub

    ''' <summary>
    ''' Keys are ignored while mCucat is "I" or "U", so typing P or N into a field does not move the
    ''' record navigator. Otherwise P clicks the navigator's Prev button and N clicks its Next
    ''' button.
    ''' </summary>
    Private Sub frmidbidsamast_KeyDown(sender As Object, e As KeyEventArgs)
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        If e.KeyCode = Keys.P Then
            Me.DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
        ElseIf e.KeyCode = Keys.N Then
            Me.DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
        ElseIf e.KeyCode = Keys.F1 Then
            ' Opens ZENSATRO.chm from the application's startup folder at topic id "2995".
            System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2995")
        End If
    End Sub

End Class
